Partial Class DynamicDatabase_D
    Inherits BaseForm

    Public WithEvents Label114Mobile As DMLabel
    Friend WithEvents Test3MenuItem As ToolStripMenuItem
    Public WithEvents Button3 As DMButton
    Public WithEvents Button4 As DMButton
    Public WithEvents Button1 As DMButton
    Public WithEvents Button2 As DMButton
    Public WithEvents Button5 As DMButton
    Public WithEvents Button6 As DMButton
    Public WithEvents Button7 As DMButton
    Public WithEvents Button8 As DMButton
    Public WithEvents Label201_125 As DMLabel
    Public WithEvents Label120 As DMLabel
    Public WithEvents GroupBox203 As DMGroupBox
    Public WithEvents Button221 As DMButton
    Public WithEvents Button220 As DMButton
    Public WithEvents Label220 As DMLabel
    Public WithEvents Label219 As DMLabel
    Public WithEvents Label218 As DMLabel
    Public WithEvents Label217 As DMLabel
    Public WithEvents Label216 As DMLabel
    Public WithEvents GroupBox202 As DMGroupBox
    Public WithEvents Label214 As DMLabel
    Public WithEvents Label213 As DMLabel
    Public WithEvents Label212 As DMLabel
    Public WithEvents Label211 As DMLabel
    Public WithEvents Label215 As DMLabel
    Public WithEvents Label221 As DMLabel
    Public WithEvents Label227 As DMLabel
    Public WithEvents Label226 As DMLabel
    Public WithEvents Label225 As DMLabel
    Public WithEvents Label224 As DMLabel
    Public WithEvents Label223 As DMLabel
    Public WithEvents Label222 As DMLabel
    Public WithEvents Label203_125 As DMLabel
    Friend WithEvents GroupBox201_160 As DMGroupBox
    Public WithEvents Label206_160 As DMLabel
    Public WithEvents Label201_160 As DMLabel
    Public WithEvents Label205_160 As DMLabel
    Public WithEvents Label202_160 As DMLabel
    Public WithEvents Label203_160 As DMLabel
    Public WithEvents Label204_160 As DMLabel
    ''' <summary>
    ''' One row per channel, with channel n in row n-1. Imports overwrite rows in place and never
    ''' add rows.
    ''' </summary>
    Public WithEvents DtConvFreqs As DataTable
End Class
