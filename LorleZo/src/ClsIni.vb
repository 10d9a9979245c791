Imports System.IO
Imports System.Xml.Linq
Imports TalriZo.Types

''' -----------------------------------------------------------------------------
''' Project	 : LorleZo
''' Class	 : ClsIni
''' -----------------------------------------------------------------------------
''' <summary>
''' Die Programmeinstellungen (Schlüssel/Wert), die zuletzt geöffneten Projekte und die Benutzer.
''' Sie stehen in der XML-Datei c_FileName_DTini im Ordner c_PathUserData:
''' &lt;c_Titel&gt;&lt;Key Name="..."&gt;Wert&lt;/Key&gt;...&lt;User Name Role Password/&gt;...&lt;/c_Titel&gt;
''' </summary>
''' -----------------------------------------------------------------------------
Public Class ClsIni

    Public Class clsVariables
        ''' <summary>True when Init found the file.</summary>
        Public bIniFound As Boolean = False
        Public LastPathSaveAsOpen As String = ""
        ''' <summary>The recent projects, newest first; at most three entries.</summary>
        Public ProjectsLastOpen() As String = {}
        Public WSOrderPath As String = ""
    End Class

    Private Const c_MaxLastOpen As Integer = 3

    Private Keys As New Dictionary(Of String, String)
    Public Variables As New clsVariables
    Public UserManagement As New clsUserManagement

    ''' <summary>Full name of the XML file; set from modCommon.</summary>
    Public FileName As String = Path.Combine(c_PathUserData, c_FileName_DTini)

    ''' <summary>
    ''' The value stored under key; DefaultValue where the key is not stored.
    ''' </summary>
    Default Public Property Item(ByVal key As String, Optional ByVal DefaultValue As String = "") As String
        Get
            If Keys.ContainsKey(key) Then Return Keys(key)
            Return DefaultValue
        End Get
        Set(ByVal value As String)
            Keys(key) = value
        End Set
    End Property

    ''' <summary>
    ''' Reads the file. bReset = True starts with no stored keys even when the file exists.
    ''' </summary>
    Public Sub Init(ByVal bReset As Boolean)
        Keys.Clear()
        Variables = New clsVariables
        UserManagement = New clsUserManagement
        If bReset OrElse Not File.Exists(FileName) Then Exit Sub
        Try
            Dim doc As XDocument = XDocument.Load(FileName)
            For Each k As XElement In doc.Root.Elements("Key")
                Keys(k.@Name) = k.Value
            Next
            Dim users As New List(Of clsUserManagement.clsUser)
            For Each u As XElement In doc.Root.Elements("User")
                users.Add(New clsUserManagement.clsUser(u.@Name, CType(CInt(u.@Role), e_UserRole), u.@Password))
            Next
            If users.Count > 0 Then UserManagement.Users = users
            Variables.bIniFound = True
        Catch ex As Exception
            GlobalCatch(ex)
            Keys.Clear()
            Exit Sub
        End Try

        With Variables
            .LastPathSaveAsOpen = Item("LastPathSaveAsOpen")
            .WSOrderPath = Item("WSOrderCBFF")
            Dim l As New List(Of String)
            For i As Integer = 1 To c_MaxLastOpen
                If Item("ProjectsLastOpen" & i) <> "" Then l.Add(Item("ProjectsLastOpen" & i))
            Next
            .ProjectsLastOpen = l.ToArray
        End With
        ' The role comes from the login and the key only, never from the file.
        UserManagement.CurrentUser = UserManagement.GetUser(Item("UserName"), e_UserRole.NotAccepted)
    End Sub

    ''' <summary>
    ''' Writes every key, the recent projects, the current user and the users into the file.
    ''' </summary>
    Public Sub Write_Ini()
        Item("LastPathSaveAsOpen") = Variables.LastPathSaveAsOpen
        Item("WSOrderCBFF") = Variables.WSOrderPath
        For i As Integer = 1 To c_MaxLastOpen
            If i <= Variables.ProjectsLastOpen.Length Then
                Item("ProjectsLastOpen" & i) = Variables.ProjectsLastOpen(i - 1)
            Else
                Item("ProjectsLastOpen" & i) = ""
            End If
        Next
        Item("UserName") = UserManagement.CurrentUser.Name
        Item("UserRole") = CInt(UserManagement.CurrentUser.Role).ToString

        Dim root As New XElement(c_Titel)
        For Each k As KeyValuePair(Of String, String) In Keys
            root.Add(New XElement("Key", New XAttribute("Name", k.Key), k.Value))
        Next
        For Each u As clsUserManagement.clsUser In UserManagement.Users
            root.Add(New XElement("User", New XAttribute("Name", u.Name), New XAttribute("Role", CInt(u.Role)), New XAttribute("Password", u.Password)))
        Next
        Try
            Directory.CreateDirectory(Path.GetDirectoryName(FileName))
            root.Save(FileName)
        Catch ex As Exception
            GlobalCatch(ex)
            MessageBox.Show("Error writing " & FileName & ": " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Puts sPath first in the recent projects (once) and keeps at most three. "" (no project) is not entered.
    ''' </summary>
    Public Sub AddLastOpen(ByVal sPath As String)
        If sPath = "" Then Exit Sub
        Dim l As New List(Of String)
        l.Add(sPath)
        For Each s As String In Variables.ProjectsLastOpen
            If UCase(s) <> UCase(sPath) And l.Count < c_MaxLastOpen Then l.Add(s)
        Next
        Variables.ProjectsLastOpen = l.ToArray
    End Sub

    Public Sub DeleteLastOpen(ByVal index As Integer)
        Dim l As New List(Of String)(Variables.ProjectsLastOpen)
        If index >= 0 And index < l.Count Then l.RemoveAt(index)
        Variables.ProjectsLastOpen = l.ToArray
    End Sub

    ''' <summary>
    ''' The registered users (name, role, password) and the user logged in.
    ''' </summary>
    Public Class clsUserManagement

        Public Enum e_CheckPassword
            ok = 0
            wrongPassword = 1
            unknownUser = 2
            cancel = 3
        End Enum

        Public Class clsUser
            Public Name As String = ""
            Public Role As e_UserRole = e_UserRole.NotAccepted
            ''' <summary>SHA-256 of the password, hex.</summary>
            Public Password As String = ""

            Public Sub New(ByVal sName As String, ByVal eRole As e_UserRole, Optional ByVal sPassword As String = "")
                Name = sName
                Role = eRole
                Password = sPassword
            End Sub
        End Class

        ''' <summary>
        ''' With no users stored, the default user "Project-Manager" without password is registered.
        ''' </summary>
        Public Users As New List(Of clsUser) From {New clsUser("Project-Manager", e_UserRole.ProjectManager, HashPassword(""))}
        Public CurrentUser As New clsUser("", e_UserRole.NotAccepted)

        ''' <summary>A user object with this name and role (the role comes from the key).</summary>
        Public Function GetUser(ByVal sName As String, ByVal eRole As e_UserRole) As clsUser
            Return New clsUser(sName, eRole)
        End Function

        ''' <summary>The name of the first user registered with this role; "" if none.</summary>
        Public Function GetUserName(ByVal eRole As e_UserRole) As String
            For Each u As clsUser In Users
                If u.Role = eRole Then Return u.Name
            Next
            Return ""
        End Function

        ''' <summary>The role registered for this name; NotAccepted if the name is unknown.</summary>
        Public Function GetUserRole(ByVal sName As String) As e_UserRole
            For Each u As clsUser In Users
                If u.Name = sName Then Return u.Role
            Next
            Return e_UserRole.NotAccepted
        End Function

        Public Function CheckPassword(ByVal sName As String, ByVal sPassword As String) As e_CheckPassword
            For Each u As clsUser In Users
                If u.Name = sName Then
                    If u.Password = HashPassword(sPassword) Then Return e_CheckPassword.ok
                    Return e_CheckPassword.wrongPassword
                End If
            Next
            Return e_CheckPassword.unknownUser
        End Function

        ''' <summary>Registers the user or changes its role and password.</summary>
        Public Sub SetUser(ByVal sName As String, ByVal eRole As e_UserRole, ByVal sPassword As String)
            RemoveUser(sName)
            Users.Add(New clsUser(sName, eRole, HashPassword(sPassword)))
        End Sub

        Public Sub RemoveUser(ByVal sName As String)
            Users.RemoveAll(Function(u) u.Name = sName)
        End Sub

        Private Shared Function HashPassword(ByVal sPassword As String) As String
            Using sha As System.Security.Cryptography.SHA256 = System.Security.Cryptography.SHA256.Create()
                Return BitConverter.ToString(sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes(sPassword))).Replace("-", "")
            End Using
        End Function
    End Class

End Class
