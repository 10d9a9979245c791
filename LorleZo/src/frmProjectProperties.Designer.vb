<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProjectProperties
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
        Me.LblProjectName = New System.Windows.Forms.Label()
        Me.TbProjectName = New System.Windows.Forms.TextBox()
        Me.LblAuthor = New System.Windows.Forms.Label()
        Me.TbAuthor = New System.Windows.Forms.TextBox()
        Me.LblCompany = New System.Windows.Forms.Label()
        Me.TbCompany = New System.Windows.Forms.TextBox()
        Me.LblOrganization = New System.Windows.Forms.Label()
        Me.TbOrganization = New System.Windows.Forms.TextBox()
        Me.LblVersion = New System.Windows.Forms.Label()
        Me.TbVersion = New System.Windows.Forms.TextBox()
        Me.LblCreated = New System.Windows.Forms.Label()
        Me.TbCreated = New System.Windows.Forms.TextBox()
        Me.LblChanged = New System.Windows.Forms.Label()
        Me.TbChanged = New System.Windows.Forms.TextBox()
        Me.LblDescription = New System.Windows.Forms.Label()
        Me.TbDescription = New System.Windows.Forms.TextBox()
        Me.LvLogbook = New System.Windows.Forms.ListView()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblProjectName
        '
        Me.LblProjectName.Location = New System.Drawing.Point(12, 15)
        Me.LblProjectName.Name = "LblProjectName"
        Me.LblProjectName.Size = New System.Drawing.Size(100, 17)
        Me.LblProjectName.Text = "Project"
        '
        'TbProjectName
        '
        Me.TbProjectName.Location = New System.Drawing.Point(120, 12)
        Me.TbProjectName.Name = "TbProjectName"
        Me.TbProjectName.Size = New System.Drawing.Size(330, 20)
        Me.TbProjectName.ReadOnly = True
        '
        'LblAuthor
        '
        Me.LblAuthor.Location = New System.Drawing.Point(12, 43)
        Me.LblAuthor.Name = "LblAuthor"
        Me.LblAuthor.Size = New System.Drawing.Size(100, 17)
        Me.LblAuthor.Text = "Author"
        '
        'TbAuthor
        '
        Me.TbAuthor.Location = New System.Drawing.Point(120, 40)
        Me.TbAuthor.Name = "TbAuthor"
        Me.TbAuthor.Size = New System.Drawing.Size(330, 20)
        '
        'LblCompany
        '
        Me.LblCompany.Location = New System.Drawing.Point(12, 71)
        Me.LblCompany.Name = "LblCompany"
        Me.LblCompany.Size = New System.Drawing.Size(100, 17)
        Me.LblCompany.Text = "Company"
        '
        'TbCompany
        '
        Me.TbCompany.Location = New System.Drawing.Point(120, 68)
        Me.TbCompany.Name = "TbCompany"
        Me.TbCompany.Size = New System.Drawing.Size(330, 20)
        '
        'LblOrganization
        '
        Me.LblOrganization.Location = New System.Drawing.Point(12, 99)
        Me.LblOrganization.Name = "LblOrganization"
        Me.LblOrganization.Size = New System.Drawing.Size(100, 17)
        Me.LblOrganization.Text = "Organization"
        '
        'TbOrganization
        '
        Me.TbOrganization.Location = New System.Drawing.Point(120, 96)
        Me.TbOrganization.Name = "TbOrganization"
        Me.TbOrganization.Size = New System.Drawing.Size(330, 20)
        '
        'LblVersion
        '
        Me.LblVersion.Location = New System.Drawing.Point(12, 127)
        Me.LblVersion.Name = "LblVersion"
        Me.LblVersion.Size = New System.Drawing.Size(100, 17)
        Me.LblVersion.Text = "Version"
        '
        'TbVersion
        '
        Me.TbVersion.Location = New System.Drawing.Point(120, 124)
        Me.TbVersion.Name = "TbVersion"
        Me.TbVersion.Size = New System.Drawing.Size(330, 20)
        '
        'LblCreated
        '
        Me.LblCreated.Location = New System.Drawing.Point(12, 155)
        Me.LblCreated.Name = "LblCreated"
        Me.LblCreated.Size = New System.Drawing.Size(100, 17)
        Me.LblCreated.Text = "Created"
        '
        'TbCreated
        '
        Me.TbCreated.Location = New System.Drawing.Point(120, 152)
        Me.TbCreated.Name = "TbCreated"
        Me.TbCreated.Size = New System.Drawing.Size(330, 20)
        Me.TbCreated.ReadOnly = True
        '
        'LblChanged
        '
        Me.LblChanged.Location = New System.Drawing.Point(12, 183)
        Me.LblChanged.Name = "LblChanged"
        Me.LblChanged.Size = New System.Drawing.Size(100, 17)
        Me.LblChanged.Text = "Changed"
        '
        'TbChanged
        '
        Me.TbChanged.Location = New System.Drawing.Point(120, 180)
        Me.TbChanged.Name = "TbChanged"
        Me.TbChanged.Size = New System.Drawing.Size(330, 20)
        Me.TbChanged.ReadOnly = True
        '
        'LblDescription
        '
        Me.LblDescription.Location = New System.Drawing.Point(12, 211)
        Me.LblDescription.Name = "LblDescription"
        Me.LblDescription.Size = New System.Drawing.Size(100, 17)
        Me.LblDescription.Text = "Description"
        '
        'TbDescription
        '
        Me.TbDescription.Location = New System.Drawing.Point(120, 208)
        Me.TbDescription.Name = "TbDescription"
        Me.TbDescription.Size = New System.Drawing.Size(330, 20)
        '
        'LvLogbook
        '
        Me.LvLogbook.Columns.Add("Date", 110)
        Me.LvLogbook.Columns.Add("Author", 90)
        Me.LvLogbook.Columns.Add("Version", 60)
        Me.LvLogbook.Columns.Add("Description", 170)
        Me.LvLogbook.FullRowSelect = True
        Me.LvLogbook.Location = New System.Drawing.Point(12, 240)
        Me.LvLogbook.Name = "LvLogbook"
        Me.LvLogbook.Size = New System.Drawing.Size(438, 130)
        Me.LvLogbook.View = System.Windows.Forms.View.Details
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(274, 380)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(85, 27)
        Me.BtnOK.Text = "OK"
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(365, 380)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(85, 27)
        Me.BtnCancel.Text = "Cancel"
        '
        'frmProjectProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 420)
        Me.Controls.Add(Me.LblProjectName)
        Me.Controls.Add(Me.TbProjectName)
        Me.Controls.Add(Me.LblAuthor)
        Me.Controls.Add(Me.TbAuthor)
        Me.Controls.Add(Me.LblCompany)
        Me.Controls.Add(Me.TbCompany)
        Me.Controls.Add(Me.LblOrganization)
        Me.Controls.Add(Me.TbOrganization)
        Me.Controls.Add(Me.LblVersion)
        Me.Controls.Add(Me.TbVersion)
        Me.Controls.Add(Me.LblCreated)
        Me.Controls.Add(Me.TbCreated)
        Me.Controls.Add(Me.LblChanged)
        Me.Controls.Add(Me.TbChanged)
        Me.Controls.Add(Me.LblDescription)
        Me.Controls.Add(Me.TbDescription)
        Me.Controls.Add(Me.LvLogbook)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnCancel)
        Me.Name = "frmProjectProperties"
        Me.Text = "Project properties"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblProjectName As System.Windows.Forms.Label
    Friend WithEvents TbProjectName As System.Windows.Forms.TextBox
    Friend WithEvents LblAuthor As System.Windows.Forms.Label
    Friend WithEvents TbAuthor As System.Windows.Forms.TextBox
    Friend WithEvents LblCompany As System.Windows.Forms.Label
    Friend WithEvents TbCompany As System.Windows.Forms.TextBox
    Friend WithEvents LblOrganization As System.Windows.Forms.Label
    Friend WithEvents TbOrganization As System.Windows.Forms.TextBox
    Friend WithEvents LblVersion As System.Windows.Forms.Label
    Friend WithEvents TbVersion As System.Windows.Forms.TextBox
    Friend WithEvents LblCreated As System.Windows.Forms.Label
    Friend WithEvents TbCreated As System.Windows.Forms.TextBox
    Friend WithEvents LblChanged As System.Windows.Forms.Label
    Friend WithEvents TbChanged As System.Windows.Forms.TextBox
    Friend WithEvents LblDescription As System.Windows.Forms.Label
    Friend WithEvents TbDescription As System.Windows.Forms.TextBox
    Friend WithEvents LvLogbook As System.Windows.Forms.ListView
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
