Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the editor on a profile folder of its own and answers its dialogs.
''' </summary>
Public Class Editor
    Implements IDisposable

    Public ReadOnly Form As FrmProfileEditor
    Public ReadOnly Folder As String

    ''' <summary>
    ''' The test host's command line is no editor's (its arguments would read as a host window,
    ''' scanner type and dark mode), so after the window opens the test runs stand-alone in light
    ''' mode and picks the scanner type through the Scanner Type combo, as a user does.
    ''' </summary>
    Public Sub New(Optional Model As String = "BCD536HP")
        Folder = Path.Combine(Path.GetTempPath(), "pe_" & Guid.NewGuid.ToString("N")) & "\"
        Directory.CreateDirectory(Folder)
        Main.StandAlone = True
        Main.ProScanHandle = Nothing
        Main.ProfileModified = False
        Main.MRUList.Clear()
        Form = New FrmProfileEditor
        Form.Show()
        Application.DoEvents()
        Form.DarkModeToolStripMenuItem.Checked = False
        Main.ProgramDataFilesPath = Folder
        Main.DBFile_C = Folder & "f_list.cfg"
        Main.ProfileFolder = Folder
        Main.ProfileName = "Start"
        Main.PfList.Clear()
        Main.DisList.Clear()
        ChooseModel(Model)
    End Sub

    Public Sub ChooseModel(Model As String)
        Form.ScannerTypeToolStripMenuItem.SelectedItem = Model
        Run("ScannerTypeToolStripMenuItem_DropDownClosed", Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>Calls one of the window's own handlers or methods.</summary>
    Public Function Run(Name As String, ParamArray Args As Object()) As Object
        Return GetType(FrmProfileEditor).GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(Form, Args)
    End Function

    ''' <summary>
    ''' Answers the next modal window of type T while the code under test waits on it.
    ''' </summary>
    Public Shared Sub Answer(Of T As Form)(Reply As Action(Of T))
        Dim Timer As New Timer With {.Interval = 50}
        Pending.Add(Timer)
        AddHandler Timer.Tick,
            Sub()
                Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                If f Is Nothing Then Return
                Timer.Stop()
                Pending.Remove(Timer)
                Reply(f)
            End Sub
        Timer.Start()
    End Sub

    '''<summary>A control of a dialog, by its name.</summary>
    Public Shared Function Find(Of T As Control)(Parent As Control, Name As String) As T
        Return CType(Parent.Controls.Find(Name, True)(0), T)
    End Function

    '''<summary>Opens the tab that holds the button, then clicks it.</summary>
    Public Shared Sub Press(Button As Button)
        Dim c As Control = Button
        While c IsNot Nothing
            Dim Page = TryCast(c, TabPage)
            If Page IsNot Nothing AndAlso Page.Parent IsNot Nothing Then CType(Page.Parent, TabControl).SelectedTab = Page
            c = c.Parent
        End While
        Application.DoEvents()
        Button.PerformClick()
    End Sub

    Public Function Line(Tag As String) As String
        Return Main.PfList.First(Function(l) l.StartsWith(Tag & vbTab))
    End Function

    Private Shared ReadOnly Pending As New List(Of Timer)

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each t In Pending
            t.Stop()
        Next
        Pending.Clear()
        Main.ProfileModified = False
        Form.Close()
        Form.Dispose()
        Try
            Directory.Delete(Folder, True)
        Catch ex As IOException
        End Try
    End Sub

End Class
