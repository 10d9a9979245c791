Imports System.IO

''' <summary>
''' The text table of one part: its My.Resources.MultilingualTexts, to which the CSV file beside
''' the program may add or change rows. Both have the same form: a header line "Key;en;de;..."
''' naming a language code per column, then one row a key; "\n" in a text is a line break.
''' Form texts use the key "FormClass" for the caption and "FormClass.ControlName" for a control
''' or menu item (the class name of the form or user control). The language is one for the whole program: the main program's choice reaches
''' every plug-in's table.
''' </summary>
Partial Public Class clsDLLMLSupport

    Private Shared vCurrentLanguage As eLanguage = eLanguage.en

    Private ReadOnly vTexts As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)

    Public Sub New(ByVal csvFile As String, ByVal textTable As String)
        ReadTable(textTable)
        If File.Exists(csvFile) Then ReadTable(File.ReadAllText(csvFile))
    End Sub

    Public Property CurrentLanguage() As eLanguage
        Get
            Return vCurrentLanguage
        End Get
        Set(ByVal value As eLanguage)
            vCurrentLanguage = value
        End Set
    End Property

    Private Sub ReadTable(ByVal table As String)
        If String.IsNullOrEmpty(table) Then Exit Sub
        Dim lines() As String = table.Replace(vbCr, "").Split(CChar(vbLf))
        Dim columns() As String = lines(0).Split(";"c)
        For i As Integer = 1 To lines.Length - 1
            If lines(i).Trim = "" OrElse lines(i).StartsWith("#") Then Continue For
            Dim cells() As String = lines(i).Split(";"c)
            Dim row As Dictionary(Of String, String) = Nothing
            If Not vTexts.TryGetValue(cells(0).Trim, row) Then
                row = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                vTexts(cells(0).Trim) = row
            End If
            For c As Integer = 1 To Math.Min(cells.Length, columns.Length) - 1
                If cells(c) <> "" Then row(columns(c).Trim) = cells(c).Replace("\n", vbCrLf)
            Next
        Next
    End Sub

    Private Shared Function LanguageCode(ByVal lang As eLanguage) As String
        Select Case lang
            Case eLanguage.ptBR
                Return "pt"
            Case Else
                Return lang.ToString()
        End Select
    End Function

    ''' <summary>
    ''' The text of key in the given language, else in English; Nothing where the table has neither.
    ''' </summary>
    Private Function Lookup(ByVal key As String, ByVal lang As eLanguage) As String
        Dim row As Dictionary(Of String, String) = Nothing
        Dim text As String = Nothing
        If key Is Nothing OrElse Not vTexts.TryGetValue(key, row) Then Return Nothing
        If row.TryGetValue(LanguageCode(lang), text) Then Return text
        If row.TryGetValue("en", text) Then Return text
        Return Nothing
    End Function

    ''' <summary>
    ''' The message key in the current language; defaultText (else the key) where the table lacks it.
    ''' </summary>
    Public Function Msg(ByVal key As String, ByVal defaultText As String) As String
        Dim text As String = Lookup(key, CurrentLanguage)
        If text IsNot Nothing Then Return text
        If Not String.IsNullOrEmpty(defaultText) Then Return defaultText
        Return key
    End Function

    ''' <summary>
    ''' Translates a form's caption and the texts of its controls, menus and tool strips, and of
    ''' the extra controls or items given (context menus and the like). lang 0 (en, default_) means
    ''' the current language.
    ''' </summary>
    Public Sub SetLanguage(ByVal frm As Control, ByVal extra() As Object, Optional ByVal lang As eLanguage = eLanguage.default_)
        If lang = eLanguage.default_ Then lang = CurrentLanguage
        ' Keyed by the class name: the framework gives each device window its device key as Name.
        Dim prefix As String = frm.GetType.Name
        Dim text As String = Lookup(prefix, lang)
        If text IsNot Nothing Then frm.Text = text
        TranslateControls(prefix, frm.Controls, lang)
        If extra IsNot Nothing Then
            For Each item As Object In extra
                If TypeOf item Is Control Then
                    Dim ctl As Control = CType(item, Control)
                    TranslateControl(prefix, ctl, lang)
                    TranslateControls(prefix, ctl.Controls, lang)
                ElseIf TypeOf item Is ToolStripItem Then
                    TranslateItem(prefix, CType(item, ToolStripItem), lang)
                End If
            Next
        End If
    End Sub

    Private Sub TranslateControls(ByVal prefix As String, ByVal controls As Control.ControlCollection, ByVal lang As eLanguage)
        For Each ctl As Control In controls
            TranslateControl(prefix, ctl, lang)
            TranslateControls(prefix, ctl.Controls, lang)
        Next
    End Sub

    Private Sub TranslateControl(ByVal prefix As String, ByVal ctl As Control, ByVal lang As eLanguage)
        Dim text As String = Lookup(prefix & "." & ctl.Name, lang)
        If text IsNot Nothing Then ctl.Text = text
        If TypeOf ctl Is ToolStrip Then
            For Each item As ToolStripItem In CType(ctl, ToolStrip).Items
                TranslateItem(prefix, item, lang)
            Next
        End If
        If ctl.ContextMenuStrip IsNot Nothing Then
            For Each item As ToolStripItem In ctl.ContextMenuStrip.Items
                TranslateItem(prefix, item, lang)
            Next
        End If
    End Sub

    Private Sub TranslateItem(ByVal prefix As String, ByVal item As ToolStripItem, ByVal lang As eLanguage)
        Dim text As String = Lookup(prefix & "." & item.Name, lang)
        If text IsNot Nothing Then item.Text = text
        If TypeOf item Is ToolStripDropDownItem Then
            For Each subItem As ToolStripItem In CType(item, ToolStripDropDownItem).DropDownItems
                TranslateItem(prefix, subItem, lang)
            Next
        End If
    End Sub

End Class
