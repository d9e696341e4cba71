' Declares the form's per-instance state and its constructor and disposal; disposal releases
' designer components before handing off to the base form.
Imports System.Text

Partial Public Class FrmModifyHPDB
    Inherits BaseForm

    'Required by the Windows Form Designer
    Private HPDBLocation As String = String.Empty
    Private ProfileLocation As String = String.Empty
    Private sbServiceCodes As New StringBuilder
    Private sbCTCSSCodes As New StringBuilder
    Private sbNACCodes As New StringBuilder
    Private AvoidNationList As New List(Of String)
    Private AvoidStateList As New List(Of String)
    Private StateID As String = String.Empty

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            Test.d("Dispose")
            ' Components are released only on explicit disposal, not from a finalizer.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This sits in Finally so the base form is still disposed if an earlier call throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
