' Lets the user pick a language; iLang holds the combo box index after OK.
Imports System.Windows.Forms

Public Class frmLangDlg
    ''' <summary>
    ''' Stays 1 if the form closes without OK.
    ''' </summary>
    Public iLang As Integer = 1 'De


    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        iLang = CbBxLang.SelectedIndex
        Me.Close()
    End Sub

    Private Sub frmLangDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CbBxLang.SelectedIndex = 0
    End Sub

End Class
