<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintProtocolFile
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtBxPrint = New System.Windows.Forms.TextBox()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.ChkBxEdit = New System.Windows.Forms.CheckBox()
        Me.TxtBxDebug = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'TxtBxPrint
        '
        Me.TxtBxPrint.Dock = System.Windows.Forms.DockStyle.Top
        Me.TxtBxPrint.Location = New System.Drawing.Point(0, 0)
        Me.TxtBxPrint.Multiline = True
        Me.TxtBxPrint.Name = "TxtBxPrint"
        Me.TxtBxPrint.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtBxPrint.Size = New System.Drawing.Size(517, 521)
        Me.TxtBxPrint.TabIndex = 0
        '
        'BtnPrint
        '
        Me.BtnPrint.Location = New System.Drawing.Point(12, 540)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(130, 29)
        Me.BtnPrint.TabIndex = 1
        Me.BtnPrint.Text = "OK"
        Me.BtnPrint.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(167, 540)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(130, 29)
        Me.BtnCancel.TabIndex = 2
        Me.BtnCancel.Text = "Abbrechen"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'ChkBxEdit
        '
        Me.ChkBxEdit.AutoSize = True
        Me.ChkBxEdit.Location = New System.Drawing.Point(327, 545)
        Me.ChkBxEdit.Name = "ChkBxEdit"
        Me.ChkBxEdit.Size = New System.Drawing.Size(77, 17)
        Me.ChkBxEdit.TabIndex = 3
        Me.ChkBxEdit.Text = "Bearbeiten"
        Me.ChkBxEdit.UseVisualStyleBackColor = True
        '
        'TxtBxDebug
        '
        Me.TxtBxDebug.Dock = System.Windows.Forms.DockStyle.Top
        Me.TxtBxDebug.Location = New System.Drawing.Point(0, 521)
        Me.TxtBxDebug.Multiline = True
        Me.TxtBxDebug.Name = "TxtBxDebug"
        Me.TxtBxDebug.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtBxDebug.Size = New System.Drawing.Size(517, 234)
        Me.TxtBxDebug.TabIndex = 4
        Me.TxtBxDebug.Visible = False
        '
        'frmPrintProtocolFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(517, 575)
        Me.Controls.Add(Me.TxtBxDebug)
        Me.Controls.Add(Me.ChkBxEdit)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.TxtBxPrint)
        Me.Name = "frmPrintProtocolFile"
        Me.Text = "frmPrintProtocolFile"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TxtBxPrint As TextBox
    Friend WithEvents BtnPrint As Button
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents BtnCancel As Button
    Friend WithEvents ChkBxEdit As CheckBox
    Friend WithEvents TxtBxDebug As TextBox
End Class
