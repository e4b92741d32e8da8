<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmServer
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmServer))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtName = New ZenvaVex.CustomControl.cctTextBox
        Me.txtIpAddress = New ZenvaVex.CustomControl.cctTextBox
        Me.txtUserName = New ZenvaVex.CustomControl.cctTextBox
        Me.txtPassword = New ZenvaVex.CustomControl.cctTextBox
        Me.cmdEntry = New System.Windows.Forms.Button
        Me.cmdQuit = New System.Windows.Forms.Button
        Me.txtCode = New ZenvaVex.CustomControl.cctTextBox
        Me.cmdGuide = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDirectory = New ZenvaVex.CustomControl.cctTextBox
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.cmdDel = New System.Windows.Forms.Button
        Me.lstDirectory = New ZenvaVex.CustomControl.DataBase.SQLite.cctListBoxSQLite
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "サーバー選択"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "サーバー名称"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "アドレス"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "ユーザ名"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 117)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "パスワード"
        '
        'txtName
        '
        Me.txtName.BlackList = ""
        Me.txtName.clrError = System.Drawing.Color.Pink
        Me.txtName.clrGotFocus = System.Drawing.Color.Yellow
        Me.txtName.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.txtName.FormatString = ""
        Me.txtName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtName.Location = New System.Drawing.Point(120, 33)
        Me.txtName.MaxFigure = 7
        Me.txtName.MaxLength = 40
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(276, 21)
        Me.txtName.StyleMode = ZenvaVex.CustomControl.cctTextBox.enmStyleMode.Normal
        Me.txtName.TabIndex = 1
        Me.txtName.Value = ""
        Me.txtName.WhiteList = ""
        '
        'txtIpAddress
        '
        Me.txtIpAddress.BlackList = ""
        Me.txtIpAddress.clrError = System.Drawing.Color.Pink
        Me.txtIpAddress.clrGotFocus = System.Drawing.Color.Yellow
        Me.txtIpAddress.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.txtIpAddress.FormatString = ""
        Me.txtIpAddress.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtIpAddress.Location = New System.Drawing.Point(120, 60)
        Me.txtIpAddress.MaxFigure = 7
        Me.txtIpAddress.MaxLength = 40
        Me.txtIpAddress.Name = "txtIpAddress"
        Me.txtIpAddress.Size = New System.Drawing.Size(276, 21)
        Me.txtIpAddress.StyleMode = ZenvaVex.CustomControl.cctTextBox.enmStyleMode.Normal
        Me.txtIpAddress.TabIndex = 2
        Me.txtIpAddress.Value = ""
        Me.txtIpAddress.WhiteList = ""
        '
        'txtUserName
        '
        Me.txtUserName.BlackList = ""
        Me.txtUserName.clrError = System.Drawing.Color.Pink
        Me.txtUserName.clrGotFocus = System.Drawing.Color.Yellow
        Me.txtUserName.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.txtUserName.FormatString = ""
        Me.txtUserName.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtUserName.Location = New System.Drawing.Point(120, 87)
        Me.txtUserName.MaxFigure = 7
        Me.txtUserName.MaxLength = 15
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(109, 21)
        Me.txtUserName.StyleMode = ZenvaVex.CustomControl.cctTextBox.enmStyleMode.Normal
        Me.txtUserName.TabIndex = 3
        Me.txtUserName.Value = ""
        Me.txtUserName.WhiteList = ""
        '
        'txtPassword
        '
        Me.txtPassword.BlackList = ""
        Me.txtPassword.clrError = System.Drawing.Color.Pink
        Me.txtPassword.clrGotFocus = System.Drawing.Color.Yellow
        Me.txtPassword.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.txtPassword.FormatString = ""
        Me.txtPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPassword.Location = New System.Drawing.Point(120, 114)
        Me.txtPassword.MaxFigure = 7
        Me.txtPassword.MaxLength = 15
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(109, 21)
        Me.txtPassword.StyleMode = ZenvaVex.CustomControl.cctTextBox.enmStyleMode.Normal
        Me.txtPassword.TabIndex = 4
        Me.txtPassword.Value = ""
        Me.txtPassword.WhiteList = ""
        '
        'cmdEntry
        '
        Me.cmdEntry.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdEntry.Location = New System.Drawing.Point(8, 416)
        Me.cmdEntry.Name = "cmdEntry"
        Me.cmdEntry.Size = New System.Drawing.Size(75, 23)
        Me.cmdEntry.TabIndex = 5
        Me.cmdEntry.Text = "登録"
        Me.cmdEntry.UseVisualStyleBackColor = True
        '
        'cmdQuit
        '
        Me.cmdQuit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdQuit.Location = New System.Drawing.Point(319, 416)
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(75, 23)
        Me.cmdQuit.TabIndex = 6
        Me.cmdQuit.Text = "閉じる"
        Me.cmdQuit.UseVisualStyleBackColor = True
        '
        'txtCode
        '
        Me.txtCode.BlackList = ""
        Me.txtCode.clrError = System.Drawing.Color.Pink
        Me.txtCode.clrGotFocus = System.Drawing.Color.Yellow
        Me.txtCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.txtCode.FormatString = "#,##0"
        Me.txtCode.Location = New System.Drawing.Point(207, 6)
        Me.txtCode.MaxFigure = 2
        Me.txtCode.MaxLength = 2
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(22, 21)
        Me.txtCode.StyleMode = ZenvaVex.CustomControl.cctTextBox.enmStyleMode.Numeric
        Me.txtCode.TabIndex = 0
        Me.txtCode.Text = "0"
        Me.txtCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCode.Value = "0"
        Me.txtCode.Visible = False
        Me.txtCode.WhiteList = ""
        '
        'cmdGuide
        '
        Me.cmdGuide.Location = New System.Drawing.Point(120, 6)
        Me.cmdGuide.Name = "cmdGuide"
        Me.cmdGuide.Size = New System.Drawing.Size(22, 21)
        Me.cmdGuide.TabIndex = 15
        Me.cmdGuide.Text = "..."
        Me.cmdGuide.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(5, 145)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(97, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "ディレクトリ"
        '
        'txtDirectory
        '
        Me.txtDirectory.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtDirectory.BlackList = ""
        Me.txtDirectory.clrError = System.Drawing.Color.Pink
        Me.txtDirectory.clrGotFocus = System.Drawing.Color.Yellow
        Me.txtDirectory.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.txtDirectory.FormatString = ""
        Me.txtDirectory.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtDirectory.Location = New System.Drawing.Point(120, 343)
        Me.txtDirectory.MaxFigure = 7
        Me.txtDirectory.MaxLength = 40
        Me.txtDirectory.Name = "txtDirectory"
        Me.txtDirectory.Size = New System.Drawing.Size(276, 21)
        Me.txtDirectory.StyleMode = ZenvaVex.CustomControl.cctTextBox.enmStyleMode.Normal
        Me.txtDirectory.TabIndex = 18
        Me.txtDirectory.Value = ""
        Me.txtDirectory.WhiteList = ""
        '
        'cmdAdd
        '
        Me.cmdAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAdd.Location = New System.Drawing.Point(120, 370)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(75, 23)
        Me.cmdAdd.TabIndex = 19
        Me.cmdAdd.Text = "追加"
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'cmdDel
        '
        Me.cmdDel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdDel.Location = New System.Drawing.Point(201, 370)
        Me.cmdDel.Name = "cmdDel"
        Me.cmdDel.Size = New System.Drawing.Size(75, 23)
        Me.cmdDel.TabIndex = 20
        Me.cmdDel.Text = "削除"
        Me.cmdDel.UseVisualStyleBackColor = True
        '
        'lstDirectory
        '
        Me.lstDirectory.BackColor = System.Drawing.Color.LightYellow
        Me.lstDirectory.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstDirectory.FormattingEnabled = True
        Me.lstDirectory.Location = New System.Drawing.Point(120, 141)
        Me.lstDirectory.Name = "lstDirectory"
        Me.lstDirectory.Size = New System.Drawing.Size(276, 199)
        Me.lstDirectory.TabIndex = 21
        '
        'frmServer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(403, 446)
        Me.Controls.Add(Me.lstDirectory)
        Me.Controls.Add(Me.cmdDel)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.txtDirectory)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmdGuide)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.cmdQuit)
        Me.Controls.Add(Me.cmdEntry)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.txtUserName)
        Me.Controls.Add(Me.txtIpAddress)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmServer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmServer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtName As ZenvaVex.CustomControl.cctTextBox
    Friend WithEvents txtIpAddress As ZenvaVex.CustomControl.cctTextBox
    Friend WithEvents txtUserName As ZenvaVex.CustomControl.cctTextBox
    Friend WithEvents txtPassword As ZenvaVex.CustomControl.cctTextBox
    Friend WithEvents cmdEntry As System.Windows.Forms.Button
    Friend WithEvents cmdQuit As System.Windows.Forms.Button
    Friend WithEvents txtCode As ZenvaVex.CustomControl.cctTextBox
    Friend WithEvents cmdGuide As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDirectory As ZenvaVex.CustomControl.cctTextBox
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdDel As System.Windows.Forms.Button
    Friend WithEvents lstDirectory As ZenvaVex.CustomControl.DataBase.SQLite.cctListBoxSQLite
End Class
