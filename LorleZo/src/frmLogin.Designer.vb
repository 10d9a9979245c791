<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblUser = New System.Windows.Forms.Label()
        Me.CbBxUser = New System.Windows.Forms.ComboBox()
        Me.LblPassword = New System.Windows.Forms.Label()
        Me.TbPassword = New System.Windows.Forms.TextBox()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.CmdLogin = New System.Windows.Forms.Button()
        Me.CmdExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblUser
        '
        Me.LblUser.AutoSize = True
        Me.LblUser.Location = New System.Drawing.Point(20, 23)
        Me.LblUser.Name = "LblUser"
        Me.LblUser.Size = New System.Drawing.Size(32, 13)
        Me.LblUser.Text = "User"
        '
        'CbBxUser
        '
        Me.CbBxUser.Location = New System.Drawing.Point(110, 20)
        Me.CbBxUser.Name = "CbBxUser"
        Me.CbBxUser.Size = New System.Drawing.Size(180, 21)
        Me.CbBxUser.TabIndex = 0
        '
        'LblPassword
        '
        Me.LblPassword.AutoSize = True
        Me.LblPassword.Location = New System.Drawing.Point(20, 57)
        Me.LblPassword.Name = "LblPassword"
        Me.LblPassword.Size = New System.Drawing.Size(53, 13)
        Me.LblPassword.Text = "Password"
        '
        'TbPassword
        '
        Me.TbPassword.Location = New System.Drawing.Point(110, 54)
        Me.TbPassword.Name = "TbPassword"
        Me.TbPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TbPassword.Size = New System.Drawing.Size(180, 20)
        Me.TbPassword.TabIndex = 1
        '
        'LblInfo
        '
        Me.LblInfo.ForeColor = System.Drawing.Color.Red
        Me.LblInfo.Location = New System.Drawing.Point(20, 84)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(270, 18)
        '
        'CmdLogin
        '
        Me.CmdLogin.Location = New System.Drawing.Point(110, 108)
        Me.CmdLogin.Name = "CmdLogin"
        Me.CmdLogin.Size = New System.Drawing.Size(85, 27)
        Me.CmdLogin.TabIndex = 2
        Me.CmdLogin.Text = "Login"
        Me.CmdLogin.UseVisualStyleBackColor = True
        '
        'CmdExit
        '
        Me.CmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdExit.Location = New System.Drawing.Point(205, 108)
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.Size = New System.Drawing.Size(85, 27)
        Me.CmdExit.TabIndex = 3
        Me.CmdExit.Text = "Exit"
        Me.CmdExit.UseVisualStyleBackColor = True
        '
        'frmLogin
        '
        Me.AcceptButton = Me.CmdLogin
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CmdExit
        Me.ClientSize = New System.Drawing.Size(310, 150)
        Me.Controls.Add(Me.LblUser)
        Me.Controls.Add(Me.CbBxUser)
        Me.Controls.Add(Me.LblPassword)
        Me.Controls.Add(Me.TbPassword)
        Me.Controls.Add(Me.LblInfo)
        Me.Controls.Add(Me.CmdLogin)
        Me.Controls.Add(Me.CmdExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblUser As System.Windows.Forms.Label
    Friend WithEvents CbBxUser As System.Windows.Forms.ComboBox
    Friend WithEvents LblPassword As System.Windows.Forms.Label
    Friend WithEvents TbPassword As System.Windows.Forms.TextBox
    Friend WithEvents LblInfo As System.Windows.Forms.Label
    Friend WithEvents CmdLogin As System.Windows.Forms.Button
    Friend WithEvents CmdExit As System.Windows.Forms.Button
End Class
