Imports TalriZo
Imports TalriZo.Types

''' <summary>
''' The project's data (Project.Info) and its logbook. OK takes the changes into the project and
''' enters them into the logbook through the framework's LogbookEntry.
''' </summary>
Public Class frmProjectProperties
    Implements iSetLanguage

    ''' <summary>
    ''' Id is handed back to the framework's frmClosing when the form closes, so the caller must set
    ''' it to the key it registered this window under.
    ''' </summary>
    Public Id As String = ""

    Private Sub frmProjectProperties_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With Project.Info
            ' A project without a creation date gets today's date as soon as the form opens. It is
            ' written into Project.Info directly, so it stays even if the user cancels.
            If .Created = "" Then .Created = Today.ToString
            ' Only the file-name part of ProjectName is shown. BtnOK never reads TbProjectName
            ' back, so the name can't be changed here.
            TbProjectName.Text = GetFileName(.ProjectName)
            TbAuthor.Text = .Author
            TbCompany.Text = .Company
            TbOrganization.Text = .Organization
            TbVersion.Text = .Version
            TbCreated.Text = .Created
            TbChanged.Text = .Changed
            TbDescription.Text = .Description
        End With
        ShowLogbook()
        SetLanguage()
    End Sub

    Private Sub ShowLogbook()
        ' The list is rebuilt from scratch each time. Each entry of Project.Info.Changes gives one
        ' row with the values created, author, version, description, in the order of the
        ' ListView's columns.
        LvLogbook.Items.Clear()
        For Each c As clsProjectChanges In Project.Info.Changes
            LvLogbook.Items.Add(New ListViewItem({c.Created, c.Author, c.Version, c.Description}))
        Next
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        With Project.Info
            .Author = TbAuthor.Text
            .Company = TbCompany.Text
            .Organization = TbOrganization.Text
            .Version = TbVersion.Text
            .Description = TbDescription.Text
            ' Changed is set to today on every OK, even when no field was edited.
            .Changed = Today.ToString
            ' The logbook entry is first filled by FillProjectChange with the translated message,
            ' then given the values just stored in Project.Info.
            Dim change As New clsProjectChanges
            FillProjectChange(change, Trans.Msg("msgProjectPropertiesChanged", "Project properties changed"))
            change.Author = .Author
            change.Company = .Company
            change.Organization = .Organization
            change.Version = .Version
            change.Changed = .Changed
            ' OK needs the form to be an MDI child whose parent implements iFrameworkCallback,
            ' because the entry goes to the logbook through that parent.
            CType(MdiParent, iFrameworkCallback).LogbookEntry(change)
        End With
        Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Close()
    End Sub

    Private Sub frmProjectProperties_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Without an MDI parent the form still closes; no frmClosing notification is sent then.
        If Not IsNothing(MdiParent) Then CType(MdiParent, iFrameworkCallback).frmClosing(Id)
    End Sub

    Public Sub SetLanguage(Optional lang As clsDLLMLSupport.eLanguage = clsDLLMLSupport.eLanguage.en) Implements iSetLanguage.SetLanguage
        Trans.SetLanguage(Me, {}, lang)
    End Sub
End Class
