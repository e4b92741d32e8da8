''' <summary>
''' Lets the user pick a server and one of its directories from a local SQLite file, then opens the
''' editor form with that choice. Load creates the shared SQLite connection once and points the
''' server list at the M_SERVER table. Choosing a server rebuilds the directory query from that
''' server's name. The select button copies the server code and directory name into shared fields
''' before showing frmEditor and closing this form. The server list is re-pointed on Load, on every
''' Activated and after the server maintenance dialog closes.
''' </summary>
Public Class frmConnectSelector
    '===================================================================
    '   定数定義
    '-------------------------------------------------------------------
    Private Const mcst_strProgramName As String = "接続先選択"

    '+--------------------------------------------------------------------------------+
    '| イベント名  :  Activated                                                       |
    '| 機能        :  アクティブイベント                                              |
    '| 返り値      :  なし                                                            |
    '| 機能説明    :  アクティブ時、処理を実行する                                    |
    '| 備考        :  なし                                                            |
    '+--------------------------------------------------------------------------------+
    Private Sub frmConnectSelector_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

        'サーバー名取得
        Call msub_setServer()

    End Sub

    '+--------------------------------------------------------------------------------+
    '| イベント名  :  Load                                                            |
    '| 機能        :  ロードイベント                                                  |
    '| 返り値      :  なし                                                            |
    '| 機能説明    :  起動時、処理を実行する                                          |
    '| 備考        :  なし                                                            |
    '+--------------------------------------------------------------------------------+
    Private Sub frmConnectSelector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The caption comes from the same constant used as the title of every message box on this
        ' form.
        Me.Text = mcst_strProgramName
        ' The connection lives in a shared module field, so it is created only on the first Load;
        ' later loads of this form reuse the existing object.
        If m_basCommon.f_objSQLite Is Nothing Then
            ' A ".\" path is resolved against the process's current working directory, not the
            ' executable's folder, so all three uses of this file name depend on where the program
            ' was started.
            Dim strFNM As String = ".\DirectoryComment.db"
            m_basCommon.f_objSQLite = New ZenvaVex.Database.conSQLite(strFNM, True)
        End If

        'サーバー名取得
        Call msub_setServer()

        'バックカラー設定
        lstDirectory.BackColor = System.Drawing.Color.White

    End Sub

    '+--------------------------------------------------------------------------------+
    '| 名称  :  msub_setServer                                                        |
    '| 機能  :  サーバー設定                                                          |
    '| 返値  :  なし                                                                  |
    '| 機能説明  : サーバーの設定を行う                                               |
    '+--------------------------------------------------------------------------------+
    Private Sub msub_setServer()

        ' The list control takes a database file and a query through its FNM and SQL properties.
        ' The same relative file name is used here, for the directory list and for the shared
        ' connection.
        lstServer.FNM = ".\DirectoryComment.db"                                                                 'データベースファイル
        ' SERVERCODE is the first column and SERVERNAME the second, and rows are sorted by name.
        ' The directory query later matches on the shown name, not the code.
        lstServer.SQL = "SELECT SERVERCODE, SERVERNAME FROM M_SERVER ORDER BY SERVERNAME"                       'SQL文

    End Sub

    '+--------------------------------------------------------------------------------+
    '| イベント名  :  SelectedIndexChanged                                            |
    '| 機能        :  サーバー名の選択変更イベント                                    |
    '| 返り値      :  なし                                                            |
    '| 機能説明    :  選択したサーバーのディレクトリを設定する                        |
    '| 備考        :  なし                                                            |
    '+--------------------------------------------------------------------------------+
    Private Sub lstServer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstServer.SelectedIndexChanged

        'ディレクトリ取得
        Dim strSQL As String
        ' Starting from an empty string lets each line below append with the same pattern.
        strSQL = ""
        ' The event also comes when the selection is cleared; then there is no server to look up.
        If lstServer.SelectedItem Is Nothing Then Exit Sub
        ' Joins M_DIRECTORY to M_SERVER on SERVERCODE and keeps only rows whose server name equals
        ' the selected item's text. Each vbCrLf only breaks the statement into lines; SQL treats
        ' it as whitespace.
        strSQL = strSQL & "SELECT   D.DIRECTORYCODE" & vbCrLf
        strSQL = strSQL & "        ,D.DIRECTORYNAME" & vbCrLf
        strSQL = strSQL & "FROM     M_SERVER    S" & vbCrLf
        strSQL = strSQL & "        ,M_DIRECTORY D" & vbCrLf
        strSQL = strSQL & "WHERE    D.SERVERCODE = S.SERVERCODE" & vbCrLf
        ' Doubling single quotes keeps the name inside the literal; for example O'Neil becomes
        ' 'O''Neil'.
        strSQL = strSQL & " AND     S.SERVERNAME = '" & lstServer.SelectedItem.ToString.Replace("'", "''") & "'" & vbCrLf
        strSQL = strSQL & "ORDER BY D.DIRECTORYNAME"

        ' Only the SQL changes between servers; the file stays the same.
        lstDirectory.FNM = ".\DirectoryComment.db"      'データベースファイル
        lstDirectory.SQL = strSQL                       'SQL文

    End Sub

    '+--------------------------------------------------------------------------------+
    '| イベント  :  Click                                                             |
    '| 機能      :  呼出しボタン                                                      |
    '| 返り値    :  なし                                                              |
    '| 機能説明  :  選択したサーバー情報を元にコメント参照範囲画面を起動する          |
    '| 備考      :  なし                                                              |
    '+--------------------------------------------------------------------------------+
    Private Sub cmdSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelect.Click

        ' strMSG is cleared again before each message is built, so text from one branch never
        ' carries into another.
        Dim strMSG As String
        strMSG = ""

        'サーバーの有無を確認
        If lstServer.Items.Count > 0 Then

            'サーバー名を特定
            Dim strServerCode As String
            ' The code is read from index 0 of the list's CODES, whatever item is selected, and is
            ' stored in the shared f_intServerCode field.
            strServerCode = lstServer.CODES(0)

            'サーバーコードを設定
            f_intServerCode = strServerCode

            ' A code of zero or less gets the same "server not registered" message as an empty
            ' list. Otherwise both shared fields are set before frmEditor is shown and this form
            ' closes.
            If f_intServerCode > 0 Then

                'ディレクトリの有無を確認
                If lstDirectory.SelectedItem IsNot Nothing Then

                    'ディレクトリ名を設定
                    f_strDirectoryName = lstDirectory.SelectedItem.ToString     'パス

                    '画面をアクティブにする
                    frmEditor.Show()

                    '画面を閉じる
                    Me.Close()

                Else
                    'メッセージ設定
                    strMSG = ""
                    ' The message names the selected server, trimmed of surrounding spaces, and
                    ' says it has no directory registered.
                    strMSG = strMSG & lstServer.SelectedItem.ToString.Trim & " にはディレクトリが登録されていません" & vbCrLf
                    strMSG = strMSG & "正しいディレクトリを登録して下さい"

                    'メッセージ出力
                    MsgBox(strMSG, MsgBoxStyle.Critical, mcst_strProgramName)

                End If

            Else
                ' Same text as the empty-list branch below; both tell the user to register a valid
                ' server.
                strMSG = ""
                strMSG = strMSG & "サーバーが登録されていません" & vbCrLf
                strMSG = strMSG & "正しいサーバーを登録して下さい"

                'メッセージ出力
                MsgBox(strMSG, MsgBoxStyle.Critical, mcst_strProgramName)

            End If

        Else
            ' Reached when the server list has no items, for example when M_SERVER has no rows.
            strMSG = ""
            strMSG = strMSG & "サーバーが登録されていません" & vbCrLf
            strMSG = strMSG & "正しいサーバーを登録して下さい"

            'メッセージ出力
            MsgBox(strMSG, MsgBoxStyle.Critical, mcst_strProgramName)

        End If

    End Sub

    '+--------------------------------------------------------------------------------+
    '| イベント  :  Click                                                             |
    '| 機能      :  サーバー編集メニュー                                              |
    '| 返り値    :  なし                                                              |
    '| 機能説明  :  サーバー編集画面を起動する                                        |
    '| 備考      :  なし                                                              |
    '+--------------------------------------------------------------------------------+
    Private Sub サーバー編集EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles サーバー編集EToolStripMenuItem.Click

        'サーバーメンテを開く
        frmServer.ShowDialog()

        'リスト再設定
        Call msub_setServer()

    End Sub

    '+--------------------------------------------------------------------------------+
    '| イベント  :  Click                                                             |
    '| 機能      :  終了ボタン                                                        |
    '| 返り値    :  なし                                                              |
    '| 機能説明  :  画面を閉じる                                                      |
    '| 備考      :  なし                                                              |
    '+--------------------------------------------------------------------------------+
    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click

        '画面を閉じる
        Me.Close()

    End Sub

    '+--------------------------------------------------------------------------------+
    '| イベント  :  Click                                                             |
    '| 機能      :  終了メニュー                                                      |
    '| 返り値    :  なし                                                              |
    '| 機能説明  :  処理を終了する                                                    |
    '| 備考      :  なし                                                              |
    '+--------------------------------------------------------------------------------+
    Private Sub 終了QToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了QToolStripMenuItem.Click

        '画面を閉じる
        Me.Close()

    End Sub

    '+--------------------------------------------------------------------------------+
    '| イベント  :  Click                                                             |
    '| 機能      :  判定編集メニュー                                                  |
    '| 返り値    :  なし                                                              |
    '| 機能説明  :  判定編集画面を起動する                                            |
    '| 備考      :  なし                                                              |
    '+--------------------------------------------------------------------------------+
    Private Sub 判定編集CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 判定編集CToolStripMenuItem.Click

        '対象範囲編集画面表示
        frmCope.ShowDialog()

    End Sub

End Class
