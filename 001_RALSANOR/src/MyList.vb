''' <summary>
''' A list or combo box entry: the text shown (Data) and the value kept behind it (HiddenData).
''' </summary>
Public Class MyList
    Public Property Data As String = String.Empty
    Public Property HiddenData As String = String.Empty
    Sub New()

    End Sub
    Sub New(Data As String, HiddenData As String)
        Me.Data = Data
        Me.HiddenData = HiddenData
    End Sub

    Public Overrides Function ToString() As String
        Return Data
    End Function
End Class
