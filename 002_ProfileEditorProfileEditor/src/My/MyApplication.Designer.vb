Namespace My

  Partial Friend Class MyApplication

    Public Sub New()
      MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
    End Sub

  End Class

End Namespace
