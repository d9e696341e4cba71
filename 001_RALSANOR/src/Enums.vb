''' <summary>
''' Named values that the program compares with its integer settings and states.
''' </summary>
Public Class Enums
    ''' <summary>Values of Main.OperationMode: polling (0, 2 buffered), a transfer on the serial port (1),
    ''' while serving clients (3) or for JANUS (4), a scanner reached over IP (5), a transfer
    ''' through a remote server (7).</summary>
    Public Enum State
        Poll = 0
        SerialTransfer = 1
        BufferedPoll = 2
        ServerTransfer = 3
        JanusTransfer = 4
        SOIP = 5
        ClientTransfer = 7
    End Enum
End Class

''' <summary>How far back the level meters and indicators average (the options 0 to 4).</summary>
Public Enum LevelTime
    ZeroSecond = 0
    HalfSecond = 1
    OneSecond = 2
    FiveSeconds = 3
    FiveMinutes = 4
End Enum

''' <summary>Values of Main.ScannerClass: the five scanner families.</summary>
Public Enum ScannerClassEnum
    ScannerClassA = 1
    ScannerClassB = 2
    ScannerClassC = 3
    ScannerClassD = 4
    ScannerClassE = 5
End Enum

''' <summary>Values of Main.ScannerMode that the transfer code tests.</summary>
Public Enum Mode
    DLULCtrlBar = 30
End Enum

''' <summary>Values of Main.ScannerMode that the FTP transfer tests.</summary>
Public Enum ScannerModeEnum
    BCD396XT = 396
End Enum

''' <summary>Values of Main.AudioFormatREC.</summary>
Public Enum AudioQuality
    WAV = 1
    MP3 = 2
End Enum

''' <summary>Permission bits that FrmMain.Allow tests.</summary>
Public Enum Enm_permissions
    R = 1
    RW = 2
End Enum

''' <summary>Command levels that FrmMain.Allow tests.</summary>
Public Enum CmdLevel
    Basic = 2
End Enum

''' <summary>Values of Main.OperationMode while a download or upload runs.</summary>
Public Enum DLULMode
    DL = Enums.State.SerialTransfer
    DLC = Enums.State.ServerTransfer
    DLforJANUS = Enums.State.JanusTransfer
    UL = Enums.State.ClientTransfer
End Enum

''' <summary>Codes of PlaybackProcesser.UpdateGUI.</summary>
Public Enum NotifyCode
    RefreshLevels = 1
    StopPlayback = 2
    RefreshScope = 3
End Enum

''' <summary>Spaces between the date and the time in Common_PS_RF.GetCurrentDateTime.</summary>
Public Enum CommonDTFormat
    DateAndTime = 1
End Enum

''' <summary>Parts of the current date and time that a caller wants.</summary>
Public Enum CurrentDateTimeType
    DateAndTime
    DateOnly
    TimeOnly
End Enum

''' <summary>Loudness of the MP3 encoder input.</summary>
Public Enum MP3ConversionQuality
    VolumeNormal
    VolumeHigh
End Enum

''' <summary>
''' Source of the audio that PlaybackProcesser.AudioIn receives: the radio for the recorders,
''' played audio, or the capture of the service that streams it.
''' </summary>
Public Enum PlaybackRecord
    Radio = 0
    Playback = 1
    SourceClient = 4
    WebServer = 5
    SOIP = 6
End Enum

''' <summary>Kinds of WebServer.ServeAudioStream.</summary>
Public Enum SyncClass
    StreamHTTP = 1
    StreamHTML = 2
End Enum
