''' <summary>
''' Maintains the M_COPE table of codes and names through a list, a code box and a name box. The
''' list is given a query whose second column joins each nonzero code and its name with a full-width
''' colon, and selecting a row splits that text back into the two boxes. The add handler searches
''' the list items to choose between an UPDATE and an INSERT, and the delete handler asks for
''' confirmation before a DELETE. Each statement runs between gfnc_blnBeginTransaction and
''' gfnc_blnEndTransaction on f_objSQLite. The list query is assigned again only after a statement
''' succeeds, and both handlers then empty the boxes and the selection whatever the outcome.
''' </summary>
Public Class frmCope

    '================================================================================
    ' 定数定義
    '================================================================================
    Private Const mcst_strProgramName As String = "対処マスター"    ' プログラム名
    ''' <summary>
    ''' The same separator is concatenated into the list query and used to split item text in the
    ''' selection and add handlers, so all three stay in step through this one constant; a name that
    ''' itself contains this character splits into more than two pieces.
    ''' </summary>
    Private Const mcst_strSplit As String = "："                   ' 説明分離文字

    '================================================================================
    ' プロシージャ名   : frmCope_Load
    ' 処理名称         : フォームロード処理
    ' 
    ' 機能             : フォームロード処理
    ' 
    ' 備考             : 
    '================================================================================
    Private Sub frmCope_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' タイトル設定
        Me.Text = mcst_strProgramName
        ' 対処データ取得
        Call msub_setList()
        '各コントロール初期化
        lstCope.SelectedIndex = -1
        ' Load ends with no row selected and no code value, so the delete handler stops at its
        ' IsNumeric check until a code is entered or a row is picked.
        txtCode.Value = Nothing
        txtName.Text = ""
    End Sub

    '================================================================================
    ' プロシージャ名   : msub_setList
    ' 処理名称         : リストコントロールセット処理
    ' 
    ' 機能             : リストコントロールセット処理
    ' 
    ' 備考             : 
    '================================================================================
    Private Sub msub_setList()
        ' The path is relative, so the database file is resolved against the process's current
        ' directory, which need not be the executable's folder.
        lstCope.FNM = ".\DirectoryComment.db"
        ' Rows with code 0 are left out, so code 0 never appears among the items the add handler
        ' searches. For code 3 with name X the second column is 3：X, with SQLite's || operator
        ' turning the integer code into text, and rows come back in code order.
        lstCope.SQL = "SELECT COPECODE, COPECODE || '" & mcst_strSplit + "' || COPENAME FROM M_COPE WHERE COPECODE <> 0 ORDER BY COPECODE"
    End Sub

    '/ ---------------------------------------------------------------------/
    '/  機能説明 : 対処リスト選択イベント                                   /
    '/  関 数 名 : private sub lstCope_SelectedIndexChanged                /
    '/  戻り値   : Nothing                                                 /
    '/ ---------------------------------------------------------------------/
    Private Sub lstCope_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstCope.SelectedIndexChanged
        '------------------------------------------------------------
        ' 変数定義
        '------------------------------------------------------------
        Dim aryRet() As String                        '// 分離文字列 

        ' Any exception, for instance from CInt when the text before the separator is not a
        ' number, ends the handler with both boxes left as they were, because the code box is set
        ' before the name box and the failure happens first.
        Try
            '------------------------------------------------------------
            ' 値取得
            '------------------------------------------------------------
            If lstCope.SelectedIndex > -1 AndAlso lstCope.SelectedItem.ToString.Trim.Length > 0 Then
                ' Example: item text 03：X splits into 03 and X, and CInt followed by CStr puts 3
                ' in the code box; text 3：X：Y splits into three pieces, and only X reaches the
                ' name box.
                aryRet = lstCope.SelectedItem.ToString.Trim.Split(mcst_strSplit)
                ' A row without the separator yields a single piece, so neither box changes.
                If aryRet.Length > 1 Then
                    '------------------------------------------------------------
                    ' コードセット
                    '------------------------------------------------------------
                    txtCode.Value = CStr(CInt(aryRet(0)))
                    '------------------------------------------------------------
                    ' 説明セット
                    '------------------------------------------------------------
                    txtName.Text = aryRet(1)
                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

    '/ ---------------------------------------------------------------------/
    '/  機能説明 : 対処追加ボタンイベント                                  /
    '/  関 数 名 : private sub cmdAdd_click                                    /
    '/  戻り値   : Nothing                                                 /
    '/ ---------------------------------------------------------------------/
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        '------------------------------------------------------------
        ' 変数定義
        '------------------------------------------------------------
        Dim blnExist As Boolean                 '  重複チェック
        Dim intCnt As Integer                   '  ループカウンター
        Dim strSql As String                    '  SQL文字列
        ' Holds the pieces of one list item at a time during the duplicate check; only the first
        ' piece, the code, is compared.
        Dim strCodes() As String                '  対処コード

        '------------------------------------------------------------
        ' 初期化
        '------------------------------------------------------------
        blnExist = False
        strSql = ""
        strCodes = Nothing
        ' Without a numeric code there is nothing to add or rename.
        If Not IsNumeric(txtCode.Text.Trim) Then Exit Sub

        '------------------------------------------------------------
        ' 重複チェック
        '------------------------------------------------------------
        For intCnt = 0 To lstCope.Items.Count - 1
            ' Each item is split the same way as in the selection handler, and the loop checks
            ' every item even after a match, so the flag only records whether any row has the
            ' code.
            strCodes = lstCope.Items(intCnt).ToString.Trim.Split(mcst_strSplit)
            ' The codes are compared as numbers, so "05" matches the row for 5.
            If CInt(strCodes(0)) = CInt(txtCode.Text.Trim) Then
                blnExist = True
            End If
        Next
        '------------------------------------------------------------
        ' データ登録
        '------------------------------------------------------------
        If blnExist = True Then
            ' An existing code keeps its row and only its name changes; code 5 with name X gives
            ' UPDATE M_COPE SET COPENAME = 'X' WHERE COPECODE = 5.
            strSql = mfnc_sqlRepCope(CInt(txtCode.Text.Trim), txtName.Text)     '  更新ＳＱＬ取得
        Else
            ' A code not found in the list gets a new row; code 0 always takes this branch because
            ' the list query never shows it.
            strSql = mfnc_sqlInsCope(CInt(txtCode.Text.Trim), txtName.Text)     '  登録ＳＱＬ取得
        End If
        '------------------------------------------------------------
        ' データ追加
        '------------------------------------------------------------
        If f_objSQLite.gfnc_blnBeginTransaction Then
            ' The execute result is handed to gfnc_blnEndTransaction, and only when that call
            ' returns True is the list query assigned again; when the transaction cannot begin, no
            ' statement runs.
            If f_objSQLite.gfnc_blnEndTransaction(f_objSQLite.gfnc_blnExecute(strSql)) Then
                '------------------------------------------------------------
                ' 対処リスト更新
                '------------------------------------------------------------
                Call msub_setList()
            End If
        End If
        '------------------------------------------------------------
        ' 初期化
        '------------------------------------------------------------
        lstCope.SelectedIndex = -1
        ' The selection and both boxes are cleared after every attempt, including one whose
        ' transaction failed, so the entered values must be typed again.
        txtCode.Value = Nothing
        txtName.Text = ""
    End Sub

    '/ ---------------------------------------------------------------------/
    '/  機能説明 : データ追加処理                                           /
    '/  関 数 名 : private function mfnc_blnInsCope                        /
    '/  戻り値   : 正常 = true, 異常 = False                               /
    '/ ---------------------------------------------------------------------/
    Private Function mfnc_blnInsCope(ByVal intCode As Integer, ByVal strName As String) As Boolean
        '------------------------------------------------------------
        ' 変数定義
        '------------------------------------------------------------
        Dim blnRet As Boolean               '  戻り値
        ' Returns True only when the transaction begins and gfnc_blnEndTransaction, given the
        ' execute result, returns True; in every other case the initial False is returned.
        Dim strSql As String                '  SQL文字列

        '------------------------------------------------------------
        ' 初期化
        '------------------------------------------------------------
        blnRet = False
        strSql = mfnc_sqlInsCope(intCode, strName)     '  SQL取得

        '------------------------------------------------------------
        ' データ追加
        '------------------------------------------------------------
        If f_objSQLite.gfnc_blnBeginTransaction Then
            blnRet = (f_objSQLite.gfnc_blnEndTransaction(f_objSQLite.gfnc_blnExecute(strSql)))
        End If
        '------------------------------------------------------------
        ' 関数から抜ける
        '------------------------------------------------------------
        mfnc_blnInsCope = blnRet
    End Function

    '/ ---------------------------------------------------------------------/
    '/  機能説明 : 追加SQL取得処理                                          /
    '/  関 数 名 : private function mfnc_sqlInsCope                        /
    '/  戻り値   : SQL文字列                                               /
    '/ ---------------------------------------------------------------------/
    Private Function mfnc_sqlInsCope(ByVal intCode As Integer, ByVal strName As String) As String
        '------------------------------------------------------------
        ' 変数定義
        '------------------------------------------------------------
        Dim strSql As String                '  SQL文字列

        '------------------------------------------------------------
        ' 初期化
        '------------------------------------------------------------
        strSql = ""

        '------------------------------------------------------------
        ' SQL取得
        '------------------------------------------------------------
        strSql &= "INSERT INTO M_COPE VALUES (" & vbCrLf
        ' VALUES without a column list must supply every column of M_COPE in table order, so this
        ' statement fits only a table whose columns are the code followed by the name.
        strSql &= "  " & intCode & vbCrLf
        ' Doubling each single quote keeps the name inside one SQL string literal; the name A'B
        ' becomes 'A''B'. The code is an Integer, so it is written as plain digits without quotes.
        strSql &= ",'" & Replace(strName, "'", "''") & "'" & vbCrLf
        strSql &= ")"

        '------------------------------------------------------------
        ' 関数から抜ける
        '------------------------------------------------------------
        mfnc_sqlInsCope = strSql
    End Function

    '/ ---------------------------------------------------------------------/
    '/  機能説明 : 更新SQL取得処理                                          /
    '/  関 数 名 : private function mfnc_sqlRepCope                        /
    '/  戻り値   : SQL文字列                                               /
    '/ ---------------------------------------------------------------------/
    Private Function mfnc_sqlRepCope(ByVal intCode As Integer, ByVal strName As String) As String
        '------------------------------------------------------------
        ' 変数定義
        '------------------------------------------------------------
        Dim strSql As String                '  SQL文字列

        '------------------------------------------------------------
        ' 初期化
        '------------------------------------------------------------
        strSql = ""

        '------------------------------------------------------------
        ' SQL取得
        '------------------------------------------------------------
        strSql &= "UPDATE M_COPE" & vbCrLf
        ' The name is quoted and its single quotes doubled exactly as in the insert statement, so
        ' a name accepted by one is accepted by the other.
        strSql &= "SET    COPENAME = '" & Replace(strName, "'", "''") & "'" & vbCrLf
        ' Only the row with this code is changed; if no row has it, the UPDATE changes nothing and
        ' is not an SQL error.
        strSql &= "WHERE  COPECODE = " & intCode

        '------------------------------------------------------------
        ' 関数から抜ける
        '------------------------------------------------------------
        mfnc_sqlRepCope = strSql
    End Function

    '/ ---------------------------------------------------------------------/
    '/  機能説明 : 対処削除ボタンイベント                                  /
    '/  関 数 名 : private sub cmdDel_click                                /
    '/  戻り値   : Nothing                                                 /
    '/ ---------------------------------------------------------------------/
    Private Sub cmdDel_click(sender As Object, e As EventArgs) Handles cmdDel.Click
        '------------------------------------------------------------
        ' 変数定義
        '------------------------------------------------------------
        Dim strMsg As String          '  メッセージ

        '------------------------------------------------------------
        ' 初期化
        '------------------------------------------------------------
        strMsg = ""
        ' Without a numeric code there is nothing to delete.
        If Not IsNumeric(txtCode.Value) Then Exit Sub
        ' IsNumeric has already accepted the value, so the message shows it and CInt below
        ' converts it for the DELETE statement.
        strMsg &= txtCode.Value.ToString & " を削除します。" & vbCrLf
        strMsg &= "よろしいですか？"
        '------------------------------------------------------------
        ' 対処削除確認
        '------------------------------------------------------------
        If MsgBox(strMsg, vbQuestion + vbYesNo, mcst_strProgramName) = MsgBoxResult.Yes Then
            '------------------------------------------------------------
            ' データ削除
            '------------------------------------------------------------
            If mfnc_blnDelCope(CInt(txtCode.Value)) Then
                ' The list query is assigned again only when the delete reports success, so a
                ' failed delete leaves the list as it was.
                Call msub_setList()
            End If
        End If
        '------------------------------------------------------------
        ' 初期化
        '------------------------------------------------------------
        lstCope.SelectedIndex = -1
        ' The boxes and selection are cleared whether the user answered Yes or No to the
        ' confirmation.
        txtCode.Value = Nothing
        txtName.Text = ""
    End Sub

    '/ ---------------------------------------------------------------------/
    '/  機能説明 : データ削除処理                                           /
    '/  関 数 名 : private function mfnc_blnDelCope                        /
    '/  戻り値   : 正常 = true, 異常 = False                               /
    '/ ---------------------------------------------------------------------/
    Private Function mfnc_blnDelCope(ByVal intCode As Integer) As Boolean
        '------------------------------------------------------------
        ' 変数定義
        '------------------------------------------------------------
        Dim blnRet As Boolean           '  戻り値
        Dim strSql As String                '  SQL文字列

        '------------------------------------------------------------
        ' 初期化
        '------------------------------------------------------------
        blnRet = False
        ' The statement is built first and executed inside its own transaction, following the same
        ' begin, execute and end pattern as the add path.
        strSql = mfnc_sqlDelCope(intCode)                  '  SQL文字列

        '------------------------------------------------------------
        ' データ削除
        '------------------------------------------------------------
        If f_objSQLite.gfnc_blnBeginTransaction Then
            ' True only when the transaction begins and gfnc_blnEndTransaction, given the execute
            ' result, reports success; otherwise the initial False is returned.
            blnRet = (f_objSQLite.gfnc_blnEndTransaction(f_objSQLite.gfnc_blnExecute(strSql)))
        End If
        '------------------------------------------------------------
        ' 関数から抜ける
        '------------------------------------------------------------
        mfnc_blnDelCope = blnRet
    End Function

    '/ ---------------------------------------------------------------------/
    '/  機能説明 : 削除SQL取得処理                                          /
    '/  関 数 名 : private function mfnc_sqlDelCope                        /
    '/  戻り値   : SQL文字列                                               /
    '/ ---------------------------------------------------------------------/
    Private Function mfnc_sqlDelCope(ByVal intCode As Integer) As String
        '------------------------------------------------------------
        ' 変数定義
        '------------------------------------------------------------
        Dim strSql As String                '  SQL文字列

        '------------------------------------------------------------
        ' 初期化
        '------------------------------------------------------------
        strSql = ""

        '------------------------------------------------------------
        ' SQL取得
        '------------------------------------------------------------
        strSql &= "DELETE FROM M_COPE" & vbCrLf
        ' Code 5 gives DELETE FROM M_COPE WHERE COPECODE = 5; a code that matches no row deletes
        ' nothing and is not an SQL error.
        strSql &= "WHERE  COPECODE = " & intCode

        '------------------------------------------------------------
        ' 関数から抜ける
        '------------------------------------------------------------
        mfnc_sqlDelCope = strSql
    End Function

    '/ ---------------------------------------------------------------------/
    '/  機能説明 : 閉じるボタンイベント                                     /
    '/  関 数 名 : private sub cmdCancel_click                             /
    '/  戻り値   : Nothing                                                 /
    '/ ---------------------------------------------------------------------/
    Private Sub cmdCancel_click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        ' Closes the form without saving anything still in the boxes; each change is written only
        ' by the add or delete handlers.
        Me.Close()
    End Sub

    '/ ---------------------------------------------------------------------/
    '/  機能説明 : クリアボタンイベント                                     /
    '/  関 数 名 : private sub Button1_Click                               /
    '/  戻り値   : Nothing                                                 /
    '/ ---------------------------------------------------------------------/
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Clears only the two boxes; unlike the add and delete handlers, it leaves the list
        ' selection as it was.
        txtCode.Value = Nothing
        txtName.Text = ""
    End Sub
End Class
