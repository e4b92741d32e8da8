''' <summary>
''' Drives the server-and-directory selector window through the shared Ui helpers; being in the "ui"
''' xUnit collection, these tests never run in parallel with other classes in that collection. Each
''' test seeds the tables with Ui.Reset, then acts on the form inside Ui.Run or Ui.Answer. The
''' asserts run afterwards, on strings captured inside those calls.
''' </summary>
<Collection("ui")>
Public Class ConnectSelectorTests
    ''' <summary>
    ''' srvB has code 1 but comes before srvA only in insertion order, so a list sorted by name
    ''' differs from both insertion and code order. The last column is left empty.
    ''' </summary>
    Private Const mcst_strServers As String = "INSERT INTO M_Server VALUES (1, 'srvB', '127.0.0.1', 'user', ''), (2, 'srvA', '127.0.0.1', 'user', '')"

    <Fact>
    Public Sub StartWindowListsServersByName()
        Ui.Reset(mcst_strServers)
        Dim strItems As String = ""
        Ui.Run(Sub() strItems = Ui.Items(Ui.Selector().lstServer))
        Assert.Equal("srvA,srvB", strItems)
    End Sub

    <Fact>
    Public Sub ChoosingServerListsItsDirectoriesByName()
        ' srvA (code 2) gets /z then /a, and /b belongs to srvB. Index 0 in the name-sorted server
        ' list is srvA, so only "/a,/z" may appear, sorted.
        Ui.Reset(mcst_strServers, "INSERT INTO M_Directory VALUES (2, 0, '/z'), (2, 1, '/a'), (1, 0, '/b')")
        Dim strItems As String = ""
        Ui.Run(Sub()
                   Dim objForm As frmConnectSelector = Ui.Selector()
                   objForm.lstServer.SelectedIndex = 0
                   strItems = Ui.Items(objForm.lstDirectory)
               End Sub)
        Assert.Equal("/a,/z", strItems)
    End Sub

    <Fact>
    Public Sub SelectWithoutDirectoryOrServerTellsWhatIsMissing()
        Ui.Reset(mcst_strServers)
        Dim strNoDirectory As String = Ui.Answer(DialogResult.OK, Sub()
                                                                      ' Index 1 of the name-sorted list is srvB, which has
                                                                      ' no M_Directory rows, so the message names it.
                                                                      Ui.Selector().lstServer.SelectedIndex = 1
                                                                      Ui.Forms.frmConnectSelector.cmdSelect.PerformClick()
                                                                  End Sub)
        Ui.Reset(mcst_strServers)
        ' Here servers exist but none is selected. The next case has an empty database. Both give
        ' the same message.
        Dim strNoServer As String = Ui.Answer(DialogResult.OK, Sub() Ui.Selector().cmdSelect.PerformClick())
        Ui.Reset()
        Dim strEmpty As String = Ui.Answer(DialogResult.OK, Sub() Ui.Selector().cmdSelect.PerformClick())
        Assert.StartsWith("srvB にはディレクトリが登録されていません", strNoDirectory)
        Assert.StartsWith("サーバーが登録されていません", strNoServer)
        Assert.StartsWith("サーバーが登録されていません", strEmpty)
        ' None of the three failed selections may leave a server code behind.
        Assert.Equal(0, f_intServerCode)
    End Sub

    <Fact>
    Public Sub QuitButtonAndMenuCloseTheWindow()
        Ui.Reset()
        Dim blnButton, blnMenu As Boolean
        Ui.Run(Sub()
                   Ui.Selector().cmdQuit.PerformClick()
                   ' OpenForms must be empty right after each click, so both the button and the
                   ' menu item close the selector itself.
                   blnButton = Application.OpenForms.Count = 0
                   Ui.Selector().終了QToolStripMenuItem.PerformClick()
                   blnMenu = Application.OpenForms.Count = 0
               End Sub)
        Assert.True(blnButton)
        Assert.True(blnMenu)
    End Sub
End Class
