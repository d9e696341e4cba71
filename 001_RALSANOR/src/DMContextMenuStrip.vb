' Context menu strip that paints through a new DMRendererMenuStripContextMenuStrip instance in
' Professional render mode.
Imports System.Windows.Forms

Public Class DMContextMenuStrip
    Inherits ContextMenuStrip

    Public Sub New()
        RenderMode = ToolStripRenderMode.Professional
        Renderer = New DMRendererMenuStripContextMenuStrip()
    End Sub
End Class
