Imports TalriZo
Imports TalriZo.Types.ExtensionMethods
Imports BCSoftTypes.THFcu500

Partial Public Class frmDeviceFCU500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Write-only. The form title and Label1 show the id. The same id is the key sent with
    ''' frmGotFocus and frmClosing, so set it before the form is shown. If it is never set, both
    ''' events pass Nothing.
    ''' </summary>
    Public WriteOnly Property Id() As String
        Set(ByVal Value As String)
            vId = Value
            Me.Text = vId
            Me.Label1.Text = vId
        End Set
    End Property

    ''' <summary>
    ''' Shutdown order matters. The process-value timer stops first so a tick cannot reach the edits
    ''' that are freed below. The device handler is detached before the form is disposed.
    ''' </summary>
    Private Sub frmBCU500_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Application.Exit closes the main window first, whose MDI children (this form) close
        ' with it, and then calls this handler again for every form it had listed: the second
        ' pass finds the form disposed and the edits below Nothing, so it ends here.
        If IsDisposed Then Exit Sub
        TimerProzesswerte.Enabled = False
        ' Each edit releases its items before its reference is set to Nothing.
        myDevice.UserCounterEdit.FreeItems()
        myDevice.UserStatEdit.FreeItems()
        myDevice.UserStatEdit = Nothing
        myDevice.UserCounterEdit = Nothing

        myDevice.RalravioCounterEdit.FreeItems()
        myDevice.RalravioStatEdit.FreeItems()
        myDevice.RalravioStatEdit = Nothing
        myDevice.RalravioCounterEdit = Nothing

        ' The power module has only a counter edit, with no statistics edit.
        myDevice.PowerModulCounterEdit.FreeItems()
        myDevice.PowerModulCounterEdit = Nothing

        ' Without this, device messages would keep arriving at a closed form.
        RemoveHandler myDevice.SendMyMessage, AddressOf Me.ReceiveMyMessage

        Me.Dispose()
        ' Raised after Dispose, so handlers get only the id and must not use this form's controls.
        RaiseEvent frmClosing(vId)
    End Sub

    Private Sub frmBCU500_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        RaiseEvent frmGotFocus(vId)
    End Sub

    ''' <summary>
    ''' Only direct TextBox children of owner are changed. Text boxes inside nested panels or group
    ''' boxes need their own call. The late-bound Enabled call requires Option Strict Off.
    ''' </summary>
    Private Sub enableEdits(bEnabled As Boolean, owner As Control)
        For Each child As Object In owner.Controls
            If TypeOf child Is TextBox Then
                child.enabled = bEnabled
            End If
        Next
    End Sub

    ''' <summary>
    ''' Read-only boxes, unlike disabled ones, still let the user select and copy values. This also
    ''' reaches direct children only.
    ''' </summary>
    Private Sub ReadonlyEdits(bReadonly As Boolean, owner As Control)
        For Each child As Object In owner.Controls
            If TypeOf child Is TextBox Then
                child.readonly = bReadonly
            End If
        Next
    End Sub

End Class
