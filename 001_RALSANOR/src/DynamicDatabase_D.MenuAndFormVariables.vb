' Declares the fields of a partial form class that inherits BaseForm: the main menu strip with its
' menu items, separators and a combo box, plus state and code lists. The controls are declared
' WithEvents, so event handlers elsewhere in the class that use Handles clauses on them are
' attached whenever the field is assigned. Nothing here creates any object, so every reference
' field stays Nothing and every Boolean stays False until other code sets it.
Imports System.Security.Policy
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DynamicDatabase_D
	Inherits BaseForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' When one of these WithEvents fields is reassigned or set to Nothing, handlers bound through
    ''' Handles move from the old object to the new one.
    ''' </summary>
    Friend WithEvents MenuStrip1 As DMMenuStrip
    Friend WithEvents FileMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UtilitiesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Test1MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Test2MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As DMToolStripSeparator
    Friend WithEvents ExitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportRRMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindReplaceMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateTextTagsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As DMToolStripSeparator
    Friend WithEvents DownloadMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UploadMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As DMToolStripSeparator
    Friend WithEvents FindDuplicatesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As DMToolStripSeparator
    Friend WithEvents FillDownToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As DMToolStripSeparator
    ''' <summary>
    ''' Visual Basic names are not case-sensitive, so these three fields are told apart only by
    ''' their trailing digits, not by their differing case.
    ''' </summary>
    Friend WithEvents AbcDefToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ABCDEFToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents abcdefToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FillSeriesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SystemMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As DMToolStripSeparator
    ''' <summary>
    ''' A combo box hosted inside the menu rather than a menu item, so its selection and text
    ''' events, not Click, are the usual ones to handle.
    ''' </summary>
    Friend WithEvents TestToolStripComboBox1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator15 As DMToolStripSeparator
    Friend WithEvents SortAscendingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SortDescendingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#Region "Form Variables"

    ''' <summary>
    ''' Public, so code outside this form can read or set it.
    ''' </summary>
    Public MeClosing As Boolean
    ''' <summary>
    ''' Each entry is a whole string array, not one string, so items are added as arrays; the list
    ''' must be created before the first Add.
    ''' </summary>
    Public AnalogCodes As List(Of String())
    Public DigitalCodes As List(Of String())
    ''' <summary>
    ''' Builders for accumulating text, separate from the lists above; each is Nothing until it is
    ''' constructed.
    ''' </summary>
    Public sbAnalogCodes As Text.StringBuilder
    Public sbDigitalCodes As Text.StringBuilder
    ''' <summary>
    ''' Private, unlike MeClosing, so only this class can change it.
    ''' </summary>
    Private MeFinishedLoading As Boolean

    ''' <summary>
    ''' Not declared WithEvents, so no Handles clause can bind to this form's events; it is Nothing
    ''' until a form instance is assigned.
    ''' </summary>
    Private FrmImportClipboard1 As FrmImportClipboard_A_B_C_D

#End Region

End Class
