Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Registration and trial state. No key is made here and none is accepted, so the program always
''' runs as a trial: 30 days counted from the first-run record in ProgramDataFilesPath. The text
''' functions that the callers use on hidden strings return their argument as it is.
''' </summary>
Public Module PSS

    ''' <summary>The length of the trial in days.</summary>
    Public Const TrialDays As Integer = 30

    ''' <summary>The file in ProgramDataFilesPath that records when the program first ran.</summary>
    Public Const FirstRunFileName As String = "FirstRun.txt"

    ''' <summary>Registration name and the value it is compared with; both stay empty.</summary>
    Public s41 As String = String.Empty
    Public a20 As String = String.Empty

    ''' <summary>
    ''' Days left in the trial, read from the first-run record in Folder, which is written with the
    ''' current time when it is missing. Below zero once the trial has run out; a record dated
    ''' after the current time also counts as run out.
    ''' </summary>
    Public Function TrialDaysLeft(ByVal Folder As String) As Integer
        Dim FileName As String = Path.Combine(Folder, FirstRunFileName)
        If Not File.Exists(FileName) Then
            Directory.CreateDirectory(Folder)
            File.WriteAllText(FileName, Date.UtcNow.ToString("o"))
        End If
        Dim FirstRun As Date
        If Not Date.TryParse(File.ReadAllText(FileName).Trim, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.RoundtripKind, FirstRun) Then Return -1
        FirstRun = FirstRun.ToUniversalTime
        If FirstRun > Date.UtcNow Then Return -1
        Return TrialDays - CInt(Math.Floor((Date.UtcNow - FirstRun).TotalDays))
    End Function

    ''' <summary>
    ''' Checks a typed key. No key is valid, so this always returns False and changes nothing.
    ''' </summary>
    Public Function CheckKey(ByVal Name As String, ByVal Key As String) As Boolean
        Return False
    End Function

    ''' <summary>The registration state; never RegistrationValid, as no key is accepted.</summary>
    Public Function GetRegistrationValid() As Integer
        Return 0
    End Function

    ''' <summary>Returns Text as it is: hidden strings are not decoded.</summary>
    Public Function a17(ByVal Text As String) As String
        Return Text
    End Function

    ''' <summary>Returns Text as it is: hidden strings are not decoded.</summary>
    Public Function DecodeText(ByVal Text As String) As String
        Return Text
    End Function

    ''' <summary>Returns Text as it is: hidden strings are not decoded.</summary>
    Public Function Unscramble(ByVal Text As String) As String
        Return Text
    End Function

    ''' <summary>
    ''' Encrypts a password for the web and audio servers with Triple DES: Key gives the 24-byte key
    ''' and IV the 8-byte vector. The result is Base64 text.
    ''' </summary>
    Public Function Encrypt_String(ByVal Text As String, ByVal Key As String, ByVal IV As String) As String
        Using Des As New TripleDESCryptoServiceProvider
            Using Encryptor As ICryptoTransform = Des.CreateEncryptor(Encoding.ASCII.GetBytes(Key), Encoding.ASCII.GetBytes(IV))
                Dim Data As Byte() = Encoding.UTF8.GetBytes(If(Text, String.Empty))
                Return Convert.ToBase64String(Encryptor.TransformFinalBlock(Data, 0, Data.Length))
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Reverses Encrypt_String. Text that is not such a value gives an empty string.
    ''' </summary>
    Public Function Decrypt_String(ByVal Text As String, ByVal Key As String, ByVal IV As String) As String
        Try
            Using Des As New TripleDESCryptoServiceProvider
                Using Decryptor As ICryptoTransform = Des.CreateDecryptor(Encoding.ASCII.GetBytes(Key), Encoding.ASCII.GetBytes(IV))
                    Dim Data As Byte() = Convert.FromBase64String(If(Text, String.Empty))
                    Return Encoding.UTF8.GetString(Decryptor.TransformFinalBlock(Data, 0, Data.Length))
                End Using
            End Using
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    ''' <summary>The same as Encrypt_String.</summary>
    Public Function a8(ByVal Text As String, ByVal Key As String, ByVal IV As String) As String
        Return Encrypt_String(Text, Key, IV)
    End Function

    ''' <summary>The same as Decrypt_String.</summary>
    Public Function a9(ByVal Text As String, ByVal Key As String, ByVal IV As String) As String
        Return Decrypt_String(Text, Key, IV)
    End Function

End Module
