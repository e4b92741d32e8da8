' Stand-in for ZenvaVex.CustomControl.cctTextBox (the maker's library can't be had): a TextBox
' with the properties the DirectoryComment forms set.
Namespace ZenvaVex.CustomControl

    Public Class cctTextBox
        Inherits TextBox

        Public Enum enmStyleMode
            Normal
            Numeric
        End Enum

        Private mclrNormal As Color

        Public Property BlackList As String = ""
        Public Property WhiteList As String = ""
        Public Property clrError As Color = Color.Pink
        Public Property clrGotFocus As Color = Color.Yellow
        Public Property FormatString As String = ""
        Public Property MaxFigure As Integer
        Public Property StyleMode As enmStyleMode = enmStyleMode.Normal

        ''' <summary>Sets Text, formatted with FormatString where one is given; reads the text back.</summary>
        Public Property Value As Object
            Get
                Return Text
            End Get
            Set(ByVal objValue As Object)
                If objValue Is Nothing Then
                    Text = ""
                ElseIf FormatString <> "" AndAlso IsNumeric(objValue) Then
                    Text = Format(CDec(objValue), FormatString)
                Else
                    Text = objValue.ToString()
                End If
            End Set
        End Property

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            mclrNormal = BackColor
            BackColor = clrGotFocus
            MyBase.OnGotFocus(e)
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            BackColor = mclrNormal
            MyBase.OnLostFocus(e)
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If StyleMode = enmStyleMode.Numeric AndAlso Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub
    End Class

End Namespace
