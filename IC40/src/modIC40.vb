' Holds the shared translator loaded from the multilingual CSV and resource texts, plus a lookup
' helper.
Imports TalriZo

Module modIC40

    Public Trans As New clsDLLMLSupport(My.Application.Info.DirectoryPath & "\MultilingualTextsIC40.csv", My.Resources.MultilingualTexts.ToString)
    Public Function msg(text As String) As String
        Return Trans.Msg(text, "")
    End Function
End Module
