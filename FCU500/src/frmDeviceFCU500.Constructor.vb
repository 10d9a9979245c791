' Part of the device form: it builds the form's controls, releases them on disposal, and holds
' flags, a master address and temperature limits for each thermocouple type.
Imports System.ComponentModel
Imports TalriZo
Imports TalriZo.BCConsts

Partial Public Class frmDeviceFCU500
    Inherits System.Windows.Forms.Form
    Implements TalriZo.iSetLanguage

    'Wird vom Windows Form-Designer benötigt.

    Private HWParasStr As String = "FCU50x"

    Private DataRW(9) As Boolean

    Private HBMasterAdr As Byte = 3
    Private aDataRead(8) As Boolean

    ' define thermometer temp limits
    Private cMaxTemp_Thermo_TypK As Double = 1273
    Private cMaxTemp_Thermo_TypN As Double = 1273
    Private cMaxTemp_Thermo_TypS As Double = 1873

    ''' <summary>
    ''' InitializeComponent runs first so the designer's controls exist before any other code uses
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This sits in Finally so the base form is still disposed if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
