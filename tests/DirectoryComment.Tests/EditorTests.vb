''' <summary>
''' Tests the editor against a local FTP server whose /pub holds the folders archive and docs and
''' the file readme.txt, with manual.txt inside docs. OpenEditor seeds the server, its start
''' directory and two cope rows, and Choose passes the selector. Mouse then raises the ListView's
''' protected handlers by reflection. Comment and Register right-click an entry to reach the modal
''' frmComment. Rows flattens the list to "name|date|size|permission|cope|comment" lines, which the
''' asserts compare against DirectoryComment rows read back with Ui.Query.
''' </summary>
<Collection("ui")>
Public Class EditorTests
    ''' <summary>
    ''' {0} takes whatever ffnc_strPassword returns for the plain password, so the stored column is
    ''' in the form the program reads back.
    ''' </summary>
    Private Const mcst_strServer As String = "INSERT INTO M_Server VALUES (1, 'local', '127.0.0.1', 'user', '{0}')"
    Private Const mcst_strStart As String = "INSERT INTO M_Directory VALUES (1, 0, '/pub')"

    ''' <summary>A fresh database with the local FTP server and its start directory /pub, and the editor opened on it.</summary>
    Private Shared Function OpenEditor(ByVal ParamArray strSQL() As String) As frmEditor
        ' Cope rows 1 and 2 give the comment dialog its choices "なし,確認,保留", with なし first.
        Ui.Reset({String.Format(mcst_strServer, ffnc_strPassword("pass", False)), mcst_strStart, "INSERT INTO M_Cope VALUES (1, '確認'), (2, '保留')"}.Concat(strSQL).ToArray())
        Dim objEditor As frmEditor = Nothing
        Ui.Run(Sub()
                   ' Choose runs inside Ui.Run, so the editor that the select button opens is
                   ' reached through Ui.Forms before the run ends.
                   Choose(Ui.Selector())
                   objEditor = Ui.Forms.frmEditor
               End Sub)
        Return objEditor
    End Function

    Private Shared Sub Choose(ByVal objSelector As frmConnectSelector)
        objSelector.lstServer.SelectedIndex = 0
        objSelector.lstDirectory.SelectedIndex = 0
        objSelector.cmdSelect.PerformClick()
    End Sub

    Private Shared Function Rows(ByVal objEditor As frmEditor) As String
        ' Each row's subitems are joined with "|" and the rows with LF, so a row with no cope or
        ' comment ends in "||".
        Return String.Join(vbLf, objEditor.ListView1.Items.Cast(Of ListViewItem).Select(Function(objItem) String.Join("|", objItem.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(objSub) objSub.Text))))
    End Function

    ''' <summary>Selects the entry and raises the list's event as a mouse does (OnDoubleClick, OnMouseClick).</summary>
    Private Shared Sub Mouse(ByVal objEditor As frmEditor, ByVal strName As String, ByVal strEvent As String, ByVal objArgs As EventArgs)
        objEditor.ListView1.SelectedItems.Clear()
        ' The entry is selected before the event is raised, so the handlers find it among
        ' SelectedItems, as they would after a real click.
        objEditor.ListView1.FindItemWithText(strName, False, 0, False).Selected = True
        ' OnDoubleClick and OnMouseClick are protected on Control, hence the NonPublic or Instance
        ' lookup. Invoking them on ListView1 raises DoubleClick or MouseClick to the form's
        ' handlers.
        GetType(Control).GetMethod(strEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(objEditor.ListView1, {objArgs})
    End Sub

    ''' <summary>Right-clicks the entry and runs the steps in the comment window it opens.</summary>
    Private Shared Sub Comment(ByVal objEditor As frmEditor, ByVal strName As String, ByVal objSteps As Action(Of frmComment))
        ' Right button, one click at (5, 5), wheel delta 0.
        Ui.Modal(Sub() Mouse(objEditor, strName, "OnMouseClick", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)), Sub(objForm) objSteps(objForm))
    End Sub

    Private Shared Sub Register(ByVal objEditor As frmEditor, ByVal strName As String, ByVal strCope As String, ByVal strComment As String)
        Comment(objEditor, strName, Sub(objForm)
                                        ' The cope is chosen by its displayed name, not its code.
                                        objForm.ddlCope.SelectedItem = strCope
                                        objForm.txtComment.Text = strComment
                                        objForm.cmdEntry.PerformClick()
                                    End Sub)
    End Sub

    <Fact>
    Public Sub OpensStartDirectoryFoldersFirstWithStoredComments()
        ' Stored columns are server code, two path values, name, object type ("-" for a file),
        ' cope code and comment.
        Dim objEditor As frmEditor = OpenEditor("INSERT INTO DirectoryComment VALUES (1, '/pub', '/pub', 'readme.txt', '-', 1, '見た')")
        Dim strTitle, strRows As String, blnSelectorOpen As Boolean
        Ui.Run(Sub()
                   strTitle = objEditor.Text
                   strRows = Rows(objEditor)
                   blnSelectorOpen = Application.OpenForms.OfType(Of frmConnectSelector).Any()
               End Sub)
        ' Both folders show the full Ui.Recent time, while readme.txt shows only "20/01/02". Sizes
        ' are grouped ("1,234") and folders show "<dir>". Folders come before files.
        Dim strRecent As String = Format(Ui.Recent, "yy/MM/dd HH:mm:ss")
        Assert.Equal("ディレクトリーコメント - local : /pub", strTitle)
        Assert.Equal("archive|" & strRecent & "|<dir>|drwxr-xr-x||" & vbLf &
                     "docs|" & strRecent & "|<dir>|drwxr-xr-x||" & vbLf &
                     "readme.txt|20/01/02|1,234|-rw-r--r--|確認|見た", strRows)
        ' The chosen server code and directory stay in the shared values after the selector has
        ' closed.
        Assert.Equal(1, f_intServerCode)
        Assert.Equal("/pub", f_strDirectoryName)
        Assert.False(blnSelectorOpen)
    End Sub

    <Fact>
    Public Sub WrongPasswordShowsFailureAndClosesEditor()
        ' The stored password is that of "wrong", so the logon is refused.
        Ui.Reset(String.Format(mcst_strServer, ffnc_strPassword("wrong", False)), mcst_strStart)
        Dim blnEditorOpen As Boolean
        Dim strMessage As String = Ui.Answer(DialogResult.OK, Sub() Choose(Ui.Selector()))
        ' Only editors not yet disposed count, so an editor that was created and then closed does
        ' not fail the check.
        Ui.Run(Sub() blnEditorOpen = Application.OpenForms.OfType(Of frmEditor).Any(Function(objForm) Not objForm.IsDisposed))
        Assert.Equal("サーバーへの接続に失敗しました。" & vbLf, strMessage)
        Assert.False(blnEditorOpen)
    End Sub

    <Fact>
    Public Sub DoubleClickOpensFolderAndDotDotGoesBack()
        Dim objEditor As frmEditor = OpenEditor()
        Dim strInside, strBack As String
        Ui.Run(Sub()
                   Mouse(objEditor, "docs", "OnDoubleClick", EventArgs.Empty)
                   ' Opening docs joins its name to the current path ("/pub/docs"), and ".."
                   ' becomes the first row.
                   strInside = objEditor.lblDirectory.Text & vbLf & Rows(objEditor)
                   ' The ".." row has no remedy or comment to edit, so a right-click on it does nothing.
                   Mouse(objEditor, "..", "OnMouseClick", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                   Mouse(objEditor, "..", "OnDoubleClick", EventArgs.Empty)
                   strBack = objEditor.lblDirectory.Text & vbLf & objEditor.ListView1.Items(0).Text
               End Sub)
        ' manual.txt has an ungrouped size of "1", any date, and empty cope and comment columns.
        Assert.Matches("^/pub/docs\n\.\.\n(manual\.txt\|.*\|1\|-rw-r--r--\|\|)$", strInside)
        ' Back in /pub, archive is first again.
        Assert.Equal("/pub" & vbLf & "archive", strBack)
    End Sub

    <Fact>
    Public Sub RegisteredCommentIsStoredAndShownAgainAfterListing()
        Dim objEditor As frmEditor = OpenEditor()
        Dim strDialog, strRow As String
        Ui.Run(Sub()
                   ' The dialog shows the full path of the entry and defaults to なし.
                   Comment(objEditor, "readme.txt", Sub(objForm) strDialog = objForm.lblDirectoryName.Text & "|" & String.Join(",", objForm.ddlCope.Items.Cast(Of Object)) & "|" & objForm.ddlCope.Text)
                   Register(objEditor, "readme.txt", "確認", "見た")
                   ' Opening docs and returning relists /pub, so the row must come from the stored
                   ' comment, not from what the dialog last wrote.
                   Mouse(objEditor, "docs", "OnDoubleClick", EventArgs.Empty)
                   Mouse(objEditor, "..", "OnDoubleClick", EventArgs.Empty)
                   strRow = Rows(objEditor).Split(vbLf).Last()
               End Sub)
        Assert.Equal("/pub/readme.txt|なし,確認,保留|なし", strDialog)
        Assert.EndsWith("|確認|見た", strRow)
        ' The file gets type "-" and cope code 1 under server 1.
        Assert.Equal("1|/pub|/pub|readme.txt|-|1|見た", Ui.Query("SELECT * FROM DirectoryComment"))
    End Sub

    <Fact>
    Public Sub CancelChangesNothingAndNoRemedyDeletes()
        Dim objEditor As frmEditor = OpenEditor("INSERT INTO DirectoryComment VALUES (1, '/pub', '/pub', 'readme.txt', '-', 1, '見た')")
        Dim strCancelled, strDeleted As String
        Ui.Run(Sub()
                   ' A folder is stored with type "d".
                   Register(objEditor, "docs", "保留", "後で")
                   Comment(objEditor, "readme.txt", Sub(objForm) objForm.cmdCancel.PerformClick())
                   strCancelled = Ui.Query("SELECT PathName, ObjectType, CopeCode, Comment FROM DirectoryComment ORDER BY PathName")
                   ' なし with an empty comment removes readme.txt's stored row, leaving its cope
                   ' and comment columns empty.
                   Register(objEditor, "readme.txt", "なし", "")
                   strDeleted = Rows(objEditor).Split(vbLf).Last()
                   ' archive has no stored row, so this must write nothing.
                   Register(objEditor, "archive", "なし", "")
               End Sub)
        ' Nothing was written for archive, and another program can still write to the file.
        Dim objOther As Process = Process.Start(New ProcessStartInfo("sqlite3", "DirectoryComment.db ""UPDATE M_Cope SET CopeName = CopeName""") With {.UseShellExecute = False})
        objOther.WaitForExit()
        Assert.Equal(0, objOther.ExitCode)
        Assert.Equal("docs|d|2|後で" & vbLf & "readme.txt|-|1|見た", strCancelled)
        Assert.EndsWith("|-rw-r--r--||", strDeleted)
        Assert.Equal("docs", Ui.Query("SELECT PathName FROM DirectoryComment"))
    End Sub

    <Fact>
    Public Sub ReselectClosesEditorAndOpensANewOne()
        Dim objEditor As frmEditor = OpenEditor()
        Dim blnClosed As Boolean, strRows As String, objNew As frmEditor
        Ui.Run(Sub()
                   ' The editor is disposed as soon as the menu click returns. DoEvents lets
                   ' pending messages run before exactly one selector is looked for; Single throws
                   ' on none or several.
                   objEditor.環境選択RToolStripMenuItem.PerformClick()
                   blnClosed = objEditor.IsDisposed
                   Application.DoEvents()
                   Choose(Application.OpenForms.OfType(Of frmConnectSelector).Single())
                   objNew = Ui.Forms.frmEditor
                   strRows = Rows(objNew)
               End Sub)
        Assert.True(blnClosed)
        Assert.NotSame(objEditor, objNew)
        Assert.StartsWith("archive|", strRows)
    End Sub

    <Fact>
    Public Sub AboutBoxShowsProgramAndVersion()
        Dim objEditor As frmEditor = OpenEditor()
        Dim strShown As String, blnIcon As Boolean
        Ui.Modal(Sub() objEditor.バージョン情報AToolStripMenuItem.PerformClick(),
                 Sub(objForm)
                     ' Ui.Modal hands over the modal form, which must be a frmAbout for this
                     ' assignment to succeed.
                     Dim objAbout As ZenvaVex.frmAbout = objForm
                     strShown = String.Join("|", objAbout.ProgramName, objAbout.Version, objAbout.Copyright)
                     ' "Is" compares references, so the box must be given the editor's own Icon
                     ' object.
                     blnIcon = objAbout.Icon Is objEditor.Icon
                     ' The steps dispose the box themselves.
                     objAbout.Dispose()
                 End Sub)
        Assert.Equal("ディレクトリーコメント|1.1.0|2009-2010 (C) by Example Software", strShown)
        Assert.True(blnIcon)
    End Sub

    <Fact>
    Public Sub ContentsHandsManualAddressToProcessStart()
        ' Mono runs an address found as a program on PATH before it asks the desktop's opener, so a
        ' script at that path on PATH stands in for the opener and records what it was handed.
        Dim strBin As String = Path.Combine(Ui.Root, "bin")
        Dim strOpener As String = Path.Combine(strBin, "http:", "support.example", "help", "DirectoryComment_1_1", "DirectoryComment_Manual_1_1_0.pdf")
        Dim strRecord As String = Path.Combine(Ui.Root, "opened.txt")
        Directory.CreateDirectory(Path.GetDirectoryName(strOpener))
        ' The script writes $0, the path it was started by, into opened.txt.
        File.WriteAllText(strOpener, "#!/bin/sh" & vbLf & "echo ""$0"" > " & strRecord & vbLf)
        ' The script needs the execute bit before a PATH lookup can start it.
        Process.Start("chmod", "+x " & strOpener).WaitForExit()
        ' Putting bin first on this process's PATH passes it on to processes started from here.
        Environment.SetEnvironmentVariable("PATH", strBin & ":" & Environment.GetEnvironmentVariable("PATH"))
        Dim objEditor As frmEditor = OpenEditor()
        Ui.Run(Sub() objEditor.目次CToolStripMenuItem.PerformClick())
        ' The opener starts asynchronously, so this polls up to 50 times at 100 ms (5 seconds) for
        ' the record.
        For intTry As Integer = 1 To 50
            If File.Exists(strRecord) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal(Path.Combine(strBin, "http://support.example/help/DirectoryComment_1_1/DirectoryComment_Manual_1_1_0.pdf"), File.ReadAllText(strRecord).Trim())
    End Sub
End Class
