' Device class for PLC placeholders without offline data: loading and saving do nothing and return
' the enum's zero value, and comparison always reports equal.
Imports TalriZo
Imports TalriZo.Types
Public Class clsDevicePLC
    Inherits clsBaseDevice

    'Folgende Funktionen sind implementiert:
    'für Projekte ohne Offlinedaten:
    ' --> nichts

    Public Overrides Function LoadContent(ByVal Filename As String) As Types.e_ErrorType
        Return Nothing
    End Function

    Public Overrides Function SaveContent(ByVal Filename As String) As Types.e_ErrorType

        Return Nothing
    End Function
    ''' <summary>
    ''' Always True, so content never counts as changed.
    ''' </summary>
    Public Overrides Function CompareContent() As Boolean
        Return True
    End Function
End Class
