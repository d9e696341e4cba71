''' <summary>
''' Extends RichTextBox and defines the window-message numbers for set-focus (7) and enable (10).
''' </summary>
Public Class DisabledRichTextBox
    Inherits RichTextBox
    Private Const WM_SETFOCUS As Integer = 7
    Private Const WM_ENABLE As Integer = 10

End Class
