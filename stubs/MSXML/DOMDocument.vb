' Stand-in for MSXML's DOMDocument (a COM type, not to be had here): only the members the main
' program calls (loadXML, save), done through System.Xml. The ProgId lets CreateObject find it.

<System.Runtime.InteropServices.ProgId("MSXML.DOMDocument")>
Public Class DOMDocument

    Private myDoc As New System.Xml.XmlDocument

    ''' <summary>
    ''' Parses the text as the document; False where it is not well-formed XML.
    ''' </summary>
    Public Function loadXML(ByVal bstrXML As String) As Boolean
        Try
            myDoc.LoadXml(bstrXML)
            Return True
        Catch ex As System.Xml.XmlException
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the document to the file, in the encoding its declaration names.
    ''' </summary>
    Public Sub save(ByVal destination As Object)
        myDoc.Save(CStr(destination))
    End Sub
End Class
