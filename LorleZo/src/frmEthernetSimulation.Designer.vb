<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEthernetSimulation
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
        Me.TbScan = New System.Windows.Forms.TextBox()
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
        'TbScan
        '
        Me.TbScan.Location = New System.Drawing.Point(12, 40)
        Me.TbScan.Name = "TbScan"
        Me.TbScan.Size = New System.Drawing.Size(460, 300)
        Me.TbScan.TabIndex = 1
        Me.TbScan.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TbScan.Multiline = True
        Me.TbScan.ReadOnly = True
        Me.TbScan.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'frmEthernetSimulation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 352)
        Me.Controls.Add(Me.BtnRefresh)
        Me.Controls.Add(Me.TbScan)
        Me.Name = "frmEthernetSimulation"
        Me.Text = "Ethernet simulation"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnRefresh As System.Windows.Forms.Button
    Friend WithEvents TbScan As System.Windows.Forms.TextBox
End Class
