Option Strict On
Option Explicit On

Namespace My.Resources

    '<summary>The images that the forms take from My.Resources; each is a blank placeholder.</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("NorviNo.Resources", GetType(Resources).Assembly)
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

        Friend ReadOnly Property add2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("add2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property delete2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("delete2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property delete21() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("delete21", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property view() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("view", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property check() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("check", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property check2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("check2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property printer() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("printer", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_right_green() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_right_green", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_down_green() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_down_green", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property import1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("import1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property import11() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("import11", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property export11() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("export11", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lock() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lock", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lock_open() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lock_open", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property hourglass() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("hourglass", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
