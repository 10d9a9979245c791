Imports System.IO
Imports TalriZo

''' <summary>
''' Header of the protocol file (who, where, remarks) for the device window sMdiChildname /
''' project device iProjectIndex. OK writes the protocol text file (header, identification,
''' parameters, statistics) where the user chooses and shows it in frmPrintProtocolFile.
''' </summary>
Public Class frmProtocolFileHeaderDlg
    Implements iSetLanguage

    ''' <summary>
    ''' sDeviceText is shown in the dialog and written into the "Device:" line of the protocol.
    ''' iProjectIndex selects the entry of Project.Devices that OK reports on, so the caller sets
    ''' both before showing the dialog.
    ''' </summary>
    Public sMdiChildname As String = ""
    Public sDeviceText As String = ""
    Public iProjectIndex As Integer = 0

    Private Sub frmProtocolFileHeaderDlg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LblDeviceValue.Text = sDeviceText
        ' "Who" defaults to the name of the logged-in user and can be overwritten before OK.
        TbWho.Text = INI.UserManagement.CurrentUser.Name
        SetLanguage()
    End Sub

    ''' <summary>The protocol text of a device with the header data given.</summary>
    Public Function GetProtocolText(ByVal dev As clsDevice, ByVal sWho As String, ByVal sWhere As String, ByVal sRemarks As String) As String
        ' The lines are collected first and then joined with CRLF, and one more CRLF is appended.
        ' For the lines "a", "b", "c" the result is "a" CRLF "b" CRLF "c" CRLF, so the file ends
        ' with a line break.
        Dim l As New List(Of String)
        l.Add(c_Titel & " - " & Trans.Msg("Save_ProtocolFile", "Protocol file"))
        ' Now.ToString uses the current culture, so the date text follows the machine's regional
        ' settings.
        l.Add("Date: " & Now.ToString)
        l.Add("Device: " & sDeviceText)
        l.Add("Name: " & dev.Name)
        l.Add("Who: " & sWho)
        l.Add("Where: " & sWhere)
        l.Add("Remarks: " & sRemarks)
        l.Add("")
        l.Add("[Identification]")
        ' Identification lines are always written. The parameter and statistics contents are
        ' skipped when Nothing, but their section headers are still written, so every protocol has
        ' the same three sections.
        l.AddRange(dev.Instance.Identification.GetData())
        l.Add("")
        l.Add("[Parameter]")
        If Not IsNothing(dev.Instance.ParameterContent) Then l.AddRange(dev.Instance.ParameterContent)
        l.Add("")
        l.Add("[Statistics]")
        If Not IsNothing(dev.Instance.StatisticsContent) Then l.AddRange(dev.Instance.StatisticsContent)
        Return String.Join(vbCrLf, l) & vbCrLf
    End Function

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        ' The text is built before the save dialog opens, so its "Date:" line holds the time of
        ' the click rather than of the save.
        Dim dev As clsDevice = Project.Devices(iProjectIndex)
        Dim sText As String = GetProtocolText(dev, TbWho.Text, TbWhere.Text, TbRemarks.Text)
        Dim dlg As New SaveFileDialog
        dlg.Title = Trans.Msg("Save_ProtocolFile", "Save protocol file")
        dlg.Filter = "Text (*.txt)|*.txt"
        dlg.AddExtension = True
        ' The suggested name is GetKey of the device name plus a stamp of eight date digits, an
        ' underscore and four time digits, so protocols saved in the same minute get the same
        ' name.
        dlg.FileName = GetKey(dev.Name) & "_" & Now.ToString("yyyyMMdd_HHmm") & ".txt"
        ' The dialog starts in the project's folder only when the project has a path.
        If Project.Info.ProjectPath <> "" Then dlg.InitialDirectory = GetPath(Project.Info.ProjectPath)
        ' Cancelling the save dialog writes nothing and leaves this dialog open.
        If dlg.ShowDialog <> DialogResult.OK Then Exit Sub
        Try
            File.WriteAllText(dlg.FileName, sText)
        Catch ex As Exception
            ' On a write error the message is shown and this dialog stays open, so the user can
            ' pick another place.
            GlobalCatch(ex)
            MessageBox.Show("Error saving: " & dlg.FileName & " " & ex.Message)
            Exit Sub
        End Try
        ' This dialog closes before the preview opens. The preview is modal and is disposed once
        ' the user closes it.
        Close()
        Dim frmPrint As New frmPrintProtocolFile
        frmPrint.Text = dlg.FileName
        frmPrint.TxtBxPrint.Text = sText
        frmPrint.ShowDialog()
        frmPrint.Dispose()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Close()
    End Sub

    Public Sub SetLanguage(Optional lang As clsDLLMLSupport.eLanguage = clsDLLMLSupport.eLanguage.en) Implements iSetLanguage.SetLanguage
        Trans.SetLanguage(Me, {}, lang)
    End Sub
End Class
