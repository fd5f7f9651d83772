Option Strict On
Option Explicit On

Namespace My.Resources

    'A strongly-typed resource module for looking up the images of My Project\Resources.resx.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("AliBayZon.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Ball_search() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Ball_search", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ebay() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ebay", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property amazon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("amazon", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property alibayzon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("alibayzon", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property aliexpress() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("aliexpress", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BckRnd() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BckRnd", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
