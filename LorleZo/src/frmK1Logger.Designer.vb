<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmK1Logger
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
        Me.LvValues = New System.Windows.Forms.ListView()
        Me.components = New System.ComponentModel.Container()
        Me.TmrRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'TmrRefresh
        '
        Me.TmrRefresh.Interval = 1000
        '
        'LvValues
        '
        Me.LvValues.Location = New System.Drawing.Point(12, 12)
        Me.LvValues.Name = "LvValues"
        Me.LvValues.Size = New System.Drawing.Size(400, 300)
        Me.LvValues.TabIndex = 0
        Me.LvValues.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.LvValues.FullRowSelect = True
        Me.LvValues.View = System.Windows.Forms.View.Details
        Me.LvValues.Columns.Add("Value", 200)
        Me.LvValues.Columns.Add("Data", 100)
        Me.LvValues.Columns.Add("Unit", 60)
        '
        'frmK1Logger
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 324)
        Me.Controls.Add(Me.LvValues)
        Me.Name = "frmK1Logger"
        Me.Text = "Logger"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LvValues As System.Windows.Forms.ListView
    Friend WithEvents TmrRefresh As System.Windows.Forms.Timer
End Class
