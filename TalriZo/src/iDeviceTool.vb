Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Interface für die Klassen (Dlls), die vom Framework ausgelöst werden und die 
''' Device-Entities mit Inhalt liefert.
''' </summary>
''' <remarks></remarks>
Public Interface iDeviceTool

    ''' <summary>
    ''' Enthält die Information über die iDeviceTool Klasse
    ''' </summary>
    ''' <remarks></remarks>
    Structure s_InterfaceInfo
        Public DLLType As String
        Public InterfaceVersion As String
    End Structure

#Region "Classes for DeviceSelection"

    ''' <summary>
    ''' Enthält die Information über das Gerät: Name und ob Optik oder Eth.
    ''' </summary>
    ''' <remarks></remarks>
    Structure s_Variant
        ''' <summary>
        ''' Der variantenname
        ''' </summary>
        ''' <remarks></remarks>
        Dim Name As String
        ''' <summary>
        ''' Die Bezeichnung der Varianten
        ''' </summary>
        ''' <remarks></remarks>
        Dim Description As String
        ''' <summary>
        ''' Type der Schnittstelle des Gerätes: siehe @e_ComInterfaces
        ''' </summary>
        ''' <remarks></remarks>
        Dim SupportedComInterface As Types.e_ComInterfaces
        ''' <summary>
        ''' Enthält die Varianten der Strukturen der Module: siehe @e_CommStructure
        ''' </summary>
        ''' <remarks></remarks>
        Dim CommStructure() As Types.e_CommStructure
        ''' <summary>
        ''' Enthält die Modul- bzw. Gerätestruktur
        ''' </summary>
        ''' <remarks></remarks>
        Dim PluggedCommStructure As Types.e_CommStructure
        ''' <summary>
        ''' Enthält die Bild der Module bzw. Gerätes
        ''' </summary>
        ''' <remarks></remarks>
        Dim Picture As Image
        ''' <summary>
        ''' Eindeutige Variantenbezeichnung
        ''' </summary>
        ''' <remarks></remarks>
        Dim key As String
        ''' <summary>
        ''' Das Toolfile
        ''' </summary>
        ''' <remarks></remarks>
        Dim DeviceTool As iDeviceTool
        ''' <summary>
        ''' Die Index in der Varianttabelle des Gerätes
        ''' </summary>
        ''' <remarks></remarks>
        Dim VariantNumber As Integer

        ''' <summary>
        ''' Returns False when no entry matches, which includes an empty CommStructure array.
        ''' </summary>
        Public Function IsAllowedIn(Position As Types.e_CommStructure) As Boolean
            For Each item As Types.e_CommStructure In CommStructure
                If item = Position Then
                    Return True
                End If
            Next
            Return False
        End Function
    End Structure

    ''' <summary>
    ''' Enthält den Infobereich über ein Gerät: Name, Variante, Familie
    ''' </summary>
    ''' <remarks></remarks>
    Structure clsDeviceToolInfo
        ''' <summary>
        ''' Die DLL des Gerätes.
        ''' </summary>
        ''' <remarks></remarks>
        Dim DLL As String
        ''' <summary>
        ''' Die Familie des Gerätes
        ''' </summary>
        ''' <remarks></remarks>
        Dim Family As String
        ''' <summary>
        ''' Name des Gerätes
        ''' </summary>
        ''' <remarks></remarks>
        Dim Name As String
        ''' <summary>
        ''' Alle Varianten des Gerätes
        ''' </summary>
        ''' <remarks></remarks>
        Dim Variants() As s_Variant

        ''' <summary>
        ''' Copying this structure copies the DeviceTool reference, not the tool object; the same
        ''' holds for Variants.
        ''' </summary>
        Dim DeviceTool As iDeviceTool
    End Structure

#End Region

    Function PrideToIdentification() As s_InterfaceInfo

    Function Info() As clsDeviceToolInfo

    ''' <summary>
    ''' Device is ByRef, so the implementation may replace the caller's iDevice reference.
    ''' </summary>
    Function GetNewForm(ByVal Name As String, ByRef Device As iDevice) As Form

    ''' <summary>
    ''' Liefert ein iDevice Object wenn die Fac oder 
    ''' das Interface ein passendes Gerät findet (siehe @iDevice)
    ''' </summary>
    ''' <param name="VariantNumber">Der Index in der Variantenliste des Gerätes</param>
    ''' <returns>Das Device</returns>
    ''' <remarks></remarks>
    Function GetNewDevice(ByVal VariantNumber As Integer) As iDevice

    ''' <summary>
    ''' WriteOnly: the framework sets it and cannot read it back through this interface.
    ''' </summary>
    WriteOnly Property ConnectedFramework() As iFrameworkCallback

    ''' <summary>
    ''' variantInfo is a structure, so passing it ByRef is what lets the chosen variant reach the
    ''' caller. Its Picture, DeviceTool and CommStructure fields are still shared references.
    ''' </summary>
    Function GetNewDeviceByIdent(ByVal IdentData As clsIdentifikation, ByRef variantInfo As s_Variant) As iDevice

End Interface
