Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Xml

''' <summary>
''' Translation lookup for one DLL. classnames_list and translation_list are parallel lists: index i
''' of one belongs to index i of the other.
''' </summary>
Partial Public Class clsDLLMLSupport
    Implements iSetLanguage

    ''' <summary>
    ''' Supported languages
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum eLanguage
        ''' <summary>en - English (United States)</summary>
        en
        ''' <summary>de - German (Germany)</summary>
        de
        ''' <summary>ko - Korean</summary>
        ko
        ''' <summary>fr - French (France)</summary>
        fr
        ''' <summary>cs - Czech</summary>
        cs
        ''' <summary>es - Spanish</summary>
        es
        ''' <summary>it - Italian</summary>
        it
        ''' <summary>pl - Polish</summary>
        pl
        ''' <summary>pt-BR - Portuguese (Brazil)</summary>
        ptBR
        ''' <summary>ru - Russian</summary>
        ru
        ''' <summary>tr - Turkish</summary>
        tr
        ''' <summary>zh-Hans - Chinese, Simplified</summary>
        zhHans
        ''' <summary>el - Greek</summary>
        gr

        ' The names the callers use. Every iSetLanguage implementer's default must equal the
        ' interface's (en), so the "not given" names are en too: 0 means "the current language".
        English = en
        Englisch = en
        default_ = en
        default_not_set = en
        none = en
        Deutsch = de
        german = de
        Francais = fr
        Französisch = fr
        Espanol = es
        Spanisch = es
        Italiano = it
        Italienisch = it
        Portugiesisch = ptBR
        Türkisch = tr
        Griechisch = gr
    End Enum
#Region "private classes"

    Public Class clsTranslation_Entry
        Public Property English As String

        Public Property Translation As String

        Public Property KeyWord As String
    End Class

    Private Class clsTranslation_List
        Inherits List(Of clsTranslation_Entry)

    End Class

#End Region

    ''' <summary>
    ''' Languagde name as it is in the namespace to find the ressource
    ''' </summary>
    ''' <remarks></remarks>
    Private _LanguageNamespace As String

    ''' <summary>
    ''' beinhaltet die Klassennamen, für die ein LanguageOveride gemacht wurde.
    ''' </summary>
    ''' <remarks></remarks>
    Private classnames_list As List(Of String)
    ''' <summary>
    ''' Zu jedem Eintrag in classnames_list
    ''' </summary>
    ''' <remarks></remarks>
    Private translation_list As List(Of clsTranslation_List)

#Region "Private Methodes"

    Private Function get_LanguageKey(Keyword As String, fallback As String, key As String) As String
        Dim language_index As Integer
        ' Entries are matched on their English text, so the English string itself is the key
        ' within a keyword. fallback is returned when no entry matches.
        language_index = translation_list(classnames_list.IndexOf(Keyword)).FindIndex(
                Function(entry As clsTranslation_Entry) entry.English = fallback)
        If language_index < 0 Then
            Return fallback
        End If
        Return translation_list.Item(classnames_list.IndexOf(Keyword)).Item(language_index).Translation
    End Function

#End Region

    ''' <summary>
    ''' Gibt es bereits einen Eintrag für die Zuweisung der Sprache 'CultureInfo'
    ''' </summary>
    ''' <param name="Keyword">Der Schlüssel des Objektes</param>
    ''' <param name="CultureInfo">Die Sprache des Eintrages</param>
    ''' <returns>Das Ergebnis: gefunden oder nicht</returns>
    ''' <remarks></remarks>
    Public Function ContainsLanguageKey(Keyword As String, CultureInfo As String) As Boolean

        ' The second argument is compared with each entry's English text, not with a culture name.
        If translation_list Is Nothing OrElse classnames_list.IndexOf(Keyword) < 0 OrElse translation_list.Item(classnames_list.IndexOf(Keyword)) Is Nothing Then
            Return False
        End If

        If translation_list.Item(classnames_list.IndexOf(Keyword)).
                FindIndex(Function(entry As clsTranslation_Entry) entry.English = CultureInfo) >= 0 Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Liefert den Eintrag aus der Sprachen Datenbasis
    ''' </summary>
    ''' <typeparam name="T">Type according to the object</typeparam>
    ''' <param name="KeyWord">Key of the object</param>
    ''' <param name="CultureInfo">The language key to be translated</param>
    ''' <param name="defaulttext">The english text to return if the language has no translation</param>
    ''' <returns>The translation</returns>
    ''' <remarks></remarks>
    Public Function GetCultureText(Of T As {New})(KeyWord As String, CultureInfo As String, defaulttext As String) As String
        ' The file is loaded only on the first call, so a later SetLanguage does not reload; set
        ' the language before the first lookup or call ClearTranslationsList. The file name is the
        ' name of T plus ".xml", and the ApplicationExit hook is added only when KeyWord equals
        ' that name.
        If translation_list Is Nothing Then
            LoadLanguage(GetType(T).Name & ".xml", KeyWord = GetType(T).Name)
        End If

        Select Case CultureInfo
            ' English needs no lookup because the default text is already the English text.
            Case "en-EN"
                Return defaulttext
            Case Else
                If ContainsLanguageKey(KeyWord, defaulttext) Then
                    Return get_LanguageKey(KeyWord, defaulttext, CultureInfo)
                End If
        End Select

        Return defaulttext
    End Function

    ''' <summary>
    ''' Clears all the translations
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearTranslationsList()

        ' RemoveHandler on a handler that is not attached does nothing, so this runs
        ' unconditionally. LoadLanguage calls it before adding the handler again, so the handler
        ' is never subscribed twice.
        RemoveHandler Application.ApplicationExit, AddressOf Save_Language_File

        If classnames_list IsNot Nothing Then
            classnames_list.Clear()
            classnames_list = Nothing
        End If

        If translation_list IsNot Nothing Then
            For Each item As clsTranslation_List In translation_list
                item.Clear()
            Next
            translation_list.Clear()
            translation_list = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Setze die Sprache für diese DLL.
    ''' </summary>
    ''' <param name="lang">Welche Sprache?</param>
    ''' <remarks></remarks>
    Public Sub SetLanguage(Optional lang As eLanguage = eLanguage.en) Implements iSetLanguage.SetLanguage

        Select Case lang
            Case eLanguage.en
                _LanguageNamespace = "en-EN"
            Case Else
                _LanguageNamespace = lang.ToString()
        End Select
    End Sub

#Region "Language File handling"

    ''' <summary>
    ''' Requests the Translations
    ''' </summary>
    ''' <param name="filename">The name of the translationfile</param>
    ''' <remarks></remarks>
    Public Sub LoadLanguage(filename As String, isMainForm As Boolean)
        Dim currentAssembly As System.Reflection.Assembly
        Dim resources As System.IO.Stream
        Dim reader As System.IO.TextReader
        Dim xmlText As String
        Dim return_sum As String = ""

        ' Both parallel lists are dropped together, so a reload cannot mix keywords from two
        ' files.
        ClearTranslationsList()

        If isMainForm Then
            AddHandler Application.ApplicationExit, AddressOf Save_Language_File
        End If
        classnames_list = New List(Of String)() ' alte Listen zurückstellen.

        currentAssembly = System.Reflection.Assembly.GetExecutingAssembly()

        For Each sAssemblyName As String In currentAssembly.GetManifestResourceNames
            ' A resource is used only if its name ends with both filename and the language suffix,
            ' for example "de.xml". Only the first match is read.
            If sAssemblyName.EndsWith(filename) Then ' ist für andere Projekte nicht gedacht!
                If sAssemblyName.EndsWith(_LanguageNamespace & ".xml") Then ' richtige Sprache finden
                    resources = currentAssembly.GetManifestResourceStream(sAssemblyName)
                    reader = New System.IO.StreamReader(resources)
                    Try
                        xmlText = reader.ReadToEnd
                    Finally
                        reader.Dispose()
                    End Try

                    return_sum &= Translate_Content(xmlText)
                    Exit For
                End If
            End If
        Next


    End Sub

    ''' <summary>
    ''' Translate the content between the >TARGET<
    ''' </summary>
    ''' <param name="filecontent"></param>
    ''' <remarks></remarks>
    Private Function Translate_Content(filecontent As String) As String
        Dim xmldoc As New XmlDocument
        ' With no resolver, the XmlDocument does not fetch external DTDs or entities referenced by
        ' the file.
        xmldoc.XmlResolver = Nothing
        xmldoc.LoadXml(filecontent)
        Dim node_list As XmlNodeList = xmldoc.SelectNodes("/Language/Keywords")

        For Each Keywordnode As XmlNode In node_list
            ' The key is the first attribute of the Keywords element, whatever that attribute is
            ' called.
            Dim key As String = Keywordnode.Attributes.ItemOf(0).Value
            classnames_list.Add(key)

            Dim data_list As New clsTranslation_List

            Dim language_entryList As XmlNodeList = Keywordnode.SelectNodes("Entries")
            ' Only the first Entries element of each keyword is read.
            For Each entry As XmlNode In language_entryList.Item(0).SelectNodes("Entry")
                Dim translation_entry = New clsTranslation_Entry()

                translation_entry.English = entry.SelectSingleNode("English").InnerText
                translation_entry.Translation = entry.SelectSingleNode("Translation").InnerText

                data_list.Add(translation_entry)
            Next
            ' translation_list is created with the first keyword. A file without keywords leaves
            ' it Nothing, so the next GetCultureText tries to load again.
            If translation_list IsNot Nothing Then
                translation_list.Add(data_list)
            Else
                translation_list = New List(Of clsTranslation_List)()
                translation_list.Add(data_list)
            End If
        Next

        Return xmldoc.Item("Language").InnerText
    End Function

    ''' <summary>
    ''' Saves the translations
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Save_Language_File()
        Debug.WriteLine("delete from Save_LanguageFile: TODO -> Save Language file")
    End Sub

#End Region

End Class
