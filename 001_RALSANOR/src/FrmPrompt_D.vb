''' <summary>
''' The overwrite prompt of the class-5 database editor; it asks and answers as FrmPrompt does.
''' </summary>
Public Class FrmPrompt_D
    Inherits FrmPrompt
End Class
