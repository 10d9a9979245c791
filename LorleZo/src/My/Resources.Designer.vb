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
                    resourceMan = New Global.System.Resources.ResourceManager("LorleZo.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Open() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Open"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Save() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Save"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SaveAll() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SaveAll"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Upload() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Upload"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property UploadAll() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("UploadAll"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Download() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Download"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DownloadAll() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DownloadAll"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MultilingualTexts() As String
            Get
                Return ResourceManager.GetString("MultilingualTexts")
            End Get
        End Property
    End Module
End Namespace
