<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFrameTracing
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
        Me.ChkBxTrace = New System.Windows.Forms.CheckBox()
        Me.BtnClear = New System.Windows.Forms.Button()
        Me.LbTrace = New System.Windows.Forms.ListBox()
        Me.components = New System.ComponentModel.Container()
        Me.TmrRegister = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'TmrRegister
        '
        Me.TmrRegister.Interval = 1000
        '
        'ChkBxTrace
        '
        Me.ChkBxTrace.Location = New System.Drawing.Point(12, 10)
        Me.ChkBxTrace.Name = "ChkBxTrace"
        Me.ChkBxTrace.Size = New System.Drawing.Size(100, 20)
        Me.ChkBxTrace.TabIndex = 0
        Me.ChkBxTrace.Text = "Trace on"
        Me.ChkBxTrace.Checked = True
        '
        'BtnClear
        '
        Me.BtnClear.Location = New System.Drawing.Point(120, 7)
        Me.BtnClear.Name = "BtnClear"
        Me.BtnClear.Size = New System.Drawing.Size(85, 25)
        Me.BtnClear.TabIndex = 1
        Me.BtnClear.Text = "Clear"
        '
        'LbTrace
        '
        Me.LbTrace.Location = New System.Drawing.Point(12, 40)
        Me.LbTrace.Name = "LbTrace"
        Me.LbTrace.Size = New System.Drawing.Size(660, 300)
        Me.LbTrace.TabIndex = 2
        Me.LbTrace.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.LbTrace.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.LbTrace.HorizontalScrollbar = True
        Me.LbTrace.IntegralHeight = False
        '
        'frmFrameTracing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 352)
        Me.Controls.Add(Me.ChkBxTrace)
        Me.Controls.Add(Me.BtnClear)
        Me.Controls.Add(Me.LbTrace)
        Me.Name = "frmFrameTracing"
        Me.Text = "Telegram monitor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ChkBxTrace As System.Windows.Forms.CheckBox
    Friend WithEvents BtnClear As System.Windows.Forms.Button
    Friend WithEvents LbTrace As System.Windows.Forms.ListBox
    Friend WithEvents TmrRegister As System.Windows.Forms.Timer
End Class
