Imports TalriZo

''' <summary>
''' Delivers a monitor event (found/lost or blink on/off, and the identification) to the UI thread.
''' </summary>
Public Delegate Sub MonitorEventDelegate(ByVal bState As Boolean, ByVal identification As clsIdentifikation)

''' <summary>
''' The kinds of window frmMain.OpenNewForm opens. frmDevice is a device window (DT);
''' Scan and frmTopologyScan are the topology scan window (NetworkScan).
''' </summary>
Public Enum e_frmType
    DT
    DEV
    Logger
    ProjectProperties
    NetworkScan
    Simulation
    Monitor
    frmDevice = DT
    Scan = NetworkScan
    frmTopologyScan = NetworkScan
End Enum

''' <summary>
''' Device variants the main program asks the plug-ins for by number (PLC root: variant 3).
''' </summary>
Public Enum DeviceCategory
    PLC = 3
End Enum

''' <summary>
''' The topology menu's role levels, the same values as TalriZo.Types.e_UserRole.
''' </summary>
Public Enum e_OperatorLevel
    E_OPERATOR = Types.e_UserRole.OPERATOR
    E_ADMIN = Types.e_UserRole.ADMIN
End Enum

Friend Module modLogfile
    ''' <summary>
    ''' Appends one line (time, source, key, text) to Logfile.txt in the user data folder.
    ''' </summary>
    Public Sub WriteToLogfile(ByVal Source As String, ByVal Key As String, ByVal Text As String)
        Try
            If Not System.IO.Directory.Exists(c_PathUserData) Then System.IO.Directory.CreateDirectory(c_PathUserData)
            System.IO.File.AppendAllText(c_PathUserData & "\Logfile.txt", Now.ToString("yyyy-MM-dd HH:mm:ss") & ";" & Source & ";" & Key & ";" & Text & vbCrLf)
        Catch ex As Exception
            GlobalCatch(ex)
        End Try
    End Sub
End Module
