''' <summary>
''' The VFO knob and direct-tune control of the class-1 virtual scanner, under the name the
''' scanner panel uses for it; all of it is DirectEntry_A.
''' </summary>
Public Class Control_A
    Inherits DirectEntry_A

    ''' <summary>
    ''' The direct-tune frequency box, under the name the scanner panel reads it by.
    ''' </summary>
    Public ReadOnly Property ComboBox3 As TextBox
        Get
            Return TextBox1
        End Get
    End Property
End Class
