''' <summary>
''' Empty editor window for one PLC device that tells its owner, by Id, when it closes or gets
''' focus. It also applies the current language when it loads. Id should be set before the form is
''' shown, because both events carry vId.
''' </summary>
Public Class frmDevicePLC
    Implements TalriZo.iSetLanguage

    Public Event frmGotFocus(ByVal ID As String)
    Public Event frmClosing(ByVal ID As String)

    Public myDevice As clsDevicePLC

    Dim vId As String

    ''' <summary>
    ''' Also becomes the window caption.
    ''' </summary>
    Public WriteOnly Property Id() As String
        Set(ByVal value As String)
            vId = value
            Me.Text = vId
        End Set
    End Property

    Private Sub frmPLC_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Public Events to Framework
        RaiseEvent frmClosing(vId)
    End Sub

    Private Sub frmPLC_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        'Public Event to Framework
        RaiseEvent frmGotFocus(vId)
    End Sub

    Private Sub frmDevice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Uses the language that is current when the form loads.
        SetLanguage(Trans.CurrentLanguage)
    End Sub

    Public Sub SetLanguage(Optional ByVal lang As TalriZo.clsDLLMLSupport.eLanguage = TalriZo.clsDLLMLSupport.eLanguage.default_) Implements TalriZo.iSetLanguage.SetLanguage
        Trans.SetLanguage(Me, New Object() {}, lang)
    End Sub

End Class
