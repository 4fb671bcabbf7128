Option Explicit On

Module modChecksum

	''' <summary>
	''' Reads ArchiveTool.exe from the startup folder into a 1-based byte array and folds it into a
	''' 32-bit value held as four bytes. The value is then matched to a tool version label; an
	''' unknown value gives "N/A" and an error gives Nothing.
	''' </summary>
	Public Function CreateChecksum() As String
		Dim bytFile As Integer
		Dim bytData() As Byte
		Dim bytStart As Integer
		Dim intCounter As Integer
		Dim intTemp As Short
		Dim bytByte1 As Short
		Dim bytByte2 As Short
		Dim bytByte3 As Short
		Dim bytByte4 As Short
		Dim bytOverflow As Short
		Dim strChksum As String
		On Error GoTo ErrorCatch
		bytFile = FreeFile()
		FileOpen(bytFile, Application.StartupPath & "\ArchiveTool.exe", OpenMode.Binary)
		ReDim bytData(0)
		bytStart = 1
		Do While EOF(bytFile) = False
			ReDim Preserve bytData(bytStart)
			FileGet(bytFile, bytData(bytStart))
			bytStart = bytStart + 1
		Loop
		bytStart = bytStart - 2
		' Bytes 13 to 16 are zeroed so they have no effect on the result.
		bytData(13) = 0
		bytData(14) = 0
		bytData(15) = 0
		bytData(16) = 0
		bytOverflow = 0
		intTemp = 0
		bytByte1 = 0
		bytByte2 = 0
		bytByte3 = 0
		bytByte4 = 0
		' Each step shifts the four-byte value left by one bit and adds the next byte plus the bit
		' fed back from the previous step. Carries move from bytByte1 upward: bytByte1 200 with
		' input 100 gives 500, so 1 carries into bytByte2 and bytByte1 keeps 244.
		For intCounter = 1 To bytStart
			intTemp = bytData(intCounter) + bytOverflow
			bytByte1 = bytByte1 * 2 + intTemp
			bytByte2 = bytByte2 * 2
			If bytByte1 > 255 Then
				bytByte2 = bytByte2 + (bytByte1 - bytByte1 Mod 256) / 256
				bytByte1 = bytByte1 Mod 256
			End If
			bytByte3 = bytByte3 * 2
			If bytByte2 > 255 Then
				bytByte3 = bytByte3 + (bytByte2 - bytByte2 Mod 256) / 256
				bytByte2 = bytByte2 Mod 256
			End If
			bytByte4 = bytByte4 * 2
			If bytByte3 > 255 Then
				bytByte4 = bytByte4 + (bytByte3 - bytByte3 Mod 256) / 256
				bytByte3 = bytByte3 Mod 256
			End If
			' Anything above bytByte4 is dropped.
			If bytByte4 > 255 Then
				bytByte4 = bytByte4 Mod 256
			End If
			' Bit 7 of bytByte4 leaves on the next shift, so it is added back with the next byte
			' and the 32-bit value wraps around instead of losing that bit.
			If bytByte4 And 128 Then
				bytOverflow = 1
			Else
				bytOverflow = 0
			End If
		Next intCounter
		' The label is hidden first, so only the single matching case below shows it.
		frmMain.lblD2D.Visible = False
		' The bytes are joined as decimal numbers with colons, low byte first, for comparison with
		' the known values.
		strChksum = CByte(bytByte1) & ":" & CByte(bytByte2) & ":" & CByte(bytByte3) & ":" & CByte(bytByte4)
		Select Case strChksum
			Case "156:4:135:142"
				CreateChecksum = "1.10 IT"
				frmMain.lblD2D.Visible = True
			Case "87:32:135:86"
				CreateChecksum = "1.10 IT"
			Case "84:245:195:117"
				CreateChecksum = "1.30"
			Case "139:233:19:153"
				CreateChecksum = "1.30"
			Case "140:47:90:124"
				CreateChecksum = "1.20"
			Case "143:166:212:57"
				CreateChecksum = "1.15"
			Case "143:164:157:57"
				CreateChecksum = "1.11"
			Case "143:34:220:57"
				CreateChecksum = "1.08"
			Case "144:168:148:92"
				CreateChecksum = "1.01"
			Case Else
				CreateChecksum = "N/A"
		End Select
		FileClose(bytFile)
		Exit Function
ErrorCatch:
		ErrorEvent(Err.Number, Err.Description, Err.Source, "(Checksum Creation Error)")
	End Function

	''' <summary>
	''' Uses the same folding as CreateChecksum on the game executable in the startup folder,
	''' preferring the one without the D suffix. It returns the four bytes as a four-character
	''' string rather than decimal text, and an empty string when neither file exists.
	''' </summary>
	Public Function CreateGameChecksum() As String
		Dim bytFile As Integer
		Dim bytData() As Byte
		Dim bytStart As Integer
		Dim intCounter As Integer
		Dim intTemp As Short
		Dim bytByte1 As Short
		Dim bytByte2 As Short
		Dim bytByte3 As Short
		Dim bytByte4 As Short
		Dim bytOverflow As Short
		On Error GoTo ErrorCatch
		bytFile = FreeFile()
		' first we check what exe file we have - "Titan Quest.exe" or "Titan QuestD.exe"
		If (Not Exists(Application.StartupPath & "\Titan Quest.exe") And Not Exists(Application.StartupPath & "\Titan QuestD.exe")) Then
			Return ""
		End If
		If Exists(Application.StartupPath & "\Titan Quest.exe") Then
			FileOpen(bytFile, CleanStr(Application.StartupPath & "\Titan Quest.exe"), OpenMode.Binary)
		Else
			If Exists(Application.StartupPath & "\Titan QuestD.exe") Then ' oh, we found the patch exe
				FileOpen(bytFile, CleanStr(Application.StartupPath & "\Titan QuestD.exe"), OpenMode.Binary)
			Else
				Return ""
			End If
		End If
		ReDim bytData(0)
		bytStart = 1
		Do While EOF(bytFile) = False
			ReDim Preserve bytData(bytStart)
			FileGet(bytFile, bytData(bytStart))
			bytStart = bytStart + 1
		Loop
		bytStart = bytStart - 2
		bytData(13) = 0
		bytData(14) = 0
		bytData(15) = 0
		bytData(16) = 0
		bytOverflow = 0
		intTemp = 0
		bytByte1 = 0
		bytByte2 = 0
		bytByte3 = 0
		bytByte4 = 0
		For intCounter = 1 To bytStart
			intTemp = bytData(intCounter) + bytOverflow
			bytByte1 = bytByte1 * 2 + intTemp
			bytByte2 = bytByte2 * 2
			If bytByte1 > 255 Then
				bytByte2 = bytByte2 + (bytByte1 - bytByte1 Mod 256) / 256
				bytByte1 = bytByte1 Mod 256
			End If
			bytByte3 = bytByte3 * 2
			If bytByte2 > 255 Then
				bytByte3 = bytByte3 + (bytByte2 - bytByte2 Mod 256) / 256
				bytByte2 = bytByte2 Mod 256
			End If
			bytByte4 = bytByte4 * 2
			If bytByte3 > 255 Then
				bytByte4 = bytByte4 + (bytByte3 - bytByte3 Mod 256) / 256
				bytByte3 = bytByte3 Mod 256
			End If
			If bytByte4 > 255 Then
				bytByte4 = bytByte4 Mod 256
			End If
			If bytByte4 And 128 Then
				bytOverflow = 1
			Else
				bytOverflow = 0
			End If
		Next intCounter
		CreateGameChecksum = Chr(CByte(bytByte1)) & Chr(CByte(bytByte2)) & Chr(CByte(bytByte3)) & Chr(CByte(bytByte4))
		FileClose(bytFile)
		Exit Function
ErrorCatch:
		ErrorEvent(Err.Number, Err.Description, Err.Source, "(Game Checksum Creation Error)")
	End Function
End Module
