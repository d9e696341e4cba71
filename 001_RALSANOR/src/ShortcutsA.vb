''' <summary>
''' Holds the four values that describe one shortcut: a label, hotkey text, whether the hotkey is
''' global, and an action string. The parameterless constructor leaves both strings empty and the
''' flag False. The four-argument constructor sets all four at once. Each property reads or writes
''' its backing field directly with no checks, so a Nothing passed in is stored as given.
''' </summary>
Public Class ShortcutsA

    Sub New()

    End Sub

    Sub New(Label As String, Hotkey As String, GlobalHotkey As Boolean, Action As String)
        _Label = Label
        _Hotkey = Hotkey
        _GlobalHotkey = GlobalHotkey
        _Action = Action
    End Sub

    Private _Label As String = String.Empty
    Public Property Label() As String
        Get
            Return _Label
        End Get
        Set(ByVal value As String)
            _Label = value
        End Set
    End Property
    Private _Hotkey As String = String.Empty
    Public Property Hotkey() As String
        Get
            Return _Hotkey
        End Get
        Set(ByVal value As String)
            _Hotkey = value
        End Set
    End Property
    Private _GlobalHotkey As Boolean = False
    Public Property GlobalHotkey() As Boolean
        Get
            Return _GlobalHotkey
        End Get
        Set(ByVal value As Boolean)
            _GlobalHotkey = value
        End Set
    End Property
    Private _Action As String = String.Empty
    Public Property Action() As String
        Get
            Return _Action
        End Get
        Set(ByVal value As String)
            _Action = value
        End Set
    End Property
End Class
