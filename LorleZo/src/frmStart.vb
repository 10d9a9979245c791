' Splash form that shows the program's version and build date, then closes by itself or on a
' click. The caller sets Opcode before the form loads: Timer starts Timer1 so its tick closes the
' form, while Click leaves the timer off and shows only a close box. Load ends in SetLanguage,
' which translates the controls through Trans and then refills the version labels, so every
' language change rewrites them too.
Option Strict Off
Option Explicit On

Imports System.IO
Imports TalriZo

Public Class frmStart
    Implements iSetLanguage

    Public Enum eOpcode
        Timer = 0
        Click = 2
    End Enum

    ''' <summary>
    ''' Must be set before the form loads; its default of 0 is Timer.
    ''' </summary>
    Public Opcode As eOpcode

#Region "Form"
    Private Sub frmStart_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Select Case Opcode
            Case eOpcode.Click
                Timer1.Enabled = False
                ControlBox = True
                MaximizeBox = False
                MinimizeBox = False
            Case eOpcode.Timer
                Timer1.Enabled = True
        End Select

        SetLanguage()
    End Sub
#End Region

#Region "Version"
    Private Sub DisplayVersion()
        Dim rev As String
        Dim FI As FileInfo

        rev = My.Application.Info.Version.Revision.ToString
        If rev = "0" Then
            rev = ""
        Else
            rev = " Beta " & Chr(Asc("`") + CUShort(Val(rev)))
        End If

        lblVersionID.Text = My.Application.Info.Version.Major & "." &
                            My.Application.Info.Version.Minor & "." &
                            My.Application.Info.Version.Build & rev

        FI = My.Computer.FileSystem.GetFileInfo(Application.ExecutablePath)
        ' The build date is the executable's last write time, with month and day not zero-padded.
        lblBuildID.Text = FI.LastWriteTime.Year & "-" & FI.LastWriteTime.Month & "-" & FI.LastWriteTime.Day

    End Sub
#End Region

#Region "Control"
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Me.Close()
    End Sub

    Private Sub frmStart_Click(sender As Object, e As EventArgs) Handles Me.Click
        ClickAll()
    End Sub

    Private Sub lblTitel_Click(sender As Object, e As EventArgs)
        ClickAll()
    End Sub

    Private Sub lblVersion_Click(sender As Object, e As EventArgs) Handles lblVersion.Click
        ClickAll()
    End Sub

    Private Sub lblCopyright_Click(sender As Object, e As EventArgs) Handles lblCopyright.Click
        ClickAll()
    End Sub

    ''' <summary>
    ''' Shared by the click handlers; stopping the timer keeps a pending tick from running once the
    ''' form is closing.
    ''' </summary>
    Private Sub ClickAll()
        Timer1.Enabled = False
        Me.Close()
    End Sub
#End Region

#Region "Language"
    Public Sub SetLanguage(Optional lang As clsDLLMLSupport.eLanguage = 0) Implements iSetLanguage.SetLanguage
        ' Zero means no language was passed, so the main language from Trans is used.
        If lang = 0 Then
            lang = Trans.CurrentLanguageMain
        End If

        Trans.SetLanguage(Me, {}, lang)

        ' Runs after translation so the computed version and build text is written last.
        DisplayVersion()
    End Sub
#End Region

End Class
