' Partial declaration of a Windows Forms import form: it declares the form's text boxes, labels,
' buttons, combo box and tab page, plus private fields for a RadioReference web-service client,
' its authentication info, a string array and several integer counters or positions.
Option Explicit On

Imports System
Imports System.Drawing.Printing
Imports System.Management

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmRRImport
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these controls through Handles clauses, and assigning a
    ''' new control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents TextBox327 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox325 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox323 As System.Windows.Forms.TextBox
    Friend WithEvents Label324 As System.Windows.Forms.Label
    Friend WithEvents Label322 As System.Windows.Forms.Label
    Friend WithEvents Label326 As System.Windows.Forms.Label
    Friend WithEvents Label321 As System.Windows.Forms.Label
    Friend WithEvents TextBox329 As System.Windows.Forms.TextBox
    Friend WithEvents Label328 As System.Windows.Forms.Label
    Friend WithEvents TextBox331 As System.Windows.Forms.TextBox
    Friend WithEvents Label330 As System.Windows.Forms.Label
    Friend WithEvents Button321 As System.Windows.Forms.Button
    Friend WithEvents TextBox333 As System.Windows.Forms.TextBox
    Friend WithEvents Label332 As System.Windows.Forms.Label
    Friend WithEvents TextBox335 As System.Windows.Forms.TextBox
    Friend WithEvents Label334 As System.Windows.Forms.Label
    Friend WithEvents ComboBox191 As System.Windows.Forms.ComboBox
    Friend WithEvents Button192 As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label

#Region " Windows Form Designer generated code "

    Dim gf As Integer


    ''' <summary>
    ''' Not created here, so it stays Nothing until some code assigns a client.
    ''' </summary>
    Private rr As com.radioreference.api.RRWsdl
    Dim AuthInfo1 As com.radioreference.api.authInfo
    Dim CountySystem As String

    ''' <summary>
    ''' The array is Nothing until ReDim or assignment, so indexing it earlier throws.
    ''' </summary>
    Private SystemTypeForMessage() As String


    ''' <summary>
    ''' These integers, like gf, start at zero until assigned.
    ''' </summary>
    Dim TreeviewNamePos As Integer
    Dim TreeviewSystemPos As Integer
    Dim TreeviewGroupPos As Integer

#End Region

End Class
