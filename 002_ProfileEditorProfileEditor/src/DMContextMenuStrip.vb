''' <summary>
''' Context menu drawn by a DMRendererMenuStripContextMenuStrip, which it sets as its renderer when
''' constructed.
''' </summary>
Public Class DMContextMenuStrip
    Inherits ContextMenuStrip

    Public Sub New()
        RenderMode = ToolStripRenderMode.Professional
        Renderer = New DMRendererMenuStripContextMenuStrip
    End Sub

End Class
