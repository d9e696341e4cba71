''' <summary>
''' Holds hue, saturation and lightness as Doubles that start at 0.0. Each setter clamps its value
''' to the range 0 to 1, so hue is a fraction rather than degrees. For example, setting H to 1.5
''' stores 1.0, and setting L to -0.2 stores 0.0.
''' </summary>
Public Class HSL
    Private _H As Double = 0.0
    Private _S As Double = 0.0
    Private _L As Double = 0.0

    Public Property H As Double
        Get
            Return _H
        End Get
        Set(value As Double)
            _H = value
            If _H < 0 Then
                _H = 0.0
            ElseIf _H > 1 Then
                _H = 1.0
            End If
        End Set
    End Property

    Public Property S As Double
        Get
            Return _S
        End Get
        Set(value As Double)
            _S = value
            If _S < 0 Then
                _S = 0.0
            ElseIf _S > 1 Then
                _S = 1.0
            End If
        End Set
    End Property

    Public Property L As Double
        Get
            Return _L
        End Get
        Set(value As Double)
            _L = value
            If _L < 0 Then
                _L = 0.0
            ElseIf _L > 1 Then
                _L = 1.0
            End If
        End Set
    End Property
End Class
