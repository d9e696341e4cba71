''' <summary>
''' The five weather SAME lists of the WX tab. Each profile line "WxSameList, SameId=n, name,
''' eight location codes" fills TextBox_WxName(n-1) and TextBox_WxFips(n-1)_1 to _8.
''' </summary>
Public Class WxSameList

    Private Const Lists As Integer = 5
    Private Const Codes As Integer = 8

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Hands each text box its WxName*Items or WxFips*Items parameters.
    ''' </summary>
    Public Sub Init()
        For i = 0 To Lists - 1
            Box("TextBox_WxName" & i).Init(NewItems("WxName" & i & "Items"))
            For j = 1 To Codes
                Box("TextBox_WxFips" & i & "_" & j).Init(NewItems("WxFips" & i & "_" & j & "Items"))
            Next
        Next
    End Sub

    Public WriteOnly Property SetControl As String()
        Set(Data As String())
            If Data.Length < 3 Then Exit Property
            Dim SameId As String = Data(1).Replace("SameId=", String.Empty)
            If Not IsNumeric(SameId) Then Exit Property
            Dim i As Integer = CInt(SameId) - 1
            If i < 0 OrElse i >= Lists Then Exit Property
            Dim NameBox = Box("TextBox_WxName" & i)
            NameBox.SetControl = Data(NameBox.Params.HpdbIndex)
            For j = 1 To Codes
                Dim FipsBox = Box("TextBox_WxFips" & i & "_" & j)
                If Data.Length > FipsBox.Params.HpdbIndex Then FipsBox.SetControl = Data(FipsBox.Params.HpdbIndex)
            Next
        End Set
    End Property

    Private Shared Function Box(Name As String) As TextBox_PF
        Return CType(fMain.tabPage_WX.Controls.Find(Name, True)(0), TextBox_PF)
    End Function

    Private Shared Function NewItems(Name As String) As Paramaters_TextBox
        Dim t As Type = GetType(WxSameList).Assembly.GetType(GetType(WxSameList).Namespace & "." & Name)
        Return CType(Activator.CreateInstance(t), Paramaters_TextBox)
    End Function

End Class
