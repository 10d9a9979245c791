Imports TalriZo

Module modBCU500

    ''' <summary>
    ''' Texts are loaded once from the CSV next to the executable, with the embedded resource text
    ''' as the second source.
    ''' </summary>
    Public Trans As New clsDLLMLSupport(My.Application.Info.DirectoryPath & "\MultilingualTextsBCU560.csv", My.Resources.MultilingualTexts.ToString)
    Public Function msg(text As String) As String
        Return Trans.Msg(text, "")
    End Function

    ''' <summary>
    ''' Data types and display formats of the info-number lists (clsK5 InitViewItem).
    ''' </summary>
    Public Class DFU10
        ''' <summary>
        ''' Picks the branch of ConvertDataType. Both 16-bit types take the word as it comes
        ''' (widened to Integer): parameters such as P56 reach 36000 (3600 s at gain 0.1), which
        ''' the signed branch 3 could not hold.
        ''' </summary>
        Public Enum DatenTyp As Byte
            Int16 = 2
            UInt16 = 4
        End Enum

        Public Enum dFg As UInt16
            dez = 0
            hex = 1
        End Enum
    End Class
End Module
