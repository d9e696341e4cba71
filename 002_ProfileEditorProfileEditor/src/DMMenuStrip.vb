''' <summary>
''' MenuStrip that draws itself with the shared mode-aware menu renderer.
''' </summary>
Public Class DMMenuStrip
    Inherits MenuStrip

    Public Sub New()
        RenderMode = ToolStripRenderMode.Professional
        Renderer = New DMRendererMenuStripContextMenuStrip
    End Sub
End Class
