Imports System.Runtime.InteropServices
Imports System.Text
Imports Profile_Editor.ProfileEditor.General
Imports Profile_Editor.ProfileEditor.Native

Public Module InstancesChannels
    Public Sub ReceiveFromProScan(LParam As IntPtr)
        '' Receive the COPYDATASTRUCT struct from ProScan.
        Dim cds As COPYDATASTRUCT = Marshal.PtrToStructure(LParam, GetType(COPYDATASTRUCT))
        ' Create a new Byte Array to hold the string data and copy the data into it.
        Dim Data(cds.cbData - 1) As Byte
        Marshal.Copy(cds.lpData, Data, 0, cds.cbData)
        'Break out the From, To, and Guid
        'Find where the From, To and Guid terminate.
        'This will be the first 1, 2, 3, 4 Sequence
        Dim Count, NullIndex As Integer
        For Count = 0 To Data.Length - 4
            If Data(Count) = 1 AndAlso Data(Count + 1) = 2 AndAlso Data(Count + 2) = 3 Then
                If Data(Count + 3) = 4 Then Exit For
            End If
        Next
        'Terminator sequence not found
        If Count = Data.Length - 3 Then Exit Sub
        NullIndex = Count
        Dim tempStr As String() = Encoding.GetEncoding(28591).GetString(Data, 0, NullIndex).Split(","c)
        'Now we have the data string so we remove it from the byte array.
        Dim tempData(Data.Length - NullIndex - 4 - 1) As Byte
        Array.Copy(Data, NullIndex + 4, tempData, 0, tempData.Length)
        'Make the buffer the data we want.
        Data = tempData
        Dim Inst2 As Object = BinaryDeserialize(Data)

        Select Case tempStr(1)
            Case "Profile Editor FTP Read Sendback"
                fMain.FTPScannerRead(Inst2)
            Case "Profile Editor FTP Read Error Sendback"
                Message(fMain, Inst2)
            Case "Profile Editor FTP Write Sendback"
                Message(fMain, Inst2)
            Case "Profile Editor FTP Write Error Sendback"
                Message(fMain, Inst2)
            Case "Profile Editor GetRadioResponding Sendback"
                RadioRespondingReceived = True
                RadioResponding = CStr(Inst2) = "True"
        End Select

    End Sub

    Public Sub SendMessageToProScan(From As String, Message As String)
        If String.IsNullOrEmpty(ProScanHandle) Then Exit Sub
        'Construct the From and To fields.  Use "," as the delim and place in a new byte array.
        Dim From_To_Id = String.Empty + "," + From + "," + String.Empty
        Dim Ser = BinarySerialize(Message)
        Dim FromTo = CombineBytes(Encoding.GetEncoding(28591).GetBytes(From_To_Id), {1, 2, 3, 4})
        Dim Data = CombineBytes(FromTo, Ser)
        Dim Ptr As IntPtr = Marshal.AllocCoTaskMem(Data.Length)
        '  copy the byte array data into the pointer.
        Marshal.Copy(Data, 0, Ptr, Data.Length)
        ' send the pointer into the COPYDATASTRUCT struct.
        Dim cds = New COPYDATASTRUCT With {
                                    .dwData = IntPtr.Zero,
                                    .cbData = Data.Length,
                                    .lpData = Ptr
                                }
        SendMessage(New IntPtr(CLng(ProScanHandle)), &H4A, IntPtr.Zero, cds)
        Marshal.FreeCoTaskMem(Ptr)
    End Sub
End Module

Public Class MyList
    Public Property Data As String = String.Empty
    Public Property HiddenData As String = String.Empty
    Sub New()

    End Sub
    Sub New(Data As String, HiddenData As String)
        Me.Data = Data
        Me.HiddenData = HiddenData
    End Sub

    Public Overrides Function ToString() As String
        Return Data
    End Function
End Class
