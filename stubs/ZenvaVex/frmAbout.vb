' Stand-in for ZenvaVex.frmAbout (the maker's library can't be had): a plain About box showing
' the values the caller sets, with the caller's icon.
Namespace ZenvaVex

    Public Class frmAbout
        Inherits Form

        Public Property ProgramName As String = ""
        Public Property Version As String = ""
        Public Property VersionLink As String = ""
        Public Property Copyright As String = ""
        Public Property Support As String = ""
        Public Property Mail As String = ""
        Public Property Weblog As String = ""

        Private WithEvents cmdOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
        Private ReadOnly lblInfo As New Label With {.Dock = DockStyle.Fill, .Padding = New Padding(8)}

        Public Sub New()
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterParent
            MaximizeBox = False
            MinimizeBox = False
            ClientSize = New Size(360, 180)
            AcceptButton = cmdOK
            Controls.Add(lblInfo)
            Controls.Add(cmdOK)
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            Text = ProgramName & " のバージョン情報"
            lblInfo.Text = String.Join(vbCrLf, {ProgramName, "Version " & Version, VersionLink, Copyright, Support, Mail, Weblog})
            MyBase.OnLoad(e)
        End Sub
    End Class

End Namespace
