Option Explicit On

Module modCaravanFix

	''' <summary>
	''' Checks winsys.dxb and then winsys.dxg in strPath, rewrites a stored path that no longer
	''' matches the folder, then makes the checksum at offset 1 match the contents. Returns 0 if
	''' nothing changed, 1 if a path was rewritten, 2 if only a checksum was corrected, 3 if neither
	''' file exists and -1 after an error. Once either file sets 1, the other file cannot lower it.
	''' </summary>
	Public Function FixCaravanFiles(Optional ByVal strPath As String = "", Optional ByVal blnSpecialSlashes As Boolean = False, Optional ByVal strNewPath As String = "", Optional ByVal blnCreateBackup As Boolean = True) As Short
		Dim strFile As String
		Dim intTemp1 As Byte
		Dim intTemp2 As Byte
		Dim bytFileNumber As Short
		Dim bytFileNumber2 As Short
		Dim bytCounter2 As Short
		Dim intCounter As Integer
		Dim bytSlashLen As Byte
		Dim strTemp As String
		Dim intRetValue As Short
		Dim intOrigChksum As Integer
		Dim intNewChksum As Integer
		Dim bytCaravanFiles As Short
		On Error GoTo ErrorCatch
		If strNewPath = "" Then strNewPath = strPath
		'- initially I hoped to give option to user to choose the dbr version of the winsys files as well, instead they are checked automatically
		bytFileNumber = FreeFile
		' Both FreeFile calls run before any file is open, so they would give the same number;
		' adding 1 gives the temporary copy its own handle.
		bytFileNumber2 = FreeFile + 1
		bytCaravanFiles = 1 ' i hope we wont need the DXG winsys file ever :)
		If Exists(strPath & "\winsys.dxb") = False And Exists(strPath & "\winsys.dxg") = False Then Return 3
		For bytCounter2 = 0 To bytCaravanFiles
			If bytCounter2 = 0 Then
				strFile = "\winsys.dxb"
			Else
				strFile = "\winsys.dxg"
			End If
			strTemp = ""
			If Exists(strPath & strFile) Then
				'+ open file and read in the stored name of game data path
				FileOpen(bytFileNumber, strPath & strFile, OpenMode.Binary)
				' Binary-mode offsets are 1-based. The byte at 53 holds the stored path length and
				' the path text starts at 57, so a length of 20 covers bytes 57 to 76.
				FileGet(bytFileNumber, bytSlashLen, 53)
				For intCounter = 57 To (56 + bytSlashLen)
					FileGet(bytFileNumber, intTemp1, intCounter)
					strTemp = strTemp & Chr(intTemp1)
				Next intCounter
				FileClose(bytFileNumber)
				' Forward slashes become backslashes so the case-insensitive comparison sees the
				' same form as strPath.
				strTemp = Replace(strTemp, "/", "\")
				'+ if stored game data path does not equal to current, we fix the file
				If LCase(strTemp) <> LCase(strPath) & strFile Then
					If blnCreateBackup = True Then
						If Exists(strPath & strFile & "fixbak") Then
							Kill(strPath & strFile & "fixbak")
						End If
						FileCopy(strPath & strFile, strPath & strFile & "fixbak")
					End If
					If Exists(strPath & strFile & "tmp") Then
						Kill(strPath & strFile & "tmp")
					End If
					FileOpen(bytFileNumber, strPath & strFile, OpenMode.Binary)
					FileOpen(bytFileNumber2, strPath & strFile & "tmp", OpenMode.Binary)
					' Header bytes 1 to 56 are copied unchanged, including the old checksum and
					' the old length byte; both are overwritten later.
					For intCounter = 1 To 56
						FileGet(bytFileNumber, intTemp2, intCounter)
						FilePut(bytFileNumber2, intTemp2)
					Next intCounter
					If blnSpecialSlashes = False Then
						' A String written in Binary mode has no length prefix, so the new path
						' follows directly from offset 57.
						FilePut(bytFileNumber2, strNewPath & strFile)
					Else
						' This Replace adds two backslashes, which is why the length written below
						' adds 2.
						FilePut(bytFileNumber2, Replace(strNewPath & strFile, "SaveData\Sys", "\SaveData\Sys\"))
					End If
					' The old length is read again to find where the old path ends; with a length
					' of 20, copying resumes at offset 77.
					FileGet(bytFileNumber, intTemp1, 53)
					For intCounter = (57 + intTemp1) To LOF(bytFileNumber)
						' now write rest of the data 
						FileGet(bytFileNumber, intTemp2, intCounter)
						FilePut(bytFileNumber2, intTemp2)
					Next intCounter
					If blnSpecialSlashes = False Then
						' The length byte at 53 is patched after the tail is written. A path
						' longer than 255 characters makes CByte fail, so the function returns -1.
						FilePut(bytFileNumber2, CByte(Len(strNewPath & strFile)), 53)
					Else
						FilePut(bytFileNumber2, CByte(Len(strNewPath & strFile) + 2), 53)
					End If
					FileClose(bytFileNumber2)
					FileClose(bytFileNumber)
					Kill(strPath & strFile)
					FileCopy(strPath & strFile & "tmp", strPath & strFile)
					Kill(strPath & strFile & "tmp")
					intRetValue = 1
				End If
				' The checksum is recomputed even when the path was kept, and offset 1 is written
				' only when it differs.
				intOrigChksum = CreateCaravanCheck(strPath & strFile)
				FileOpen(bytFileNumber, strPath & strFile, OpenMode.Binary)
				FileGet(bytFileNumber, intNewChksum, 1)
				If intNewChksum <> intOrigChksum Then
					FilePut(bytFileNumber, intOrigChksum, 1)
					If intRetValue = 0 Then intRetValue = 2
				End If
				FileClose(bytFileNumber)
			End If
			System.Windows.Forms.Application.DoEvents()
		Next bytCounter2
TheEnd:
		Return intRetValue
ErrorCatch:
		intRetValue = -1
		FileClose(bytFileNumber, bytFileNumber2)
		ErrorEvent(Err.Number, Err.Description, Err.Source, "(FixCaravanFiles() Error)")
		GoTo TheEnd
	End Function
	''' <summary>
	''' Computes a CRC-32 style value over bytes 5 to the end, skipping the stored checksum field. A
	''' missing or empty file gives 0.
	''' </summary>
	Public Function CreateCaravanCheck(ByVal strFile As String) As Integer
		Dim intCounter As Integer
		Dim intTemp As Integer
		Dim CRC32_Table(0 To 255) As Integer
		Dim intCRCOffset As Integer
		Dim intRetValue As Integer
		Dim intChksum As Integer
		Dim bytFileNumber As Integer
		Dim bytData() As Byte
		On Error GoTo ErrorCatch
		'+ now generate the CRC checksum
		'- initialize the table
		For intCounter = 0 To 255
			intTemp = intCounter
			For intCRCOffset = 0 To 7
				' Clearing bit 0, dividing by 2 and masking with &H7FFFFFFF acts as an unsigned
				' right shift on a signed Integer, building the reflected CRC-32 table.
				If intTemp And 1 Then
					intTemp = (intTemp And &HFFFFFFFE) \ 2 And &H7FFFFFFF Xor &HEDB88320
				Else
					intTemp = (intTemp And &HFFFFFFFE) \ 2 And &H7FFFFFFF
				End If
			Next intCRCOffset
			CRC32_Table(intCounter) = intTemp
		Next intCounter
		bytFileNumber = FreeFile()
		If Exists(strFile) = False Then Return 0
		FileOpen(bytFileNumber, strFile, OpenMode.Binary)
		If LOF(bytFileNumber) = 0 Then Return 0
		ReDim bytData(0)
		' Storage starts at index 1, so bytData(n) is the byte at file offset n.
		intCRCOffset = 1
		Do While EOF(bytFileNumber) = False
			' read whole file into memory
			ReDim Preserve bytData(intCRCOffset)
			FileGet(bytFileNumber, bytData(intCRCOffset))
			intCRCOffset = intCRCOffset + 1
		Loop
		For intCRCOffset = 5 To LOF(bytFileNumber)
			intChksum = (intChksum And &HFFFFFF00) \ &H100 And &HFFFFFF Xor CRC32_Table(intChksum And &HFF Xor bytData(intCRCOffset))
		Next intCRCOffset
		intRetValue = intChksum Xor &HFFFFFFFF
		' Both branches give -r-1, the bitwise Not of r: 5 becomes -6 and -6 becomes 5. With the
		' Xor above, the result therefore equals intChksum.
		If intRetValue > 0 Then
			intRetValue = intRetValue + 1
			intRetValue = intRetValue * -1
		Else
			intRetValue = intRetValue * -1
			intRetValue = intRetValue - 1
		End If
		FileClose(bytFileNumber)
TheEnd:
		Return intRetValue
ErrorCatch:
		ErrorEvent(Err.Number, Err.Description, Err.Source, "(Caravan Checksum Creation Error)")
		GoTo TheEnd
	End Function
End Module
