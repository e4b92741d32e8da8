''' <summary>
''' Opens the cope editor from the selector's menu with Ui.Modal and runs the given steps on the
''' modal frmCope. List entries read "code：name". The table also holds a row 0 "なし" that these tests
''' never insert and the list never shows.
''' </summary>
<Collection("ui")>
Public Class CopeTests
    Private Shared Sub EditCopes(ByVal objSteps As Action(Of frmCope))
        Ui.Modal(Sub() Ui.Selector().判定編集CToolStripMenuItem.PerformClick(), Sub(objForm) objSteps(objForm))
    End Sub

    <Fact>
    Public Sub AddInsertsNewCodeAndRenamesExistingOne()
        Ui.Reset("INSERT INTO M_Cope VALUES (1, '確認')")
        Dim strListed, strAdded As String
        EditCopes(Sub(objForm)
                      strListed = Ui.Items(objForm.lstCope)
                      ' Code 2 is new and is inserted. Code 1 already exists, so its name changes
                      ' from 確認 to 済. An empty code must add nothing.
                      For Each strEntry As String() In {New String() {"2", "保留"}, New String() {"1", "済"}, New String() {"", "空"}}
                          objForm.txtCode.Text = strEntry(0)
                          objForm.txtName.Text = strEntry(1)
                          objForm.cmdAdd.PerformClick()
                      Next
                      strAdded = Ui.Items(objForm.lstCope)
                  End Sub)
        Assert.Equal("1：確認", strListed)
        Assert.Equal("1：済,2：保留", strAdded)
        ' Row 0 is absent from lstCope but still in the table, and it is unchanged by any of the
        ' three clicks.
        Assert.Equal("0|なし" & vbLf & "1|済" & vbLf & "2|保留", Ui.Query("SELECT * FROM M_Cope ORDER BY CopeCode"))
    End Sub

    <Fact>
    Public Sub ChosenRowFillsBoxesAndIsDeletedOrCleared()
        Ui.Reset("INSERT INTO M_Cope VALUES (1, '確認'), (2, '保留')")
        Dim strChosen, strCleared, strEmptyDelete, strAfterDelete As String
        EditCopes(Sub(objForm)
                      objForm.lstCope.SelectedIndex = 1
                      ' Choosing index 1 (code 2) copies its code and name into the boxes.
                      strChosen = objForm.txtCode.Text & "|" & objForm.txtName.Text
                      ' Button1 empties both boxes.
                      objForm.Button1.PerformClick()
                      strCleared = objForm.txtCode.Text & "|" & objForm.txtName.Text
                      ' With the boxes empty, delete asks no question, so Ui.Answer captures no
                      ' message text.
                      strEmptyDelete = Ui.Answer(DialogResult.Yes, Sub() objForm.cmdDel.PerformClick())
                      objForm.lstCope.SelectedIndex = 0
                      ' Index 0 is code 1. Answering Yes deletes it, and the boxes are emptied
                      ' again afterwards.
                      Ui.Answer(DialogResult.Yes, Sub() objForm.cmdDel.PerformClick())
                      strAfterDelete = Ui.Items(objForm.lstCope) & "|" & objForm.txtCode.Text & "|" & objForm.txtName.Text
                  End Sub)
        Assert.Equal("2|保留", strChosen)
        Assert.Equal("|", strCleared)
        Assert.Equal("", strEmptyDelete)
        Assert.Equal("2：保留||", strAfterDelete)
        ' Code 0 survives; only code 1 went.
        Assert.Equal("0,2", Ui.Query("SELECT group_concat(CopeCode) FROM M_Cope"))
    End Sub
End Class
