' Declares, in one part of a partial form class derived from BaseForm, the controls placed by the
' Windows Form Designer and the private state that the rest of the form's code shares. Each
' control field is WithEvents, so handlers elsewhere in the class bind to it through Handles
' clauses, and assigning a new control to a field moves those bindings to it. The private fields
' hold values between event handlers and live as long as the form instance.
Option Explicit On

Imports System.Net.Http
Imports System.Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmModifyHPDB
    Inherits BaseForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Most controls use the DM-prefixed types rather than the standard WinForms ones. Renaming any
    ''' of these fields breaks every Handles clause and designer statement that uses that name.
    ''' </summary>
    Friend WithEvents Button4 As DMButton
    Friend WithEvents LabelSD2 As DMLabel
    Friend WithEvents LabelSD1 As DMLabel
    Friend WithEvents GroupBoxSD As DMGroupBox
    Friend WithEvents RadioButtonSD2 As DMRadioButton
    Friend WithEvents RadioButtonSD1 As DMRadioButton
    Friend WithEvents ComboBoxCP5 As DMComboBox
    Friend WithEvents ComboBoxCP7 As DMComboBox
    Friend WithEvents ComboBoxCP9 As DMComboBox
    Friend WithEvents ComboBoxCP8 As DMComboBox
    Friend WithEvents ComboBoxCP11 As DMComboBox
    Friend WithEvents ComboBoxCP10 As DMComboBox
    Friend WithEvents ComboBoxCP12 As DMComboBox
    Friend WithEvents Button1 As DMButton
    Friend WithEvents ComboBoxSP1 As DMComboBox
    Friend WithEvents ComboBoxTT1 As DMComboBox
    Friend WithEvents ButtonCP1 As DMButton
    Friend WithEvents ButtonTT1 As DMButton
    Friend WithEvents ButtonSP1 As DMButton
    Friend WithEvents ComboBoxCP1 As DMComboBox
    Friend WithEvents ButtonSD2 As DMButton
    Friend WithEvents ButtonSD1 As DMButton
    Friend WithEvents ComboBoxCP6 As DMComboBox
    Friend WithEvents ComboBoxCP3 As DMComboBox
    Friend WithEvents ComboBoxCP4 As DMComboBox
    Friend WithEvents LabelSS1 As DMLabel
    Friend WithEvents ComboBoxSS1 As DMComboBox
    ''' <summary>
    ''' The three menu items declared next belong with this context menu. They are plain
    ''' ToolStripMenuItem fields, not DM types.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As DMContextMenuStrip
    Friend WithEvents CheckSystemAllDeptsAllChannelsInThisSystemToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CheckAllChannelsInThisSystemToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CheckAllChannelsInThisDeptToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ComboBoxSP3 As DMComboBox
    Friend WithEvents ComboBoxSP2 As DMComboBox
    Friend WithEvents ComboBoxFR1 As DMComboBox
    Friend WithEvents LabelFR6 As DMLabel
    ''' <summary>
    ''' This is the only text box here, and its type is MyTextBox_C rather than a DM type.
    ''' </summary>
    Friend WithEvents TextBoxFR2 As MyTextBox_C
    Friend WithEvents CheckBoxFR6 As DMCheckBox
    Friend WithEvents LabelFR4 As DMLabel
    Friend WithEvents CheckBoxFR3 As DMCheckBox
    Friend WithEvents LabelFR3 As DMLabel
    Friend WithEvents CheckBoxFR4 As DMCheckBox
    Friend WithEvents LabelFR1 As DMLabel
    Friend WithEvents LabelFR2 As DMLabel
    Friend WithEvents LabelCP12 As DMLabel
    Friend WithEvents LabelCP26 As DMLabel
    Friend WithEvents LabelCP8 As DMLabel
    Friend WithEvents LabelCP2 As DMLabel
    Friend WithEvents Button5 As DMButton
    Friend WithEvents ButtonSP2 As DMButton
    Friend WithEvents LabelSP3 As DMLabel
    Friend WithEvents LabelSP4 As DMLabel
    Friend WithEvents CheckBoxFR9 As DMCheckBox
    Friend WithEvents Panel1 As DMPanel
    Friend WithEvents LabelCP5 As DMLabel
    Friend WithEvents LabelCP4 As DMLabel
    Friend WithEvents ComboBoxCP2 As DMComboBox
    Friend WithEvents LabelFR102 As DMLabel
    Friend WithEvents LabelFR52 As DMLabel
    Friend WithEvents LabelSP1 As DMLabel
    Friend WithEvents CheckBoxSP7 As DMCheckBox
    Friend WithEvents CheckBoxSP6 As DMCheckBox
    Friend WithEvents CheckBoxSP4 As DMCheckBox
    Friend WithEvents CheckBoxSP3 As DMCheckBox
    Friend WithEvents CheckBoxSP8 As DMCheckBox
    Friend WithEvents CheckBoxSP9 As DMCheckBox
    Friend WithEvents CheckBoxSP5 As DMCheckBox
    Friend WithEvents LabelSP2 As DMLabel
    Friend WithEvents LabelSP9 As DMLabel
    Friend WithEvents LabelSP8 As DMLabel
    Friend WithEvents Button6 As DMButton

    ''' <summary>
    ''' A Boolean field starts as False, so this reads False until the form's code sets it.
    ''' </summary>
    Private FormLoaded As Boolean
    ''' <summary>
    ''' The square brackets are needed because Type is a reserved word in Visual Basic. The name
    ''' must stay bracketed wherever it is written on its own.
    ''' </summary>
    Private [Type] As Integer 'PROVIDES BASIS OF EDIT/ IT IS ALSO PROFILE STRUCTURE INDEX
    Private DisplayTextLength As Integer
    ''' <summary>
    ''' These List fields start as Nothing. Each must be created before items are added, or a
    ''' NullReferenceException follows.
    ''' </summary>
    Private AllCountiesList As List(Of String)
    Private StateCountyList As List(Of String)
    Private SelectedSystemType As String
    Private SelecteSystemName As String
    Private FindValue As String
    Private FindValue1 As String
    Private ReplaceValue As String
    Private TypeEditControl As String 'PROVIDES BASIS OF CURRENT ACTION (EDIT SYSTEM, DEPARTMENT, ETC)
    Private ComboHandling As String
    Private TextHandling As String
    Private CheckBoxHandling As String
    ''' <summary>
    ''' An Integer field starts at zero until assigned.
    ''' </summary>
    Private Position As Integer
    Private Parameter As String
    Private CancelFlag As Boolean
    Private CheckedFlag As Boolean
    Private NodeCount As Integer
    ''' <summary>
    ''' Like the other lists, this is Nothing until a new list is assigned.
    ''' </summary>
    Private SameStateStateID_0 As List(Of String)

End Class
