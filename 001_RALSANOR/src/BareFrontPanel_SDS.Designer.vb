Partial Class BareFrontPanel_SDS
    Inherits System.Windows.Forms.UserControl

#Region "Declarations"

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#End Region

#Region "Cleanup Resources"

    ''' <summary>
    ''' Cleaning up Resources that are no longer Needed
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            If _sb1 IsNot Nothing Then _sb1.Dispose()
            If _pgb IsNot Nothing Then _pgb.Dispose()
            If _gpOutline IsNot Nothing Then _gpOutline.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region

#Region "Designer"

    ''' <summary>
    ''' InitializeComponent
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Name = "BareFrontPanel_STS"
        Me.ResumeLayout(False)
    End Sub

#End Region

End Class
