' Partial form that holds fields for a radioreference web service proxy and its authentication
' object, plus bank and channel counters, and frees its designer components when disposed.
Imports System.Web
Imports System.Web.Services.Protocols
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmImportRR_A_B_C_D
    Inherits BaseForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CheckBox513 As DMCheckBox
    Friend WithEvents CheckBox514 As DMCheckBox

    Friend rr As com.radioreference.api.RRWsdl
    Friend AuthInfo1 As com.radioreference.api.authInfo
    Dim CountySystem As String
    ''' <summary>
    ''' In VB the bound is the upper index, so this array has two elements, indices 0 and 1.
    ''' </summary>
    Dim SystemTypeForMessage(1) As String
    Dim Bank As Integer
    Dim startingchanneltrunklist As Integer
    Dim BankListItem() As Integer
    ''' <summary>
    ''' Starts as an empty string rather than Nothing.
    ''' </summary>
    Dim ctid As String = String.Empty
    Dim tq As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block runs the base Dispose even if components.Dispose throws.
        Try
            ' Managed components are released only on an explicit Dispose, not when called with
            ' disposing False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
