Imports Profile_Editor.CustomControls
Imports System.ComponentModel

Partial Public Class FrmProfileEditor
    Inherits BaseForm

#Region " Windows Form Designer generated code "

#End Region
End Class
