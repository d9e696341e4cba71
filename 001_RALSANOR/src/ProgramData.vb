' Holds the icon, process name, window title, file name and handle text that describe one program
' window. Option Compare Text makes the setters' string comparisons case-insensitive, so assigning
' a value that differs only in case leaves the stored string unchanged.
Option Compare Text

Imports System.Drawing

Public Class ProgramData
    Private _Icon As Icon
    Private _ProcessName As String
    Private _WindowTitle As String
    Private _Filename As String
    Private _Handle As String

    Sub New(Icon As Icon, ProcessName As String, WindowTitle As String, Filename As String, Handle As String)
        _Icon = Icon
        _ProcessName = ProcessName
        _WindowTitle = WindowTitle
        _Filename = Filename
        _Handle = Handle
    End Sub

    Public Property Icon As Icon
        Set(value As Icon)
            If value IsNot _Icon Then
                _Icon = value
            End If
        End Set
        Get
            Return _Icon
        End Get
    End Property

    Public Property ProcessName As String
        Set(value As String)
            ' VB string equality treats Nothing and an empty string as equal, so assigning "" over
            ' Nothing keeps Nothing; changes of case alone are ignored as well.
            If Not value = _ProcessName Then
                _ProcessName = value
            End If
        End Set
        Get
            Return _ProcessName
        End Get
    End Property

    Public Property WindowTitle As String
        Set(value As String)
            If Not value = _WindowTitle Then
                _WindowTitle = value
            End If
        End Set
        Get
            Return _WindowTitle
        End Get
    End Property

    Public Property Filename As String
        Set(value As String)
            If Not value = _Filename Then
                _Filename = value
            End If
        End Set
        Get
            Return _Filename
        End Get
    End Property

    Public Property Handle As String
        Set(value As String)
            ' Like the other string setters, a change of case alone is not stored.
            If Not value = _Handle Then
                _Handle = value
            End If
        End Set
        Get
            Return _Handle
        End Get
    End Property
End Class
