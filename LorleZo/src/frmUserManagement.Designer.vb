<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserManagement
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
        Me.LvUsers = New System.Windows.Forms.ListView()
        Me.LblName = New System.Windows.Forms.Label()
        Me.TbName = New System.Windows.Forms.TextBox()
        Me.LblRole = New System.Windows.Forms.Label()
        Me.CbBxRole = New System.Windows.Forms.ComboBox()
        Me.LblPassword = New System.Windows.Forms.Label()
        Me.TbPassword = New System.Windows.Forms.TextBox()
        Me.BtnSet = New System.Windows.Forms.Button()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LvUsers
        '
        Me.LvUsers.Location = New System.Drawing.Point(12, 12)
        Me.LvUsers.Name = "LvUsers"
        Me.LvUsers.Size = New System.Drawing.Size(330, 160)
        Me.LvUsers.TabIndex = 0
        Me.LvUsers.FullRowSelect = True
        Me.LvUsers.HideSelection = False
        Me.LvUsers.MultiSelect = False
        Me.LvUsers.View = System.Windows.Forms.View.Details
        Me.LvUsers.Columns.Add("User", 150)
        Me.LvUsers.Columns.Add("Role", 150)
        '
        'LblName
        '
        Me.LblName.Location = New System.Drawing.Point(12, 185)
        Me.LblName.Name = "LblName"
        Me.LblName.Size = New System.Drawing.Size(100, 17)
        Me.LblName.TabIndex = 1
        Me.LblName.Text = "User"
        '
        'TbName
        '
        Me.TbName.Location = New System.Drawing.Point(120, 182)
        Me.TbName.Name = "TbName"
        Me.TbName.Size = New System.Drawing.Size(222, 20)
        Me.TbName.TabIndex = 2
        '
        'LblRole
        '
        Me.LblRole.Location = New System.Drawing.Point(12, 215)
        Me.LblRole.Name = "LblRole"
        Me.LblRole.Size = New System.Drawing.Size(100, 17)
        Me.LblRole.TabIndex = 3
        Me.LblRole.Text = "Role"
        '
        'CbBxRole
        '
        Me.CbBxRole.Location = New System.Drawing.Point(120, 212)
        Me.CbBxRole.Name = "CbBxRole"
        Me.CbBxRole.Size = New System.Drawing.Size(222, 21)
        Me.CbBxRole.TabIndex = 4
        Me.CbBxRole.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'LblPassword
        '
        Me.LblPassword.Location = New System.Drawing.Point(12, 245)
        Me.LblPassword.Name = "LblPassword"
        Me.LblPassword.Size = New System.Drawing.Size(100, 17)
        Me.LblPassword.TabIndex = 5
        Me.LblPassword.Text = "Password"
        '
        'TbPassword
        '
        Me.TbPassword.Location = New System.Drawing.Point(120, 242)
        Me.TbPassword.Name = "TbPassword"
        Me.TbPassword.Size = New System.Drawing.Size(222, 20)
        Me.TbPassword.TabIndex = 6
        Me.TbPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'BtnSet
        '
        Me.BtnSet.Location = New System.Drawing.Point(12, 275)
        Me.BtnSet.Name = "BtnSet"
        Me.BtnSet.Size = New System.Drawing.Size(105, 27)
        Me.BtnSet.TabIndex = 7
        Me.BtnSet.Text = "Add / change"
        '
        'BtnDelete
        '
        Me.BtnDelete.Location = New System.Drawing.Point(123, 275)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(85, 27)
        Me.BtnDelete.TabIndex = 8
        Me.BtnDelete.Text = "Delete"
        '
        'BtnClose
        '
        Me.BtnClose.Location = New System.Drawing.Point(257, 275)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(85, 27)
        Me.BtnClose.TabIndex = 9
        Me.BtnClose.Text = "Close"
        '
        'frmUserManagement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(354, 314)
        Me.Controls.Add(Me.LvUsers)
        Me.Controls.Add(Me.LblName)
        Me.Controls.Add(Me.TbName)
        Me.Controls.Add(Me.LblRole)
        Me.Controls.Add(Me.CbBxRole)
        Me.Controls.Add(Me.LblPassword)
        Me.Controls.Add(Me.TbPassword)
        Me.Controls.Add(Me.BtnSet)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnClose)
        Me.CancelButton = Me.BtnClose
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmUserManagement"
        Me.Text = "User management"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LvUsers As System.Windows.Forms.ListView
    Friend WithEvents LblName As System.Windows.Forms.Label
    Friend WithEvents TbName As System.Windows.Forms.TextBox
    Friend WithEvents LblRole As System.Windows.Forms.Label
    Friend WithEvents CbBxRole As System.Windows.Forms.ComboBox
    Friend WithEvents LblPassword As System.Windows.Forms.Label
    Friend WithEvents TbPassword As System.Windows.Forms.TextBox
    Friend WithEvents BtnSet As System.Windows.Forms.Button
    Friend WithEvents BtnDelete As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
End Class
