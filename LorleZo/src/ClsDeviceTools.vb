''' -----------------------------------------------------------------------------
''' Project	 : LorleZo
''' Class	 : ClsDeviceTools
''' -----------------------------------------------------------------------------
''' <summary>
''' Verwaltet mehrere Geräte-DLLs (Interfaces), es findet auch die Suche nach einem
''' bestimmten Device innerhalb aller DLLs statt.
''' </summary>
''' <remarks>
''' </remarks>
''' -----------------------------------------------------------------------------
Public Class clsDeviceTools

    Public Tools() As TalriZo.iDeviceTool.clsDeviceToolInfo = {}
    Public DeviceToolList As TalriZo.iDeviceTool() = {}

    ''' <summary>
    ''' Lädt alle DLLs im aktuellem Verzeichnis (Plugin-DLLs)
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Sub LoadDeviceTools()
        ' Tools is emptied first so that loading again rebuilds the list instead of adding
        ' duplicate entries.
        Tools = {}
        DeviceToolList = TalriZo.clsDeviceToolEnumerator.GetDeviceTools(My.Application.Info.DirectoryPath)

        For Each devicetool In DeviceToolList
            For Each vinfo As TalriZo.iDeviceTool.s_Variant In devicetool.Info.Variants
                ' Tools grows by one entry per variant. A plug-in with three variants gives three
                ' entries that share one DeviceTool.
                ReDim Preserve Tools(Tools.Length)
                With Tools(Tools.Length - 1)
                    .Family = devicetool.Info.Family
                    .Name = devicetool.Info.Name
                    .DLL = devicetool.Info.DLL

                    'Limitiert zur Kompatibilität auf jeden DeviceTool
                    ReDim .Variants(0)
                    ' Each entry holds only this one variant, so later lookups only need to check
                    ' Variants(0).
                    .Variants(0) = vinfo
                    .DeviceTool = devicetool
                End With
            Next
        Next
    End Sub

    ''' <summary>
    ''' Sucht in allen geladenen DeviceTools nach einem Variantenschlüsselwert und liefert ggfs. die entsprechende
    ''' Varianten-Information des Besitzers zurück
    ''' </summary>
    ''' <param name="Key">Varianten-Schlüsselwert</param>
    ''' <param name="VariantNumber">Gefundene Varianten-Nummer (var.-Parameter)</param>
    ''' <returns>Varianten-Information über Original-DeviceTool das den Variantenwert besitzt</returns>
    ''' <remarks>
    ''' </remarks>
    Public Function GetDeviceToolVariantFromKey(ByVal Key As String, ByRef VariantNumber As Integer) As TalriZo.iDeviceTool.clsDeviceToolInfo
        ' The first match in load order wins. If no key matches, VariantNumber is left unchanged
        ' and Nothing is returned.
        For Each dinfo As TalriZo.iDeviceTool.clsDeviceToolInfo In Tools
            For i As Integer = 0 To dinfo.Variants.Length - 1
                If (dinfo.Variants(i).key = Key) Then
                    VariantNumber = dinfo.Variants(i).VariantNumber
                    Return dinfo
                End If
            Next i
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Gibt einen Devicetool allein aufgrund seines Namens zurück.
    ''' Optional (-1=default) kann man mittels einer Variantennummer eine bestimmte Variante vorgeben
    ''' </summary>
    ''' <param name="name">Name des gesuchten DeviceTools</param>
    ''' <param name="variantNumber">optionale Variantennummer</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' 
    Public Function GetDeviceToolByName(ByVal name As String, Optional ByVal variantNumber As Integer = -1) As TalriZo.iDeviceTool
        For Each deviceToolInfos As TalriZo.iDeviceTool.clsDeviceToolInfo In Tools
            If deviceToolInfos.Name = name Then
                ' With the default -1, the first entry with this name is returned, whichever
                ' variant it holds.
                If variantNumber = -1 Then
                    Return deviceToolInfos.DeviceTool
                Else
                    ' Index 0 is enough here because LoadDeviceTools gives every entry exactly one
                    ' variant.
                    If deviceToolInfos.Variants(0).VariantNumber = variantNumber Then
                        Return deviceToolInfos.DeviceTool
                    End If
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Durchsucht alle geladenen Geräte-DLLs nach einem Device mit der angegebenen Identifikation.
    ''' </summary>
    ''' <param name="ident">Identifikationsparameter durch den ein Device erkannt wird</param>
    ''' <param name="variantInfo">Ggfs. die Varianteninformation des Devices</param>
    ''' <returns>Referenz auf das gefundene Device bzw. Nothing</returns>
    ''' <remarks>
    ''' </remarks>
    Public Function SearchDevice(ByRef ident As TalriZo.clsIdentifikation, ByRef variantInfo As TalriZo.iDeviceTool.s_Variant) As TalriZo.iDevice
        'Permit Update from Tool with Version 0.0 
        'this could happen, if Device is in Bootloader
        If IsNothing(ident.DefaultName) Then Return Nothing

        Dim d As TalriZo.iDevice = Nothing
        ' The first DLL that returns a device ends the search. Later DLLs are not asked, even when
        ' that device is "unknownDevice".
        For i As Integer = 0 To DeviceToolList.Length - 1
            d = DeviceToolList(i).GetNewDeviceByIdent(ident, variantInfo)
            If Not IsNothing(d) Then
                If d.Identification.Geraetename <> "unknownDevice" Then
                    Return d
                Else
                    Return Nothing
                End If
            End If
        Next
        ' Reached only when every DLL returned Nothing or no DLL is loaded, so d is Nothing here.
        Return d
    End Function

End Class
