Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>The project's images (Resources.resx), read as My.Resources.X or My.Resources.Resources.X.</summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("VALDETOR.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Arrow_Up() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow_Up"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Arrow_Left_Blue() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow_Left_Blue"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Arrow_Left_Magenta() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow_Left_Magenta"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module

End Namespace
