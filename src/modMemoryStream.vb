Option Explicit On

Imports System.IO

Module modMemoryStream

	' reads the whole file into a memory stream
	Public Sub OpenFile(ByVal strFile As String, ByRef objMemoryStream As MemoryStream)
		Dim objFS As FileStream = Nothing
		Dim intReadCount As Integer
		Try
			objFS = New FileStream(strFile, FileMode.Open, FileAccess.Read)
			objMemoryStream = New MemoryStream
			Dim buffer(0 To 256) As Byte
			intReadCount = objFS.Read(buffer, 0, 256)
			Do While intReadCount > 0
				objMemoryStream.Write(buffer, 0, intReadCount)
				intReadCount = objFS.Read(buffer, 0, 256)
			Loop
		Catch e As Exception
		Finally
			If objFS IsNot Nothing Then objFS.Close()
		End Try
	End Sub

	''' <summary>
	''' Addresses are 1-based like the VB file functions, so address 1 reads position 0. An empty
	''' stream gives 0. Past the end, ReadByte returns -1, which fails conversion to Byte and shows
	''' the message box.
	''' </summary>
	Public Function GetByte(ByVal lngAddress As Integer, Optional ByRef Stream As MemoryStream = Nothing) As Byte
		On Error GoTo ErrorCatch
		If Stream.Length = 0 Then Exit Function ' nothing to read
		Stream.Position = lngAddress - 1
		GetByte = Stream.ReadByte
		Exit Function
ErrorCatch:
		MsgBox(Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "GetByte() Error!")
	End Function
	' Read 16bit integer from specified address.
	Public Function GetShort(ByVal lngAddress As Integer, Optional ByRef Stream As MemoryStream = Nothing) As Short
		On Error GoTo ErrorCatch
		If Stream.Length = 0 Then Exit Function ' nothing to read
		' The reader is not disposed, because disposing it would also close the shared stream.
		Dim BinReader As BinaryReader = New BinaryReader(Stream)
		Stream.Position = lngAddress - 1
		' Little-endian: bytes &H34 and &H12 at addresses 5 and 6 make GetShort(5) return &H1234.
		GetShort = BinReader.ReadInt16
		Exit Function
ErrorCatch:
		MsgBox(Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "GetShort() Error!")
	End Function
	' Read 32bit integer from specified address.
	Public Function GetInteger(ByVal lngAddress As Integer, Optional ByRef Stream As MemoryStream = Nothing) As Integer
		On Error GoTo ErrorCatch
		If Stream.Length = 0 Then Exit Function ' nothing to read
		Dim BinReader As BinaryReader = New BinaryReader(Stream)
		Stream.Position = lngAddress - 1
		' Reads four bytes little-endian; if fewer remain, the error is caught and 0 is returned.
		GetInteger = BinReader.ReadInt32
		Exit Function
ErrorCatch:
		MsgBox(Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "GetInteger() Error!")
	End Function
	' Read 32bit floating point value from specified address.
	Public Function GetSingle(ByVal lngAddress As Integer, Optional ByRef Stream As MemoryStream = Nothing) As Single
		On Error GoTo ErrorCatch
		If Stream.Length = 0 Then Exit Function ' nothing to read
		Dim BinReader As BinaryReader = New BinaryReader(Stream)
		Stream.Position = lngAddress - 1
		GetSingle = BinReader.ReadSingle
		Exit Function
ErrorCatch:
		MsgBox(Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "GetSingle() Error!")
	End Function

End Module
