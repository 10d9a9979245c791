Imports System.IO
Imports System.Security.AccessControl
Imports TalriZo.Types
Imports TalriZo

Friend Module modCommon

    Public Const c_Titel As String = "BCSoft4"
    ''' <summary>
    ''' A field rather than a constant, because the folder path is only known at run time from the
    ''' local application data location.
    ''' </summary>
    Public c_PathUserData As String = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Midafen\BCSoft4"

    Public Const c_FileName_DTini As String = "BCSoft4 INI.xml"
    Public Const c_PathToProjects As String = "Projects"
    Public Const c_PathToDevices As String = "Devices"

    Public Const c_Optisch As Boolean = True

    Public Const c_PROFINET As Boolean = True
    Public Const c_ETHERNETIP As Boolean = True
    Public Const c_MODBUS As Boolean = True
    Public Const c_PROFIBUS As Boolean = True

    ''' <summary>
    ''' Shared state of the module, created on first access to it; Monitor and ActualDeviceSearcher
    ''' stay Nothing until assigned, so callers must check them.
    ''' </summary>
    Public INI As New ClsIni
    Public Project As clsProject = New clsProject
    Public DevicesFound As New List(Of clsFoundDevice)
    Public DeviceTools As New clsDeviceTools
    Public CentralTrace As New ClsTracer
    ''' <summary>
    ''' Trans is built from a CSV beside the executable plus the text of an embedded resource.
    ''' </summary>
    Public Trans As New clsMLSupport(My.Application.Info.DirectoryPath & "\MultilingualTextsBCSoft.csv", My.Resources.MultilingualTexts.ToString)
    Public Monitor As iConnectionMonitor

    Public ActualDeviceSearcher As iSearchCallback = Nothing
    Interface iSearchCallback
        Sub DeviceWasInserted(ByVal nr As Integer)
        Sub DeviceWasDeleted(Optional ByVal codierNr As Integer = 0, Optional Bezeichnung As String = "")
    End Interface


    Public Function msg(ByVal text As String) As String
        Return Trans.Msg(text, "")
    End Function

    ''' <summary>
    ''' Returns True when more than one process shares the current process name; with a single
    ''' instance it falls through and returns the Boolean default False.
    ''' </summary>
    Public Function AppPrevInstance(Optional ByVal bShowMsg As Boolean = True, Optional ByVal bAppActivate As Boolean = True) As Boolean
        ''prüfung ob schon mal aktiv
        If (Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1) Then
            If bShowMsg Then
                MsgBox(msg("ApplicationRunning"), vbCritical)
            End If
            If bAppActivate Then
                AppActivate(Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)(0).Id)
            End If
            Return True
        End If
    End Function

    ''' <summary>
    ''' Strips directory and extension: "C:\a\b.txt" gives "b", and with several dots only the last
    ''' counts, so "x.tar.gz" gives "x.tar".
    ''' </summary>
    Public Function GetFileName(ByVal FileWithPath As String) As String
        Dim Position As Integer
        If IsNothing(FileWithPath) Then Return ""
        If FileWithPath = "" Then Return ""

        ' Normalising guarantees a separator for the backward scan and, for names without any dot,
        ' a dummy extension for the second scan to remove: "readme" becomes "\readme.xyz" and
        ' returns "readme".
        If FileWithPath.Contains("\") = False And FileWithPath.Contains("/") = False Then FileWithPath = "\" & FileWithPath
        If FileWithPath.Contains(".") = False Then FileWithPath = FileWithPath & ".xyz"

        For Position = Len(FileWithPath) To 1 Step -1
            If Mid(FileWithPath, Position, 1) = "\" Or Mid(FileWithPath, Position, 1) = "/" Then
                Exit For
            End If
        Next
        Dim sWITHOUTPATH As String
        sWITHOUTPATH = Mid(FileWithPath, Position + 1, Len(FileWithPath))
        For Position = Len(sWITHOUTPATH) To 1 Step -1
            If Mid(sWITHOUTPATH, Position, 1) = "." Then
                Exit For
            End If
        Next
        ' Reached when the only dots are in the directory part, e.g. "C:\v.1\file" leaves "file"
        ' with no dot and the scan ends at 0.
        If Position < 1 Then Return sWITHOUTPATH

        Return Mid(sWITHOUTPATH, 1, Position - 1)

    End Function

    ''' <summary>
    ''' Keeps the extension: "C:\a\b.txt" gives "b.txt"; without any separator the loop ends at
    ''' Position 0 and Mid from 1 returns the whole string.
    ''' </summary>
    Public Function GetFile(ByVal FileWithPath As String) As String
        Dim Position As Integer

        If IsNothing(FileWithPath) Then Return ""
        If FileWithPath = "" Then Return ""

        For Position = Len(FileWithPath) To 1 Step -1
            If Mid(FileWithPath, Position, 1) = "\" Or Mid(FileWithPath, Position, 1) = "/" Then
                Exit For
            End If
        Next
        Return Mid(FileWithPath, Position + 1, Len(FileWithPath))

    End Function

    ''' <summary>
    ''' Drops the name and the final separator, so "C:\a\b.txt" gives "C:\a". The input must contain
    ''' a separator, since otherwise trimming reaches "" and Left is then called with length -1,
    ''' which throws.
    ''' </summary>
    Public Function GetPath(ByVal Datei As String) As String
        If IsNothing(Datei) Then Return ""
        If Datei = "" Then Return ""

        While Not (Right(Datei, 1) = "\" Or Right(Datei, 1) = "/")
            Datei = Left(Datei, Len(Datei) - 1)
        End While
        Datei = Left(Datei, Len(Datei) - 1)
        GetPath = Datei
    End Function

    ''' <summary>
    ''' Keeps only ASCII letters and digits in order, e.g. "Ab-1 ä" gives "Ab1"; Name must not be
    ''' Nothing because Name.Length is read directly.
    ''' </summary>
    Public Function GetKey(ByVal Name As String) As String
        Dim iTMP As Integer
        Dim sTMP As String
        sTMP = ""
        For iTMP = 1 To Name.Length
            If InStr("abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789", Mid(Name, iTMP, 1)) > 0 Then
                sTMP = sTMP & Mid(Name, iTMP, 1)
            End If
        Next
        GetKey = sTMP
    End Function

    ''' <summary>
    ''' Tries the current culture through IsDate and the implicit conversion, then en-US, de-DE and
    ''' de-CH in that order, so text the current culture rejects takes the first of these that
    ''' accepts it; failed attempts only reach GlobalCatch.
    ''' </summary>
    Public Function GetDateAndTimeFromString(ByVal DatumZeit As String) As Date
        Dim enUS As System.Globalization.CultureInfo
        Dim deDE As System.Globalization.CultureInfo
        Dim deCH As System.Globalization.CultureInfo
        If IsDate(DatumZeit) Then
            Return DatumZeit
        Else
            Try
                enUS = New System.Globalization.CultureInfo("en-US")
                Return Date.Parse(DatumZeit, enUS)
            Catch ex As Exception
                GlobalCatch(ex)
            End Try
            Try
                deDE = New System.Globalization.CultureInfo("de-DE")
                Return Date.Parse(DatumZeit, deDE)
            Catch ex As Exception
                GlobalCatch(ex)
            End Try

            Try
                deCH = New System.Globalization.CultureInfo("de-CH")
                Return Date.Parse(DatumZeit, deCH)
            Catch ex As Exception
                GlobalCatch(ex)
            End Try

            ' Fallback when no culture accepts the text: it converts to 1 March 2000, which
            ' callers cannot tell apart from a real parse of that date.
            Return "2000-03-01"
        End If
    End Function

    ''' <summary>
    ''' Depth-first search that checks each node before its children and stops at the first Name
    ''' match, selecting it in TV; returns False when nothing matches, including for an empty
    ''' collection.
    ''' </summary>
    Public Function SelectNode(ByRef TV As TreeView, ByRef TNC As TreeNodeCollection, ByVal Name As String) As Boolean
        Dim SubNode As TreeNode
        SelectNode = False
        If TNC.Count > 0 Then
            For Each SubNode In TNC
                If SubNode.Name = Name Then
                    TV.SelectedNode = SubNode
                    Return True
                End If
                If SelectNode(TV, SubNode.Nodes, Name) Then Return True
            Next
        End If
    End Function


    ''' <summary>
    ''' Creates the folder only when Dir reports nothing under that name, then returns the outcome
    ''' of granting full control, so True means the rights were set, not merely that the folder
    ''' exists.
    ''' </summary>
    Public Function MKDIRFullControl(ByVal DirName As String) As Boolean
        If Dir(DirName, vbDirectory) = "" Then MkDir(DirName)
        Return FullControlDir(DirName)
    End Function

    ''' <summary>
    ''' Tries the account "jeder" first and "Everyone" only after that throws; True when either
    ''' grant succeeds, False when both fail, with every exception passed to GlobalCatch.
    ''' </summary>
    Public Function FullControlDir(ByVal DirName As String) As Boolean
        Dim ablehnung As Boolean = False

        Try
            AddDirectorySecurity(DirName, "jeder", FileSystemRights.FullControl, AccessControlType.Allow)
        Catch ex As Exception
            GlobalCatch(ex)
            ablehnung = True
        End Try
        If ablehnung Then
            Try
                AddDirectorySecurity(DirName, "Everyone", FileSystemRights.FullControl, AccessControlType.Allow)
                ablehnung = False
            Catch ex As Exception
                GlobalCatch(ex)
                ablehnung = True
            End Try
        End If
        Return Not ablehnung
    End Function

    ''' <summary>
    ''' SetAccessRule replaces existing Allow rules for the same account instead of adding to them,
    ''' and this rule has no inheritance flags, so it covers the directory itself but not its
    ''' contents.
    ''' </summary>
    Private Sub AddDirectorySecurity(ByVal FileName As String, ByVal Account As String,
    ByVal Rights As FileSystemRights, ByVal ControlType As AccessControlType)
        ' Create a new instance of a DirectoryInfo object.
        Dim dInfo As New DirectoryInfo(FileName)
        ' Get a DirectorySecurity object that represents the  
        ' current security settings.
        Dim dSecurity As DirectorySecurity = dInfo.GetAccessControl()

        ' Add the FileSystemAccessRule to the security settings.
        dSecurity.SetAccessRule(New FileSystemAccessRule(Account, Rights, ControlType))
        ' Set the new access settings.
        dInfo.SetAccessControl(dSecurity)
    End Sub

    ''' <summary>
    ''' Same two-account sequence as FullControlDir for a single file, but the outcome is not
    ''' returned and failures reach only GlobalCatch.
    ''' </summary>
    Public Sub FullControlFile(ByVal FileName As String)
        Dim ablehnung As Boolean = False

        Try
            AddFileSecurity(FileName, "jeder", FileSystemRights.FullControl, AccessControlType.Allow)
        Catch ex As Exception
            GlobalCatch(ex)
            ablehnung = True
        End Try
        If ablehnung Then
            Try
                AddFileSecurity(FileName, "Everyone", FileSystemRights.FullControl, AccessControlType.Allow)
            Catch ex As Exception
                GlobalCatch(ex)
            End Try
        End If
    End Sub

    Private Sub AddFileSecurity(ByVal FileName As String, ByVal Account As String,
    ByVal Rights As FileSystemRights, ByVal ControlType As AccessControlType)
        ' Create a new instance of a FileInfo object.
        Dim fInfo As New FileInfo(FileName)
        ' Get a FileSecurity object that represents the  
        ' current security settings.
        Dim fSecurity As FileSecurity = fInfo.GetAccessControl()

        ' Add the FileSystemAccessRule to the security settings.
        fSecurity.SetAccessRule(New FileSystemAccessRule(Account, Rights, ControlType))
        ' Set the new access settings.
        fInfo.SetAccessControl(fSecurity)
    End Sub

    ''' <summary>
    ''' Returns False for a missing file or when changing attributes throws, and True otherwise,
    ''' including when the file was not read-only.
    ''' </summary>
    Public Function RemoveWriteProtection(ByVal sFile As String) As Boolean
        Dim bOK As Boolean
        bOK = True
        If My.Computer.FileSystem.FileExists(sFile) = False Then
            bOK = False
        Else
            Dim TEXTFILE_FileInfo As New FileInfo(sFile)
            With TEXTFILE_FileInfo
                Try
                    ' The check matters because Xor toggles: ReadOnly|Archive becomes Archive,
                    ' while on a writable file it would set ReadOnly instead.
                    If (.Attributes And FileAttributes.ReadOnly) > 0 Then
                        .Attributes = .Attributes Xor FileAttributes.ReadOnly
                    End If
                Catch ex As Exception
                    GlobalCatch(ex)
                    bOK = False
                End Try

            End With
            TEXTFILE_FileInfo = Nothing
        End If
        Return bOK
    End Function

    Public Sub ShowHelpFromControl(ByVal theControl As Control)
        ' theControl.Parent must be set, since its Name is read without a check.
        Debug.Print("Open Help:" & theControl.Parent.Name & "/" & theControl.Name & "/" & CStr(theControl.Tag))
    End Sub

    Public Sub FillProjectChange(ByRef change As clsProjectChanges, ByVal Reason As String)
        With change
            .Author = "System"
            .Changed = ""
            .Company = ""
            ' Today.ToString gives today's date at midnight, formatted by the current culture.
            .Created = Today.ToString
            .Description = Reason
            .Organization = ""
            .Version = ""
        End With
    End Sub

    ''' <summary>
    ''' Writes message, source and stack to debug output only; Debug.Print is conditional on the
    ''' DEBUG symbol, so in other builds exceptions passed here leave no trace.
    ''' </summary>
    Public Sub GlobalCatch(ByVal ex As Exception)
        Debug.Print("Exception message:" & ex.Message)
        Debug.Print("Exception source:" & ex.Source)
        Debug.Print("Exception Stack:" & ex.StackTrace)
    End Sub


    ''' <summary>
    ''' Starts as Nothing; code using it must handle that until an instance is assigned.
    ''' </summary>
    Public Receiver As ClsComUDPReceiver = Nothing  ''''zentrale Instanz des Empfängers für den UDP Klasse an dem auch alle Sender der Versuchsfunktion angeschlossen sind

End Module
