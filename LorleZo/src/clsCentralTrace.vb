Option Strict Off
Option Explicit On

Public Interface iTrace
    Sub TraceFrame(ByVal Sender As String, ByVal bReceive As Boolean, ByVal Daten() As Byte)
End Interface
''' <summary>
''' Central trace dispatcher: each frame goes to the iTrace registered under its sender, or else to
''' the one registered under "", and is dropped when neither exists.
''' </summary>
Public Class ClsTracer
	Implements LorleZo.iTrace
	
    Private _inst As New Dictionary(Of String, LorleZo.iTrace)
    Private _doTrace As Boolean = False


    Public Sub TraceFrame(ByVal Sender As String, ByVal bReceive As Boolean, ByVal Daten() As Byte) Implements LorleZo.iTrace.TraceFrame
		
        ' Frames are discarded while DoTrace is False, which is its initial value, or when no data
        ' array is passed.
        If Not DoTrace OrElse Daten Is Nothing Then Exit Sub

        If _inst.ContainsKey(Sender) Then
            _inst.Item(Sender).TraceFrame(Sender, bReceive, Daten)
        ElseIf _inst.ContainsKey("") Then
            ' "" takes the senders no instance is registered for (the links trace under their address).
            _inst.Item("").TraceFrame(Sender, bReceive, Daten)
        End If

	End Sub
	
    ''' <summary>
    ''' Registering a sender again replaces its earlier instance, so each key holds one tracer;
    ''' after the removal the second check always passes.
    ''' </summary>
    Public Sub addTracerInstance(ByVal Sender As String, ByVal se As LorleZo.iTrace)
        If _inst.ContainsKey(Sender) Then
            _inst.Remove(Sender)
        End If

        If Not _inst.ContainsKey(Sender) Then
            _inst.Add(Sender, se)
        End If
    End Sub

    Public Property DoTrace() As Boolean
        Get
            Return _doTrace
        End Get
        Set(ByVal Value As Boolean)
            _doTrace = Value
        End Set
    End Property
End Class
