Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Globalization

''' <summary>
''' Shared helpers: messages, key filters, drawing and the conversions between the scanner's
''' stored (HPDB) values and the values shown on screen.
''' </summary>
Partial Public Module General

    Public Sub Message(ByVal Owner As IWin32Window, ByVal Text As String)
        MyMessageBox.Show(Owner, Text, "Profile Editor", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' True while a form or control is hosted by the Windows Forms designer.
    ''' </summary>
    Public Function IsDesignMode() As Boolean
        Return LicenseManager.UsageMode = LicenseUsageMode.Designtime OrElse
            Process.GetCurrentProcess().ProcessName.Equals("devenv", StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Gives the form the main window's icon.
    ''' </summary>
    Public Sub SetFormIcon(ByVal Form As Form)
        If Application.OpenForms.Count > 0 AndAlso Application.OpenForms(0) IsNot Form Then Form.Icon = Application.OpenForms(0).Icon
    End Sub

    Public Function DrawRoundedRectangle(ByVal X As Integer, ByVal Y As Integer, ByVal Width As Integer, ByVal Height As Integer, ByVal Radius As Integer) As GraphicsPath
        Dim d As Integer = Radius * 2
        Dim gp As New GraphicsPath
        gp.AddArc(X, Y, d, d, 180, 90)
        gp.AddArc(X + Width - d, Y, d, d, 270, 90)
        gp.AddArc(X + Width - d, Y + Height - d, d, d, 0, 90)
        gp.AddArc(X, Y + Height - d, d, d, 90, 90)
        gp.CloseFigure()
        Return gp
    End Function

#Region "Key filters: True means the key is refused"

    Public Function TextBoxNumbersOnly(ByVal e As KeyPressEventArgs) As Boolean
        Return Not (Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar))
    End Function

    Public Function TextBoxNumbersAndPeriodOnly(ByVal e As KeyPressEventArgs) As Boolean
        Return Not (Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) OrElse e.KeyChar = "."c)
    End Function

    Public Function TextBoxNumbersAndDashOnly(ByVal e As KeyPressEventArgs) As Boolean
        Return Not (Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) OrElse e.KeyChar = "-"c)
    End Function

    Public Function TextBoxNumbersAndSpacesDashPeriodApostropheOnly(ByVal e As KeyPressEventArgs) As Boolean
        Return Not (Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) OrElse " -.'".Contains(e.KeyChar))
    End Function

    ''' <summary>
    ''' The scanner shows printable ASCII only.
    ''' </summary>
    Public Function ScannerLegalCharactersOnly_C(ByVal e As KeyPressEventArgs) As Boolean
        Return Not (Char.IsControl(e.KeyChar) OrElse (e.KeyChar >= " "c AndAlso e.KeyChar <= "~"c))
    End Function

#End Region

#Region "Frequencies: stored as whole hertz, shown as megahertz with six decimals"

    ''' <summary>
    ''' "154.25" gives "154.250000". Text that is no number is returned unchanged.
    ''' </summary>
    Public Function FormatFreq(ByVal Text As String) As String
        Dim MHz As Decimal
        If Not Decimal.TryParse(Text, NumberStyles.Number, CultureInfo.InvariantCulture, MHz) Then Return Text
        Return MHz.ToString("0.000000", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' "154250000" gives "154.250000"; an empty or non-numeric value gives "".
    ''' </summary>
    Public Function ConvertHpdbFreqToDisplayFreq(ByVal Hpdb As String) As String
        Dim Hz As Decimal
        If Hpdb Is Nothing OrElse Not Decimal.TryParse(Hpdb.Trim, NumberStyles.Number, CultureInfo.InvariantCulture, Hz) Then Return String.Empty
        Return (Hz / 1000000D).ToString("0.000000", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' "154.25" gives "154250000"; an empty or non-numeric value gives "0".
    ''' </summary>
    Public Function ConvertDisplayFreqToHpdbFreq(ByVal Display As String) As String
        Dim MHz As Decimal
        If Display Is Nothing OrElse Not Decimal.TryParse(Display.Trim, NumberStyles.Number, CultureInfo.InvariantCulture, MHz) Then Return "0"
        Return Decimal.Round(MHz * 1000000D).ToString("0", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' 25 to 1300 MHz; 0 MHz as well when Accept0Mhz is True.
    ''' </summary>
    Public Function IsInRange(ByVal Display As String, ByVal Accept0Mhz As Boolean) As Boolean
        Dim MHz As Decimal
        If Display Is Nothing OrElse Not Decimal.TryParse(Display.Trim, NumberStyles.Number, CultureInfo.InvariantCulture, MHz) Then Return False
        If MHz = 0D Then Return Accept0Mhz
        Return MHz >= 25D AndAlso MHz <= 1300D
    End Function

#End Region

#Region "Other stored values"

    ''' <summary>
    ''' A location code has six digits: "6037" gives "006037". Other text is returned unchanged.
    ''' </summary>
    Public Function FormatFIPS(ByVal Text As String) As String
        Text = Text.Trim
        If Text.Length > 0 AndAlso Text.Length < 6 AndAlso Text.All(AddressOf Char.IsDigit) Then Return Text.PadLeft(6, "0"c)
        Return Text
    End Function

    ''' <summary>
    ''' "On" (any case) is True, "Off" is False; anything else falls back to DefaultHpdb, and
    ''' to False when that is no On/Off either.
    ''' </summary>
    Public Function ConvertHpdbOff_OnToFalseTrue(ByVal Hpdb As String, ByVal DefaultHpdb As String) As Boolean
        Dim Value As String = If(Hpdb, String.Empty).Trim
        If Value.Equals("On", StringComparison.OrdinalIgnoreCase) Then Return True
        If Value.Equals("Off", StringComparison.OrdinalIgnoreCase) Then Return False
        Return If(DefaultHpdb, String.Empty).Trim.Equals("On", StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' True (a Boolean or "True") gives "On", anything else "Off".
    ''' </summary>
    Public Function ConvertFalseTrueToHpdbValue(ByVal Value As Object) As String
        Return If(CStr(Value).Trim.Equals("True", StringComparison.OrdinalIgnoreCase), "On", "Off")
    End Function

    ''' <summary>
    ''' "ff8000" gives the colour with red 255, green 128 and blue 0; a bad value gives black.
    ''' </summary>
    Public Function ConvertHexStringToColor(ByVal Hex As String) As Color
        Dim Rgb As Integer
        If Hex Is Nothing OrElse Not Integer.TryParse(Hex.Trim, NumberStyles.HexNumber, CultureInfo.InvariantCulture, Rgb) Then Return Color.Black
        Return Color.FromArgb(255, Color.FromArgb(Rgb And &HFFFFFF))
    End Function

    Public Function ConvertColorToHexString(ByVal Color As Color) As String
        Return Color.R.ToString("x2") & Color.G.ToString("x2") & Color.B.ToString("x2")
    End Function

    ''' <summary>
    ''' Tones are stored in tenths of a hertz: "10000" is shown as "1000.0". Empty or zero is no
    ''' tone and shows as "".
    ''' </summary>
    Public Function ConvertHpdbToneABToDisplayTone(ByVal Hpdb As String) As String
        Dim Tenths As Decimal
        If Hpdb Is Nothing OrElse Not Decimal.TryParse(Hpdb.Trim, NumberStyles.Number, CultureInfo.InvariantCulture, Tenths) OrElse Tenths = 0D Then Return String.Empty
        Return (Tenths / 10D).ToString("0.0", CultureInfo.InvariantCulture)
    End Function

    Public Function ConvertDisplayToneABToHpdbTone(ByVal Display As String) As String
        Dim Hz As Decimal
        If Display Is Nothing OrElse Not Decimal.TryParse(Display.Trim, NumberStyles.Number, CultureInfo.InvariantCulture, Hz) Then Return String.Empty
        Return Decimal.Round(Hz * 10D).ToString("0", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' A typed tone in hertz, such as "1000" or "1000.04", shown with one decimal ("1000.0").
    ''' Text that is no number gives "".
    ''' </summary>
    Public Function ConvertKeyboardInputToneToDisplay(ByVal Text As String) As String
        Return ConvertHpdbToneABToDisplayTone(ConvertDisplayToneABToHpdbTone(Text))
    End Function

    ''' <summary>
    ''' The first of Prefix &amp; Separator &amp; 1, 2, ... that is not in UsedNames (case ignored).
    ''' </summary>
    Public Function CreatNewName(ByVal UsedNames As List(Of String), ByVal Prefix As String, ByVal Separator As Char) As String
        Dim n As Integer = 1
        Do
            Dim Name As String = Prefix & Separator & n
            If Not UsedNames.Exists(Function(s) String.Equals(s, Name, StringComparison.OrdinalIgnoreCase)) Then Return Name
            n += 1
        Loop
    End Function

    ''' <summary>
    ''' A hash over the lines and their order, compared to see whether a list has changed.
    ''' </summary>
    Public Function GetHashCodeList(ByVal List As List(Of String)) As Long
        Dim Hash As Long = 17
        For Each Line As String In List
            Hash = ((Hash << 7) Xor (Hash >> 57)) Xor If(Line, String.Empty).GetHashCode
        Next
        Return Hash
    End Function

#End Region

End Module
