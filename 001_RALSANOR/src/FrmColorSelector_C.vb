<CompilerServices.DesignerGenerated()>
Partial Friend Class FrmColorSelector_C
    Inherits BaseForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


#Region "Variables"

    ''' <summary>
    ''' This starts as Nothing, not an empty string, until something assigns it.
    ''' </summary>
    Private DisplaySelected As String

#End Region


End Class
