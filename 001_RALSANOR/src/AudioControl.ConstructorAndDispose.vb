Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography.HashAlgorithm
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports ProScan.Utilities


Partial Public Class AudioControl
   Inherits UserControl


   Private _Font1 As New Font("Arial", 8.5F, FontStyle.Regular)


   Public Sub New()
      ' This call is required by the Windows Form Designer.
      InitializeComponent()
      ' Add any initialization after the InitializeComponent() call.
   End Sub

   'UserControl overrides dispose to clean up the component list.
   <System.Diagnostics.DebuggerNonUserCode()>
   Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      Try
         If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
         End If
         ' Releases the font this control created, whether or not disposing is true.
         If _Font1 IsNot Nothing Then _Font1.Dispose()
      Finally
         ' Runs even if releasing components or the font throws, so the base control is always
         ' disposed.
         MyBase.Dispose(disposing)
      End Try
   End Sub

End Class
