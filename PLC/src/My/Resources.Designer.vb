Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The part's resources (My\Resources.resx), typed as the code reads them.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("PLC.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property PLC() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PLC"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MultilingualTexts() As String
            Get
                Return ResourceManager.GetString("MultilingualTexts")
            End Get
        End Property
    End Module
End Namespace
