<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTopologyScan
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
        Me.BtnRefresh = New System.Windows.Forms.Button()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.BtnBlinkOn = New System.Windows.Forms.Button()
        Me.BtnBlinkOff = New System.Windows.Forms.Button()
        Me.LvDevices = New System.Windows.Forms.ListView()
        Me.SuspendLayout()
        '
        'BtnRefresh
        '
        Me.BtnRefresh.Location = New System.Drawing.Point(12, 8)
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(90, 25)
        Me.BtnRefresh.TabIndex = 0
        Me.BtnRefresh.Text = "Refresh"
        '
        'BtnAdd
        '
        Me.BtnAdd.Location = New System.Drawing.Point(108, 8)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(90, 25)
        Me.BtnAdd.TabIndex = 1
        Me.BtnAdd.Text = "Add"
        '
        'BtnBlinkOn
        '
        Me.BtnBlinkOn.Location = New System.Drawing.Point(204, 8)
        Me.BtnBlinkOn.Name = "BtnBlinkOn"
        Me.BtnBlinkOn.Size = New System.Drawing.Size(90, 25)
        Me.BtnBlinkOn.TabIndex = 2
        Me.BtnBlinkOn.Text = "Blink on"
        '
        'BtnBlinkOff
        '
        Me.BtnBlinkOff.Location = New System.Drawing.Point(300, 8)
        Me.BtnBlinkOff.Name = "BtnBlinkOff"
        Me.BtnBlinkOff.Size = New System.Drawing.Size(90, 25)
        Me.BtnBlinkOff.TabIndex = 3
        Me.BtnBlinkOff.Text = "Blink off"
        '
        'LvDevices
        '
        Me.LvDevices.Location = New System.Drawing.Point(12, 40)
        Me.LvDevices.Name = "LvDevices"
        Me.LvDevices.Size = New System.Drawing.Size(660, 260)
        Me.LvDevices.TabIndex = 4
        Me.LvDevices.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.LvDevices.FullRowSelect = True
        Me.LvDevices.HideSelection = False
        Me.LvDevices.View = System.Windows.Forms.View.Details
        Me.LvDevices.Columns.Add("Device", 80)
        Me.LvDevices.Columns.Add("Name", 130)
        Me.LvDevices.Columns.Add("FW", 120)
        Me.LvDevices.Columns.Add("IP", 100)
        Me.LvDevices.Columns.Add("MAC", 120)
        Me.LvDevices.Columns.Add("Project", 50)
        Me.LvDevices.Columns.Add("Nr", 30)
        '
        'frmTopologyScan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 312)
        Me.Controls.Add(Me.BtnRefresh)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.BtnBlinkOn)
        Me.Controls.Add(Me.BtnBlinkOff)
        Me.Controls.Add(Me.LvDevices)
        Me.Name = "frmTopologyScan"
        Me.Text = "Devices found"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnRefresh As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents BtnBlinkOn As System.Windows.Forms.Button
    Friend WithEvents BtnBlinkOff As System.Windows.Forms.Button
    Friend WithEvents LvDevices As System.Windows.Forms.ListView
End Class
