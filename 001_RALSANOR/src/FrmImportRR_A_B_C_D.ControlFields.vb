' Declares the controls of a partial form class that derives from BaseForm: group boxes, buttons,
' combo boxes, labels, text boxes, radio buttons, a tab control with two tab-page fields and a
' tree view. Each is a public WithEvents field, so handlers in any part of the partial class can
' bind to its events with Handles clauses, and code holding the form instance can reach each
' control directly. This file only declares the fields; it neither creates, places nor wires any
' control.
Imports Certes
Imports Newtonsoft.Json
Imports System.Security.Cryptography
Imports System.IO.Ports
Imports System.Web.Services

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Management
Imports System.Windows.Forms
Imports ProScan1.PLC_Factory
Imports System.Drawing.Text
Imports System.Data.SqlClient
Imports System.Configuration.ConfigurationSettings
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Security.AccessControl
Imports System.Security.Policy
Imports System.Drawing.Printing
Imports ProScan1.HttpHelper
Partial Public Class FrmImportRR_A_B_C_D
    Inherits BaseForm

    ''' <summary>
    ''' Because every field is WithEvents, reassigning one detaches the handlers bound through
    ''' Handles clauses from the old control and attaches them to the new one.
    ''' </summary>
    Public WithEvents GroupBox1 As DMGroupBox
    Public WithEvents Button111 As DMButton
    Public WithEvents ComboBox181 As DMComboBox
    Public WithEvents Label171 As DMLabel
    Public WithEvents ComboBox171 As DMComboBox
    Public WithEvents Label131 As DMLabel
    Public WithEvents ComboBox131 As DMComboBox
    Public WithEvents Label151 As DMLabel
    Public WithEvents ComboBox151 As DMComboBox
    Public WithEvents Label121 As DMLabel
    Public WithEvents Label111 As DMLabel
    Public WithEvents ComboBox121 As DMComboBox
    Public WithEvents ComboBox111 As DMComboBox
    Public WithEvents GroupBox4 As DMGroupBox
    Public WithEvents Button1 As DMButton
    Public WithEvents Label4002 As DMLabel
    Public WithEvents Label4001 As DMLabel
    Public WithEvents TextBox4002 As DMTextBox
    Public WithEvents TextBox4001 As DMTextBox
    Public WithEvents Label4003 As DMLabel
    ''' <summary>
    ''' TabControl1 and the two TabPage fields are independent declarations, so nothing here places
    ''' either page inside the tab control.
    ''' </summary>
    Public WithEvents TabControl1 As DMTabControl
    ''' <summary>
    ''' Both tab pages use the standard WinForms TabPage type rather than a DM-prefixed control.
    ''' </summary>
    Public WithEvents TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents GroupBox6 As DMGroupBox
    Public WithEvents Button512 As DMButton
    Public WithEvents Button8 As DMButton
    Public WithEvents Button9 As DMButton
    ''' <summary>
    ''' TreeView1 is typed as MyTreeView_B rather than a DM control, so only the events that type
    ''' exposes can be handled through this field.
    ''' </summary>
    Public WithEvents TreeView1 As MyTreeView_B
    Public WithEvents Button2 As DMButton
    Public WithEvents Button3 As DMButton
    Public WithEvents Button14 As DMButton
    Public WithEvents Label4004 As DMLabel
    Public WithEvents TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents TextBox101 As DMTextBox
    Public WithEvents Button2002 As DMButton
    Public WithEvents Button2001 As DMButton
    Public WithEvents TextBox2001Zip As DMTextBox
    Public WithEvents RadioButton2001 As DMRadioButton
    Public WithEvents RadioButton2002 As DMRadioButton
    Public WithEvents Button132 As DMButton
    Public WithEvents Button182 As DMButton
    Public WithEvents Button172 As DMButton
    Public WithEvents Button142 As DMButton
    Public WithEvents ComboBox141 As DMComboBox
    Public WithEvents Label141 As DMLabel
    Public WithEvents RadioButton2003 As DMRadioButton
    Public WithEvents Label2004 As DMLabel
    Public WithEvents TextBox2004 As DMTextBox
    Public WithEvents Label2003 As DMLabel
    Public WithEvents TextBox2003 As DMTextBox
    Public WithEvents Label2002 As DMLabel
    Public WithEvents TextBox2002 As DMTextBox
    Public WithEvents Label2005 As DMLabel
    Public WithEvents ComboBox2001 As DMComboBox
    Public WithEvents Label2001 As DMLabel
    Public WithEvents Label2007 As DMLabel
    Public WithEvents Label2006 As DMLabel
    Public WithEvents Label161 As DMLabel
    Public WithEvents ComboBox161 As DMComboBox
    Public WithEvents Button162 As DMButton
    ''' <summary>
    ''' RadioButton6001 is the only field with a 6000-range suffix.
    ''' </summary>
    Public WithEvents RadioButton6001 As DMRadioButton

End Class
