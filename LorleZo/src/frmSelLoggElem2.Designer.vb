<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelLoggElem2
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
        Me.lBxLogeElem = New System.Windows.Forms.ListBox
        Me.lBxavailElem = New System.Windows.Forms.ListBox
        Me.btnAddLogElem = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnEmpty = New System.Windows.Forms.Button
        Me.cBxPks2Start = New System.Windows.Forms.ComboBox
        Me.LblSelected = New System.Windows.Forms.Label
        Me.LblAvail = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lBxLogeElem
        '
        Me.lBxLogeElem.FormattingEnabled = True
        Me.lBxLogeElem.Location = New System.Drawing.Point(206, 33)
        Me.lBxLogeElem.Name = "lBxLogeElem"
        Me.lBxLogeElem.Size = New System.Drawing.Size(298, 264)
        Me.lBxLogeElem.TabIndex = 0
        '
        'lBxavailElem
        '
        Me.lBxavailElem.FormattingEnabled = True
        Me.lBxavailElem.Location = New System.Drawing.Point(13, 33)
        Me.lBxavailElem.Name = "lBxavailElem"
        Me.lBxavailElem.Size = New System.Drawing.Size(176, 264)
        Me.lBxavailElem.TabIndex = 1
        '
        'btnAddLogElem
        '
        Me.btnAddLogElem.Location = New System.Drawing.Point(521, 33)
        Me.btnAddLogElem.Name = "btnAddLogElem"
        Me.btnAddLogElem.Size = New System.Drawing.Size(27, 23)
        Me.btnAddLogElem.TabIndex = 2
        Me.btnAddLogElem.Text = ">>"
        Me.btnAddLogElem.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(429, 303)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(521, 303)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnEmpty
        '
        Me.btnEmpty.Location = New System.Drawing.Point(521, 62)
        Me.btnEmpty.Name = "btnEmpty"
        Me.btnEmpty.Size = New System.Drawing.Size(27, 23)
        Me.btnEmpty.TabIndex = 5
        Me.btnEmpty.Text = "<<"
        Me.btnEmpty.UseVisualStyleBackColor = True
        '
        'cBxPks2Start
        '
        Me.cBxPks2Start.FormattingEnabled = True
        Me.cBxPks2Start.Location = New System.Drawing.Point(574, 107)
        Me.cBxPks2Start.Name = "cBxPks2Start"
        Me.cBxPks2Start.Size = New System.Drawing.Size(121, 21)
        Me.cBxPks2Start.TabIndex = 6
        '
        'LblSelected
        '
        Me.LblSelected.AutoSize = True
        Me.LblSelected.Location = New System.Drawing.Point(203, 12)
        Me.LblSelected.Name = "LblSelected"
        Me.LblSelected.Size = New System.Drawing.Size(85, 13)
        Me.LblSelected.TabIndex = 7
        Me.LblSelected.Text = "Selected Ele.(n)"
        '
        'LblAvail
        '
        Me.LblAvail.AutoSize = True
        Me.LblAvail.Location = New System.Drawing.Point(10, 17)
        Me.LblAvail.Name = "LblAvail"
        Me.LblAvail.Size = New System.Drawing.Size(42, 13)
        Me.LblAvail.TabIndex = 8
        Me.LblAvail.Text = "Avail.()"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(574, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Prj to start after logging"
        '
        'frmSelLoggElem2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(704, 338)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LblAvail)
        Me.Controls.Add(Me.LblSelected)
        Me.Controls.Add(Me.cBxPks2Start)
        Me.Controls.Add(Me.btnEmpty)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnAddLogElem)
        Me.Controls.Add(Me.lBxavailElem)
        Me.Controls.Add(Me.lBxLogeElem)
        Me.Name = "frmSelLoggElem2"
        Me.Text = "Select logging elements"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lBxLogeElem As System.Windows.Forms.ListBox
    Private WithEvents lBxavailElem As System.Windows.Forms.ListBox
    Private WithEvents btnAddLogElem As System.Windows.Forms.Button
    Private WithEvents btnSave As System.Windows.Forms.Button
    Private WithEvents btnExit As System.Windows.Forms.Button
    Private WithEvents btnEmpty As System.Windows.Forms.Button
    Private WithEvents cBxPks2Start As System.Windows.Forms.ComboBox
    Private WithEvents LblSelected As System.Windows.Forms.Label
    Private WithEvents LblAvail As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
End Class
