<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmK1LoggerMMIDlg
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
        Me.btnAddElement = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnRemElement = New System.Windows.Forms.Button()
        Me.trViwInput = New System.Windows.Forms.TreeView()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.lvfinElements = New System.Windows.Forms.ListView()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnAddElement
        '
        Me.btnAddElement.Location = New System.Drawing.Point(249, 68)
        Me.btnAddElement.Name = "btnAddElement"
        Me.btnAddElement.Size = New System.Drawing.Size(28, 23)
        Me.btnAddElement.TabIndex = 2
        Me.btnAddElement.Text = ">>"
        Me.btnAddElement.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(440, 195)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(359, 195)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "Cancel"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnRemElement
        '
        Me.btnRemElement.Location = New System.Drawing.Point(249, 119)
        Me.btnRemElement.Name = "btnRemElement"
        Me.btnRemElement.Size = New System.Drawing.Size(28, 23)
        Me.btnRemElement.TabIndex = 5
        Me.btnRemElement.Text = "<<"
        Me.btnRemElement.UseVisualStyleBackColor = True
        '
        'trViwInput
        '
        Me.trViwInput.Location = New System.Drawing.Point(98, 91)
        Me.trViwInput.Name = "trViwInput"
        Me.trViwInput.Size = New System.Drawing.Size(121, 97)
        Me.trViwInput.TabIndex = 6
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(359, 141)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(8, 8)
        Me.DataGridView1.TabIndex = 7
        '
        'lvfinElements
        '
        Me.lvfinElements.Location = New System.Drawing.Point(286, 308)
        Me.lvfinElements.Name = "lvfinElements"
        Me.lvfinElements.ShowGroups = False
        Me.lvfinElements.Size = New System.Drawing.Size(121, 97)
        Me.lvfinElements.TabIndex = 8
        Me.lvfinElements.UseCompatibleStateImageBehavior = False
        Me.lvfinElements.View = System.Windows.Forms.View.List
        '
        'frmK1LoggerMMIDlg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(527, 425)
        Me.Controls.Add(Me.lvfinElements)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.trViwInput)
        Me.Controls.Add(Me.btnRemElement)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnAddElement)
        Me.Name = "frmK1LoggerMMIDlg"
        Me.Text = "frmK1LoggerMMIDlg"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAddElement As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnRemElement As System.Windows.Forms.Button
    Friend WithEvents trViwInput As System.Windows.Forms.TreeView
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents lvfinElements As System.Windows.Forms.ListView
End Class
