<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeviceParameter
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
        Me.LblName = New System.Windows.Forms.Label()
        Me.TbName = New System.Windows.Forms.TextBox()
        Me.LblNetName = New System.Windows.Forms.Label()
        Me.TbNetName = New System.Windows.Forms.TextBox()
        Me.LblIP = New System.Windows.Forms.Label()
        Me.TbIP = New System.Windows.Forms.TextBox()
        Me.LblMask = New System.Windows.Forms.Label()
        Me.TbMask = New System.Windows.Forms.TextBox()
        Me.LblGateway = New System.Windows.Forms.Label()
        Me.TbGateway = New System.Windows.Forms.TextBox()
        Me.LblMac = New System.Windows.Forms.Label()
        Me.LblMacValue = New System.Windows.Forms.Label()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblName
        '
        Me.LblName.Location = New System.Drawing.Point(12, 15)
        Me.LblName.Name = "LblName"
        Me.LblName.Size = New System.Drawing.Size(110, 17)
        Me.LblName.TabIndex = 0
        Me.LblName.Text = "Name"
        '
        'TbName
        '
        Me.TbName.Location = New System.Drawing.Point(130, 12)
        Me.TbName.Name = "TbName"
        Me.TbName.Size = New System.Drawing.Size(200, 20)
        Me.TbName.TabIndex = 1
        Me.TbName.MaxLength = 20
        '
        'LblNetName
        '
        Me.LblNetName.Location = New System.Drawing.Point(12, 45)
        Me.LblNetName.Name = "LblNetName"
        Me.LblNetName.Size = New System.Drawing.Size(110, 17)
        Me.LblNetName.TabIndex = 2
        Me.LblNetName.Text = "Network name"
        '
        'TbNetName
        '
        Me.TbNetName.Location = New System.Drawing.Point(130, 42)
        Me.TbNetName.Name = "TbNetName"
        Me.TbNetName.Size = New System.Drawing.Size(200, 20)
        Me.TbNetName.TabIndex = 3
        '
        'LblIP
        '
        Me.LblIP.Location = New System.Drawing.Point(12, 75)
        Me.LblIP.Name = "LblIP"
        Me.LblIP.Size = New System.Drawing.Size(110, 17)
        Me.LblIP.TabIndex = 4
        Me.LblIP.Text = "IP address"
        '
        'TbIP
        '
        Me.TbIP.Location = New System.Drawing.Point(130, 72)
        Me.TbIP.Name = "TbIP"
        Me.TbIP.Size = New System.Drawing.Size(200, 20)
        Me.TbIP.TabIndex = 5
        '
        'LblMask
        '
        Me.LblMask.Location = New System.Drawing.Point(12, 105)
        Me.LblMask.Name = "LblMask"
        Me.LblMask.Size = New System.Drawing.Size(110, 17)
        Me.LblMask.TabIndex = 6
        Me.LblMask.Text = "Subnet mask"
        '
        'TbMask
        '
        Me.TbMask.Location = New System.Drawing.Point(130, 102)
        Me.TbMask.Name = "TbMask"
        Me.TbMask.Size = New System.Drawing.Size(200, 20)
        Me.TbMask.TabIndex = 7
        '
        'LblGateway
        '
        Me.LblGateway.Location = New System.Drawing.Point(12, 135)
        Me.LblGateway.Name = "LblGateway"
        Me.LblGateway.Size = New System.Drawing.Size(110, 17)
        Me.LblGateway.TabIndex = 8
        Me.LblGateway.Text = "Gateway"
        '
        'TbGateway
        '
        Me.TbGateway.Location = New System.Drawing.Point(130, 132)
        Me.TbGateway.Name = "TbGateway"
        Me.TbGateway.Size = New System.Drawing.Size(200, 20)
        Me.TbGateway.TabIndex = 9
        '
        'LblMac
        '
        Me.LblMac.Location = New System.Drawing.Point(12, 165)
        Me.LblMac.Name = "LblMac"
        Me.LblMac.Size = New System.Drawing.Size(110, 17)
        Me.LblMac.TabIndex = 10
        Me.LblMac.Text = "MAC address"
        '
        'LblMacValue
        '
        Me.LblMacValue.Location = New System.Drawing.Point(130, 165)
        Me.LblMacValue.Name = "LblMacValue"
        Me.LblMacValue.Size = New System.Drawing.Size(200, 17)
        Me.LblMacValue.TabIndex = 11
        Me.LblMacValue.Text = ""
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(154, 195)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(85, 27)
        Me.BtnOK.TabIndex = 12
        Me.BtnOK.Text = "OK"
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(245, 195)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(85, 27)
        Me.BtnCancel.TabIndex = 13
        Me.BtnCancel.Text = "Cancel"
        '
        'frmDeviceParameter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(344, 234)
        Me.Controls.Add(Me.LblName)
        Me.Controls.Add(Me.TbName)
        Me.Controls.Add(Me.LblNetName)
        Me.Controls.Add(Me.TbNetName)
        Me.Controls.Add(Me.LblIP)
        Me.Controls.Add(Me.TbIP)
        Me.Controls.Add(Me.LblMask)
        Me.Controls.Add(Me.TbMask)
        Me.Controls.Add(Me.LblGateway)
        Me.Controls.Add(Me.TbGateway)
        Me.Controls.Add(Me.LblMac)
        Me.Controls.Add(Me.LblMacValue)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnCancel)
        Me.AcceptButton = Me.BtnOK
        Me.CancelButton = Me.BtnCancel
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmDeviceParameter"
        Me.Text = "Device parameter"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblName As System.Windows.Forms.Label
    Friend WithEvents TbName As System.Windows.Forms.TextBox
    Friend WithEvents LblNetName As System.Windows.Forms.Label
    Friend WithEvents TbNetName As System.Windows.Forms.TextBox
    Friend WithEvents LblIP As System.Windows.Forms.Label
    Friend WithEvents TbIP As System.Windows.Forms.TextBox
    Friend WithEvents LblMask As System.Windows.Forms.Label
    Friend WithEvents TbMask As System.Windows.Forms.TextBox
    Friend WithEvents LblGateway As System.Windows.Forms.Label
    Friend WithEvents TbGateway As System.Windows.Forms.TextBox
    Friend WithEvents LblMac As System.Windows.Forms.Label
    Friend WithEvents LblMacValue As System.Windows.Forms.Label
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
