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
                    resourceMan = New Global.System.Resources.ResourceManager("UVC.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property UVC() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("UVC"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BCSoft_Betriebsbereit() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BCSoft_Betriebsbereit"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BCSoft_Flamme_on() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BCSoft_Flamme_on"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BCSoft_Flamme_off() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BCSoft_Flamme_off"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BCSoft_Störverriegelung() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BCSoft_Störverriegelung"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LED_BCSoft_gelb() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LED_BCSoft_gelb"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LED_BCSoft_gruen() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LED_BCSoft_gruen"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LED_BCSoft_inaktiv() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LED_BCSoft_inaktiv"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LED_BCSoft_rot() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LED_BCSoft_rot"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MultilingualTexts() As String
            Get
                Return ResourceManager.GetString("MultilingualTexts")
            End Get
        End Property
    End Module
End Namespace
