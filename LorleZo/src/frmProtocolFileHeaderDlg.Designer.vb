<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProtocolFileHeaderDlg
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
        Me.LblDevice = New System.Windows.Forms.Label()
        Me.LblDeviceValue = New System.Windows.Forms.Label()
        Me.LblWho = New System.Windows.Forms.Label()
        Me.TbWho = New System.Windows.Forms.TextBox()
        Me.LblWhere = New System.Windows.Forms.Label()
        Me.TbWhere = New System.Windows.Forms.TextBox()
        Me.LblRemarks = New System.Windows.Forms.Label()
        Me.TbRemarks = New System.Windows.Forms.TextBox()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblDevice
        '
        Me.LblDevice.Location = New System.Drawing.Point(12, 15)
        Me.LblDevice.Name = "LblDevice"
        Me.LblDevice.Size = New System.Drawing.Size(100, 17)
        Me.LblDevice.TabIndex = 0
        Me.LblDevice.Text = "Device"
        '
        'LblDeviceValue
        '
        Me.LblDeviceValue.Location = New System.Drawing.Point(120, 15)
        Me.LblDeviceValue.Name = "LblDeviceValue"
        Me.LblDeviceValue.Size = New System.Drawing.Size(300, 17)
        Me.LblDeviceValue.TabIndex = 1
        Me.LblDeviceValue.Text = ""
        '
        'LblWho
        '
        Me.LblWho.Location = New System.Drawing.Point(12, 45)
        Me.LblWho.Name = "LblWho"
        Me.LblWho.Size = New System.Drawing.Size(100, 17)
        Me.LblWho.TabIndex = 2
        Me.LblWho.Text = "Who"
        '
        'TbWho
        '
        Me.TbWho.Location = New System.Drawing.Point(120, 42)
        Me.TbWho.Name = "TbWho"
        Me.TbWho.Size = New System.Drawing.Size(300, 20)
        Me.TbWho.TabIndex = 3
        '
        'LblWhere
        '
        Me.LblWhere.Location = New System.Drawing.Point(12, 75)
        Me.LblWhere.Name = "LblWhere"
        Me.LblWhere.Size = New System.Drawing.Size(100, 17)
        Me.LblWhere.TabIndex = 4
        Me.LblWhere.Text = "Where"
        '
        'TbWhere
        '
        Me.TbWhere.Location = New System.Drawing.Point(120, 72)
        Me.TbWhere.Name = "TbWhere"
        Me.TbWhere.Size = New System.Drawing.Size(300, 20)
        Me.TbWhere.TabIndex = 5
        '
        'LblRemarks
        '
        Me.LblRemarks.Location = New System.Drawing.Point(12, 105)
        Me.LblRemarks.Name = "LblRemarks"
        Me.LblRemarks.Size = New System.Drawing.Size(100, 17)
        Me.LblRemarks.TabIndex = 6
        Me.LblRemarks.Text = "Remarks"
        '
        'TbRemarks
        '
        Me.TbRemarks.Location = New System.Drawing.Point(120, 102)
        Me.TbRemarks.Name = "TbRemarks"
        Me.TbRemarks.Size = New System.Drawing.Size(300, 80)
        Me.TbRemarks.TabIndex = 7
        Me.TbRemarks.Multiline = True
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(244, 192)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(85, 27)
        Me.BtnOK.TabIndex = 8
        Me.BtnOK.Text = "OK"
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(335, 192)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(85, 27)
        Me.BtnCancel.TabIndex = 9
        Me.BtnCancel.Text = "Cancel"
        '
        'frmProtocolFileHeaderDlg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 231)
        Me.Controls.Add(Me.LblDevice)
        Me.Controls.Add(Me.LblDeviceValue)
        Me.Controls.Add(Me.LblWho)
        Me.Controls.Add(Me.TbWho)
        Me.Controls.Add(Me.LblWhere)
        Me.Controls.Add(Me.TbWhere)
        Me.Controls.Add(Me.LblRemarks)
        Me.Controls.Add(Me.TbRemarks)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnCancel)
        Me.AcceptButton = Me.BtnOK
        Me.CancelButton = Me.BtnCancel
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmProtocolFileHeaderDlg"
        Me.Text = "Protocol file"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblDevice As System.Windows.Forms.Label
    Friend WithEvents LblDeviceValue As System.Windows.Forms.Label
    Friend WithEvents LblWho As System.Windows.Forms.Label
    Friend WithEvents TbWho As System.Windows.Forms.TextBox
    Friend WithEvents LblWhere As System.Windows.Forms.Label
    Friend WithEvents TbWhere As System.Windows.Forms.TextBox
    Friend WithEvents LblRemarks As System.Windows.Forms.Label
    Friend WithEvents TbRemarks As System.Windows.Forms.TextBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
