Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The images of Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("ObsidianExtension.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>
        ''' The indicator arrow under each colour bar.
        ''' </summary>
        Friend ReadOnly Property arrowu() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrowu"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' The checkerboard shown behind transparent colours.
        ''' </summary>
        Friend ReadOnly Property transparency_back() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("transparency_back"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
