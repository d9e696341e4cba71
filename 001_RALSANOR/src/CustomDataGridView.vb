' Defines four row classes whose values are all plain strings, each raising PropertyChanged when a
' setter really changes a value, so a subscriber such as a data-bound grid can refresh just that
' column. Every class follows the same pattern: the constructor copies its arguments straight into
' the backing fields, and each property compares the incoming value with its field before storing
' it and announcing the property's own name. Option Compare Text governs those comparisons, so
' they ignore letter case, and under VB string rules Nothing counts as equal to an empty string.
' Each instance keeps its own fields and shares no state with other rows.
Option Compare Text

Imports System.ComponentModel

''' <summary>
''' Holds thirteen text fields for one channel row; nothing is parsed or validated, so a Frequency
''' of "abc" is kept just as readily as a numeric string.
''' </summary>
Public Class ChannelRowData
    Implements System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' The (obj, e) signature matches PropertyChangedEventHandler, which the Implements clause
    ''' needs; listeners receive the row itself as obj.
    ''' </summary>
    Public Event PropertyChanged(ByVal obj As Object, ByVal e As PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Shared raise point for every setter in this class. The info string must equal the property
    ''' name exactly, because a listener that matches by name would miss a change announced under a
    ''' misspelled or outdated name. Renaming a property therefore means updating its literal too.
    ''' </summary>
    Private Sub NotifyPropertyChanged(ByVal info As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
    End Sub

    ''' <summary>
    ''' Writes the backing fields directly rather than through the properties, so no PropertyChanged
    ''' fires while the row is built, and every argument is stored as given, Nothing included.
    ''' </summary>
    Public Sub New(ByVal Channel As String, ByVal Frequency As String, ByVal Tone As String, ByVal TextTag As String, ByVal Att As String, ByVal LO As String, ByVal Beep As String, ByVal Record As String, ByVal Trunk As String, ByVal Pri As String, ByVal Delay As String, ByVal Mode As String, ByVal Steps As String)
        Me._Channel = Channel
        Me._Frequency = Frequency
        Me._Tone = Tone
        Me._TextTag = TextTag
        Me._Att = Att
        Me._LO = LO
        Me._Beep = Beep
        Me._Record = Record
        Me._Trunk = Trunk
        Me._Pri = Pri
        Me._Delay = Delay
        Me._Mode = Mode
        Me._Steps = Steps
    End Sub

    Private _Channel As String
    Public Property Channel() As String
        Get
            Return _Channel
        End Get
        Set(ByVal value As String)
            ' This test is case-insensitive because of Option Compare Text: changing Channel from
            ' "a1" to "A1" compares equal, so the field keeps "a1" and no event is raised.
            If value <> _Channel Then
                _Channel = value
                NotifyPropertyChanged("Channel")
            End If
        End Set
    End Property


    Private _Frequency As String
    Public Property Frequency() As String
        Get
            Return _Frequency
        End Get
        Set(ByVal value As String)
            ' Nothing and "" compare equal in VB, so if the constructor stored Nothing, assigning
            ' "" is skipped and the getter still returns Nothing.
            If value <> _Frequency Then
                _Frequency = value
                ' The field is updated before the event is raised, so a handler that reads
                ' Frequency back sees the new value.
                NotifyPropertyChanged("Frequency")
            End If
        End Set
    End Property

    Private _Tone As String
    Public Property Tone() As String
        Get
            Return _Tone
        End Get
        Set(ByVal value As String)
            If value <> _Tone Then
                _Tone = value
                NotifyPropertyChanged("Tone")
            End If
        End Set
    End Property

    Private _TextTag As String
    Public Property TextTag() As String
        Get
            Return _TextTag
        End Get
        Set(ByVal value As String)
            If value <> _TextTag Then
                _TextTag = value
                NotifyPropertyChanged("TextTag")
            End If
        End Set
    End Property


    Private _Att As String
    Public Property Att() As String
        Get
            Return _Att
        End Get
        Set(ByVal value As String)
            If value <> _Att Then
                _Att = value
                NotifyPropertyChanged("Att")
            End If
        End Set
    End Property

    Private _LO As String
    Public Property LO() As String
        Get
            Return _LO
        End Get
        Set(ByVal value As String)
            If value <> _LO Then
                _LO = value
                NotifyPropertyChanged("LO")
            End If
        End Set
    End Property


    Private _Beep As String
    Public Property Beep() As String
        Get
            Return _Beep
        End Get
        Set(ByVal value As String)
            If value <> _Beep Then
                _Beep = value
                NotifyPropertyChanged("Beep")
            End If
        End Set
    End Property

    Private _Record As String
    Public Property Record() As String
        Get
            Return _Record
        End Get
        Set(ByVal value As String)
            If value <> _Record Then
                _Record = value
                NotifyPropertyChanged("Record")
            End If
        End Set
    End Property

    Private _Trunk As String
    Public Property Trunk() As String
        Get
            Return _Trunk
        End Get
        Set(ByVal value As String)
            If value <> _Trunk Then
                _Trunk = value
                NotifyPropertyChanged("Trunk")
            End If
        End Set
    End Property

    Private _Pri As String
    Public Property Pri() As String
        Get
            Return _Pri
        End Get
        Set(ByVal value As String)
            If value <> _Pri Then
                _Pri = value
                NotifyPropertyChanged("Pri")
            End If
        End Set
    End Property

    Private _Delay As String
    Public Property Delay() As String
        Get
            Return _Delay
        End Get
        Set(ByVal value As String)
            If value <> _Delay Then
                _Delay = value
                NotifyPropertyChanged("Delay")
            End If
        End Set
    End Property


    Private _Mode As String
    Public Property Mode() As String
        Get
            Return _Mode
        End Get
        Set(ByVal value As String)
            ' A value that differs from the stored Mode only in case counts as unchanged, so the
            ' stored casing is the one that stays visible.
            If value <> _Mode Then
                _Mode = value
                NotifyPropertyChanged("Mode")
            End If
        End Set
    End Property

    Private _Steps As String
    Public Property Steps() As String
        Get
            Return _Steps
        End Get
        Set(ByVal value As String)
            ' Steps follows the same rule as every other property here: the comparison gates both
            ' the store and the notification, so a repeated value leaves both untouched.
            If value <> _Steps Then
                _Steps = value
                NotifyPropertyChanged("Steps")
            End If
        End Set
    End Property


End Class

''' <summary>
''' Two-field row of a bank and its text tag, built on the same notify-on-change pattern as
''' ChannelRowData but with its own event and helper.
''' </summary>
Public Class ScanRowData
    Implements System.ComponentModel.INotifyPropertyChanged

    Public Event PropertyChanged(ByVal obj As Object, ByVal e As PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged

    Private Sub NotifyPropertyChanged(ByVal info As String)
        ' Raises on this ScanRowData instance only; subscribers to a ChannelRowData are not
        ' affected.
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
    End Sub

    ''' <summary>
    ''' Both fields are assigned without notification, so a listener attached after construction
    ''' sees no initial events.
    ''' </summary>
    Public Sub New(ByVal Bank As String, ByVal TextTag As String)
        Me._Bank = Bank
        Me._TextTag = TextTag
    End Sub

    Private _Bank As String
    Public Property Bank() As String
        Get
            Return _Bank
        End Get
        Set(ByVal value As String)
            ' With text comparison, "B" replacing "b" is not treated as a change, so the bank text
            ' keeps its original casing.
            If value <> _Bank Then
                _Bank = value
                NotifyPropertyChanged("Bank")
            End If
        End Set
    End Property

    Private _TextTag As String
    Public Property TextTag() As String
        Get
            Return _TextTag
        End Get
        Set(ByVal value As String)
            If value <> _TextTag Then
                _TextTag = value
                NotifyPropertyChanged("TextTag")
            End If
        End Set
    End Property

End Class

''' <summary>
''' Holds one search range row: a bank, two frequency limits, a tag, a mode and a step, all kept as
''' text.
''' </summary>
Public Class SearchRowData
    Implements System.ComponentModel.INotifyPropertyChanged

    Public Event PropertyChanged(ByVal obj As Object, ByVal e As PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged

    Private Sub NotifyPropertyChanged(ByVal info As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
    End Sub

    ''' <summary>
    ''' Stores the six arguments in order without events or checks; nothing here requires
    ''' LowerLimitFreq to be below UpperLimitFreq.
    ''' </summary>
    Public Sub New(ByVal Bank As String, ByVal LowerLimitFreq As String, ByVal UpperLimitFreq As String, ByVal TextTag As String, ByVal Mode As String, ByVal Steps As String)
        Me._Bank = Bank
        Me._LowerLimitFreq = LowerLimitFreq
        Me._UpperLimitFreq = UpperLimitFreq
        Me._TextTag = TextTag
        Me._Mode = Mode
        Me._Steps = Steps
    End Sub

    Private _Bank As String
    Public Property Bank() As String
        Get
            Return _Bank
        End Get
        Set(ByVal value As String)
            If value <> _Bank Then
                _Bank = value
                NotifyPropertyChanged("Bank")
            End If
        End Set
    End Property

    Private _LowerLimitFreq As String
    Public Property LowerLimitFreq() As String
        Get
            Return _LowerLimitFreq
        End Get
        Set(ByVal value As String)
            ' Each limit is compared and notified on its own, so changing both limits raises two
            ' separate events, first for whichever property is assigned first.
            If value <> _LowerLimitFreq Then
                _LowerLimitFreq = value
                NotifyPropertyChanged("LowerLimitFreq")
            End If
        End Set
    End Property

    Private _UpperLimitFreq As String
    Public Property UpperLimitFreq() As String
        Get
            Return _UpperLimitFreq
        End Get
        Set(ByVal value As String)
            If value <> _UpperLimitFreq Then
                _UpperLimitFreq = value
                NotifyPropertyChanged("UpperLimitFreq")
            End If
        End Set
    End Property

    Private _TextTag As String
    Public Property TextTag() As String
        Get
            Return _TextTag
        End Get
        Set(ByVal Value As String)
            ' Same case-insensitive test as the other setters; the parameter's capital letter has
            ' no effect in VB.
            If Value <> _TextTag Then
                _TextTag = Value
                NotifyPropertyChanged("TextTag")
            End If
        End Set
    End Property

    Private _Mode As String
    Public Property Mode() As String
        Get
            Return _Mode
        End Get
        Set(ByVal Value As String)
            If Value <> _Mode Then
                _Mode = Value
                NotifyPropertyChanged("Mode")
            End If
        End Set
    End Property

    Private _Steps As String
    Public Property Steps() As String
        Get
            Return _Steps
        End Get
        Set(ByVal value As String)
            If value <> _Steps Then
                _Steps = value
                NotifyPropertyChanged("Steps")
            End If
        End Set
    End Property

End Class

''' <summary>
''' Holds one trunk list row, pairing a list item and talk group ID with their tags and the Beep and
''' Record flags, all as strings.
''' </summary>
Public Class TrunkRowData
    Implements System.ComponentModel.INotifyPropertyChanged

    Public Event PropertyChanged(ByVal obj As Object, ByVal e As PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged

    Private Sub NotifyPropertyChanged(ByVal info As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
    End Sub

    ''' <summary>
    ''' Fields are set directly in the order given, so callers must pass ListTextTag last and
    ''' TextTag third; swapping the two string arguments compiles without complaint.
    ''' </summary>
    Public Sub New(ByVal ListItem As String, ByVal TalkGroupID As String, ByVal TextTag As String, ByVal Beep As String, ByVal Record As String, ByVal ListTextTag As String)
        Me._ListItem = ListItem
        Me._TalkGroupID = TalkGroupID
        Me._TextTag = TextTag
        Me._Beep = Beep
        Me._Record = Record
        Me._ListTextTag = ListTextTag
    End Sub

    Private _ListItem As String
    Public Property ListItem() As String
        Get
            Return _ListItem
        End Get
        Set(ByVal value As String)
            ' When a new ListItem differs only in case or replaces Nothing with "", the assignment
            ' is ignored entirely.
            If value <> _ListItem Then
                _ListItem = value
                NotifyPropertyChanged("ListItem")
            End If
        End Set
    End Property

    Private _TalkGroupID As String
    Public Property TalkGroupID() As String
        Get
            Return _TalkGroupID
        End Get
        Set(ByVal value As String)
            If value <> _TalkGroupID Then
                _TalkGroupID = value
                NotifyPropertyChanged("TalkGroupID")
            End If
        End Set
    End Property

    Private _TextTag As String
    Public Property TextTag() As String
        Get
            Return _TextTag
        End Get
        Set(ByVal value As String)
            If value <> _TextTag Then
                _TextTag = value
                NotifyPropertyChanged("TextTag")
            End If
        End Set
    End Property

    Private _Beep As String
    Public Property Beep() As String
        Get
            Return _Beep
        End Get
        Set(ByVal value As String)
            If value <> _Beep Then
                _Beep = value
                NotifyPropertyChanged("Beep")
            End If
        End Set
    End Property

    Private _Record As String
    Public Property Record() As String
        Get
            Return _Record
        End Get
        Set(ByVal value As String)
            If value <> _Record Then
                _Record = value
                NotifyPropertyChanged("Record")
            End If
        End Set
    End Property

    Private _ListTextTag As String
    Public Property ListTextTag() As String
        Get
            Return _ListTextTag
        End Get
        Set(ByVal value As String)
            ' Last notifying setter in this file; as in every class here, the announced name
            ' matches the property so a name-based listener can find the changed column.
            If value <> _ListTextTag Then
                _ListTextTag = value
                NotifyPropertyChanged("ListTextTag")
            End If
        End Set
    End Property

End Class
