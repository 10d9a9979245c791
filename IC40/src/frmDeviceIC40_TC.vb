' Class fields and constants shared by every partial part of frmDeviceIC40: a component container,
' an object and string field, integer selectors, speed constants and UInt16 offsets.
Imports System.Xml.Schema
Imports System.Xml.Serialization
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmDeviceIC40
    Inherits System.Windows.Forms.Form
    Implements TalriZo.iSetLanguage

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Private frmK1Logger As Object
    Private FrmTextOrg As String
#Region "Enumerations"

#End Region
#Region "Declarations"
#Region "Constants"
    ''' <summary>
    ''' The ten selectors run 0 to 9 with no gaps or repeats, so each value is distinct.
    ''' </summary>
    Const RWParas As Integer = 0
    Const RWUserStat As Integer = 1
    Const RWStat As Integer = 2
    Const RWHist As Integer = 3
    Const RWPIN As Integer = 4
    Const RWHWParas As Integer = 5
    Const StreamRalravioCounter As Integer = 6
    Const StreamCustomCounter As Integer = 7
    Const StreamUserMaxValue As Integer = 8
    Const StreamUserTimeCnt As Integer = 9

    ''' <summary>
    ''' Speeds rise 0.08, 0.33, 1; flapSpeedFast is Integer, so mixing it with Doubles widens it to
    ''' 1.0.
    ''' </summary>
    Const flapSpeedLow As Double = 0.08
    Const flapSpeedMed As Double = 0.33
    Const flapSpeedFast As Integer = 1
#End Region
#Region "Variables"
    ''' <summary>
    ''' One As clause types every listed name, so all three are UInt16, ranging 0 to 65535.
    ''' </summary>
    Dim newPgbFlameIntenseOffset, newPgbFlameIntenseHoffset, newPgbFlameIntenseWidth As UInt16
    Dim grpbxFlameIntenseOffset As UInt16
    ' relevante Variable: »Curve2_4mA_8mA«

#End Region
#Region "Declarations HighLevelAPI"
    ' Declarations für HighLevelAPI
    ' --- Deklarationen für configparas.ini
#End Region
#End Region


End Class
