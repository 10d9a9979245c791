''' <summary>
''' Asks for a device PIN (or, with bDevice_ID, for the device's code switch address). Match is 1
''' when Login was clicked with a number from 0 to 65535 that equals iPW where iPW is above 0, and
''' 0 when the dialog was left or the entry was refused; Password holds the number.
''' </summary>
Public Class frmPasswordDlg

    Public Match As Integer = 0
    Public Password As Integer = 0
    Public iPW As Integer = 0
    Public bDevice_ID As Boolean = False

    Private Sub frmPasswordDlg_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Match = 0
        If bDevice_ID Then
            lblPassword.Text = "Code switch address:"
        Else
            lblPassword.Text = "PIN:"
        End If
        tbPassword.Focus()
    End Sub

    Private Sub cmdLogin_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdLogin.Click
        Dim value As Integer
        If Integer.TryParse(tbPassword.Text.Trim, value) AndAlso value >= 0 AndAlso value <= UInt16.MaxValue _
            AndAlso (iPW <= 0 OrElse value = iPW) Then
            Password = value
            Match = 1
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            Match = 0
            MessageBox.Show("Wrong PIN!", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            tbPassword.SelectAll()
            tbPassword.Focus()
        End If
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click
        Match = 0
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
