Public Class frmComment
    ' プログラム名
    Const mcst_strProgramName As String = "コメント登録"

    '
    '機能      : フォームロード
    '
    '返り値    : なし
    '
    Private Sub frmComment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' タイトル
        Me.Text = mcst_strProgramName
        ' Only 登録 ends the dialog with OK, also when this window was shown before.
        Me.DialogResult = DialogResult.None

        ' ディレクトリ表示
        If f_strPath = "/" Then
            ' Joining the root "/" with another slash would give "//name", so the name is appended
            ' directly; e.g. "/" and "a" shows "/a", "/x" and "a" shows "/x/a".
            lblDirectoryName.Text = "/" & f_strName
        Else
            lblDirectoryName.Text = f_strPath & "/" & f_strName
        End If

        ' 対処方法データが取得されていない場合データ取得
        If f_objDataTable_Cope Is Nothing Then

            ' 対処方法データ取得
            f_objDataTable_Cope = f_objSQLite.gfnc_getDataTable("SELECT * FROM M_Cope ORDER BY CopeCode")

            ' データがない場合終了
            If f_objDataTable_Cope Is Nothing Then
                Dim strErr As String = "対処方法が取得できませんでした。"
                MsgBox(strErr, vbCritical, mcst_strProgramName)
                Me.Close()
                Exit Sub
            End If

            ddlCope.Items.Clear()

            Dim inti As Integer
            For inti = 0 To f_objDataTable_Cope.Rows.Count - 1
                ' Column 1 is the shown name; Register matches on it to find the code in column 0.
                ddlCope.Items.Add(f_objDataTable_Cope.Rows(inti).Item(1).ToString())
            Next
        End If

        If f_strCope = "" Then
            ddlCope.SelectedIndex = 0
        Else
            ddlCope.Text = f_strCope
        End If

        txtComment.Text = f_strComment

    End Sub

    '
    '機能      : 登録ボタン 処理
    '
    '返り値    : なし
    '
    Private Sub cmdEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEntry.Click
        Dim inti As Integer

        ' If no row matches the displayed text, f_strCopeCode and f_strCope keep their previous
        ' values.
        For inti = 0 To f_objDataTable_Cope.Rows.Count - 1
            If ddlCope.Text = f_objDataTable_Cope.Rows(inti).Item(1).ToString().Trim() Then
                f_strCopeCode = f_objDataTable_Cope.Rows(inti).Item(0).ToString().Trim()
                ' Code 0 stores an empty name, so the next load falls back to the first list
                ' entry.
                If f_strCopeCode = 0 Then
                    f_strCope = ""
                Else
                    f_strCope = f_objDataTable_Cope.Rows(inti).Item(1).ToString().Trim()
                End If
                Exit For
            End If
        Next

        f_strComment = txtComment.Text.Trim()
        Me.DialogResult = DialogResult.OK
    End Sub

    '
    '機能      : キャンセルボタン 処理
    '
    '返り値    : なし
    '
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Nothing is assigned here, and the dialog ends with Cancel, so the caller writes nothing.
        Me.Close()
    End Sub
End Class
