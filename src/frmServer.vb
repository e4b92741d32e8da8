''' <summary>
''' Maintains one server record (code, name, IP address, user, password) and its list of directories
''' in SQLite tables through the shared f_objSQLite object. Load proposes the next free server code,
''' and any change of code, whether typed or chosen in frmServerSelector, reloads that server and
''' its directory list. The shared fields f_intServerCode, f_strServerName, f_strIpAddress,
''' f_strUserName and f_strPassword carry state between handlers, so they must be set before any SQL
''' builder here runs, because each builder reads them rather than taking parameters. Every write
''' follows the same pattern of begin transaction, execute and end transaction, and each directory
''' add or delete reloads the list afterwards.
''' </summary>
Public Class frmServer
    '   プログラム名
    Private Const mcst_strProgramName = "サーバーマスター"

#Region " イベント処理 "
    Private Sub frmServer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '   フォームキャプション設定
        Me.Text = mcst_strProgramName

        '   サーバーコードの取得
        f_intServerCode = mfnc_intServerCNT()

        '   サーバーコードの設定
        txtCode.Value = f_intServerCode

        '   サーバー情報の取得
        Call mfnc_blnGetServerInfo()
    End Sub
    Private Sub cmdEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEntry.Click
        Dim strMsg As String = ""
        Dim enmRtn As Microsoft.VisualBasic.MsgBoxResult

        strMsg &= txtName.Text.Trim & " を登録します。" & vbCrLf
        strMsg &= "よろしいですか？"

        enmRtn = MsgBox(strMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, mcst_strProgramName)

        If enmRtn = MsgBoxResult.Yes Then
            '   項目値設定
            f_intServerCode = txtCode.Value
            ' Trimmed copies go into the shared fields because the insert and update builders read
            ' the fields, not the text boxes.
            f_strServerName = txtName.Text.Trim
            f_strIpAddress = txtIpAddress.Text.Trim
            f_strUserName = txtUserName.Text.Trim
            f_strPassword = txtPassword.Text.Trim

            '   登録処理
            Call mfnc_blnEntry()
        End If
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        Me.Close()
    End Sub
    Private Sub cmdGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGuide.Click
        frmServerSelector.ShowDialog()

        '   サーバーコードの設定
        txtCode.Value = f_intServerCode

        ' f_intServerCode is assumed to have been set by the selector dialog, and it is pushed to
        ' txtCode. The code is then read back from the box so that a non-numeric entry becomes 0
        ' instead of a stale value.
        If IsNumeric(txtCode.Text) Then
            f_intServerCode = ffnc_intNVL(txtCode.Text)
        Else
            f_intServerCode = 0
        End If

        '   サーバー情報の取得
        mfnc_blnGetServerInfo()
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim blnExist As Boolean = False
        Dim intIDX As Integer

        Dim strMsg As String = ""
        Dim enmRtn As Microsoft.VisualBasic.MsgBoxResult

        If txtDirectory.Text.Trim.Length > 0 Then
            ' The comparison is exact and case-sensitive against the trimmed text, so "Logs" and
            ' "logs" count as different directories. An exact duplicate is skipped without any
            ' message.
            For intIDX = 0 To lstDirectory.Items.Count - 1
                If lstDirectory.Items(intIDX).ToString = txtDirectory.Text.Trim Then
                    blnExist = True
                End If
            Next

            If blnExist = False Then
                ' The list is reloaded only when the insert committed, so a failed insert leaves
                ' the displayed list unchanged.
                If mfnc_blnInsDirectory(txtDirectory.Text.Trim) Then
                    '   サーバー情報の再取得
                    Call msub_setDirectoryList()
                End If
            End If
        Else
            strMsg = ""
            strMsg &= "ディレクトリ名が入力されていません" & vbCrLf
            strMsg &= "正しいディレクトリ名を入力して下さい"
            enmRtn = MsgBox(strMsg, MsgBoxStyle.Critical, mcst_strProgramName)
        End If
    End Sub
    Private Sub cmdDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDel.Click
        Dim strMsg As String = ""
        Dim enmRtn As Microsoft.VisualBasic.MsgBoxResult

        If txtDirectory.Text.Trim.Length > 0 Then
            strMsg &= txtDirectory.Text.Trim & " を削除します。" & vbCrLf
            strMsg &= "よろしいですか？"

            enmRtn = MsgBox(strMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, mcst_strProgramName)

            If enmRtn = MsgBoxResult.Yes Then
                ' Deletion needs the list selection to equal the text box. If the name was only
                ' typed and not selected, Yes does nothing.
                If lstDirectory.SelectedItem IsNot Nothing AndAlso lstDirectory.SelectedItem.ToString = txtDirectory.Text.Trim Then
                    If mfnc_blnDelDirectory(lstDirectory.SelectedItem.ToString) Then
                        '   サーバー情報の再取得
                        Call msub_setDirectoryList()
                    End If
                End If
            End If
        Else
            strMsg &= "ディレクトリ名が指定されていません"
            enmRtn = MsgBox(strMsg, MsgBoxStyle.Exclamation, mcst_strProgramName)
        End If
    End Sub
    Private Sub txtCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCode.TextChanged
        ' Any non-numeric text, including an empty box, maps the code to 0, and the reload that
        ' follows then looks up server 0.
        If IsNumeric(txtCode.Text) Then
            f_intServerCode = ffnc_intNVL(txtCode.Text)
        Else
            f_intServerCode = 0
        End If

        '   サーバー情報の取得
        mfnc_blnGetServerInfo()
    End Sub
    Private Sub lstDirectory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDirectory.SelectedIndexChanged
        ' The event also comes when the selection is cleared; then there is no name to show.
        If lstDirectory.SelectedItem Is Nothing Then Exit Sub
        ' Copying the selected name into txtDirectory is what lets cmdDel_Click match the
        ' selection against the text box.
        txtDirectory.Text = lstDirectory.SelectedItem.ToString
    End Sub
#End Region

#Region " サーバー情報取得処理 "
    ''' <summary>
    ''' Fills the fields from the row for the current server code. If no row is found, it clears
    ''' them but leaves txtCode alone, so a new code can be typed and saved. The directory list is
    ''' rebuilt in both cases.
    ''' </summary>
    Private Function mfnc_blnGetServerInfo() As Boolean
        Dim dt As System.Data.DataTable

        '   サーバー情報取得
        dt = f_objSQLite.gfnc_getDataTable( _
                                          ffnc_sqlGetServer _
                                         )

        '   データ表示
        If dt IsNot Nothing Then
            ' Columns are read by position: 0 code, 1 name, 2 IP, 3 user, 4 password. The query
            ' built by ffnc_sqlGetServer must return them in this order. Only the first row is
            ' used.
            txtCode.Value = dt.Rows(0).Item(0)
            txtName.Text = dt.Rows(0).Item(1).ToString
            txtIpAddress.Text = dt.Rows(0).Item(2).ToString
            txtUserName.Text = dt.Rows(0).Item(3).ToString
            ' The stored password is passed through ffnc_strPassword with True before display.
            ' mfnc_sqlInsertServer and mfnc_sqlUpdateServer pass it through with False before
            ' saving, so both calls must stay paired.
            txtPassword.Text = ffnc_strPassword(dt.Rows(0).Item(4).ToString, True)
        Else
            txtName.Text = ""
            txtIpAddress.Text = ""
            txtUserName.Text = ""
            txtPassword.Text = ""
            txtDirectory.Text = ""
        End If

        '   ディレクトリ情報設定
        Call msub_setDirectoryList()
    End Function
#End Region

#Region " ディレクトリリスト設定処理 "
    Private Sub msub_setDirectoryList()
        Dim strSQL As String = ""

        '   下段ディレクトリリスト部
        strSQL = ""
        strSQL &= "SELECT   DIRECTORYCODE" & vbCrLf
        strSQL &= "        ,DIRECTORYNAME" & vbCrLf
        strSQL &= "FROM     M_DIRECTORY" & vbCrLf
        ' The server code is an Integer, so it is concatenated without quotes. Rows are ordered by
        ' DIRECTORYNAME to match the alphabetical list.
        strSQL &= "WHERE    SERVERCODE = " & f_intServerCode & vbCrLf
        strSQL &= "ORDER BY DIRECTORYNAME"

        ' The list control is given a database file path relative to the working directory, and
        ' then its SQL. The add and delete handlers call this method after a commit so that the
        ' new rows appear.
        lstDirectory.FNM = ".\DirectoryComment.db"
        lstDirectory.SQL = strSQL
    End Sub
#End Region

#Region " サーバー登録処理 "
    Private Function mfnc_blnEntry() As Boolean
        Dim blnRtn As Boolean = False
        Dim dt As System.Data.DataTable
        Dim strSQL As String = ""

        '   キー値でデータを取得
        dt = f_objSQLite.gfnc_getDataTable( _
                                          ffnc_sqlGetServer _
                                          )

        strSQL = ""

        ' A Nothing table is taken to mean no row exists for this code, which leads to an INSERT.
        ' Any returned table leads to an UPDATE of that code.
        If dt Is Nothing Then
            '   登録
            strSQL = mfnc_sqlInsertServer()
        Else
            '   更新
            strSQL = mfnc_sqlUpdateServer()
        End If

        If f_objSQLite.gfnc_blnBeginTransaction Then
            ' Execute is evaluated first and its Boolean is passed to EndTransaction. If
            ' BeginTransaction fails, nothing runs and False is returned.
            blnRtn = f_objSQLite.gfnc_blnEndTransaction( _
                                                       f_objSQLite.gfnc_blnExecute( _
                                                                                   strSQL))
        End If

        Return blnRtn
    End Function
    Private Function mfnc_sqlInsertServer() As String
        Dim strSQL As String = ""

        ' The INSERT lists no column names, so the values must follow the table's column order:
        ' code, name, IP, user, password.
        strSQL &= "INSERT INTO M_Server VALUES (" & vbCrLf
        strSQL &= "  " & f_intServerCode & vbCrLf
        ' Replace doubles single quotes so that a value stays one SQL literal. For example,
        ' O'Brien becomes 'O''Brien'.
        strSQL &= ",'" & Replace(f_strServerName, "'", "''") & "'" & vbCrLf
        strSQL &= ",'" & Replace(f_strIpAddress, "'", "''") & "'" & vbCrLf
        strSQL &= ",'" & Replace(f_strUserName, "'", "''") & "'" & vbCrLf
        strSQL &= ",'" & Replace(ffnc_strPassword(f_strPassword, False), "'", "''") & "'" & vbCrLf
        strSQL &= ")"

        Return strSQL
    End Function
    Private Function mfnc_sqlUpdateServer() As String
        Dim strSQL As String = ""

        strSQL &= "UPDATE M_Server" & vbCrLf
        strSQL &= "SET    ServerName = '" & Replace(f_strServerName, "'", "''") & "'" & vbCrLf
        strSQL &= "      ,IpAddress  = '" & Replace(f_strIpAddress, "'", "''") & "'" & vbCrLf
        strSQL &= "      ,UserID     = '" & Replace(f_strUserName, "'", "''") & "'" & vbCrLf
        strSQL &= "      ,[Password] = '" & Replace(ffnc_strPassword(f_strPassword, False), "'", "''") & "'" & vbCrLf
        ' Only the row whose ServerCode equals the current shared code is changed. The code itself
        ' is never updated.
        strSQL &= "WHERE  ServerCode = " & f_intServerCode

        Return strSQL
    End Function
#End Region

#Region " ディレクトリ追加処理 "
    Private Function mfnc_blnInsDirectory(ByVal strDirectoryName As String) As Boolean
        Dim blnRtn As Boolean = False
        Dim strSQL As String = ""

        '   更新SQL取得
        strSQL = mfnc_sqlInsDirectory(strDirectoryName)

        '   SQL実行
        If f_objSQLite.gfnc_blnBeginTransaction Then
            ' This is the same begin/execute/end pattern as mfnc_blnEntry. The result is True only
            ' if the statement ran and the transaction ended successfully.
            blnRtn = f_objSQLite.gfnc_blnEndTransaction( _
                                                       f_objSQLite.gfnc_blnExecute( _
                                                                                  strSQL))
        End If

        Return blnRtn
    End Function
    Private Function mfnc_sqlInsDirectory(ByVal strDirectoryName As String) As String
        Dim strSQL As String = ""
        '   指定行の追加
        strSQL = ""
        strSQL &= "INSERT INTO M_Directory VALUES (" & vbCrLf
        strSQL &= "  " & f_intServerCode & vbCrLf
        ' The directory code is looked up while the SQL is being built, so it reflects the rows
        ' present just before this insert. For example, directory codes 0 and 1 give a new code of
        ' 2.
        strSQL &= ", " & mfnc_intDirectoryCNT() & vbCrLf
        strSQL &= ",'" & Replace(strDirectoryName, "'", "''") & "'" & vbCrLf
        strSQL &= ")"

        Return strSQL
    End Function
#End Region

#Region " サーバーコード取得処理 "
    Private Function mfnc_intServerCNT() As Integer
        Dim intRtnCD As Integer = 1
        Dim dt As System.Data.DataTable

        '   サーバーマスタから接続先サーバーコードの最大値+1を取得
        dt = f_objSQLite.gfnc_getDataTable( _
                                           mfnc_sqlMaxServerCode _
                                          )

        ' If there are no servers, MAX returns NULL and NULL+1 is also NULL. The NVL result 0 is
        ' then replaced by 1, so the first server gets code 1.
        If dt IsNot Nothing Then
            intRtnCD = ffnc_intNVL(dt.Rows(0).Item(0))

            '   サーバーコードが取得できない時は、初期値を設定
            If intRtnCD = 0 Then
                intRtnCD = 1
            End If
        End If

        Return intRtnCD
    End Function
    Private Function mfnc_sqlMaxServerCode() As String
        Dim strSQL As String = ""

        strSQL &= "SELECT   MAX(SERVERCODE) + 1" & vbCrLf
        strSQL &= "FROM     M_SERVER"

        Return strSQL
    End Function
#End Region

#Region " ディレクトリコード取得処理 "
    Private Function mfnc_intDirectoryCNT() As Integer
        Dim intRtnCD As Integer = 0
        Dim dt As System.Data.DataTable

        '   ディレクトリマスタからサーバーに接続しているディレクトリの最大値+1を取得
        dt = f_objSQLite.gfnc_getDataTable( _
                                           mfnc_sqlMaxDirectoryCode _
                                          )

        ' Unlike the server code, a 0 result is kept here. This makes the first directory of a
        ' server get code 0 whenever ffnc_intNVL turns the NULL into 0.
        If dt IsNot Nothing Then
            intRtnCD = ffnc_intNVL(dt.Rows(0).Item(0))
        End If

        Return intRtnCD
    End Function
    Private Function mfnc_sqlMaxDirectoryCode() As String
        Dim strSQL As String = ""

        strSQL &= "SELECT   MAX(DIRECTORYCODE) + 1" & vbCrLf
        strSQL &= "FROM     M_DIRECTORY" & vbCrLf
        ' Directory codes are counted per server, so two servers can each have a directory with
        ' code 0.
        strSQL &= "WHERE    SERVERCODE = " & f_intServerCode

        Return strSQL
    End Function
#End Region

#Region " ディレクトリ削除処理 "
    Private Function mfnc_blnDelDirectory(ByVal strDirectoryName As String) As Boolean
        Dim blnRtn As Boolean = False
        Dim strSQL As String = ""

        '   更新SQL取得
        strSQL = mfnc_sqlDelDirectory(strDirectoryName)

        '   SQL実行
        If f_objSQLite.gfnc_blnBeginTransaction Then
            blnRtn = f_objSQLite.gfnc_blnEndTransaction( _
                                                       f_objSQLite.gfnc_blnExecute( _
                                                                                  strSQL))
        End If

        Return blnRtn
    End Function
    Private Function mfnc_sqlDelDirectory(ByVal strDirectoryName As String) As String
        Dim strSQL As String = ""
        '   指定行の削除
        strSQL = ""
        strSQL &= "DELETE FROM M_Directory" & vbCrLf
        strSQL &= "WHERE  ServerCode = " & f_intServerCode & vbCrLf
        ' Rows are deleted by name within the current server. Every row for this server with that
        ' exact name is removed, not just one directory code.
        strSQL &= " AND   DirectoryName = '" & Replace(strDirectoryName, "'", "''") & "'"

        Return strSQL
    End Function
#End Region

End Class
