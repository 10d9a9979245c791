<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChangePassword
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
        Me.LblUserValue = New System.Windows.Forms.Label()
        Me.LblOld = New System.Windows.Forms.Label()
        Me.TbOld = New System.Windows.Forms.TextBox()
        Me.LblNew = New System.Windows.Forms.Label()
        Me.TbNew = New System.Windows.Forms.TextBox()
        Me.LblRepeat = New System.Windows.Forms.Label()
        Me.TbRepeat = New System.Windows.Forms.TextBox()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblUser
        '
        Me.LblUser.Location = New System.Drawing.Point(12, 15)
        Me.LblUser.Name = "LblUser"
        Me.LblUser.Size = New System.Drawing.Size(120, 17)
        Me.LblUser.TabIndex = 0
        Me.LblUser.Text = "User"
        '
        'LblUserValue
        '
        Me.LblUserValue.Location = New System.Drawing.Point(140, 15)
        Me.LblUserValue.Name = "LblUserValue"
        Me.LblUserValue.Size = New System.Drawing.Size(180, 17)
        Me.LblUserValue.TabIndex = 1
        Me.LblUserValue.Text = ""
        '
        'LblOld
        '
        Me.LblOld.Location = New System.Drawing.Point(12, 45)
        Me.LblOld.Name = "LblOld"
        Me.LblOld.Size = New System.Drawing.Size(120, 17)
        Me.LblOld.TabIndex = 2
        Me.LblOld.Text = "Old password"
        '
        'TbOld
        '
        Me.TbOld.Location = New System.Drawing.Point(140, 42)
        Me.TbOld.Name = "TbOld"
        Me.TbOld.Size = New System.Drawing.Size(180, 20)
        Me.TbOld.TabIndex = 3
        Me.TbOld.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'LblNew
        '
        Me.LblNew.Location = New System.Drawing.Point(12, 75)
        Me.LblNew.Name = "LblNew"
        Me.LblNew.Size = New System.Drawing.Size(120, 17)
        Me.LblNew.TabIndex = 4
        Me.LblNew.Text = "New password"
        '
        'TbNew
        '
        Me.TbNew.Location = New System.Drawing.Point(140, 72)
        Me.TbNew.Name = "TbNew"
        Me.TbNew.Size = New System.Drawing.Size(180, 20)
        Me.TbNew.TabIndex = 5
        Me.TbNew.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'LblRepeat
        '
        Me.LblRepeat.Location = New System.Drawing.Point(12, 105)
        Me.LblRepeat.Name = "LblRepeat"
        Me.LblRepeat.Size = New System.Drawing.Size(120, 17)
        Me.LblRepeat.TabIndex = 6
        Me.LblRepeat.Text = "Repeat"
        '
        'TbRepeat
        '
        Me.TbRepeat.Location = New System.Drawing.Point(140, 102)
        Me.TbRepeat.Name = "TbRepeat"
        Me.TbRepeat.Size = New System.Drawing.Size(180, 20)
        Me.TbRepeat.TabIndex = 7
        Me.TbRepeat.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(144, 135)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(85, 27)
        Me.BtnOK.TabIndex = 8
        Me.BtnOK.Text = "OK"
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(235, 135)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(85, 27)
        Me.BtnCancel.TabIndex = 9
        Me.BtnCancel.Text = "Cancel"
        '
        'frmChangePassword
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 174)
        Me.Controls.Add(Me.LblUser)
        Me.Controls.Add(Me.LblUserValue)
        Me.Controls.Add(Me.LblOld)
        Me.Controls.Add(Me.TbOld)
        Me.Controls.Add(Me.LblNew)
        Me.Controls.Add(Me.TbNew)
        Me.Controls.Add(Me.LblRepeat)
        Me.Controls.Add(Me.TbRepeat)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnCancel)
        Me.AcceptButton = Me.BtnOK
        Me.CancelButton = Me.BtnCancel
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmChangePassword"
        Me.Text = "Change password"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblUser As System.Windows.Forms.Label
    Friend WithEvents LblUserValue As System.Windows.Forms.Label
    Friend WithEvents LblOld As System.Windows.Forms.Label
    Friend WithEvents TbOld As System.Windows.Forms.TextBox
    Friend WithEvents LblNew As System.Windows.Forms.Label
    Friend WithEvents TbNew As System.Windows.Forms.TextBox
    Friend WithEvents LblRepeat As System.Windows.Forms.Label
    Friend WithEvents TbRepeat As System.Windows.Forms.TextBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
