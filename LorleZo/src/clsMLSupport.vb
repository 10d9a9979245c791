''' <summary>
''' Extends the base multilingual support so that setting CurrentLanguageMain stores the language
''' and then pushes it to each open form implementing iSetLanguage, logging forms that lack the
''' interface or fail.
''' </summary>
Public Class clsMLSupport
    Inherits TalriZo.clsDLLMLSupport
            
    Public Property CurrentLanguageMain As TalriZo.clsDLLMLSupport.eLanguage
        Get
            Return CurrentLanguage
        End Get
        Set(ByVal value As TalriZo.clsDLLMLSupport.eLanguage)
            CurrentLanguage = value
            ' Only this setter refreshes the open forms.
            SetLanguageAll()
        End Set
    End Property   
    Public Sub New(filename As String, sTextDefinitionResource As String)                        
        MyBase.New(filename, sTextDefinitionResource)                              
    End Sub

    Public Sub SetLanguageAll()
        'Loop through all open forms                        
        For Each f As Object In My.Application.OpenForms
            Try
                ' GetInterface matches by name alone, so a form with any interface named
                ' iSetLanguage passes this check; a failed cast then lands in the Catch.
                If Not IsNothing(f.GetType.GetInterface("iSetLanguage")) Then
                    Dim sGui As TalriZo.iSetLanguage = CType(f, TalriZo.iSetLanguage)                                        
                    sGui.SetLanguage(Trans.CurrentLanguage)
                Else
                    WriteToLogfile(f.GetType.Name, "#NoSetLanguage#", "")
                End If
            Catch ex As Exception
                ' An error on one form is reported and logged, and the loop continues with the
                ' next form.
                GlobalCatch(ex)
                WriteToLogfile(f.GetType.Name, "#NoSetLanguage#", "")
            End Try            
        Next

    End Sub
    
End Class
