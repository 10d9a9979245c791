''' <summary>
''' Bus constants of the UVC window.
''' </summary>
Public Class clsBuS
    ''' <summary>K9 counter streams: 17 releases the overall counter list, 18 the user one.</summary>
    Public Enum CounterStatus As UShort
        K9_Counter_Release = 17
        K9_CustomCounter_Release = 18
    End Enum
End Class
