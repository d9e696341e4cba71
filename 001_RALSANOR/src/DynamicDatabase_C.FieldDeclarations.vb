' Declares the controls and form-scope state of a designer-attributed partial form class that
' derives from BaseForm. The controls are a menu, a split container, tab pages with grids, combo
' boxes, labels and a group of check boxes. The other fields are flags, string builders, tree-node
' lists and saved colours, and their meaning comes from the code that sets and reads them. The
' System.Text import is needed for the three StringBuilder fields.
Imports System.Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class DynamicDatabase_C
    Inherits BaseForm

    'Required by the Windows Form Designer

    Friend WithEvents MenuStrip1 As DMMenuStrip
    ''' <summary>
    ''' Each control field is declared WithEvents, so handlers elsewhere in the class can bind to it
    ''' with Handles clauses. Assigning a new instance to one of these fields moves those handlers
    ''' from the old object to the new one.
    ''' </summary>
    Friend WithEvents FileMenuItem1 As ToolStripMenuItem
    Friend WithEvents OpenMenuItem As ToolStripMenuItem
    Friend WithEvents SaveMenuItem As ToolStripMenuItem
    Friend WithEvents SaveAsMenuItem As ToolStripMenuItem
    Friend WithEvents ImportFromHpeFileMenuItem As ToolStripMenuItem
    Friend WithEvents ExportMenuItem As ToolStripMenuItem
    Friend WithEvents UtilitiesMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As ToolStripMenuItem
    Friend WithEvents CopyMenuItem As ToolStripMenuItem
    Friend WithEvents PasteMenuItem As ToolStripMenuItem
    Friend WithEvents ExpandTreeMenuItem As ToolStripMenuItem
    Friend WithEvents CollapseTreeMenuItem As ToolStripMenuItem
    Friend WithEvents GetClipboardMenuItem As ToolStripMenuItem
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents Label1 As DMLabel
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents MyDataGridView_C_TP1_1 As MyDataGridView_C
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents TabPage11 As TabPage
    Friend WithEvents MyDataGridView_C_TP4_1 As MyDataGridView_C
    Friend WithEvents MyDataGridView_C_TP5_1 As MyDataGridView_C
    Friend WithEvents MyDataGridView_C_TP6_1 As MyDataGridView_C
    Friend WithEvents ComboBox_TP1_2 As DMComboBox
    Friend WithEvents Label_TP1_4 As DMLabel
    Friend WithEvents ComboBox_TP1_1 As DMComboBox
    Friend WithEvents Label_TP1_3 As DMLabel
    Friend WithEvents Label_TP1_2 As DMLabel
    Friend WithEvents GroupBox_TP3_1 As DMGroupBox
    ''' <summary>
    ''' Two sets of three check boxes share the GroupBox_TP3_1 naming prefix: one numbered 00 to 02
    ''' and one numbered 97 to 99.
    ''' </summary>
    Friend WithEvents CheckBox_TP3_00 As CheckBox
    Friend WithEvents CheckBox_TP3_99 As CheckBox
    Friend WithEvents CheckBox_TP3_01 As CheckBox
    Friend WithEvents CheckBox_TP3_98 As CheckBox
    Friend WithEvents CheckBox_TP3_02 As CheckBox
    Friend WithEvents CheckBox_TP3_97 As CheckBox

#Region "Variable Declarations"

    Private MethodCompare As CompareType

#End Region

#Region "Reader and Class Object Declarations"

#End Region

#Region "Form-Scope Class Object Declarations"

#End Region

#Region "Form-Scope Variable Declarations"

    ''' <summary>
    ''' These builders are public and stay Nothing until code creates them, so any reader outside
    ''' this class must not use them before that happens.
    ''' </summary>
    Public sbServiceCodes As StringBuilder
    Public sbCTCSSCodes As StringBuilder
    Public sbNACCodes As StringBuilder

    ''' <summary>
    ''' As a Boolean field this starts False for every new instance of the form.
    ''' </summary>
    Public MeClosing As Boolean

#End Region

#Region "Form-Scope Data Object Declarations"

#End Region

#Region "Form-Scope Thread Object Declarations"

#End Region

#Region "Stack Object Declarations"

#End Region

#Region "Dictionary Object Declarations"

#End Region

#Region "System.ComponentModel.BackgroundWorker Object Declarations"

#End Region

#Region "EventArgs Variable Declarations"

#End Region

#Region "EventArgs Object Declarations"

#End Region

#Region "ContextMenuStrip Object Declarations"

#End Region

#Region "System.Windows.Forms.Control Object Declarations"

#End Region

#Region "CheckBox Variable Declarations"

#End Region

#Region "RadioButton Variable Declarations"

#End Region

#Region "ColorDialog Object Declarations"

#End Region

#Region "FontDialog Object Declarations"

#End Region

#Region "System.Windows.Forms Object Declarations"

#End Region

#Region "ImageList Object Declarations"

#End Region

#Region "Timer Object Declarations"

#End Region

#Region "Misc Object Declarations"

#End Region

#Region "Form Variable Declarations"

    ''' <summary>
    ''' The array is Nothing until it is assigned, so code that indexes it must run after that
    ''' assignment.
    ''' </summary>
    Private FileHeader() As String
    Private DisableSaveControlData As Boolean
    Private ChannelNavigateFlag As Boolean

#End Region

#Region "Form Object Declarations"

#End Region

#Region " Form variable Declarations "
    Private StrNodeChanged As String
    ''' <summary>
    ''' All three node lists start as Nothing. Each must be created with New before Add or a For
    ''' Each over it, or a NullReferenceException follows.
    ''' </summary>
    Private DragNodeList As List(Of TreeNode)
    Private CopyNodeList As List(Of TreeNode)
    Private DeleteAfterAddTable As List(Of TreeNode)
    ''' <summary>
    ''' Point is a value type, so this field holds (0, 0) until it is first set.
    ''' </summary>
    Private DragStartPoint As Point
    Private TempHashCode1 As Integer
    Private FromScannerTypeOtherInstance As String
    Private MouseDownFlag As Boolean
    Private MeFinishedLoading As Boolean
    ''' <summary>
    ''' Unlike the private flags around it, this flag is public, so code outside the class can read
    ''' or change it.
    ''' </summary>
    Public LocationRecursion As Boolean
    Private sdRoot As String
    Private RRImportAid_Sid As String
#End Region
#Region " Form Datatable Object Declarations "
#End Region
#Region " Form BindingSource Object Declarations "
#End Region
#Region "For splitcontainer"
    ''' <summary>
    ''' The six colour fields are Color structures and default to Color.Empty. Code that restores
    ''' colours from them should only do so after they have been filled in.
    ''' </summary>
    Private _FlagSplitContainer As Boolean
    Private _OriginalBackColorSplitContainer As Color
    Private _OriginalForeColorSplitContainer As Color
    Private _OriginalPanel1BackColorSplitContainer As Color
    Private _OriginalPanel1ForeColorSplitContainer As Color
    Private _OriginalPanel2BackColorSplitContainer As Color
    Private _OriginalPanel2ForeColorSplitContainer As Color

#End Region
End Class
