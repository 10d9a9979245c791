''' <summary>
''' The events a plug-in's device window raises to its clsDeviceTool, which relays them to the
''' framework (iFrameworkCallback).
''' </summary>
Public Delegate Sub frmClosingEventHandler(ByVal ID As String)
Public Delegate Sub frmGotFocusEventHandler(ByVal ID As String)
Public Delegate Sub frmSaveProtocolEventHandler(ByVal hndle As Integer, ByVal wMessage As Integer, ByVal wPara As Integer, ByVal lPara As Integer)
Public Delegate Sub frmHWParasChangedEventHandler(ByVal hndle As Integer, ByVal wMessage As Integer, ByVal wPara As Integer, ByVal lPara As Integer)

Public Class frmProtocolEventArgs
    Inherits EventArgs

    ''' <summary>The protocol message the framework acts on is SAVE_PROTOCOL_FILE.</summary>
    Public Enum ProtocolFormats
        txt = Types.e_MessageId.SAVE_PROTOCOL_FILE
    End Enum
End Class
