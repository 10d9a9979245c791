''' <summary>
''' Shared translator built from an external CSV file and the embedded MultilingualTexts resource.
''' </summary>
Module modPLC
    Public Trans As New TalriZo.clsDLLMLSupport(My.Application.Info.DirectoryPath & "\MultilingualTextsPLC.csv", My.Resources.MultilingualTexts.ToString)
End Module
