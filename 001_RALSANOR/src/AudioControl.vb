<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class AudioControl
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A Const without an access modifier at class level is Private to this class. Its value is
    ''' built into each place that uses it. With both offsets at zero, adding them to a coordinate
    ''' leaves the coordinate unchanged.
    ''' </summary>
    Const XOFFSET As Integer = 0
    Const YOFFSET As Integer = 0
End Class
