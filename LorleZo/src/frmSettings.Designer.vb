<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Me.GrpBxInterface = New System.Windows.Forms.GroupBox()
        Me.RbSerial = New System.Windows.Forms.RadioButton()
        Me.CbBxPort = New System.Windows.Forms.ComboBox()
        Me.RbEthernet = New System.Windows.Forms.RadioButton()
        Me.RbOffline = New System.Windows.Forms.RadioButton()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GrpBxInterface.SuspendLayout()
        Me.SuspendLayout()
        '
        'GrpBxInterface
        '
        Me.GrpBxInterface.Controls.Add(Me.RbSerial)
        Me.GrpBxInterface.Controls.Add(Me.CbBxPort)
        Me.GrpBxInterface.Controls.Add(Me.RbEthernet)
        Me.GrpBxInterface.Controls.Add(Me.RbOffline)
        Me.GrpBxInterface.Location = New System.Drawing.Point(12, 12)
        Me.GrpBxInterface.Name = "GrpBxInterface"
        Me.GrpBxInterface.Size = New System.Drawing.Size(290, 115)
        Me.GrpBxInterface.TabIndex = 0
        Me.GrpBxInterface.TabStop = False
        Me.GrpBxInterface.Text = "Interface"
        '
        'RbSerial
        '
        Me.RbSerial.AutoSize = True
        Me.RbSerial.Location = New System.Drawing.Point(15, 25)
        Me.RbSerial.Name = "RbSerial"
        Me.RbSerial.Size = New System.Drawing.Size(80, 17)
        Me.RbSerial.TabIndex = 0
        Me.RbSerial.Text = "Serial"
        '
        'CbBxPort
        '
        Me.CbBxPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbBxPort.Location = New System.Drawing.Point(120, 23)
        Me.CbBxPort.Name = "CbBxPort"
        Me.CbBxPort.Size = New System.Drawing.Size(155, 21)
        Me.CbBxPort.TabIndex = 1
        '
        'RbEthernet
        '
        Me.RbEthernet.AutoSize = True
        Me.RbEthernet.Location = New System.Drawing.Point(15, 55)
        Me.RbEthernet.Name = "RbEthernet"
        Me.RbEthernet.Size = New System.Drawing.Size(80, 17)
        Me.RbEthernet.TabIndex = 2
        Me.RbEthernet.Text = "Ethernet"
        '
        'RbOffline
        '
        Me.RbOffline.AutoSize = True
        Me.RbOffline.Location = New System.Drawing.Point(15, 85)
        Me.RbOffline.Name = "RbOffline"
        Me.RbOffline.Size = New System.Drawing.Size(80, 17)
        Me.RbOffline.TabIndex = 3
        Me.RbOffline.Text = "Offline"
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(126, 138)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(85, 27)
        Me.BtnOK.TabIndex = 1
        Me.BtnOK.Text = "OK"
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(217, 138)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(85, 27)
        Me.BtnCancel.TabIndex = 2
        Me.BtnCancel.Text = "Cancel"
        '
        'frmSettings
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(314, 177)
        Me.Controls.Add(Me.GrpBxInterface)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Settings"
        Me.GrpBxInterface.ResumeLayout(False)
        Me.GrpBxInterface.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GrpBxInterface As System.Windows.Forms.GroupBox
    Friend WithEvents RbSerial As System.Windows.Forms.RadioButton
    Friend WithEvents CbBxPort As System.Windows.Forms.ComboBox
    Friend WithEvents RbEthernet As System.Windows.Forms.RadioButton
    Friend WithEvents RbOffline As System.Windows.Forms.RadioButton
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
