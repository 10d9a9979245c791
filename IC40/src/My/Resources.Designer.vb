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
                    resourceMan = New Global.System.Resources.ResourceManager("IC40.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property IC40() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("IC40"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LED_BCSoft_gruen_17() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LED_BCSoft_gruen_17"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LED_BCSoft_inaktiv_17() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LED_BCSoft_inaktiv_17"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MultilingualTexts() As String
            Get
                Return ResourceManager.GetString("MultilingualTexts")
            End Get
        End Property
    End Module
End Namespace
