Partial Class BareFrontPanel_DMA
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            If gpButton1 IsNot Nothing Then gpButton1.Dispose()
            If rButton1 IsNot Nothing Then rButton1.Dispose()
            If bmButtonDown1 IsNot Nothing Then bmButtonDown1.Dispose()
            If gpButton2 IsNot Nothing Then gpButton2.Dispose()
            If rButton2 IsNot Nothing Then rButton2.Dispose()
            If bmButtonDown2 IsNot Nothing Then bmButtonDown2.Dispose()
            If gpLight1 IsNot Nothing Then gpLight1.Dispose()
            If gpLight2 IsNot Nothing Then gpLight2.Dispose()

        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        SuspendLayout()
        '
        'BareFrontPanel_DMA
        '
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        AutoSize = True
        BackColor = SystemColors.Control
        Name = "BareFrontPanel_DMA"
        ResumeLayout(False)

    End Sub

End Class
