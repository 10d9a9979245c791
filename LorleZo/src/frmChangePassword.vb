Imports TalriZo
Imports LorleZo.ClsIni.clsUserManagement

''' <summary>
''' Changes the password of the user logged in (old password, new one twice).
''' </summary>
Public Class frmChangePassword
    Implements iSetLanguage

    ''' <summary>
    ''' This handler runs on hiding as well as on showing, and the early exit keeps hiding from
    ''' touching the fields. Clearing the three boxes on every show means a reopened dialog never
    ''' shows passwords typed earlier.
    ''' </summary>
    Private Sub frmChangePassword_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        LblUserValue.Text = INI.UserManagement.CurrentUser.Name
        TbOld.Text = ""
        TbNew.Text = ""
        TbRepeat.Text = ""
        SetLanguage()
    End Sub

    ''' <summary>
    ''' The old password is checked under the name of the user logged in, not under a typed name.
    ''' Any result other than ok keeps the dialog open with the boxes as they are.
    ''' </summary>
    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        Dim sName As String = INI.UserManagement.CurrentUser.Name
        If INI.UserManagement.CheckPassword(sName, TbOld.Text) <> e_CheckPassword.ok Then
            MessageBox.Show(Trans.Msg("msgWrongPassword", "User or password wrong."))
            Exit Sub
        End If
        If TbNew.Text <> TbRepeat.Text Then
            MessageBox.Show(Trans.Msg("msgPasswordsDiffer", "The new passwords differ."))
            Exit Sub
        End If
        ' The role is read back with GetUserRole and passed in again, so only the password
        ' changes. Write_Ini stores the change before the dialog closes.
        INI.UserManagement.SetUser(sName, INI.UserManagement.GetUserRole(sName), TbNew.Text)
        INI.Write_Ini()
        Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Close()
    End Sub

    Public Sub SetLanguage(Optional lang As clsDLLMLSupport.eLanguage = clsDLLMLSupport.eLanguage.en) Implements iSetLanguage.SetLanguage
        Trans.SetLanguage(Me, {}, lang)
    End Sub
End Class
