' Stand-in for ZenvaVex.CustomControl.DataBase.SQLite.cctListBoxSQLite (the maker's library can't
' be had): a ListBox filled from a query, column 1 shown and column 0 kept as the entry's code.
Namespace ZenvaVex.CustomControl.DataBase.SQLite

    Public Class cctListBoxSQLite
        Inherits ListBox

        Private ReadOnly mlstCodes As New List(Of String)
        Private mstrSQL As String = ""

        ''' <summary>Database file.</summary>
        Public Property FNM As String = ""

        ''' <summary>Setting it refills the list from the query on FNM.</summary>
        Public Property SQL As String
            Get
                Return mstrSQL
            End Get
            Set(ByVal strSQL As String)
                mstrSQL = strSQL
                Dim objTable As DataTable = New ZenvaVex.Database.conSQLite(FNM, False).gfnc_getDataTable(strSQL)
                Items.Clear()
                mlstCodes.Clear()
                If objTable IsNot Nothing Then
                    For Each objRow As DataRow In objTable.Rows
                        mlstCodes.Add(objRow(0).ToString())
                        Items.Add(objRow(1).ToString())
                    Next
                End If
            End Set
        End Property

        ''' <summary>Code of the intIndex-th selected entry; "0" when there is none.</summary>
        Public ReadOnly Property CODES(ByVal intIndex As Integer) As String
            Get
                If intIndex >= SelectedIndices.Count Then Return "0"
                Return mlstCodes(SelectedIndices(intIndex))
            End Get
        End Property
    End Class

End Namespace
