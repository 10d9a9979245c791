' Keeps the device window's identity, handles its closing and focus events, and switches its text
' boxes on or off or to read-only. Setting Id stores the identifier that both events hand to the
' owner. On closing, the form stops its process-value timer, frees and drops the device's four
' edit lists, deletes any temp file, detaches its message handler, disposes itself and only then
' raises frmClosing.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmDeviceUVC
    Inherits System.Windows.Forms.Form
    Implements TalriZo.iSetLanguage

    'Events

#Region "Bereichselement IdentId/Device is running"

    Public WriteOnly Property Id() As String
        Set(ByVal Value As String)
            ' vId is kept because frmClosing and frmGotFocus report it to the owner.
            vId = Value
            Text = vId
            Label1.Text = vId
        End Set
    End Property

#End Region

#Region "Bereichselement Form closing event"
    '###############################################################################################################
    ' Sub        : Form closing
    '###############################################################################################################
    Private Sub frmUVC_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The timer is stopped first so no tick runs while the edit lists below are being
        ' released.
        TimerProzesswerte.Enabled = False
        myDevice.UserCounterEdit.FreeItems()
        myDevice.UserStatEdit.FreeItems()
        myDevice.UserCounterEdit = Nothing
        myDevice.UserStatEdit = Nothing

        myDevice.UserMaxValueEdit.FreeItems()
        myDevice.UserTimeCntEdit.FreeItems()
        myDevice.UserMaxValueEdit = Nothing
        myDevice.UserTimeCntEdit = Nothing

        ' If Kill fails, for example on a missing or locked file, the error is ignored and
        ' strTempFile keeps its value.
        Try
            If Not IsNothing(myDevice.strTempFile) Then
                Kill(myDevice.strTempFile)
                myDevice.strTempFile = Nothing
            End If
        Catch ex As Exception
            ' just do nothing
        End Try

        RemoveHandler myDevice.SendMyMessage, AddressOf Me.ReceiveMyMessage
        ' Rückmeldung an DeviceList ausgeben 
        Me.Dispose()                    ' basis close + clean up für diesen Task
        ' This event is raised after Dispose, so the owner's handler gets an already disposed
        ' form, though vId is still readable.
        RaiseEvent frmClosing(vId)     ' aktivieren den event im owner 
    End Sub

    '########################################################################################################## 

    '###############################################################################################################
    ' FocusBsp holen und gleichzeitig für eventReceiver bereitstellen 
    '
    '###############################################################################################################      
    Private Sub frmUVC_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        RaiseEvent frmGotFocus(vId)
    End Sub
    '###############################################################################################################
    '###############################################################################################################
#End Region

    Private Sub enableEdits(bEnabled As Boolean, owner As Control)
        Dim ctrl As Object

        For Each ctrl In owner.Controls
            ' Only direct children of owner are visited, so text boxes inside panels or group
            ' boxes need a separate call with that container.
            If TypeOf ctrl Is TextBox Then ctrl.enabled = bEnabled
        Next
    End Sub


    Private Sub ReadonlyEdits(bReadonly As Boolean, owner As Control)
        Dim ctrl As Object

        For Each ctrl In owner.Controls
            If TypeOf ctrl Is TextBox Then ctrl.[readonly] = bReadonly
        Next
    End Sub
    '###############################################################################################################

End Class
