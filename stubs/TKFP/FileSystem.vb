' Stand-in for TKFP.IO (an FTP client library no registry serves): directories and files of an FTP
' server, read from Unix-style LIST lines.
Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace TKFP.IO

    Public Class Permission
        ''' <summary>Octal text of the mode: "rwxr-xr-x" gives "755".</summary>
        Public ReadOnly PermissionCode As String

        Friend Sub New(ByVal strMode As String)
            PermissionCode = ""
            For intTriple As Integer = 0 To 6 Step 3
                Dim intDigit As Integer = 0
                If strMode(intTriple) = "r"c Then intDigit += 4
                If strMode(intTriple + 1) = "w"c Then intDigit += 2
                If "xst".IndexOf(strMode(intTriple + 2)) >= 0 Then intDigit += 1
                PermissionCode &= intDigit.ToString()
            Next
        End Sub
    End Class

    Public MustInherit Class FileSystemInfo
        Public Property Name As String
        Public Property LastWriteTime As Date
        Public Property Permission As Permission
    End Class

    Public Class FileInfo
        Inherits FileSystemInfo
        Public Property Length As Long
    End Class

    Public Class DirectoryInfo
        Inherits FileSystemInfo

        Private ReadOnly mobjClient As TKFP.Net.FtpClient
        Private ReadOnly mstrPath As String
        Private mlstEntries As List(Of FileSystemInfo)

        ''' <param name="strPath">Absolute path on the server; "" is the root.</param>
        Public Sub New(ByVal objClient As TKFP.Net.FtpClient, ByVal strPath As String)
            mobjClient = objClient
            mstrPath = strPath
        End Sub

        Public Function GetDirectories() As DirectoryInfo()
            Return mfnc_objEntries().OfType(Of DirectoryInfo)().ToArray()
        End Function

        Public Function GetFiles(ByVal strPattern As String) As FileInfo()
            Return mfnc_objEntries().OfType(Of FileInfo)().Where(Function(objFile) objFile.Name Like strPattern).ToArray()
        End Function

        ''' <summary>The entries of one LIST, read once for GetDirectories and GetFiles alike.</summary>
        Private Function mfnc_objEntries() As List(Of FileSystemInfo)
            If mlstEntries IsNot Nothing Then Return mlstEntries
            Dim lstEntries As New List(Of FileSystemInfo)
            For Each strLine As String In mobjClient.List(mstrPath)
                Dim objEntry As FileSystemInfo = mobjClient.ListDataLoader.Parse(mobjClient, mstrPath, strLine)
                If objEntry IsNot Nothing Then lstEntries.Add(objEntry)
            Next
            mlstEntries = lstEntries
            Return mlstEntries
        End Function
    End Class

    Public Class UnixListDataLoader
        ' type, mode, links, owner, group, size, month, day, time or year, name
        Private Shared ReadOnly mobjLine As New Regex("^([-d])(\S{9})\S*\s+\d+\s+\S+\s+\S+\s+(\d+)\s+(\w{3}\s+\d{1,2})\s+(\d{1,2}:\d{2}|\d{4})\s(.+)$")

        ''' <summary>The entry of one LIST line; Nothing for other lines ("total", links).</summary>
        Friend Function Parse(ByVal objClient As TKFP.Net.FtpClient, ByVal strParent As String, ByVal strLine As String) As FileSystemInfo
            Dim objMatch As Match = mobjLine.Match(strLine)
            If Not objMatch.Success Then Return Nothing
            Dim strName As String = objMatch.Groups(6).Value
            Dim objEntry As FileSystemInfo
            If objMatch.Groups(1).Value = "d" Then
                objEntry = New DirectoryInfo(objClient, strParent & "/" & strName)
            Else
                objEntry = New FileInfo With {.Length = CLng(objMatch.Groups(3).Value)}
            End If
            objEntry.Name = strName
            objEntry.Permission = New Permission(objMatch.Groups(2).Value)
            objEntry.LastWriteTime = mfnc_datParse(Regex.Replace(objMatch.Groups(4).Value, "\s+", " "), objMatch.Groups(5).Value)
            Return objEntry
        End Function

        ''' <summary>"Dec 15 16:30" is this year's (last year's when that lies ahead); "Dec 15 2024" is midnight.</summary>
        Private Shared Function mfnc_datParse(ByVal strDay As String, ByVal strTimeOrYear As String) As Date
            If strTimeOrYear.Contains(":") Then
                Dim datValue As Date = Date.ParseExact(strDay & " " & Now.Year & " " & strTimeOrYear, "MMM d yyyy H:mm", CultureInfo.InvariantCulture)
                Return If(datValue > Now.AddDays(1), datValue.AddYears(-1), datValue)
            End If
            Return Date.ParseExact(strDay & " " & strTimeOrYear, "MMM d yyyy", CultureInfo.InvariantCulture)
        End Function
    End Class

End Namespace
