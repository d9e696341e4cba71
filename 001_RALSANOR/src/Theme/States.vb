Imports System.Drawing.Drawing2D

Namespace Theme
''' <summary>
''' The control states
''' </summary>
Public Enum States
    ''' <summary>
    ''' First member is 0, so unset States values default to Normal.
    ''' </summary>
    Normal
    Focused
    MouseOver
    MouseDown
    Disabled
End Enum
End Namespace
