''' <summary>
''' How two texts are compared: Binary by character code, Text without regard to case.
''' </summary>
Public Enum CompareType As Integer
    Binary = 0
    Text = 1
End Enum
