' Declares the state of an options form: private fields that hold folder paths, a scroll-bar flag,
' integer column settings and lists of string arrays, followed by a long run of Friend WithEvents
' references to labels, text boxes, check boxes, combo boxes, checked list boxes, group boxes,
' buttons, tab pages and one tab control. Nothing executes here; the fields only carry values and
' control references for the class's methods to read and write. Because every control field is
' WithEvents, a handler written with a Handles clause on one of them is attached as soon as a
' control is assigned to that field.
Imports ProScan.CMS
Imports System.Net.Http
Imports Newtonsoft.Json
Imports System.Net.Http.Headers
Imports System.Net.Mail
Imports ProScan.DataEngine
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window
Imports System.Runtime

Partial Public Class FrmOptions
    Inherits BaseForm

    ''' <summary>
    ''' These five fields start as Nothing or False, the defaults VB gives an uninitialized String
    ''' or Boolean field, so any code that reads a folder path before it is assigned must allow for
    ''' Nothing.
    ''' </summary>
    Private TempRecordingFolder As String
    Private TempRecordingUIDFolder As String
    Private TempHistoryFolder As String
    Private TempSDSProfileLocation As String
    Private TempShowScrollBars As Boolean

    ''' <summary>
    ''' No New appears on this declaration, so the list is Nothing until something assigns it; each
    ''' entry is a String array whose length is not fixed here, so readers must check the length
    ''' before indexing into an entry.
    ''' </summary>
    Private TempAlertColorsList As List(Of String())
    ''' <summary>
    ''' These four Integers default to zero, and nothing in their declarations limits their range.
    ''' </summary>
    Private TempHistoryHideColumns As Integer
    Private TempRecorderHideColumns As Integer
    Private TempUIDHideColumns As Integer
    Private TempFTOHideColumns As Integer

    ''' <summary>
    ''' This has the same shape as the alert colour list: it is Nothing until assigned, and each
    ''' entry is a String array of unchecked length.
    ''' </summary>
    Private TempServicesCodesColorsList As List(Of String())
    ''' <summary>
    ''' These two controls sit among the private settings fields rather than with the other
    ''' controls, but as Friend WithEvents they behave like every other control reference in the
    ''' class.
    ''' </summary>
    Friend WithEvents DmLabel10 As DMLabel
    Friend WithEvents DmComboBox2 As DMComboBox
    ''' <summary>
    ''' This defaults to False and keeps that value until a method of the class assigns it.
    ''' </summary>
    Private FormLoaded As Boolean
    ''' <summary>
    ''' IContainer is the Windows Forms holder for components that are disposed along with the form;
    ''' it stays Nothing until assigned, so disposal code has to test it before use.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets any code in the same assembly reach these controls, not only this form.
    ''' Reassigning one through its WithEvents field detaches Handles-bound handlers from the old
    ''' control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents DmCheckBox9 As DMCheckBox
    Friend WithEvents DmCheckBox8 As DMCheckBox
    Friend WithEvents DmCheckBox10 As DMCheckBox
    Friend WithEvents DmCheckBox11 As DMCheckBox
    Friend WithEvents DmCheckBox5 As DMCheckBox
    Friend WithEvents DmCheckBox7 As DMCheckBox
    Friend WithEvents DmCheckBox6 As DMCheckBox
    ''' <summary>
    ''' This is the plain framework TabPage, like every TabPage field here (TabPage1 to TabPage7),
    ''' rather than a DM-prefixed type.
    ''' </summary>
    Friend WithEvents TabPage7 As TabPage
    Friend WithEvents DmLabel8 As DMLabel
    Friend WithEvents DmLabel7 As DMLabel
    Friend WithEvents DmLabel6 As DMLabel
    Friend WithEvents DmLabel5 As DMLabel
    ''' <summary>
    ''' The name says CheckedListBox, but the declared type is DMCheckedListBox; the members
    ''' available come from that type, and the same holds for CheckedListBox2 to CheckedListBox4.
    ''' </summary>
    Friend WithEvents CheckedListBox1 As DMCheckedListBox
    Friend WithEvents DmLabel9 As DMLabel
    Friend WithEvents CheckedListBox2 As DMCheckedListBox
    Friend WithEvents CheckedListBox4 As DMCheckedListBox
    Friend WithEvents CheckedListBox3 As DMCheckedListBox
    Friend WithEvents DmLabel4 As DMLabel
    Friend WithEvents DmComboBox1 As DMComboBox
    Friend WithEvents DmLabel3 As DMLabel
    ''' <summary>
    ''' This is a MyColorComboBox, a different type from the DMComboBox fields beside it, so code
    ''' that fills or reads it must use that type's members.
    ''' </summary>
    Friend WithEvents MyColorComboBox1 As MyColorComboBox
    Friend WithEvents DmLabel2 As DMLabel
    Friend WithEvents DmCheckBox4 As DMCheckBox
    Friend WithEvents DmCheckBox3 As DMCheckBox
    Friend WithEvents DmCheckBox2 As DMCheckBox
    Friend WithEvents DmTextBox1 As DMTextBox
    Friend WithEvents Label166 As DMLabel
    Friend WithEvents DmGroupBox1 As DMGroupBox
    Friend WithEvents DmCheckBox1 As DMCheckBox
    Friend WithEvents DmLabel1 As DMLabel
    Friend WithEvents ComboBox45 As DMComboBox
    Friend WithEvents Label51 As DMLabel
    Friend WithEvents Label83 As DMLabel
    Friend WithEvents Label84 As DMLabel
    Friend WithEvents Label95 As DMLabel
    Friend WithEvents TextBox11 As DMTextBox
    Friend WithEvents Label96 As DMLabel
    Friend WithEvents TextBox12 As DMTextBox
    Friend WithEvents Label98 As DMLabel
    Friend WithEvents Button10 As DMButton
    Friend WithEvents Label99 As DMLabel
    Friend WithEvents CheckBox3 As DMCheckBox
    Friend WithEvents GroupBox2 As DMGroupBox
    Friend WithEvents GroupBox6 As DMGroupBox
    Friend WithEvents GroupBox5 As DMGroupBox
    Friend WithEvents Label80 As DMLabel
    Friend WithEvents ComboBox44 As DMComboBox
    Friend WithEvents Label82 As DMLabel
    Friend WithEvents ComboBox43 As DMComboBox
    Friend WithEvents CheckBox19 As DMCheckBox
    ''' <summary>
    ''' ComboBox42, ComboBox41, ComboBox34, ComboBox29, ComboBox7 and several lower-numbered
    ''' ComboBox fields are MyColorComboBox, not DMComboBox, even though they share the ComboBox
    ''' naming; check the declared type before treating one field like another.
    ''' </summary>
    Friend WithEvents ComboBox42 As MyColorComboBox
    Friend WithEvents Label78 As DMLabel
    Friend WithEvents Label77 As DMLabel
    Friend WithEvents CheckBox9 As DMCheckBox
    Friend WithEvents ComboBox39 As DMComboBox
    Friend WithEvents Label176 As DMLabel
    Friend WithEvents Label79 As DMLabel
    Friend WithEvents ComboBox40 As DMComboBox
    Friend WithEvents Label81 As DMLabel
    Friend WithEvents ComboBox41 As MyColorComboBox
    Friend WithEvents Label69 As DMLabel
    Friend WithEvents ComboBox35 As DMComboBox
    Friend WithEvents Label70 As DMLabel
    Friend WithEvents ComboBox36 As DMComboBox
    Friend WithEvents Label72 As DMLabel
    Friend WithEvents Label73 As DMLabel
    Friend WithEvents Label76 As DMLabel
    Friend WithEvents ComboBox38 As DMComboBox
    Friend WithEvents ComboBox37 As DMComboBox
    Friend WithEvents Label71 As DMLabel
    Friend WithEvents Label67 As DMLabel
    Friend WithEvents ComboBox15 As DMComboBox
    Friend WithEvents Label66 As DMLabel
    Friend WithEvents Label68 As DMLabel
    Friend WithEvents Label74 As DMLabel
    Friend WithEvents Label75 As DMLabel
    Friend WithEvents ComboBox34 As MyColorComboBox
    ''' <summary>
    ''' ComboBox33 and ComboBox24 are the only fields of a third combo type, MyComboBoxSpecial; a
    ''' field's number gives no hint of which of the three combo types it has.
    ''' </summary>
    Friend WithEvents ComboBox33 As MyComboBoxSpecial
    Friend WithEvents Label65 As DMLabel
    Friend WithEvents Label27 As DMLabel
    Friend WithEvents CheckBox41 As DMCheckBox
    Friend WithEvents CheckBox52 As DMCheckBox
    Friend WithEvents Label63 As DMLabel
    Friend WithEvents Label89 As DMLabel
    Friend WithEvents Label64 As DMLabel
    Friend WithEvents ComboBox32 As DMComboBox
    Friend WithEvents TextBox10 As DMTextBox
    Friend WithEvents Label61 As DMLabel
    Friend WithEvents CheckBox15 As DMCheckBox
    Friend WithEvents CheckBox50 As DMCheckBox
    Friend WithEvents CheckBox49 As DMCheckBox
    Friend WithEvents GroupBox4 As DMGroupBox
    Friend WithEvents CheckBox51 As DMCheckBox
    Friend WithEvents ComboBox31 As DMComboBox
    Friend WithEvents Label62 As DMLabel
    Friend WithEvents CheckBox54 As DMCheckBox
    Friend WithEvents ComboBox30 As DMComboBox
    Friend WithEvents Label60 As DMLabel
    Friend WithEvents Label57 As DMLabel
    Friend WithEvents Label58 As DMLabel
    Friend WithEvents Label59 As DMLabel
    Friend WithEvents Label54 As DMLabel
    Friend WithEvents Label55 As DMLabel
    Friend WithEvents Label56 As DMLabel
    Friend WithEvents Label34 As DMLabel
    Friend WithEvents ComboBox24 As MyComboBoxSpecial
    Friend WithEvents ComboBox29 As MyColorComboBox
    Friend WithEvents Label53 As DMLabel
    Friend WithEvents ComboBox26 As DMComboBox
    Friend WithEvents Label48 As DMLabel
    Friend WithEvents CheckBox48 As DMCheckBox
    Friend WithEvents CheckBox46 As DMCheckBox
    Friend WithEvents ComboBox28 As DMComboBox
    Friend WithEvents Label52 As DMLabel
    Friend WithEvents CheckBox44 As DMCheckBox
    Friend WithEvents CheckBox45 As DMCheckBox
    Friend WithEvents Label40 As DMLabel
    Friend WithEvents Label36 As DMLabel
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents Label37 As DMLabel
    Friend WithEvents Label38 As DMLabel
    Friend WithEvents TextBox4 As DMTextBox
    Friend WithEvents TextBox7 As DMTextBox
    Friend WithEvents Label41 As DMLabel
    Friend WithEvents Label42 As DMLabel
    Friend WithEvents Label39 As DMLabel
    Friend WithEvents Label49 As DMLabel
    Friend WithEvents TextBox9 As DMTextBox
    Friend WithEvents Label47 As DMLabel
    Friend WithEvents TextBox8 As DMTextBox
    Friend WithEvents CheckBox43 As DMCheckBox
    Friend WithEvents Label45 As DMLabel
    Friend WithEvents Label46 As DMLabel
    Friend WithEvents TextBox6 As DMTextBox
    Friend WithEvents Label43 As DMLabel
    Friend WithEvents Label44 As DMLabel
    Friend WithEvents TextBox5 As DMTextBox
    Friend WithEvents Label35 As DMLabel
    Friend WithEvents ComboBox25 As DMComboBox
    Friend WithEvents CheckBox40 As DMCheckBox
    Friend WithEvents Label31 As DMLabel
    Friend WithEvents ComboBox23 As DMComboBox
    Friend WithEvents Button9 As DMButton
    Friend WithEvents CheckBox37 As DMCheckBox
    Friend WithEvents CheckBox38 As DMCheckBox
    Friend WithEvents Button7 As DMButton
    Friend WithEvents CheckBox39 As DMCheckBox
    Friend WithEvents Label30 As DMLabel
    Friend WithEvents ComboBox22 As DMComboBox
    Friend WithEvents Button8 As DMButton
    Friend WithEvents Label32 As DMLabel
    Friend WithEvents ComboBox20 As DMComboBox
    Friend WithEvents CheckBox36 As DMCheckBox
    Friend WithEvents CheckBox35 As DMCheckBox
    Friend WithEvents CheckBox34 As DMCheckBox
    Friend WithEvents Label23 As DMLabel
    Friend WithEvents ComboBox12 As DMComboBox
    Friend WithEvents Label21 As DMLabel
    Friend WithEvents CheckBox32 As DMCheckBox
    Friend WithEvents GroupBox3 As DMGroupBox
    Friend WithEvents CheckBox33 As DMCheckBox
    Friend WithEvents GroupBox1 As DMGroupBox
    Friend WithEvents ComboBox13 As DMComboBox
    Friend WithEvents Label4 As DMLabel
    Friend WithEvents CheckBox31 As DMCheckBox
    Friend WithEvents CheckBox30 As DMCheckBox
    Friend WithEvents CheckBox29 As DMCheckBox
    Friend WithEvents CheckBox28 As DMCheckBox
    Friend WithEvents CheckBox27 As DMCheckBox
    Friend WithEvents Label16 As DMLabel
    Friend WithEvents Label15 As DMLabel
    Friend WithEvents Label17 As DMLabel
    Friend WithEvents CheckBox26 As DMCheckBox
    Friend WithEvents CheckBox25 As DMCheckBox
    Friend WithEvents Button6 As DMButton
    Friend WithEvents CheckBox21 As DMCheckBox
    Friend WithEvents CheckBox23 As DMCheckBox
    Friend WithEvents CheckBox24 As DMCheckBox
    Friend WithEvents Label29 As DMLabel
    Friend WithEvents ComboBox11 As DMComboBox
    ''' <summary>
    ''' This is the only DMTabControl field in the class; all the TabPage fields use the framework
    ''' type instead.
    ''' </summary>
    Friend WithEvents TabControl1 As DMTabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents Label50 As DMLabel
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents CheckBox17 As DMCheckBox
    Friend WithEvents CheckBox20 As DMCheckBox
    Friend WithEvents Label13 As DMLabel
    Friend WithEvents ComboBox7 As MyColorComboBox
    Friend WithEvents Button5 As DMButton
    Friend WithEvents CheckBox16 As DMCheckBox
    Friend WithEvents CheckBox10 As DMCheckBox
    Friend WithEvents Label25 As DMLabel
    Friend WithEvents Label26 As DMLabel
    Friend WithEvents CheckBox6 As DMCheckBox
    Friend WithEvents Label28 As DMLabel
    Friend WithEvents TextBox1 As DMTextBox
    Friend WithEvents TextBox2 As DMTextBox
    Friend WithEvents TextBox3 As DMTextBox
    Friend WithEvents CheckBox14 As DMCheckBox
    Friend WithEvents CheckBox11 As DMCheckBox
    Friend WithEvents Label14 As DMLabel
    Friend WithEvents ComboBox14 As DMComboBox
    Friend WithEvents Button1 As DMButton
    Friend WithEvents Button3 As DMButton
    Friend WithEvents Button2 As DMButton
    Friend WithEvents CheckBox1 As DMCheckBox
    ''' <summary>
    ''' Button81 breaks the otherwise complete run of Button1 to Button10. Handlers bind to the
    ''' field itself, so renaming it means updating every Handles clause and reference that uses it.
    ''' </summary>
    Friend WithEvents Button81 As DMButton
    Friend WithEvents CheckBox12 As DMCheckBox
    Friend WithEvents CheckBox2 As DMCheckBox
    Friend WithEvents CheckBox4 As DMCheckBox
    Friend WithEvents Label1 As DMLabel
    Friend WithEvents CheckBox13 As DMCheckBox
    Friend WithEvents Label7 As DMLabel
    Friend WithEvents ComboBox3 As MyColorComboBox
    Friend WithEvents Label6 As DMLabel
    Friend WithEvents ComboBox2 As MyColorComboBox
    Friend WithEvents Label5 As DMLabel
    Friend WithEvents ComboBox1 As MyColorComboBox
    Friend WithEvents Label18 As DMLabel
    Friend WithEvents ComboBox10 As MyColorComboBox
    Friend WithEvents CheckBox5 As DMCheckBox
    Friend WithEvents Label19 As DMLabel
    Friend WithEvents Label20 As DMLabel
    Friend WithEvents Label10 As DMLabel
    Friend WithEvents ComboBox4 As MyColorComboBox
    Friend WithEvents Button4 As DMButton
    Friend WithEvents ComboBox5 As DMComboBox
    Friend WithEvents ComboBox6 As DMComboBox
    Friend WithEvents Label2 As DMLabel
    ''' <summary>
    ''' ComboBox8 is a DMComboBox, like ComboBox5 and ComboBox6, whereas ComboBox7 between them is a
    ''' MyColorComboBox; nearby numbering therefore does not mean the controls share a type.
    ''' </summary>
    Friend WithEvents ComboBox8 As DMComboBox
End Class
