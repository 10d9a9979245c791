Option Strict Off
Option Explicit On

Imports TalriZo
Imports TalriZo.Types

''' <summary>
''' Plain record with public fields and no logic; the reference fields start as Nothing and
''' inProject as False until a caller fills them.
''' </summary>
Public Class clsFoundDevice

    Public identData As clsIdentifikation
    Public device As iDevice
    Public info As iDeviceTool.s_Variant
    Public inProject As Boolean

End Class
