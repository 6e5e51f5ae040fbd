Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    '''   A strongly-typed resource class, for looking up the images and strings of Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("PodPhone2PC.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property artwork() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("artwork", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bluebg() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bluebg", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cover() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cover", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property free() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("free", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property info_bg() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("info_bg", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lightgraybg() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lightgraybg", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property maxvolume() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("maxvolume", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property minvolume() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("minvolume", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property music() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("music", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property photos() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("photos", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property playerbackground() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("playerbackground", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property playlist() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("playlist", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property progres_bg_left() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("progres_bg_left", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property progress() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("progress", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property progress_bg_center() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("progress_bg_center", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property progress_bg_right() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("progress_bg_right", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sync1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("sync1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property track_add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("track_add", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property track_play() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("track_play", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property transparent_play() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("transparent_play", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property used() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("used", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property videos() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("videos", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property volume() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("volume", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property purchase() As String
            Get
                Return ResourceManager.GetString("purchase", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property url() As String
            Get
                Return ResourceManager.GetString("url", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
