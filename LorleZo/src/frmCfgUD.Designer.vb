<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCfgUD
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TC_Cfg = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.tbK1DeviceId = New System.Windows.Forms.TextBox()
        Me.lblK1Id = New System.Windows.Forms.Label()
        Me.btnReadK1Cfg = New System.Windows.Forms.Button()
        Me.lvK1Data = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TC_Cfg.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TC_Cfg
        '
        Me.TC_Cfg.Controls.Add(Me.TabPage1)
        Me.TC_Cfg.Controls.Add(Me.TabPage2)
        Me.TC_Cfg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TC_Cfg.Location = New System.Drawing.Point(0, 0)
        Me.TC_Cfg.Name = "TC_Cfg"
        Me.TC_Cfg.SelectedIndex = 0
        Me.TC_Cfg.Size = New System.Drawing.Size(989, 273)
        Me.TC_Cfg.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lvK1Data)
        Me.TabPage1.Controls.Add(Me.btnReadK1Cfg)
        Me.TabPage1.Controls.Add(Me.lblK1Id)
        Me.TabPage1.Controls.Add(Me.tbK1DeviceId)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(981, 247)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "K1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(284, 247)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'tbK1DeviceId
        '
        Me.tbK1DeviceId.Location = New System.Drawing.Point(48, 28)
        Me.tbK1DeviceId.Name = "tbK1DeviceId"
        Me.tbK1DeviceId.Size = New System.Drawing.Size(100, 20)
        Me.tbK1DeviceId.TabIndex = 0
        '
        'lblK1Id
        '
        Me.lblK1Id.AutoSize = True
        Me.lblK1Id.Location = New System.Drawing.Point(155, 34)
        Me.lblK1Id.Name = "lblK1Id"
        Me.lblK1Id.Size = New System.Drawing.Size(67, 13)
        Me.lblK1Id.TabIndex = 1
        Me.lblK1Id.Text = "K1 Geräte Id"
        '
        'btnReadK1Cfg
        '
        Me.btnReadK1Cfg.Location = New System.Drawing.Point(146, 208)
        Me.btnReadK1Cfg.Name = "btnReadK1Cfg"
        Me.btnReadK1Cfg.Size = New System.Drawing.Size(76, 23)
        Me.btnReadK1Cfg.TabIndex = 2
        Me.btnReadK1Cfg.Text = "read K1 CFG"
        Me.btnReadK1Cfg.UseVisualStyleBackColor = True
        '
        'lvK1Data
        '
        Me.lvK1Data.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lvK1Data.GridLines = True
        Me.lvK1Data.Location = New System.Drawing.Point(18, 70)
        Me.lvK1Data.Name = "lvK1Data"
        Me.lvK1Data.Size = New System.Drawing.Size(644, 122)
        Me.lvK1Data.TabIndex = 3
        Me.lvK1Data.UseCompatibleStateImageBehavior = False
        Me.lvK1Data.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Daten"
        Me.ColumnHeader1.Width = 178
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Name"
        Me.ColumnHeader2.Width = 190
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Länge"
        Me.ColumnHeader3.Width = 113
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Prozesswert"
        Me.ColumnHeader4.Width = 157
        '
        'frmCfgUD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(989, 273)
        Me.Controls.Add(Me.TC_Cfg)
        Me.Name = "frmCfgUD"
        Me.Text = "Gerätekonfigurator"
        Me.TC_Cfg.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TC_Cfg As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents lblK1Id As Label
    Friend WithEvents tbK1DeviceId As TextBox
    Friend WithEvents btnReadK1Cfg As Button
    Friend WithEvents lvK1Data As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents ColumnHeader4 As ColumnHeader
End Class
