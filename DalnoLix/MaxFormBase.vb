''' <summary>
''' Base form on Office2007Form that turns glass off, enables auto-scrolling and keeps double
''' buffering off.
''' </summary>
Public Class MaxFormBase
    Inherits DevComponents.DotNetBar.Office2007Form

    Protected _loaded As Boolean = False

    Public Sub New()
        '关闭Vista玻璃效果
        Me.EnableGlass = False
        Me.AutoScroll = True
        Me.DoubleBuffered = False
    End Sub
End Class
