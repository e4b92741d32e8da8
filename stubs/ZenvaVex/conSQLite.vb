' Stand-in for ZenvaVex.Database.conSQLite (the maker's library can't be had): a SQLite
' connection over Mono.Data.Sqlite, with the members DirectoryComment calls.
Imports Mono.Data.Sqlite

Namespace ZenvaVex.Database

    Public Class conSQLite
        Private ReadOnly mstrConnection As String
        Private mobjConnection As SqliteConnection
        Private mobjTransaction As SqliteTransaction

        ''' <param name="strFNM">Database file; a Windows-style path such as .\a.db names the same file here.</param>
        ''' <param name="blnCreate">True lets a missing file be made; False refuses it.</param>
        Public Sub New(ByVal strFNM As String, ByVal blnCreate As Boolean)
            mstrConnection = "Data Source=" & strFNM.Replace("\"c, IO.Path.DirectorySeparatorChar) & ";FailIfMissing=" & (Not blnCreate).ToString()
        End Sub

        ''' <summary>Rows of the query, or Nothing when it returns no row or fails.</summary>
        Public Function gfnc_getDataTable(ByVal strSQL As String) As DataTable
            Try
                Dim objTable As New DataTable
                Using objCommand As SqliteCommand = mfnc_objCommand(strSQL), objReader As SqliteDataReader = objCommand.ExecuteReader()
                    Dim objValues(objReader.FieldCount - 1) As Object
                    For intCol As Integer = 0 To objReader.FieldCount - 1
                        objTable.Columns.Add(objReader.GetName(intCol), GetType(Object))
                    Next
                    While objReader.Read()
                        objReader.GetValues(objValues)
                        objTable.Rows.Add(objValues)
                    End While
                End Using
                If objTable.Rows.Count = 0 Then Return Nothing
                Return objTable
            Catch ex As Exception
                Return Nothing
            Finally
                msub_Release()
            End Try
        End Function

        ''' <summary>Opens a transaction; while one is open, the work goes on in it.</summary>
        Public Function gfnc_blnBeginTransaction() As Boolean
            Try
                If mobjTransaction Is Nothing Then mobjTransaction = mfnc_objOpen().BeginTransaction()
                Return True
            Catch ex As Exception
                msub_Release()
                Return False
            End Try
        End Function

        ''' <summary>True when the statement ran.</summary>
        Public Function gfnc_blnExecute(ByVal strSQL As String) As Boolean
            Try
                Using objCommand As SqliteCommand = mfnc_objCommand(strSQL)
                    objCommand.ExecuteNonQuery()
                End Using
                Return True
            Catch ex As Exception
                Return False
            Finally
                msub_Release()
            End Try
        End Function

        ''' <summary>Commits when blnCommit is True, else rolls back; True only when it committed.</summary>
        Public Function gfnc_blnEndTransaction(ByVal blnCommit As Boolean) As Boolean
            If mobjTransaction Is Nothing Then Return False
            Try
                If blnCommit Then mobjTransaction.Commit() Else mobjTransaction.Rollback()
                Return blnCommit
            Catch ex As Exception
                Return False
            Finally
                mobjTransaction.Dispose()
                mobjTransaction = Nothing
                msub_Release()
            End Try
        End Function

        Private Function mfnc_objOpen() As SqliteConnection
            If mobjConnection Is Nothing Then
                mobjConnection = New SqliteConnection(mstrConnection)
                mobjConnection.Open()
            End If
            Return mobjConnection
        End Function

        Private Function mfnc_objCommand(ByVal strSQL As String) As SqliteCommand
            Dim objCommand As SqliteCommand = mfnc_objOpen().CreateCommand()
            objCommand.CommandText = strSQL
            objCommand.Transaction = mobjTransaction
            Return objCommand
        End Function

        ''' <summary>Outside a transaction the file is left closed between calls.</summary>
        Private Sub msub_Release()
            If mobjTransaction IsNot Nothing OrElse mobjConnection Is Nothing Then Exit Sub
            mobjConnection.Dispose()
            mobjConnection = Nothing
        End Sub
    End Class

End Namespace
