' Menu bar that gets the same renderer type as DMContextMenuStrip, again in Professional render
' mode.
Imports System.Windows.Forms

Public Class DMMenuStrip
    Inherits MenuStrip

    Public Sub New()
        RenderMode = ToolStripRenderMode.Professional
        Renderer = New DMRendererMenuStripContextMenuStrip()
    End Sub
End Class
