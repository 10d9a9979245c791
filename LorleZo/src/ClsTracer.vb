''' <summary>
''' Forwards each traced frame to whichever iTrace is currently assigned through ActualTracer. If
''' none is assigned, the frame is silently dropped, and exceptions from that tracer are handed to
''' GlobalCatch instead of reaching the caller.
''' </summary>
Public Class ClsTracer
    Implements iTrace

    Private m_ActualTracer As iTrace = Nothing
    Public Property ActualTracer() As iTrace
        Get
            Return m_ActualTracer
        End Get
        Set(ByVal Value As iTrace)
            m_ActualTracer = Value
        End Set
    End Property


    Public Sub TraceFrame(ByVal Sender As String, ByVal bReceive As Boolean, ByVal Daten() As Byte) Implements iTrace.TraceFrame
        If Not IsNothing(m_ActualTracer) Then
            Try
                m_ActualTracer.TraceFrame(Sender, bReceive, Daten)
            Catch e As Exception
                GlobalCatch(e)
            End Try
        End If
    End Sub
End Class
