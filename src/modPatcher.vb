#Region "Imports Statements"
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO
#End Region

''' <summary>
''' Writes hex byte patches into one file and reports the outcome as a number. Patcher checks the
''' parallel arrays, opens the file in binary mode and, for each entry, writes either the modified
''' or the original bytes, asking IsEnabled which one the file holds unless the caller forces a
''' direction. The main form's refresh timer is stopped while the file is open. Any failure leads to
''' a path that writes every original value back.
''' </summary>
Module modPatcher

    '   ******    Patcher    ******
    '   Patcher(strFile, strAddress, strOriginal, strModified, strWildCards, Enable)
    '   Modify data for given file by specifying file, starting addresses, original, and modified values
    '   All addresses/values in hexadecimal
    '   Returns various long values containing the results for parsing/handling

    Public Function Patcher(ByVal strFile As String, ByVal strAddress() As String, ByVal strOriginal() As String, ByVal strModified() As String, Optional ByVal strWildCards() As String = Nothing, Optional ByVal Enable As Integer = -1) As Long

        '   1 = Success, Modified Values Written
        '   2 = Success, Original Values Restored
        '   ? = Previous Error Number

        On Error GoTo err_Patcher

        Dim I, J As Integer

        '   check that array inputs are equal
        If Not UBound(strAddress) = UBound(strOriginal) Or Not UBound(strOriginal) = UBound(strModified) Then
            MsgBox("Number of given inputs must be equal!", MsgBoxStyle.Exclamation, "Patcher Error")
            Return 0
        End If

        'check that original and modified values are different and input lengths are equal
        For I = 0 To UBound(strAddress) Step 1
            ' Both strings are walked two hex digits at a time, so their lengths must match.
            If Not Len(strOriginal(I)) = Len(strModified(I)) Then
                MsgBox("Code input length must be equal!", MsgBoxStyle.Exclamation, "Patcher Error")
                Return 0
            End If
            ' An empty address marks an entry that is skipped, so its values may be equal.
            If Not strAddress(I) = "" Then
                If strOriginal(I) = strModified(I) Then
                    MsgBox("Code input cannot be equal!", MsgBoxStyle.Exclamation, "Patcher Error")
                    Return 0
                End If
            End If
        Next

        '   check if file(s) exist
        If Not Exists(strFile) Then
            MsgBox("Files required for modification not found!", MsgBoxStyle.Exclamation, "File Error")
            Return 0
        End If

        frmMain.tmrRefresh.Enabled = False

        Dim intEnabled As Integer
        Dim intFF As Integer
        Dim blnOpened As Boolean
        intFF = FreeFile()

        '   open file
        FileOpen(intFF, CleanStr(strFile), OpenMode.Binary)
        blnOpened = True

        '   work methodically through all given input and output results
        Dim Add As String, lngOffset As Long

        For I = 0 To UBound(strAddress) Step 1
            If Not strAddress(I) = "" Then

                '   determine whether value(s) are enabled or disabled, otherwise inherit
                If Enable = -1 Then
                    ' With Enable at -1 each entry toggles according to the byte IsEnabled reads
                    ' from the file.
                    intEnabled = IsEnabled(intFF, strAddress(I), strOriginal(I), strModified(I))
                Else
                    intEnabled = Enable
                End If

                '   calculate modified lines
                If intEnabled = 1 Then
                    ' The file holds the modified bytes, so the originals go back; passing Enable
                    ' = 1 forces this restore.
                    Add = strOriginal(I)
                ElseIf intEnabled = 0 Then
                    Add = strModified(I)
                Else
                    ' IsEnabled matched neither value, so the recovery path below rewrites all
                    ' originals.
                    Patcher = 0
                    GoTo end_Patcher
                End If

                '   modify lines
                J = 1
                ' Each pair of hex digits becomes one byte: address 100 with Add "EB0C90" writes
                ' &HEB, &H0C and &H90 at 100 to 102. In Binary mode FilePut positions count from
                ' 1.
                For lngOffset = CLng(strAddress(I)) To CLng(CLng(strAddress(I)) + Len(Add) / 2 - 1)
                    FilePut(intFF, CByte("&H" & Mid(Add, J, 2)), lngOffset)
                    J += 2
                Next lngOffset

            End If
        Next I

        '   Enter Wildcard Rule Results
        If Not strWildCards Is Nothing And intEnabled = 0 Then

            ' A flat list of triples: offset, value and a size code of 4 (Single), 2 (Short) or 1
            ' (Byte); other codes are skipped. It is applied only when the last processed entry
            ' was being patched, and a length that is not a multiple of three raises an index
            ' error handled below.
            For I = 0 To UBound(strWildCards) Step 3

                '   Single
                If strWildCards(I + 2) = "4" Then
                    FilePut(intFF, CSng(strWildCards(I + 1)), CLng(strWildCards(I)))

                    '   Integer
                ElseIf strWildCards(I + 2) = "2" Then
                    FilePut(intFF, CShort(strWildCards(I + 1)), CLng(strWildCards(I)))

                    '   Byte
                ElseIf strWildCards(I + 2) = "1" Then
                    FilePut(intFF, CByte(strWildCards(I + 1)), CLng(strWildCards(I)))
                End If

            Next I

        End If

        '   declare file closed
        FileClose(intFF)

        '   1 = Modified, 2 = Restored
        Patcher = 1 + intEnabled

        '   continue to render alterations
        frmMain.tmrRefresh.Enabled = True

        ' The result is 1 + intEnabled, and this exit skips the recovery code.
        Exit Function

err_Patcher:
        Patcher = Err.Number

end_Patcher:
        '   1 = Success
        If Patcher = 1 Or Patcher = 2 Then
            frmMain.tmrRefresh.Enabled = True
            Exit Function
        End If

        '   if errors have deemed patch modification unsuccessful
        If Patcher = 0 Then
            ' 0 means IsEnabled found neither value; any other value is a runtime error number.
            MsgBox("Patch was unsuccessful.", MsgBoxStyle.Information, "Patcher Results")
        Else
            MsgBox("An error occurred while attempting to patch, operation was cancelled.  Details below:" & vbCrLf & vbCrLf & "Error #" & Err.Number & ": " & Err.Description, MsgBoxStyle.Exclamation, "Patcher Error")
        End If

        ' The handle may still be open from the failed write, so it is closed and the file is
        ' reopened before the originals are rewritten. A file that never opened was not written.
        If Not blnOpened Then GoTo finish_Patcher
        FileClose(intFF)
        intFF = FreeFile() + 1
        FileOpen(intFF, CleanStr(strFile), OpenMode.Binary)

        '   fix original values
        For I = 0 To UBound(strAddress) Step 1
            ' Entries with an empty address were skipped, so there is nothing to revert.
            If strAddress(I) = "" Then Continue For
            J = 1
            ' Every entry is reverted, whether or not it was written, so a partly applied patch is
            ' fully undone.
            For lngOffset = CLng(strAddress(I)) To CLng(CLng(strAddress(I)) + Len(strOriginal(I)) / 2 - 1)
                FilePut(intFF, CByte("&H" & Mid(strOriginal(I), J, 2)), lngOffset)
                J += 2
            Next lngOffset
        Next I

        '   close file
        FileClose(intFF)

finish_Patcher:
        '   finish function
        frmMain.tmrRefresh.Enabled = True
        ' Returns the error number kept at err_Patcher (CleanStr above clears Err), or 0 after an
        ' IsEnabled abort.
        Exit Function

    End Function

    ''' <summary>
    ''' Judges a whole entry by one byte: the first position where the original and modified strings
    ''' differ.
    ''' </summary>
    Public Function IsEnabled(ByRef intFF As Integer, ByVal strAddress As String, ByVal strOriginal As String, ByVal strModified As String, Optional ByRef Stream As MemoryStream = Nothing) As Integer

        '   returns 0 if the file holds the original values, 1 if it holds the modified values, -1 if neither
        '   inputs:  strOriginal and strModified should NOT be "", assumed as equal

        On Error GoTo err_IsEnabled

        '   chunk out line modified for comparison
        Dim y As Integer
        Dim Byte1, Byte2, Byte3 As Byte
        Dim lngOffset As Long

        For y = 1 To Len(strOriginal) Step 2
            If Not Mid(strOriginal, y, 2) = Mid(strModified, y, 2) Then
                ' For original "8B45FC" and modified "8B4590" the first difference is at y = 5,
                ' giving address + 2.
                lngOffset = CLng(CLng(strAddress) + (y - 1) / 2)

                '   pre-binary file -> stream data
                Byte2 = CByte("&H" & Mid(strOriginal, y, 2))
                Byte3 = CByte("&H" & Mid(strModified, y, 2))
                Exit For
            End If
        Next y

        If Stream Is Nothing Then
            FileGet(intFF, Byte1, lngOffset)
        Else
            Byte1 = GetByte(CInt(lngOffset), Stream)
        End If

        If Byte1 = Byte2 Then
            Return 0
        ElseIf Byte1 = Byte3 Then
            Return 1
        End If

        Return -1

err_IsEnabled:
        ErrorEvent(Err.Number, Err.Description, Err.Source, "Patcher (IsEnabled) Error")
        ' An entry that cannot be read holds neither value.
        Return -1

    End Function

End Module
