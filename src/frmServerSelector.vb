''' <summary>
''' Lets the user pick a server: on load lstServer receives the database file through FNM and the
''' query through SQL, and Select converts the first entry of lstServer.CODES into the shared
''' f_intServerCode before closing the form.
''' </summary>
Public Class frmServerSelector

    Private Const mcst_strProgramName As String = "サーバー選択"

    Private Sub frmServerSelector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = mcst_strProgramName
        Me.lstServer.FNM = ".\DirectoryComment.db"
        Me.lstServer.SQL = "SELECT SERVERCODE, SERVERNAME FROM M_SERVER ORDER BY SERVERNAME"
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelect.Click
        Dim strSelect As String

        strSelect = Me.lstServer.CODES(0)
        f_intServerCode = strSelect
        Me.Close()
    End Sub
End Class
