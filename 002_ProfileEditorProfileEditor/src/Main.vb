Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' The profile editor's program-wide state: the open profile's lists and paths, the scanner
''' model, dark mode and the values handed over on the command line.
''' </summary>
Public Module Main

    Public Enum RadioType
        None
        BCDx36HP
        BCD436HP
        BCD536HP
        SDS100
        SDS100E
        SDS150
        SDS185
        SDS200
        SDS200E
        UBCD3600XLT
        UBCD436PT
        UBCD536PT
        USDS100
    End Enum

    Public dmMain As FrmProfileEditor
    Public fMain As FrmProfileEditor

    Public IsDarkMode As Boolean
    ''' <summary>0 light, 1 dark, 2 follow the system setting.</summary>
    Public DarkModeMode As Integer
    Public DMOriginalColors As New List(Of DMForms)
    Public ColorLightHighlight As Color = Color.FromArgb(204, 232, 255)

    Public _RadioType As RadioType = RadioType.BCD536HP

    Public PfList As New List(Of String)
    Public FlList As New List(Of String)
    Public DisList As New List(Of String)
    Public DlList As New List(Of String)
    Public DefaultProfileList As New List(Of String)

    Public ProfileModified As Boolean
    Public ProfileFolder As String = String.Empty
    Public ProfileName As String = String.Empty
    Public DBFile_C As String = String.Empty
    Public MRUList As New List(Of String)

    Public ProgramPath As String = String.Empty
    Public ProgramDataFilesPath As String = String.Empty
    Public ProgramClosing As Boolean
    Public ProgramFinishedLoading As Boolean

    Public StandAlone As Boolean
    Public ProScanHandle As String
    Public SecondsMassStorageMode As Integer
    Public iconBase64String As String
    Public RadioResponding As Boolean
    Public RadioRespondingReceived As Boolean

    Public GoogleMaps1 As GoogleMaps

    ''' <summary>
    ''' Sets IsDarkMode from DarkModeMode and tells every subscribed form and control.
    ''' </summary>
    Public Sub SetDarkMode()
        DarkMode.SetDarkMode()
        If dmMain IsNot Nothing Then dmMain.RaiseEvent_DarkModeChangeEvent()
    End Sub

    Public Sub d(ByVal Text As String)
        Debug.WriteLine(Text)
    End Sub

    ''' <summary>
    ''' The last Count characters of Text, led by "..." when it was cut.
    ''' </summary>
    Public Function GetLastXCharcters(ByVal Text As String, ByVal Count As Integer) As String
        If Text Is Nothing OrElse Text.Length <= Count Then Return Text
        Return "..." & Text.Substring(Text.Length - Count)
    End Function

    ''' <summary>
    ''' True when a line of List has Value in its tab-separated field Index.
    ''' </summary>
    Public Function SearchList(ByVal Value As String, ByVal Index As Integer, ByVal List As List(Of String)) As Boolean
        For Each Line As String In List
            Dim Fields As String() = Line.SplitTab
            If Fields.Length > Index AndAlso Fields(Index) = Value Then Return True
        Next
        Return False
    End Function

    Public Function CombineBytes(ByVal First As Byte(), ByVal Second As Byte()) As Byte()
        Dim Result(First.Length + Second.Length - 1) As Byte
        First.CopyTo(Result, 0)
        Second.CopyTo(Result, First.Length)
        Return Result
    End Function

    Public Function BinarySerialize(ByVal Value As Object) As Byte()
        Using ms As New MemoryStream
            Dim bf As New BinaryFormatter
            bf.Serialize(ms, Value)
            Return ms.ToArray
        End Using
    End Function

    Public Function BinaryDeserialize(ByVal Data As Byte()) As Object
        Using ms As New MemoryStream(Data)
            Dim bf As New BinaryFormatter
            Return bf.Deserialize(ms)
        End Using
    End Function

End Module
