Imports System.Threading

''' <summary>
''' The program's forms, run on one thread with a message loop of its own, as the program runs
''' them; a fresh DirectoryComment.db and FTP folder in a working folder of the tests' own; and a
''' local FTP server (python3-pyftpdlib) on 127.0.0.1, port 21, with user "user", password "pass".
''' </summary>
Public Class Ui
    Implements IDisposable

    Friend Shared ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "DirectoryCommentTests")
    Friend Shared ReadOnly FtpRoot As String = Path.Combine(Root, "ftp")
    ''' <summary>The time of the folders under /pub: yesterday, 10:30 (UTC, as the server lists it).</summary>
    Friend Shared ReadOnly Recent As Date = Date.UtcNow.Date.AddDays(-1).AddHours(10.5)
    Private Shared mobjHost As Control
    Private ReadOnly mobjServer As Process

    Public Sub New()
        If Directory.Exists(Root) Then Directory.Delete(Root, True)
        Directory.CreateDirectory(Path.Combine(FtpRoot, "pub", "docs"))
        Directory.CreateDirectory(Path.Combine(FtpRoot, "pub", "archive"))
        File.WriteAllText(Path.Combine(FtpRoot, "pub", "readme.txt"), New String("x"c, 1234))
        File.WriteAllText(Path.Combine(FtpRoot, "pub", "docs", "manual.txt"), "m")
        File.SetLastWriteTimeUtc(Path.Combine(FtpRoot, "pub", "readme.txt"), New Date(2020, 1, 2, 0, 0, 0, DateTimeKind.Utc))
        For Each strFolder As String In {"archive", "docs"}
            Directory.SetLastWriteTimeUtc(Path.Combine(FtpRoot, "pub", strFolder), Recent)
        Next
        Environment.CurrentDirectory = Root
        mobjServer = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m pyftpdlib -i 127.0.0.1 -p 21 -u user -P pass -d " & FtpRoot) With {.UseShellExecute = False, .RedirectStandardError = True})
        AddHandler mobjServer.ErrorDataReceived, Sub(s, e) Return
        mobjServer.BeginErrorReadLine()
        For intTry As Integer = 1 To 50
            Try
                Using objProbe As New Net.Sockets.TcpClient("127.0.0.1", 21)
                End Using
                Exit For
            Catch ex As Exception
                Thread.Sleep(200)
            End Try
        Next
        Dim objReady As New ManualResetEvent(False)
        Dim objThread As New Thread(Sub()
                                        mobjHost = New Control()
                                        mobjHost.CreateControl()
                                        objReady.Set()
                                        Application.Run()
                                    End Sub) With {.IsBackground = True}
        objThread.SetApartmentState(ApartmentState.STA)
        objThread.Start()
        objReady.WaitOne()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        DisposeForms()
        mobjServer.Kill()
    End Sub

    ''' <summary>Disposes every window on the UI thread, the program's default instances too, so that none is left to a finalizer.</summary>
    Private Shared Sub DisposeForms()
        Run(Sub()
                For Each objForm As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    objForm.Dispose()
                Next
                For Each objProperty As Reflection.PropertyInfo In Forms.GetType().GetProperties()
                    objProperty.SetValue(Forms, Nothing)
                Next
            End Sub)
    End Sub

    ''' <summary>The program's default form instances (My.Forms) on the UI thread.</summary>
    Friend Shared ReadOnly Property Forms As Global.DirectoryComment.My.MyProject.MyForms
        Get
            Return Global.DirectoryComment.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Shows the start window, on the UI thread, as the program does.</summary>
    Friend Shared Function Selector() As frmConnectSelector
        Forms.frmConnectSelector.Show()
        Application.DoEvents()
        Return Forms.frmConnectSelector
    End Function

    ''' <summary>Runs the action on the UI thread and lets it finish what it posted.</summary>
    Friend Shared Sub Run(ByVal objAction As Action)
        mobjHost.Invoke(Sub()
                            objAction()
                            Application.DoEvents()
                        End Sub)
    End Sub

    ''' <summary>Runs the action and answers each message box it shows; returns their texts.</summary>
    Friend Shared Function Answer(ByVal enmResult As DialogResult, ByVal objAction As Action) As String
        Dim strTexts As String = ""
        Run(Sub()
                Dim objTimer As New Windows.Forms.Timer With {.Interval = 50}
                AddHandler objTimer.Tick, Sub()
                                              For Each objForm As Form In Application.OpenForms
                                                  If objForm.GetType().Name = "MessageBoxForm" AndAlso objForm.Visible Then
                                                      strTexts &= objForm.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(objForm) & vbLf
                                                      objForm.DialogResult = enmResult
                                                      Exit For
                                                  End If
                                              Next
                                          End Sub
                objTimer.Start()
                objAction()
                objTimer.Dispose()
            End Sub)
        Return strTexts
    End Function

    ''' <summary>
    ''' Runs objOpen, which opens a modal window, and runs objSteps on that window inside its modal
    ''' loop; the window is closed afterwards, and a failure in the steps fails the test.
    ''' </summary>
    Friend Shared Sub Modal(ByVal objOpen As Action, ByVal objSteps As Action(Of Form))
        Dim objError As Exception = Nothing
        Run(Sub()
                Dim objBefore As Form() = Application.OpenForms.Cast(Of Form).ToArray()
                Dim objTimer As New Windows.Forms.Timer With {.Interval = 50}
                AddHandler objTimer.Tick, Sub()
                                              Dim objDialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(objForm) objForm.Modal AndAlso objForm.Visible AndAlso Not objBefore.Contains(objForm))
                                              If objDialog Is Nothing Then Exit Sub
                                              objTimer.Dispose()
                                              Try
                                                  objSteps(objDialog)
                                              Catch ex As Exception
                                                  objError = ex
                                              Finally
                                                  If objDialog.Visible Then objDialog.Close()
                                              End Try
                                          End Sub
                objTimer.Start()
                objOpen()
            End Sub)
        If objError IsNot Nothing Then Throw New Exception("in the modal window", objError)
    End Sub

    ''' <summary>The query's rows from DirectoryComment.db, one line each, values joined with "|".</summary>
    Friend Shared Function Query(ByVal strSQL As String) As String
        Dim objTable As DataTable = New ZenvaVex.Database.conSQLite(".\DirectoryComment.db", False).gfnc_getDataTable(strSQL)
        If objTable Is Nothing Then Return ""
        Return String.Join(vbLf, objTable.Rows.Cast(Of DataRow).Select(Function(objRow) String.Join("|", objRow.ItemArray)))
    End Function

    ''' <summary>The items of a list, joined with ",".</summary>
    Friend Shared Function Items(ByVal objList As ListBox) As String
        Return String.Join(",", objList.Items.Cast(Of Object))
    End Function

    ''' <summary>A fresh DirectoryComment.db from the schema, with the program's state reset and its windows closed.</summary>
    Friend Shared Sub Reset(ByVal ParamArray strSQL() As String)
        DisposeForms()
        f_objSQLite = Nothing
        f_objDataTable_Cope = Nothing
        File.Delete("DirectoryComment.db")
        Dim objSQLite As New ZenvaVex.Database.conSQLite(".\DirectoryComment.db", True)
        objSQLite.gfnc_blnExecute(File.ReadAllText(Path.Combine(Path.GetDirectoryName(GetType(Ui).Assembly.Location), "DirectoryComment.sql")))
        For Each strLine As String In strSQL
            objSQLite.gfnc_blnExecute(strLine)
        Next
    End Sub
End Class

<CollectionDefinition("ui")>
Public Class UiCollection
    Implements ICollectionFixture(Of Ui)
End Class
