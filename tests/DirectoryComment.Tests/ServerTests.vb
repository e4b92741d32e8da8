''' <summary>
''' Drives the server-editing window through the shared UI fixture, covering new server codes, the
''' server picker, directory list edits and the stored password round-trip. EditServers opens the
''' editor from the start window's menu and runs the steps inside its modal loop. Pick, called from
''' inside those steps, opens the picker from the editor and chooses a server by its listed name.
''' Tests that touch the database call Ui.Reset first so codes start from a known state, then read
''' results back with Ui.Query after the windows have closed.
''' </summary>
<Collection("ui")>
Public Class ServerTests
    Private Shared Sub EditServers(ByVal objSteps As Action(Of frmServer))
        ' The editor is closed after the steps unless the steps closed it, so every value the test
        ' needs must be read inside objSteps.
        Ui.Modal(Sub() Ui.Selector().サーバー編集EToolStripMenuItem.PerformClick(), Sub(objForm) objSteps(objForm))
    End Sub

    Private Shared Sub Pick(ByVal objServer As frmServer, ByVal strName As String)
        Ui.Modal(Sub() objServer.cmdGuide.PerformClick(),
                 Sub(objForm)
                     Dim objPicker As frmServerSelector = objForm
                     ' Selecting by string only works when strName matches a listed item exactly;
                     ' the picker lists server names.
                     objPicker.lstServer.SelectedItem = strName
                     objPicker.cmdSelect.PerformClick()
                 End Sub)
    End Sub

    <Fact>
    Public Sub RegistersNewServerUnderNextCodeWithEncryptedPassword()
        Ui.Reset()
        Dim strFirst, strSecond, strShown As String
        EditServers(Sub(objForm)
                        ' On an empty schema the editor offers code "1"; after Entry saves it, the
                        ' next opening offers "2".
                        strFirst = objForm.txtCode.Text
                        objForm.txtName.Text = "local"
                        objForm.txtIpAddress.Text = "127.0.0.1"
                        objForm.txtUserName.Text = "user"
                        objForm.txtPassword.Text = "pass"
                        ' Every confirmation box raised by Entry is answered Yes, so the record is
                        ' saved.
                        Ui.Answer(DialogResult.Yes, Sub() objForm.cmdEntry.PerformClick())
                    End Sub)
        EditServers(Sub(objForm)
                        strSecond = objForm.txtCode.Text
                        Pick(objForm, "local")
                        strShown = String.Join("|", objForm.txtName.Text, objForm.txtIpAddress.Text, objForm.txtUserName.Text, objForm.txtPassword.Text)
                    End Sub)
        ' The stored value must differ from "pass" yet decrypt back to it with ffnc_strPassword(…,
        ' True).
        Dim strStored As String = Ui.Query("SELECT Password FROM M_Server WHERE ServerCode = 1")
        Assert.Equal("1", strFirst)
        Assert.Equal("2", strSecond)
        Assert.Equal("local|127.0.0.1|user|pass", strShown)
        Assert.NotEqual("pass", strStored)
        Assert.Equal("pass", ffnc_strPassword(strStored, True))
    End Sub

    <Fact>
    Public Sub PickerLoadsServerWithDirectoriesAndEntryUpdatesIt()
        ' srvB gets code 1 and srvA gets code 2, so the expected list "srvA,srvB" shows the picker
        ' sorting by name, not by code; the first M_Directory column ties /x to server 1.
        Ui.Reset("INSERT INTO M_Server VALUES (1, 'srvB', 'old.example', 'u1', '" & ffnc_strPassword("secret", False) & "'), (2, 'srvA', 'a', 'u2', '')",
                 "INSERT INTO M_Directory VALUES (1, 0, '/x'), (2, 0, '/y')")
        Dim strListed, strShown As String
        EditServers(Sub(objForm)
                        Ui.Modal(Sub() objForm.cmdGuide.PerformClick(), Sub(objPicker) strListed = Ui.Items(CType(objPicker, frmServerSelector).lstServer))
                        Pick(objForm, "srvB")
                        strShown = String.Join("|", objForm.txtName.Text, objForm.txtIpAddress.Text, objForm.txtUserName.Text, objForm.txtPassword.Text, Ui.Items(objForm.lstDirectory))
                        objForm.txtIpAddress.Text = "127.0.0.1"
                        Ui.Answer(DialogResult.Yes, Sub() objForm.cmdEntry.PerformClick())
                    End Sub)
        Assert.Equal("srvA,srvB", strListed)
        Assert.Equal("srvB|old.example|u1|secret|/x", strShown)
        ' Entry rewrites row 1 in place; no third row appears and srvA is untouched.
        Assert.Equal("1|srvB|127.0.0.1|u1" & vbLf & "2|srvA|a|u2", Ui.Query("SELECT ServerCode, ServerName, IpAddress, UserID FROM M_Server ORDER BY ServerCode"))
    End Sub

    <Fact>
    Public Sub DirectoriesAreAddedOnceUnderNextCodeAndDeleted()
        Ui.Reset()
        Dim strAdded, strDeleted, strEmpty As String
        EditServers(Sub(objForm)
                        ' "/a" is entered twice but appears once, and the list shows "/a,/b" in
                        ' sorted order.
                        For Each strName As String In {"/b", "/a", "/a"}
                            objForm.txtDirectory.Text = strName
                            objForm.cmdAdd.PerformClick()
                        Next
                        strAdded = Ui.Items(objForm.lstDirectory)
                        objForm.txtDirectory.Text = " "
                        ' A name made only of a space is refused with a message box, whose text is
                        ' returned.
                        strEmpty = Ui.Answer(DialogResult.OK, Sub() objForm.cmdAdd.PerformClick())
                        ' After sorting, index 0 is "/a", so only "/b" remains.
                        objForm.lstDirectory.SelectedIndex = 0
                        Ui.Answer(DialogResult.Yes, Sub() objForm.cmdDel.PerformClick())
                        strDeleted = Ui.Items(objForm.lstDirectory)
                    End Sub)
        Assert.Equal("/a,/b", strAdded)
        Assert.StartsWith("ディレクトリ名が入力されていません", strEmpty)
        Assert.Equal("/b", strDeleted)
        ' The surviving row's 0 is the code "/b" got as the first directory added.
        Assert.Equal("1|0|/b", Ui.Query("SELECT * FROM M_Directory"))
    End Sub

    <Fact>
    Public Sub StoredPasswordsOfUpTo15CharactersComeBackUnchanged()
        ' Letters such as "ä" take two bytes each, so their cipher text is longer.
        For intLength As Integer = 0 To 15
            ' Lengths 0 to 15 run through both an ASCII prefix and the same count of "ä".
            For Each strPassword As String In {"Pw0123456789abcdef".Substring(0, intLength), New String("ä"c, intLength)}
                Dim strStored As String = ffnc_strPassword(strPassword, False)
                Assert.DoesNotContain("=", strStored)
                Assert.Equal(strPassword, ffnc_strPassword(strStored, True))
            Next
        Next
    End Sub
End Class
