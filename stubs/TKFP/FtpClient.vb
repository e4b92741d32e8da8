' Stand-in for TKFP.Net (an FTP client library no registry serves): logs on over a control
' connection and reads LIST output over passive data connections.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

Namespace TKFP.Net

    Public Enum ConnectionModes
        Passive
    End Enum

    Public Enum ListType
        DirectoryListCommand
    End Enum

    Public Class BasicFtpLogon
        Friend ReadOnly UserName As String
        Friend ReadOnly Password As String

        Public Sub New(ByVal strUserName As String, ByVal strPassword As String)
            UserName = strUserName
            Password = strPassword
        End Sub
    End Class

    Public Class FtpClient
        Private Const mcst_intTimeout As Integer = 10000
        Private ReadOnly mobjLogon As BasicFtpLogon
        Private ReadOnly mstrHost As String
        Private ReadOnly mintPort As Integer
        Private mobjControl As TcpClient
        Private mobjReader As StreamReader
        Private mobjWriter As StreamWriter

        Public Property ConnectionMode As ConnectionModes
        Public Property ListType As ListType
        Public Property ListCacheValidityInterval As Integer
        Public Property FileSystemCacheValidityInterval As Integer
        Public Property ListDataLoader As TKFP.IO.UnixListDataLoader

        Public Sub New(ByVal objLogon As BasicFtpLogon, ByVal strHost As String, ByVal intPort As Integer)
            mobjLogon = objLogon
            mstrHost = strHost
            mintPort = intPort
        End Sub

        ''' <summary>Connects and logs on; False when the host can't be reached or refuses the logon.</summary>
        Public Function Connect() As Boolean
            Try
                mobjControl = mfnc_objOpen(mstrHost, mintPort)
                Dim objStream As NetworkStream = mobjControl.GetStream()
                mobjReader = New StreamReader(objStream, Encoding.UTF8)
                mobjWriter = New StreamWriter(objStream, New UTF8Encoding(False)) With {.NewLine = vbCrLf, .AutoFlush = True}
                If Not mfnc_strReply().StartsWith("2") Then Return False
                Dim strReply As String = mfnc_strCommand("USER " & mobjLogon.UserName)
                If strReply.StartsWith("3") Then strReply = mfnc_strCommand("PASS " & mobjLogon.Password)
                Return strReply.StartsWith("2")
            Catch ex As Exception
                Return False
            End Try
        End Function

        Public Sub Close()
            Try
                If mobjControl IsNot Nothing AndAlso mobjControl.Connected Then mfnc_strCommand("QUIT")
            Catch ex As Exception
            End Try
            If mobjControl IsNot Nothing Then mobjControl.Close()
            mobjControl = Nothing
        End Sub

        ''' <summary>The lines of LIST for an absolute path ("" is the root), over a passive data connection.</summary>
        Friend Function List(ByVal strPath As String) As List(Of String)
            Dim strReply As String = mfnc_strCommand("PASV")
            If Not strReply.StartsWith("227") Then Throw New IOException(strReply)
            Dim strNumbers() As String = strReply.Substring(strReply.IndexOf("("c) + 1).Split(")"c)(0).Split(","c)
            Dim lstLines As New List(Of String)
            Using objData As TcpClient = mfnc_objOpen(String.Join(".", strNumbers, 0, 4), CInt(strNumbers(4)) * 256 + CInt(strNumbers(5)))
                strReply = mfnc_strCommand(If(strPath = "", "LIST", "LIST " & strPath))
                If Not strReply.StartsWith("1") Then Throw New IOException(strReply)
                Using objLines As New StreamReader(objData.GetStream(), Encoding.UTF8)
                    Dim strLine As String = objLines.ReadLine()
                    Do Until strLine Is Nothing
                        lstLines.Add(strLine)
                        strLine = objLines.ReadLine()
                    Loop
                End Using
            End Using
            strReply = mfnc_strReply()
            If Not strReply.StartsWith("2") Then Throw New IOException(strReply)
            Return lstLines
        End Function

        Private Function mfnc_objOpen(ByVal strHost As String, ByVal intPort As Integer) As TcpClient
            Dim objClient As New TcpClient With {.ReceiveTimeout = mcst_intTimeout, .SendTimeout = mcst_intTimeout}
            If Not objClient.ConnectAsync(strHost, intPort).Wait(mcst_intTimeout) Then Throw New IOException("timeout: " & strHost)
            Return objClient
        End Function

        Private Function mfnc_strCommand(ByVal strCommand As String) As String
            mobjWriter.WriteLine(strCommand)
            Return mfnc_strReply()
        End Function

        ''' <summary>The last line of a reply, which may span several lines ("123-" ... "123 ").</summary>
        Private Function mfnc_strReply() As String
            Dim strLine As String = mfnc_strLine()
            If strLine.Length > 3 AndAlso strLine(3) = "-"c Then
                Dim strLast As String = strLine.Substring(0, 3) & " "
                Do
                    strLine = mfnc_strLine()
                Loop Until strLine.StartsWith(strLast)
            End If
            Return strLine
        End Function

        Private Function mfnc_strLine() As String
            Dim strLine As String = mobjReader.ReadLine()
            If strLine Is Nothing Then Throw New IOException("connection closed")
            Return strLine
        End Function
    End Class

End Namespace
