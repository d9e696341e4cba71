' Declares the designer-managed part of a form: its child controls, a component container, and
' private fields for a web-service client, authentication info and several identifier strings.
' Dispose releases the container before disposing the base form.
Imports System.Text
Imports Newtonsoft.Json.Linq
Imports com.radioreference.api

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmRRDBChanges_B_C
    Inherits BaseForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CheckBox512 As DMCheckBox
    Friend WithEvents Button1 As DMButton
    Friend WithEvents Button2 As DMButton
    Friend WithEvents CheckBox1 As DMCheckBox
    Friend WithEvents CheckBox5 As DMCheckBox
    Friend WithEvents CheckBox4 As DMCheckBox
    Friend WithEvents Button8 As DMButton
    Friend WithEvents CheckBox514 As DMCheckBox
    Friend WithEvents ComboBox1 As DMComboBox
    Friend WithEvents DmButton1 As DMButton

    ''' <summary>
    ''' Shared, so one builder is used by every instance of the form rather than one per form.
    ''' </summary>
    Public Shared _Differences As StringBuilder
    Private _rr As com.radioreference.api.RRWsdl
    ''' <summary>
    ''' Created together with the form, while the client field above stays Nothing until assigned.
    ''' </summary>
    Private _AuthInfo1 As New com.radioreference.api.authInfo
    Private _SystemNamePS As String = String.Empty
    Private _RRtype As String = String.Empty

    Private _sid As String = String.Empty
    Private _aid As String = String.Empty
    Private _ctid As String = String.Empty
    Private _cid As String = String.Empty
    Private _scid As String = String.Empty
    Private _fid As String = String.Empty
    Private FrmRTB1 As FrmRTB

    Private _TestRRDBChangesFolder As String = String.Empty
    Private _TestMode As Integer
    Dim _aid_sid As String = String.Empty
    Private _FlashLabelRunning As Boolean

    ''' <summary>
    ''' InitializeComponent creates the controls, so code that touches them must run after it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally disposes the base form even if releasing the container throws.
        Try
            ' The container is released only on an explicit Dispose, not during finalization, and
            ' only if it exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
