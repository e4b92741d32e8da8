<Collection("ui")>
Public Class EditorTests
    Private Shared Function Rows(ByVal objEditor As frmEditor) As String
        Return String.Join(vbLf, objEditor.ListView1.Items.Cast(Of ListViewItem).Select(Function(objItem) String.Join("|", objItem.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(objSub) objSub.Text))))
    End Function

    <Fact>
    Public Sub OpensStartDirectoryOverFtp()
        Ui.Reset("INSERT INTO M_Server VALUES (1, 'local', '127.0.0.1', 'user', '" & ffnc_strPassword("pass", False) & "')", "INSERT INTO M_Directory VALUES (1, 0, '/pub')")
        Dim strRows As String = "", strTitle As String = ""
        Ui.Run(Sub()
                   Ui.Forms.frmConnectSelector.Show()
                   Application.DoEvents()
                   Ui.Forms.frmConnectSelector.lstServer.SelectedIndex = 0
                   Ui.Forms.frmConnectSelector.lstDirectory.SelectedIndex = 0
                   Ui.Forms.frmConnectSelector.cmdSelect.PerformClick()
                   strRows = Rows(Ui.Forms.frmEditor)
                   strTitle = Ui.Forms.frmEditor.Text
               End Sub)
        File.WriteAllText("/tmp/rows.txt", strTitle & vbLf & strRows)
    End Sub
End Class
