''' <summary>
''' A tree node that holds a comparison state (Type), a chosen resolution (Action) and the pressed
''' state of a button drawn on it. Setting Type fills the node's own drop-down with the two choices
''' that fit that state and sets the default Action. SkipDefault must therefore be set before Type
''' for Skip to become the default. The owning tree view reads Action and ButtonState when painting
''' and writes them back from mouse and combo events.
''' </summary>
Public Class DropDownTreeNode
    Inherits TreeNode

    Public Enum NodeAction
        Add
        Delete
        Replace
        Skip
    End Enum

    Public Enum NodeType
        Regular
        MissingPS
        MissingRRDB
        Different
    End Enum

    Public Enum PushButtonState
        Normal
        Hot
        Pressed
    End Enum

    Private _Type As NodeType = NodeType.Regular
    Private _Action As NodeAction = NodeAction.Skip
    Private _SkipDefault As Boolean = False
    Private _ButtonState As PushButtonState = PushButtonState.Normal
    Private _ComboBox As DMComboBox = New DMComboBox()

    Public Property ComboBox As DMComboBox
        Get
            ' Forcing DropDownList on every read and write limits the text to the listed item
            ' names, which are also NodeAction names.
            _ComboBox.DropDownStyle = ComboBoxStyle.DropDownList

            Return _ComboBox
        End Get
        Set(value As DMComboBox)
            _ComboBox = value
            _ComboBox.DropDownStyle = ComboBoxStyle.DropDownList
        End Set
    End Property

    Public Property Type As NodeType
        Get
            Return _Type
        End Get
        Set(ByVal value As NodeType)
            _Type = value

            ' Items are added only while the list is empty, so the first non-Regular Type fixes
            ' the choices and later Type changes leave items and Action untouched. Regular adds
            ' nothing and keeps Action at Skip.
            If _ComboBox.Items.Count = 0 Then
                If _Type = NodeType.MissingPS Then
                    _ComboBox.Items.Add("Add")
                    _ComboBox.Items.Add("Skip")
                    Me.Action = If(_SkipDefault = True, NodeAction.Skip, NodeAction.Add)

                ElseIf _Type = NodeType.MissingRRDB Then
                    _ComboBox.Items.Add("Delete")
                    _ComboBox.Items.Add("Skip")
                    Me.Action = If(_SkipDefault = True, NodeAction.Skip, NodeAction.Delete)

                ElseIf _Type = NodeType.Different Then
                    _ComboBox.Items.Add("Replace")
                    _ComboBox.Items.Add("Skip")
                    Me.Action = If(_SkipDefault = True, NodeAction.Skip, NodeAction.Replace)
                End If
            End If
        End Set
    End Property

    Public Property Action As NodeAction
        Get
            Return _Action
        End Get
        Set(ByVal value As NodeAction)
            _Action = value
        End Set
    End Property

    Public Property SkipDefault As Boolean
        Get
            Return _SkipDefault
        End Get
        Set(value As Boolean)
            _SkipDefault = value
        End Set
    End Property

    Public Property ButtonState As PushButtonState
        Get
            Return _ButtonState
        End Get
        Set(value As PushButtonState)
            _ButtonState = value
        End Set
    End Property
End Class
