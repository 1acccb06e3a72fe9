' Stand-in for the Windows 7 style menu/tool strip renderer that Form1.ListViewsAndFormEvents.vb
' (LoadWindowsSevenRenderer) assigns to its menus: it draws as the stock professional renderer does.
Namespace Antiufo.Controls
    Public Class Windows7Renderer
        Inherits System.Windows.Forms.ToolStripProfessionalRenderer
    End Class
End Namespace
