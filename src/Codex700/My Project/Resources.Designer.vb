Option Strict On
Option Explicit On

Namespace My.Resources

    'The program's images and icon, from Resources.resx.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Codex700.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Critical() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Critical"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Gartaza_logo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Gartaza_logo"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SYLEDOR_logo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SYLEDOR_logo"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property UIC() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("UIC"), System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace
