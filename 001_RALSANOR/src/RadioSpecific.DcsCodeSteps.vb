' Works out how many positions apart two DCS codes sit in a fixed, ordered list of 104 codes: one
' code is read from the radio's data string and the other is the code selected in a combo box. The
' radio type decides how the code is pulled from the string, and a lookup turns each code into its
' 1-based position. A result of 0 means no usable difference.
Option Compare Text

Imports System.Windows.Forms.VisualStyles
Imports Microsoft.VisualBasic.ApplicationServices

Partial Module RadioSpecific
	''' <summary>
	''' Returns the selected code's position minus the radio's code position. For example, selected
	''' "025" (2) and radio "023" (1) give 1. Selecting "023" while the radio has "025" gives -1.
	''' </summary>
	Private Function RS_GetArrowsDCS_A(ByVal str1 As String) As Integer
		' according to the spec: If the units digit has zero, it doesn't show, and then if the "tens" has a zero
		' that doesn't display either
		' EX: 23 DCS code displays as 023, 325 code displays as 325, 41 DCS code displays as 041
		Dim Comp1 As Integer, DCScode As String
		' Only these radio types read the code through GetRadioData. Any other type returns 0
		' before the combo box is read.
		If Main._RadioType = Main.RadioType.BC125AT Or Main._RadioType = Main.RadioType.UBC125XLT Or Main._RadioType = Main.RadioType.BC245XLT Or Main._RadioType = Main.RadioType.BC250D Then
			DCScode = GetRadioData(str1, "DCS", 1).Trim
		ElseIf Main._RadioType = Main.RadioType.BC780XLT Then
			' Mid is 1-based, so this takes 7 characters starting at character 21 of the
			' fixed-layout string and trims the padding.
			DCScode = Mid(str1, 21, 7).Trim
		Else
			Return 0
		End If

		' A blank code after trimming returns 0, as if the two codes matched.
		If DCScode <> String.Empty Then
			' If the selected item is not in the table, Comp1 is 0 and the function returns 0. A
			' radio code that is not in the table counts as 0, so the result is Comp1 itself.
			Comp1 = RS_GetDCSValue(Main.DynRW_A.ComboBox17.SelectedItem.ToString)
			If Comp1 > 0 Then Return Comp1 - RS_GetDCSValue(DCScode) Else Return 0
		Else
			Return 0
		End If
	End Function


	''' <summary>
	''' Match on the exact zero-padded three-digit text. "23" or a code with spaces around it is not
	''' found. The cases run in ascending numeric order, so subtracting two returned values gives
	''' their distance in that order.
	''' </summary>
	Private Function RS_GetDCSValue(ByVal instr1 As String) As Integer
		Dim SI As String
		SI = instr1
		Select Case SI
			Case "023"
				Return 1
			Case "025"
				Return 2
			Case "026"
				Return 3
			Case "031"
				Return 4
			Case "032"
				Return 5
			Case "036"
				Return 6
			Case "043"
				Return 7
			Case "047"
				Return 8
			Case "051"
				Return 9
			Case "053"
				Return 10
			Case "054"
				Return 11
			Case "065"
				Return 12
			Case "071"
				Return 13
			Case "072"
				Return 14
			Case "073"
				Return 15
			Case "074"
				Return 16
			Case "114"
				Return 17
			Case "115"
				Return 18
			Case "116"
				Return 19
			Case "122"
				Return 20
			Case "125"
				Return 21
			Case "131"
				Return 22
			Case "132"
				Return 23
			Case "134"
				Return 24
			Case "143"
				Return 25
			Case "145"
				Return 26
			Case "152"
				Return 27
			Case "155"
				Return 28
			Case "156"
				Return 29
			Case "162"
				Return 30
			Case "165"
				Return 31
			Case "172"
				Return 32
			Case "174"
				Return 33
			Case "205"
				Return 34
			Case "212"
				Return 35
			Case "223"
				Return 36
			Case "225"
				Return 37
			Case "226"
				Return 38
			Case "243"
				Return 39
			Case "244"
				Return 40
			Case "245"
				Return 41
			Case "246"
				Return 42
			Case "251"
				Return 43
			Case "252"
				Return 44
			Case "255"
				Return 45
			Case "261"
				Return 46
			Case "263"
				Return 47
			Case "265"
				Return 48
			Case "266"
				Return 49
			Case "271"
				Return 50
			Case "274"
				Return 51
			Case "306"
				Return 52
			Case "311"
				Return 53
			Case "315"
				Return 54
			Case "325"
				Return 55
			Case "331"
				Return 56
			Case "332"
				Return 57
			Case "343"
				Return 58
			Case "346"
				Return 59
			Case "351"
				Return 60
			Case "356"
				Return 61
			Case "364"
				Return 62
			Case "365"
				Return 63
			Case "371"
				Return 64
			Case "411"
				Return 65
			Case "412"
				Return 66
			Case "413"
				Return 67
			Case "423"
				Return 68
			Case "431"
				Return 69
			Case "432"
				Return 70
			Case "445"
				Return 71
			Case "446"
				Return 72
			Case "452"
				Return 73
			Case "454"
				Return 74
			Case "455"
				Return 75
			Case "462"
				Return 76
			Case "464"
				Return 77
			Case "465"
				Return 78
			Case "466"
				Return 79
			Case "503"
				Return 80
			Case "506"
				Return 81
			Case "516"
				Return 82
			Case "523"
				Return 83
			Case "526"
				Return 84
			Case "532"
				Return 85
			Case "546"
				Return 86
			Case "565"
				Return 87
			Case "606"
				Return 88
			Case "612"
				Return 89
			Case "624"
				Return 90
			Case "627"
				Return 91
			Case "631"
				Return 92
			Case "632"
				Return 93
			Case "654"
				Return 94
			Case "662"
				Return 95
			Case "664"
				Return 96
			Case "703"
				Return 97
			Case "712"
				Return 98
			Case "723"
				Return 99
			Case "731"
				Return 100
			Case "732"
				Return 101
			Case "734"
				Return 102
			Case "743"
				Return 103
			Case "754"
				Return 104
			' 0 is never a valid position here, so callers use it to mean "not found".
			Case Else
				Return 0
		End Select
	End Function

End Module
