''' <summary>
''' Lists one FTP directory at a time in ListView1 and lets the user attach a "cope" and a comment
''' to each directory or file, stored in the SQLite table DirectoryComment. Every listing goes
''' through ffnc_blnConnectServer, which connects, fills the list with DirectoryItem and FileItem
''' rows, and overlays the stored comments through msub_setComment. Callers then always call
''' fsub_DisconnectServer, because a held FtpClient makes the next connect return False. Navigation
''' and editing share module-level f_ values with frmComment and the rest of the program. A
''' right-click edit is written by mfnc_blnEntry inside one transaction, using SQL text built by the
''' mfnc_sql functions.
''' </summary>
Public Class frmEditor

    Private Const mcst_strProgramID As String = ""
    ''' <summary>
    ''' Serves as the message box caption and as the prefix of the form title.
    ''' </summary>
    Private Const mcst_strProgramName As String = "ディレクトリーコメント"

    ''' <summary>
    ''' Nothing while no connection is held; ffnc_blnConnectServer refuses to connect while this is
    ''' set.
    ''' </summary>
    Private FtpClient As TKFP.Net.FtpClient
    Private CurrentDirectory As TKFP.IO.DirectoryInfo
    Private startdirectory As TKFP.IO.DirectoryInfo
    Private m_strCope As String
    Private m_strComment As String

    ''' <summary>
    ''' One list row per subdirectory, keeping its DirectoryInfo. There are six subitems: name,
    ''' date, "&lt;dir&gt;", permission string, and two blanks that msub_setComment fills. Code
    ''' elsewhere reads the permission, cope and comment columns as Columns.Count - 3, - 2 and - 1,
    ''' so the ListView needs exactly six columns in this order.
    ''' </summary>
    Private Class DirectoryItem
        Inherits ListViewItem
        Friend Directory As TKFP.IO.DirectoryInfo

        ' Konstruktor
        Friend Sub New(ByVal Directory As TKFP.IO.DirectoryInfo)
            Dim strDate As String
            strDate = ""
            ' Referenz auf Verzeichnis-Objekt durch Objekt enthalten
            Me.Directory = Directory
            ' Subitems (Name, Größe, Datum usw.) hinzufügen.
            Text = Directory.Name
            ' The date part "yy/MM/dd " is nine characters, so Mid from 10 is the time. "09/03/15
            ' 00:00:00" becomes "09/03/15", which hides a midnight time.
            strDate = Format(Directory.LastWriteTime, "yy/MM/dd HH:mm:ss")
            If Mid(strDate, 10) = "00:00:00" Then strDate = Mid(strDate, 1, 8)
            SubItems.Add(strDate)
            ' Verzeichnis eben (wird zunächst als "<dir>" aufgeführt...)
            SubItems.Add("<dir>")
            ' Builds the permission string with the default form instance, with "d" as the type
            ' letter.
            SubItems.Add(My.Forms.frmEditor.mfnc_Permition("d", Directory.Permission.PermissionCode))
            SubItems.Add("")
            SubItems.Add("")
            ' Zugehöriges Symbol
            ImageIndex = 0
        End Sub
    End Class

    ''' <summary>
    ''' Same six-column layout as DirectoryItem, except for the size column and the "-" type letter.
    ''' </summary>
    Private Class FileItem
        Inherits ListViewItem
        Friend File As TKFP.IO.FileInfo

        ' Konstruktor
        Friend Sub New(ByVal File As TKFP.IO.FileInfo)
            Dim strDate As String
            strDate = ""
            ' Referenz auf Datei-Objekt durch Objekt enthalten
            Me.File = File
            ' Subitems (Name, Größe, Datum usw.) hinzufügen.
            Text = File.Name
            strDate = Format(File.LastWriteTime, "yy/MM/dd HH:mm:ss")
            If Mid(strDate, 10) = "00:00:00" Then strDate = Mid(strDate, 1, 8)
            SubItems.Add(strDate)
            ' Dateigröße.NET-Framework formatieren lassen
            SubItems.Add(File.Length.ToString("#,##0"))
            SubItems.Add(My.Forms.frmEditor.mfnc_Permition("-", File.Permission.PermissionCode))
            SubItems.Add("")
            SubItems.Add("")
            ' Zugehöriges Symbol
            ImageIndex = 1
        End Sub
    End Class

    ''' <summary>
    ''' Resizing the last column from msub_setColumnWidth raises this event again for the last
    ''' index. The guard stops that recursion and refits only when another column changed.
    ''' </summary>
    Private Sub ListView1_ColumnWidthChanged(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.ColumnWidthChangedEventArgs) _
        Handles ListView1.ColumnWidthChanged

        If e.ColumnIndex < ListView1.Columns.Count - 1 Then
            msub_setColumnWidth()
        End If
    End Sub

    ''' <summary>
    ''' Stretches the last column to fill the rest of the ListView, less 20 pixels. For example, a
    ''' width of 600 with other columns totalling 480 gives the last column 100.
    ''' </summary>
    Private Sub msub_setColumnWidth()
        Dim intCnt As Integer
        Dim intWidth As Long
        intWidth = 0
        For intCnt = 0 To ListView1.Columns.Count - 2
            intWidth = intWidth + ListView1.Columns(intCnt).Width
        Next intCnt
        ' After the loop, intCnt equals Columns.Count - 1, which is the last column.
        ListView1.Columns(intCnt).Width = ListView1.Width - intWidth - 20
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ListView1.DoubleClick

        Dim objTag As ListViewItem

        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        ' The ".." row is a plain ListViewItem. Its target is the parent of the path shown in the
        ' label, not of f_strPath.
        If ListView1.SelectedItems(0).Text = ".." Then
            f_strPath = mfnc_strParentPath(lblDirectory.Text)
            If Not ffnc_blnConnectServer(f_strUserName, f_strPassword, f_strIpAddress, f_strPath) Then MsgBox("サーバーへの接続に失敗しました。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, mcst_strProgramName)
            ' The listing is already filled while connecting, so the connection is dropped at
            ' once. Disconnecting also lets the next connect go ahead.
            fsub_DisconnectServer()
        Else
            objTag = ListView1.SelectedItems(0)
            ' Double-clicking a FileItem does nothing.
            If TypeOf objTag Is DirectoryItem Then
                ' Avoids a double slash at the root: "/" plus "etc" gives "/etc", not "//etc".
                If f_strPath = "/" Then
                    f_strPath = "/" & objTag.Text
                Else
                    f_strPath = f_strPath & "/" & objTag.Text
                End If
                If Not ffnc_blnConnectServer(f_strUserName, f_strPassword, f_strIpAddress, f_strPath) Then MsgBox("サーバーへの接続に失敗しました。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, mcst_strProgramName)
                fsub_DisconnectServer()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns True once the list holds the directories, then the files of strServerPath, with
    ''' stored comments applied. The label is updated first, even when the connect then fails. A
    ''' trailing slash is stripped only for the FTP path, so "/a/b/" is listed as "/a/b". The label,
    ''' and so the database key, keeps the slash.
    ''' </summary>
    Friend Function ffnc_blnConnectServer(ByVal strUID As String, ByVal strPWD As String, _
        ByVal strServer As String, ByVal strServerPath As String) As Boolean
        Dim blnRet As Boolean
        blnRet = False
        Try
            lblDirectory.Text = strServerPath
            Dim strUnix As String
            If Mid(strServerPath, strServerPath.Length, 1) = "/" Then
                strUnix = Mid(strServerPath, 1, strServerPath.Length - 1)
            Else
                strUnix = strServerPath
            End If

            ' Leaves the list untouched and returns False while a previous client is still held.
            If FtpClient IsNot Nothing Then
                Return blnRet
            End If

            ' FTP-Client instanzieren
            Dim objLoginInfo As New TKFP.Net.BasicFtpLogon(strUID, strPWD) ' Anmeldeinformationen
            ' Always uses port 21.
            FtpClient = New TKFP.Net.FtpClient(objLoginInfo, strServer, 21)    ' Client

            ' Einige Eigenschaften setzen
            FtpClient.ConnectionMode = TKFP.Net.ConnectionModes.Passive
            FtpClient.ListType = TKFP.Net.ListType.DirectoryListCommand ' Standard-"Listen"-Kommando (Dateien und Verzeichnisse in diesem Verz.)
            FtpClient.ListCacheValidityInterval = 60  ' 60 Sekunden behalten wie im Cache enthaltene Listen
            FtpClient.FileSystemCacheValidityInterval = 60

            ' Ich verwende einen "Unix"-Parser, will nicht erst einen Verbindungsdialog sehen...
            FtpClient.ListDataLoader = New TKFP.IO.UnixListDataLoader

            ' Versuchen zu verbinden...
            If Not FtpClient.Connect Then  ' Verbindung fehlgeschlagen
                ' Releases the failed client so that a later call can try again.
                FtpClient.Close()
                FtpClient = Nothing
                Return blnRet
            End If
            ' DirectoryInfo-Objekt mit diesem FtpClient-Objekt instanzieren
            Dim objCurrentDirectory As New TKFP.IO.DirectoryInfo(FtpClient, strUnix)

            ' Alte Einträge in der Liste (wichtig wenn aktuell im Cache...) löschen und mit den neuen Objekten des Verzeichnisses füllen.
            ListView1.Items.Clear()
            ' Only directories below the start directory f_strDirectoryName get a ".." row. The
            ' check compares the path text as passed, including any trailing slash.
            If strServerPath <> f_strDirectoryName Then
                ListView1.Items.Add("..")
            End If
            Dim objDir As TKFP.IO.DirectoryInfo
            ' Zunächst die Verzeichnisse hinzufügen
            For Each objDir In objCurrentDirectory.GetDirectories()
                ListView1.Items.Add(New DirectoryItem(objDir))  ' DirectoryItem verweist auf Directory-Objekt...
            Next
            ' Hier werden dann die Dateien gemittels der DirectoryInfo-Methode [GetFiles] aufgelistet.
            Dim objFile As TKFP.IO.FileInfo
            ' Now the files of the directory
            For Each objFile In objCurrentDirectory.GetFiles("*")
                ListView1.Items.Add(New FileItem(objFile))       ' FileItem verweist auf File-Objekt...
            Next
            ' Uses the label text, which is strServerPath as given, so comments are looked up
            ' under the same key that right-click edits write.
            msub_setComment(lblDirectory.Text)

            blnRet = True
        Catch ex As Exception
            ' Any failure here, such as a listing error, gives False. FtpClient may still be set,
            ' which is why callers disconnect after failures as well.
            blnRet = False
        End Try

        Return blnRet
    End Function

    ''' <summary>
    ''' Does nothing when no client is held, so it can be called after a failed connect.
    ''' </summary>
    Friend Sub fsub_DisconnectServer()
        If FtpClient Is Nothing Then Exit Sub
        FtpClient.Close()
        FtpClient = Nothing
    End Sub

    ''' <summary>
    ''' Turns a numeric permission code into ls-style text, for example "d" and "755" giving
    ''' "drwxr-xr-x". Only the first three characters are read. A digit with no matching case
    ''' repeats the previous triplet.
    ''' </summary>
    Private Function mfnc_Permition(ByVal strType As String, ByVal strPermition As String) As String

        Dim intCnt As Integer
        Dim strRWX As String
        Dim strNum As String
        Dim strRet As String

        strRet = strType
        strRWX = ""
        strNum = ""

        For intCnt = 1 To 3
            strNum = Mid(strPermition, intCnt, 1)
            Select Case strNum
                Case 0
                    strRWX = "---"
                Case 1
                    strRWX = "--x"
                Case 2
                    strRWX = "-w-"
                Case 3
                    strRWX = "-wx"
                Case 4
                    strRWX = "r--"
                Case 5
                    strRWX = "r-x"
                Case 6
                    strRWX = "rw-"
                Case 7
                    strRWX = "rwx"
            End Select
            strRet = strRet & strRWX
        Next intCnt

        mfnc_Permition = strRet
    End Function

    ''' <summary>
    ''' Removes the last path segment. "/a/b/c" splits into "", "a", "b", "c" and joins back as
    ''' "/a/b". "/a" leaves "", which becomes "/". With "/a/b/", the trailing empty segment is
    ''' dropped, giving "/a/b".
    ''' </summary>
    Private Function mfnc_strParentPath(ByVal strPath As String) As String
        Dim intCount As Integer
        Dim strParentPath As String
        Dim strPathArray() As String
        strPathArray = strPath.Split("/")
        strParentPath = strPathArray(0)

        For intCount = 1 To strPathArray.Length - 2
            strParentPath = strParentPath & "/" & strPathArray(intCount)
        Next intCount
        If strParentPath = "" Then
            strParentPath = "/"
        End If
        mfnc_strParentPath = strParentPath
    End Function

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form closes without connecting when ffnc_blnGetServerInfo returns False.
        If ffnc_blnGetServerInfo() = False Then
            ' エラー（情報が無しで処理を終了）
            Me.Close()
            Exit Sub
        End If

        ' The start directory is both the first listing and the level where the ".." row stops
        ' appearing.
        lblDirectory.Text = f_strDirectoryName
        f_strPath = f_strDirectoryName

        ' A successful first listing sets the title to the program name, server name and start
        ' directory. A failure shows a connection error and closes the form.
        If ffnc_blnConnectServer(f_strUserName, f_strPassword, f_strIpAddress, f_strPath) Then
            fsub_DisconnectServer()
            Me.Text = mcst_strProgramName & " - " & f_strServerName & " : " & f_strDirectoryName
        Else
            Dim strMsg As String
            strMsg = ""
            strMsg = "サーバーへの接続に失敗しました。"
            MsgBox(strMsg, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, mcst_strProgramName)
            fsub_DisconnectServer()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' On right-click, the row's name, cope and comment are placed into f_strName, f_strCope and
    ''' f_strComment before frmComment opens. Only after OK are f_strCope and f_strComment read back
    ''' into the row, and only when the database write succeeds.
    ''' </summary>
    Private Sub ListView1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseClick
        Dim strMsg As String
        Dim strKind As String
        Dim strType As String
        strMsg = ""
        strKind = ""
        strType = ""
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' マウスの右クリック
            ' The ".." row holds only its name, with no remedy or comment to edit.
            If ListView1.SelectedItems(0).Text = ".." Then Exit Sub
            f_strName = ListView1.SelectedItems(0).SubItems(0).Text
            f_strCope = ListView1.SelectedItems(0).SubItems(ListView1.Columns.Count - 2).Text
            f_strComment = ListView1.SelectedItems(0).SubItems(ListView1.Columns.Count - 1).Text
            If frmComment.ShowDialog() <> DialogResult.OK Then Exit Sub
            ' The first character of the permission column, "d" or "-", is stored as ObjectType.
            strKind = Mid(ListView1.SelectedItems(0).SubItems(ListView1.Columns.Count - 3).Text, 1, 1)
            ' The record key is the directory shown in the label together with the entry's name.
            If mfnc_blnEntry(lblDirectory.Text, ListView1.SelectedItems(0).Text, strKind) Then
                ListView1.SelectedItems(0).SubItems(ListView1.Columns.Count - 2).Text = f_strCope
                ListView1.SelectedItems(0).SubItems(ListView1.Columns.Count - 1).Text = f_strComment
            Else
                strMsg = "コメントの登録に失敗しました。"
                MsgBox(strMsg, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, mcst_strProgramName)
            End If
        End If
    End Sub

    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        msub_setColumnWidth()
    End Sub

    ''' <summary>
    ''' Writes the current f_strCopeCode and f_strComment for one entry inside one transaction. With
    ''' no existing row, code 0 writes nothing and any other code inserts. With an existing row,
    ''' code 0 deletes it and any other code updates it. Returns False when the transaction cannot
    ''' start, the statement fails, or an exception occurs.
    ''' </summary>
    Private Function mfnc_blnEntry(ByVal strDirectory As String, _
                                    ByVal strPath As String, _
                                    ByVal strObjectType As String) As Boolean

        Dim blnRet As Boolean
        Dim strSQL As String
        strSQL = ""

        blnRet = False

        Try
            If f_objSQLite.gfnc_blnBeginTransaction() Then
                ' A Nothing result from gfnc_getDataTable is taken to mean the key has no row.
                If f_objSQLite.gfnc_getDataTable(mfnc_sqlSelect(strDirectory, strPath)) Is Nothing Then
                    If f_strCopeCode = 0 Then
                        ' C 作成　　D　削除　　　→　何もしない
                        strSQL = ""
                    Else
                        ' C 作成　　U　更新　　　→　新規 INSERT
                        strSQL = mfnc_sqlInsert(strDirectory, strPath, strObjectType)
                    End If
                Else
                    If f_strCopeCode = 0 Then
                        ' D 作成　　D　削除　　　→　物理削除
                        strSQL = mfnc_sqlDelete(strDirectory, strPath)
                    Else
                        ' D 作成　　U　更新　　　→　論理削除フラグをクリア（今回は ～る必要ない）
                        strSQL = mfnc_sqlUpdate(strDirectory, strPath, strObjectType)
                    End If
                End If
                If strSQL.Length = 0 Then
                    ' Nothing to write; the transaction is ended all the same.
                    blnRet = f_objSQLite.gfnc_blnEndTransaction(True)
                Else
                    ' The result of the statement decides whether the transaction ends with True
                    ' or False.
                    blnRet = f_objSQLite.gfnc_blnEndTransaction(f_objSQLite.gfnc_blnExecute(strSQL))
                End If
            End If
        Catch ex As Exception
            ' Ends the open transaction with False before reporting failure.
            f_objSQLite.gfnc_blnEndTransaction(False)
            blnRet = False
        End Try

        Return blnRet
    End Function

    ''' <summary>
    ''' Copies cope names and comments from the database onto list rows whose name equals PathName,
    ''' using the first matching record for each row. Any exception leaves the list without
    ''' comments.
    ''' </summary>
    Private Sub msub_setComment(ByVal strDirectory As String)
        Dim intCntListView As Integer
        Dim intCntDataRecord As Integer
        intCntListView = 0
        intCntDataRecord = 0

        Dim dtResult As System.Data.DataTable
        Try
            dtResult = f_objSQLite.gfnc_getDataTable(mfnc_sqlGetComment(strDirectory))
            If dtResult IsNot Nothing Then
                For intCntListView = 0 To ListView1.Items.Count - 1
                    For intCntDataRecord = 0 To dtResult.Rows.Count - 1
                        ' Trimming makes the single-space blank comment stored by insert and
                        ' update show as empty.
                        If ListView1.Items(intCntListView).SubItems(0).Text = dtResult.Rows(intCntDataRecord).Item(0).ToString.Trim Then
                            ListView1.Items(intCntListView).SubItems(ListView1.Columns.Count - 2).Text = dtResult.Rows(intCntDataRecord).Item(1).ToString.Trim
                            ListView1.Items(intCntListView).SubItems(ListView1.Columns.Count - 1).Text = dtResult.Rows(intCntDataRecord).Item(2).ToString.Trim
                            Exit For
                        End If
                    Next intCntDataRecord
                Next intCntListView
            End If
        Catch ex As Exception
            m_strCope = ""
            m_strComment = ""
        End Try
    End Sub

    ''' <summary>
    ''' Doubles single quotes so values fit inside SQL string literals, for example "it's" becoming
    ''' "it''s".
    ''' </summary>
    Private Function mfnc_strSqlText(ByVal strValue As String) As String
        ' 文字列リテラル用に単一引用符をエスケープ
        Return Replace(strValue, "'", "''")
    End Function

    ''' <summary>
    ''' The key has four parts: ServerCode, DirectoryName (the start directory), Directory (the
    ''' listed path) and PathName (the entry's name).
    ''' </summary>
    Private Function mfnc_sqlSelect(ByVal strDirectory As String, _
                                  ByVal strPath As String) As String

        Dim strSQL As String
        strSQL = ""
        strSQL = strSQL & "SELECT   *"
        strSQL = strSQL & "FROM     DirectoryComment D" & vbCrLf
        strSQL = strSQL & "WHERE    ServerCode = " & f_intServerCode & vbCrLf
        strSQL = strSQL & " AND     DirectoryName = '" & mfnc_strSqlText(f_strDirectoryName) & "'" & vbCrLf
        strSQL = strSQL & " AND     Directory = '" & mfnc_strSqlText(strDirectory) & "'" & vbCrLf
        strSQL = strSQL & " AND     PathName  = '" & mfnc_strSqlText(strPath) & "'"

        Return strSQL
    End Function

    ''' <summary>
    ''' Joins M_Cope to get the cope name, so only records whose CopeCode exists in M_Cope are
    ''' returned.
    ''' </summary>
    Private Function mfnc_sqlGetComment(ByVal strDirectory As String) As String

        Dim strSQL As String
        strSQL = ""
        strSQL = strSQL & "SELECT   D.PathName" & vbCrLf
        strSQL = strSQL & "        ,C.CopeName" & vbCrLf
        strSQL = strSQL & "        ,D.Comment" & vbCrLf
        strSQL = strSQL & "FROM     DirectoryComment D" & vbCrLf
        strSQL = strSQL & "        ,M_Cope C" & vbCrLf
        strSQL = strSQL & "WHERE    D.CopeCode  = C.CopeCode" & vbCrLf
        strSQL = strSQL & " AND     D.ServerCode = " & f_intServerCode & vbCrLf
        strSQL = strSQL & " AND     D.DirectoryName = '" & mfnc_strSqlText(f_strDirectoryName) & "'" & vbCrLf
        strSQL = strSQL & " AND     D.Directory = '" & mfnc_strSqlText(strDirectory) & "'" & vbCrLf
        ' Descending ObjectType puts "d" before "-", so directory records come before file
        ' records.
        strSQL = strSQL & "ORDER BY D.ObjectType DESC" & vbCrLf
        strSQL = strSQL & "        ,D.PathName"

        Return strSQL
    End Function

    ''' <summary>
    ''' Values are positional. The table's columns must therefore be ServerCode, DirectoryName,
    ''' Directory, PathName, ObjectType, CopeCode and Comment, in that order.
    ''' </summary>
    Private Function mfnc_sqlInsert(ByVal strDirectory As String, _
                                  ByVal strPath As String, _
                                  ByVal strObjectType As String) As String

        Dim strSQL As String
        strSQL = ""
        Dim strComment As String
        strComment = f_strComment.Trim
        ' A blank comment is stored as one space, and msub_setComment trims it back to empty.
        If strComment = "" Then
            strComment = " "
        End If

        strSQL = strSQL & "INSERT INTO DirectoryComment VALUES (" & vbCrLf
        strSQL = strSQL & "  " & f_intServerCode & " " & vbCrLf
        strSQL = strSQL & ",'" & mfnc_strSqlText(f_strDirectoryName) & "'" & vbCrLf
        strSQL = strSQL & ",'" & mfnc_strSqlText(strDirectory) & "'" & vbCrLf
        strSQL = strSQL & ",'" & mfnc_strSqlText(strPath) & "'" & vbCrLf
        strSQL = strSQL & ",'" & mfnc_strSqlText(strObjectType) & "'" & vbCrLf
        strSQL = strSQL & ", " & f_strCopeCode & " " & vbCrLf
        strSQL = strSQL & ",'" & mfnc_strSqlText(strComment) & "')"

        Return strSQL
    End Function

    ''' <summary>
    ''' Changes only CopeCode and Comment of the row matched by the four-part key.
    ''' </summary>
    Private Function mfnc_sqlUpdate(ByVal strDirectory As String, _
                                    ByVal strPath As String, _
                                    ByVal strObjectType As String) As String

        Dim strSQL As String
        strSQL = ""
        Dim strComment As String
        strComment = f_strComment.Trim
        If strComment = "" Then
            strComment = " "
        End If

        strSQL = strSQL & "UPDATE DirectoryComment" & vbCrLf
        strSQL = strSQL & "SET    CopeCode  =  " & f_strCopeCode & " " & vbCrLf
        strSQL = strSQL & "      ,Comment   = '" & mfnc_strSqlText(strComment) & "'" & vbCrLf
        strSQL = strSQL & "WHERE  ServerCode = " & f_intServerCode & " " & vbCrLf
        strSQL = strSQL & " AND   DirectoryName = '" & mfnc_strSqlText(f_strDirectoryName) & "'" & vbCrLf
        strSQL = strSQL & " AND   Directory = '" & mfnc_strSqlText(strDirectory) & "'" & vbCrLf
        strSQL = strSQL & " AND   PathName  = '" & mfnc_strSqlText(strPath) & "'"

        Return strSQL
    End Function

    ''' <summary>
    ''' Removes the row matched by the same four-part key that mfnc_sqlSelect checks.
    ''' </summary>
    Private Function mfnc_sqlDelete(ByVal strDirectory As String, _
                                    ByVal strPath As String) As String

        Dim strSQL As String
        strSQL = ""
        strSQL = strSQL & "DELETE FROM DirectoryComment" & vbCrLf
        strSQL = strSQL & "WHERE  ServerCode = " & f_intServerCode & " " & vbCrLf
        strSQL = strSQL & " AND   DirectoryName = '" & mfnc_strSqlText(f_strDirectoryName) & "'" & vbCrLf
        strSQL = strSQL & " AND   Directory = '" & mfnc_strSqlText(strDirectory) & "'" & vbCrLf
        strSQL = strSQL & " AND   PathName  = '" & mfnc_strSqlText(strPath) & "'"

        Return strSQL
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmConnectSelector.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the connection selector without waiting for it, then closes this editor.
    ''' </summary>
    Private Sub 環境選択RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 環境選択RToolStripMenuItem.Click
        frmConnectSelector.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the about dialog with this form's program name and icon, then shows it modally.
    ''' </summary>
    Private Sub バージョン情報AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報AToolStripMenuItem.Click

        Dim ofrmInfo As New ZenvaVex.frmAbout

        ' タイトル
        ofrmInfo.ProgramName = mcst_strProgramName
        ' バージョン
        ofrmInfo.Version = "1.1.0"
        ' バージョンリンク（更新履歴のページ等）
        ofrmInfo.VersionLink = "http://blog.example/blog-entry-72.html"
        ' 権利
        ofrmInfo.Copyright = "2009-2010 (C) by Example Software"
        ' サポート
        ofrmInfo.Support = "http://support.example"
        ' メール
        ofrmInfo.Mail = "info@support.example"
        ' Weblog
        ofrmInfo.Weblog = "http://weblog.example/author"

        ' フォームアイコンを共用
        ofrmInfo.Icon = Me.Icon

        ofrmInfo.ShowDialog()
    End Sub

    Private Sub 目次CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 目次CToolStripMenuItem.Click
        ' Process.Start passes the address to the system's default handler.
        System.Diagnostics.Process.Start("http://support.example/help/DirectoryComment_1_1/DirectoryComment_Manual_1_1_0.pdf")
    End Sub
End Class
