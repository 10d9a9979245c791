''' <summary>
''' Plain data holders for K1 logging: clsK1Logger describes one named value with its unit,
''' bit-field flag and logger switch. clsLogData keys these by name alongside raw K1 data and a
''' validity flag.
''' </summary>
Public Class clsK1Logger
    Public Name As String
    Public Value() As Integer
    Public BitField As Boolean
    Public unit As String
    Public enabledInLogger As Boolean

    Public Sub New()
    End Sub

    Public Sub New(ByVal _name As String, ByVal _value() As Integer, ByVal _bitField As Boolean, ByVal _unit As String, ByVal _enable As Boolean)
        Me.Name = _name
        Me.Value = _value
        Me.BitField = _bitField
        Me.unit = _unit
        Me.enabledInLogger = _enable
    End Sub
End Class

Public Class clsLogData
    Public K1LoggerElements As Dictionary(Of String, clsK1Logger)
    Public K1Data As List(Of Integer)
    Public DataValid As Boolean
End Class
