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
                    resourceMan = New Global.System.Resources.ResourceManager("NPSConfig.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>
        ''' The program's icon.
        ''' </summary>
        Friend ReadOnly Property NPSIcon() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("NPSIcon"), Global.System.Drawing.Icon)
            End Get
        End Property

        ''' <summary>
        ''' The icon at the top of the setup wizard.
        ''' </summary>
        Friend ReadOnly Property nps_obsidian_icon_32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("nps_obsidian_icon_32"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' The splash screen's background.
        ''' </summary>
        Friend ReadOnly Property obsidian_logo() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("obsidian_logo"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
