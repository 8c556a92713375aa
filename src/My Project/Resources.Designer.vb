Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up the images in Resources.resx.
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property PngCon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PngCon"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PngDiscon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PngDiscon"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property router_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("router_32x32"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
