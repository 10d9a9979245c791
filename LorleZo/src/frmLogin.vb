Imports TalriZo
Imports TalriZo.Types
Imports LorleZo.ClsIni.clsUserManagement

''' <summary>
''' Login dialog (default instance, shown by frmMain.UserLogin). On a matching password it reads
''' the dongles into frmMain's key fields (Key_Type, Key_UserID, HaspAccess, HL_Type, HL_Access)
''' that UserLogin and the CyclicTimer read. Without a dongle the keys stay reset.
''' </summary>
Public Class frmLogin
    Implements iSetLanguage

    ''' <summary>The result: ok only after a matching password; cancel when closed otherwise.</summary>
    Public Match As e_CheckPassword = e_CheckPassword.cancel
    Public UserName As String = ""

    Private Sub frmLogin_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' The default instance is shown again on every login: start each time from cancel.
        If Not Visible Then Exit Sub
        Match = e_CheckPassword.cancel
        CbBxUser.Items.Clear()
        For Each u As clsUser In INI.UserManagement.Users
            CbBxUser.Items.Add(u.Name)
        Next
        CbBxUser.Text = INI.UserManagement.CurrentUser.Name
        If CbBxUser.Text = "" And CbBxUser.Items.Count > 0 Then CbBxUser.SelectedIndex = 0
        TbPassword.Text = ""
        LblInfo.Text = ""
        SetLanguage()
        TbPassword.Select()
    End Sub

    Private Sub CmdLogin_Click(sender As Object, e As EventArgs) Handles CmdLogin.Click
        Match = INI.UserManagement.CheckPassword(CbBxUser.Text, TbPassword.Text)
        If Match <> e_CheckPassword.ok Then
            LblInfo.Text = Trans.Msg("msgWrongPassword", "User or password wrong.")
            TbPassword.Text = ""
            Exit Sub
        End If
        UserName = CbBxUser.Text
        ReadKeys()
        Close()
    End Sub

    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles CmdExit.Click
        Match = e_CheckPassword.cancel
        Close()
    End Sub

    ''' <summary>
    ''' HASP first (Key_Type 1), then the Hardlock when its DLL is present (Key_Type 2).
    ''' </summary>
    Private Sub ReadKeys()
        With frmMain
            .ResetKeys()
            Dim feature As Integer = 0
            If Not IsNothing(.HaspKey) AndAlso .HaspKey.GetHaspAccess(feature) Then
                .Key_Type = 1
                .HaspAccess = feature
                .Key_UserID = .HaspKey.GetHaspUserID()
                ' XCryptTraffic in the CyclicTimer checks against these codes.
                .HaspKey.InitCodes()
            ElseIf .HL_Files_OK() Then
                Dim hlType As Integer, hlID As UShort, hlAccess As Integer
                If .HardLock.Key_FindLogin(hlType, hlID, hlAccess) Then
                    .Key_Type = 2
                    .HL_Type = hlType
                    .Key_UserID = hlID
                    .HL_Access = hlAccess
                End If
            End If
        End With
    End Sub

    Public Sub SetLanguage(Optional lang As clsDLLMLSupport.eLanguage = clsDLLMLSupport.eLanguage.en) Implements iSetLanguage.SetLanguage
        Trans.SetLanguage(Me, {}, lang)
    End Sub
End Class
