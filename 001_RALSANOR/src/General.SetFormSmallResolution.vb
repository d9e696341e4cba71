Partial Public NotInheritable Class General

    ''' <summary>
    ''' Fits a form that is larger than the working area of its screen into it; the form's scrolling
    ''' panel shows the rest.
    ''' </summary>
    Public Shared Sub SetFormSmallResolution(form As Form)
        Dim Area As Rectangle = Screen.FromControl(form).WorkingArea
        form.Size = New Size(Math.Min(form.Width, Area.Width), Math.Min(form.Height, Area.Height))
    End Sub

End Class
