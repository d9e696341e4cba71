Partial Class DynamicRadiowide_A
    Inherits System.Windows.Forms.UserControl

    ' Controls.
    Public cb(119) As MyRW_CheckBox_A

    ''' <summary>
    ''' Public fields, including cb, can be reached from outside the assembly, so renaming or
    ''' removing them can break callers; Friend fields are visible only inside it. cb's upper bound
    ''' of 119 gives 120 slots, indexed 0 to 119.
    ''' </summary>
    Public WithEvents GroupBox6 As DMGroupBox
    Public WithEvents Panel2 As DMPanel
    Public WithEvents Label2 As DMLabel
    Public WithEvents GroupBox3 As DMGroupBox
    Public WithEvents Label37 As DMLabel
    Public WithEvents Label36 As DMLabel
    Public WithEvents TextBox75 As MyRW_TextBox_A
    Public WithEvents TextBox74 As MyRW_TextBox_A
    Public WithEvents TextBox73 As MyRW_TextBox_A
    Public WithEvents TextBox72 As MyRW_TextBox_A
    Public WithEvents TextBox71 As MyRW_TextBox_A
    Public WithEvents TextBox70 As MyRW_TextBox_A
    Public WithEvents TextBox69 As MyRW_TextBox_A
    Public WithEvents TextBox68 As MyRW_TextBox_A
    Public WithEvents TextBox67 As MyRW_TextBox_A
    Public WithEvents TextBox66 As MyRW_TextBox_A
    Public WithEvents TextBox65 As MyRW_TextBox_A
    Public WithEvents TextBox64 As MyRW_TextBox_A
    Public WithEvents TextBox63 As MyRW_TextBox_A
    Public WithEvents TextBox62 As MyRW_TextBox_A
    Public WithEvents TextBox61 As MyRW_TextBox_A

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' InitializeComponent must run first so that the designer-created controls already exist when
    ''' CreateCheckBoxes runs after it.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' Creates the checkboxes.
        CreateCheckBoxes()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, the call comes from the finalizer, so managed objects such as
        ' components are left alone.
        If disposing Then
            ' components stays Nothing unless the designer adds non-visual components, so this
            ' guard is needed.
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        ' Always called, on both paths; the base UserControl disposes the child controls, so the
        ' fields above need no separate cleanup here.
        MyBase.Dispose(disposing)
    End Sub
End Class
