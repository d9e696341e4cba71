''' <summary>
''' The empty records of the class-2 (DMA) scanners, comma-separated as the database tree keeps
''' them: field 0 the record name, field 1 the index (empty until the scanner gives one), then
''' the settings with the values a new record has. The number of fields follows the scanner
''' family in Main._RadioType: the XT family, the BCT15/BCD996T, and the BR330T/BCD396T.
''' </summary>
Public NotInheritable Class DMADefaults

    Private Sub New()
    End Sub

    Private Enum Family
        XT
        T15
        T396
    End Enum

    Private Shared Function CurrentFamily() As Family
        Select Case Main._RadioType
            Case Main.RadioType.BR330T, Main.RadioType.BCD396T
                Return Family.T396
            Case Main.RadioType.BCT15, Main.RadioType.BCD996T
                Return Family.T15
        End Select
        Return Family.XT
    End Function

    ''' <summary>A record of Count fields: Name, an empty index, "0" in the others, then the given fields set.</summary>
    Private Shared Function Build(Name As String, Count As Integer, ParamArray Fields() As Object) As String
        Dim Values(Count - 1) As String
        For i As Integer = 0 To Count - 1
            Values(i) = "0"
        Next
        Values(0) = Name
        Values(1) = String.Empty
        For i As Integer = 0 To Fields.Length - 2 Step 2
            Dim Index As Integer = CInt(Fields(i))
            If Index < Count Then Values(Index) = CStr(Fields(i + 1))
        Next
        Return String.Join(",", Values)
    End Function

    ''' <summary>A system: type, name, quick key, hold, lockout, delay, P25 mode and level, startup key, record, number tag.</summary>
    Public Shared Function GetSINDefaults() As String
        Dim Count As Integer = If(CurrentFamily() = Family.T396, 24, If(CurrentFamily() = Family.T15, 28, 34))
        Return Build("SIN", Count, 2, "CNV", 3, String.Empty, 4, ".", 5, "0", 6, "0", 7, "2", 11, "AUTO", 12, "0", 18, ".", 24, "NONE")
    End Function

    ''' <summary>The trunking part of a system that follows its SIN line: ID search, status bit, end code, AFS, I-call.</summary>
    Public Shared Function GetTRNDefaults() As String
        Return Build("TRN", 24, 2, "0", 3, "0", 4, "0", 5, "0")
    End Function

    ''' <summary>A group: type (C conventional, T trunked), name, quick key, lockout.</summary>
    Public Shared Function GetGINDefaults() As String
        Return Build("GIN", 27, 2, "C", 3, String.Empty, 4, ".", 5, "0")
    End Function

    ''' <summary>A site: type, name, quick key, hold, lockout, modulation, attenuation, P25 mode and level, startup key, location, state, fleet map.</summary>
    Public Shared Function GetSIFDefaults() As String
        Dim Count As Integer = If(CurrentFamily() = Family.T396, 29, If(CurrentFamily() = Family.T15, 36, 41))
        Dim FleetMapIndex As Integer = Count - 1
        Return Build("SIF", Count, 2, String.Empty, 3, String.Empty, 4, ".", 5, "0", 6, "0", 7, "AUTO", 8, "0", 10, "AUTO", 11, "0", 18, ".", 19, "00000000N", 20, "000000000E", 21, "1", FleetMapIndex, "00000000")
    End Function

    ''' <summary>A conventional channel: name, frequency, modulation, tone, tone lockout, lockout, priority, attenuation, alert tone and level, record, audio type.</summary>
    Public Shared Function GetCINDefaults() As String
        Return Build("CIN", 23, 2, String.Empty, 3, "00000000", 4, "AUTO", 5, "0", 6, "0", 7, "0", 8, "0", 9, "0", 10, "0", 11, "0", 16, "0", 17, "0", 18, "ANY")
    End Function

    ''' <summary>A trunked site frequency: frequency, LCN, lockout.</summary>
    Public Shared Function GetTFQDefaults() As String
        Return Build("TFQ", 8, 2, "00000000", 3, "0", 4, "0")
    End Function

    ''' <summary>A talk group: name, ID, lockout, priority, alert tone and level, record, audio type.</summary>
    Public Shared Function GetTINDefaults() As String
        Return Build("TIN", 14, 2, String.Empty, 3, String.Empty, 4, "0", 5, "0", 6, "0", 7, "0", 11, "0", 13, "0")
    End Function

    ''' <summary>A Motorola band plan: six sets of base, upper frequency, step (in 10 Hz, 2500 is 25 kHz) and offset.</summary>
    Public Shared Function GetMCPDefaults2() As String
        Dim Fields As New List(Of Object)
        For Set1 As Integer = 0 To 5
            Fields.AddRange({2 + Set1 * 4, "00000000", 3 + Set1 * 4, "00000000", 4 + Set1 * 4, "2500", 5 + Set1 * 4, "0"})
        Next
        Return Build("MCP", 26, Fields.ToArray)
    End Function

    ''' <summary>A P25 band plan: sixteen pairs of base frequency (hex, 5 Hz units) and spacing (hex, 125 Hz units).</summary>
    Public Shared Function GetABPDefaults() As String
        Return Build("ABP", 34)
    End Function

    ''' <summary>The eight block sizes of a Motorola type I fleet map, one field each.</summary>
    Public Shared Function GetFleetMapDefaults() As String
        Return String.Join(",", Enumerable.Repeat("0", 8))
    End Function

End Class
