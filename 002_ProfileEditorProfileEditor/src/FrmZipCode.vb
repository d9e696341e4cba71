''' <summary>
''' Looks up coordinates for a US ZIP or Canadian postal code typed in textBox1; on a match it
''' stores them in the public Latitude and Longitude fields and closes with DialogResult OK. Five
''' digits choose the embedded US list, while a letter-digit-letter start chooses the Canadian list,
''' which is matched on its first three characters in upper case. Each lookup loads the embedded
''' tab-separated resource into ZipList and then scans it for an exact code match. Input that fits
''' neither format returns False with no message, and load failures or unknown codes are reported
''' through Message.
''' </summary>
Public Class FrmZipCode
    Public Latitude As Decimal
    Public Longitude As Decimal
    Private ZipList As New List(Of ZipCodeClass)
    Private Class ZipCodeClass
        Public ZipCode As String
        Public Latitude As Decimal
        Public Longitude As Decimal
        Sub New(ZipCode As String, Latitude As Decimal, Longitude As Decimal)
            Me.ZipCode = ZipCode
            Me.Latitude = Latitude
            Me.Longitude = Longitude
        End Sub
    End Class
    Private Sub FrmZipCode_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    Private Sub button1_Click(sender As Object, e As EventArgs) Handles button1.Click
        Dim Lat As Decimal = 0
        Dim Lon As Decimal = 0
        If GetLocation(textBox1.Text, Lat, Lon) Then Latitude = Lat : Longitude = Lon : DialogResult = DialogResult.OK
    End Sub

    Private Function GetLocation(zip As String, ByRef lat As Decimal, ByRef lon As Decimal) As Boolean
        Dim Loaded As Boolean = False
        If IsUsaFormat(zip) Then Loaded = GetLocationUs(zip, lat, lon)
        If IsCanadaFormat(zip) Then Loaded = GetLocationCa(zip, lat, lon)
        GetLocation = Loaded
    End Function
    Private Function GetLocationUs(zip As String, ByRef lat As Decimal, ByRef lon As Decimal) As Boolean
        If LoadZip("Profile_Editor.ZipListUs.txt") = False Then Return False
        For Each Location As ZipCodeClass In ZipList
            If Location.ZipCode = zip Then lat = Location.Latitude : lon = Location.Longitude : Return True
        Next
        Message(Me, "Zip Code not found")
        Return False
    End Function
    Private Function GetLocationCa(zip As String, ByRef lat As Decimal, ByRef lon As Decimal) As Boolean
        If LoadZip("Profile_Editor.ZipListCa.txt") = False Then Return False
        Dim ZipCode = zip.ToUpper
        If ZipCode.Length > 3 Then ZipCode = ZipCode.Remove(3)
        For Each Location As ZipCodeClass In ZipList
            If Location.ZipCode = ZipCode Then lat = Location.Latitude : lon = Location.Longitude : Return True
        Next
        Message(Me, "Postal Code not found")
        Return False
    End Function
    Private Function LoadZip(FileName As String) As Boolean
        Dim lat As Decimal = 0
        Dim lon As Decimal = 0
        Try
            Dim FileContents As String
            Using Reader As New IO.StreamReader(Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(FileName))
                FileContents = Reader.ReadToEnd
            End Using
            Dim Lines = FileContents.Split(ControlChars.CrLf.ToCharArray, StringSplitOptions.RemoveEmptyEntries)

            For Each Entry In Lines

                Dim Parts = Entry.SplitTab
                If Parts.Length < 4 Then Continue For
                Dim ZipCode = Parts(0)
                If Decimal.TryParse(Parts(1), lat) = False Then Continue For
                If Decimal.TryParse(Parts(2), lon) = False Then Continue For

                ZipList.Add(New ZipCodeClass(ZipCode, lat, lon))
            Next
            Return True
        Catch ex As IO.FileNotFoundException
            Message(Me, "File not found: " & ex.FileName)
        Catch ex As Exception
            Message(Me, ex.ToString)
        End Try
        Return False
    End Function

    Private Function IsUsaFormat(zip As String) As Boolean
        If zip.Length <> 5 Then Return False
        For i = 0 To zip.Length - 1
            If Char.IsDigit(zip, i) = False Then Return False
        Next
        Return True
    End Function

    Private Function IsCanadaFormat(zip As String) As Boolean
        If zip.Length < 3 Then Return False
        If Char.IsLetter(zip, 0) = False Then Return False
        If Char.IsDigit(zip, 1) = False Then Return False
        If Char.IsLetter(zip, 2) = False Then Return False
        Return True
    End Function
End Class
