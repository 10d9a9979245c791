Imports TalriZo
Imports TalriZo.Types

''' <summary>
''' The registered users: add or change (name, role, password) and delete. Written to the INI
''' file when the window closes.
''' </summary>
Public Class frmUserManagement
    Implements iSetLanguage

    ''' <summary>
    ''' Runs on both show and hide, so the early exit keeps a hidden form from rebuilding its
    ''' controls; each showing refills roles and users and reapplies the language.
    ''' </summary>
    Private Sub frmUserManagement_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        CbBxRole.Items.Clear()
        ' The roles are added as enum values in this order, so index 0 selects OperatorRole as the
        ' default for a new entry.
        For Each r As e_UserRole In {e_UserRole.OperatorRole, e_UserRole.MaintenanceRole, e_UserRole.SpecialistRole, e_UserRole.EK_Service, e_UserRole.DeveloperRole, e_UserRole.AdminRole}
            CbBxRole.Items.Add(r)
        Next
        CbBxRole.SelectedIndex = 0
        ShowUsers()
        SetLanguage()
    End Sub

    Private Sub ShowUsers()
        LvUsers.Items.Clear()
        For Each u As ClsIni.clsUserManagement.clsUser In INI.UserManagement.Users
            LvUsers.Items.Add(New ListViewItem({u.Name, u.Role.ToString}))
        Next
    End Sub

    Private Sub LvUsers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LvUsers.SelectedIndexChanged
        If LvUsers.SelectedItems.Count = 0 Then Exit Sub
        TbName.Text = LvUsers.SelectedItems(0).Text
        ' Selecting a user copies its name into the edit box, and the role combo picks the same
        ' enum value that was added at show time.
        CbBxRole.SelectedItem = INI.UserManagement.GetUserRole(TbName.Text)
    End Sub

    Private Sub BtnSet_Click(sender As Object, e As EventArgs) Handles BtnSet.Click
        ' A blank or whitespace-only name is ignored; the password is passed untrimmed.
        If TbName.Text.Trim = "" Then Exit Sub
        INI.UserManagement.SetUser(TbName.Text.Trim, CType(CbBxRole.SelectedItem, e_UserRole), TbPassword.Text)
        TbPassword.Text = ""
        ShowUsers()
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        ' Deletes by the typed name, not the list selection, so an edited name targets another
        ' user.
        INI.UserManagement.RemoveUser(TbName.Text.Trim)
        ShowUsers()
    End Sub

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Close()
    End Sub

    Private Sub frmUserManagement_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Also reached through BtnClose, which only calls Close.
        INI.Write_Ini()
    End Sub

    Public Sub SetLanguage(Optional lang As clsDLLMLSupport.eLanguage = clsDLLMLSupport.eLanguage.en) Implements iSetLanguage.SetLanguage
        Trans.SetLanguage(Me, {}, lang)
    End Sub
End Class
