#Region "Imports Statements"
Option Strict On
Option Explicit On

Imports VB = Microsoft.VisualBasic
#End Region

''' <summary>
''' Shared helpers: an error message box, trailing-backslash trimming, a file-or-folder existence
''' check, opening a link, and finding the documents and save-data folders. MyDocuments and
''' ITSaveData return the string "N/A" instead of a path when the documents folder is unknown.
''' </summary>
Friend Module modOther

#Region "Globals"

    ''' <summary>
    ''' Appended to every ErrorEvent message box title.
    ''' </summary>
    Public Const strAppTitle As String = "BelsaRia's TQ Portable.NET"

#End Region

#Region "Error Handler"

    Public Sub ErrorEvent(ByVal intNum As Integer, ByVal strDesc As String, ByVal strSource As String, ByVal strTitleBar As String)

        ' VB error numbers 13 (type mismatch) and 5 (invalid procedure call) are dropped without
        ' any message.
        If intNum = 13 Or intNum = 5 Then Exit Sub
        MsgBox("Error #" & intNum & ": " & strDesc & vbCrLf & Err.Source, MsgBoxStyle.Exclamation, strAppTitle & " " & strTitleBar)

    End Sub

#End Region

#Region "Cleans Given String"

    Public Function CleanStr(ByVal strString As String) As String

        On Error GoTo err_CleanStr

        ' Removes only one trailing backslash, so "C:\Game\" becomes "C:\Game"; Patcher passes its
        ' file name through here before opening it.
        If VB.Right(strString, 1) = "\" Then strString = VB.Left(strString, Len(strString) - 1)
        Replace(VB.Right(strString, 15), "//", "/")

        Return strString

err_CleanStr:
        ErrorEvent(Err.Number, Err.Description, Err.Source, "(Clean String Error)")
        Return ""

    End Function

#End Region

#Region "Determines whether path exists"

    Public Function Exists(ByVal strPath As String) As Boolean

        On Error Resume Next

        ' Stays True unless the path is neither a file nor a directory; under On Error Resume Next
        ' an exception in either check also leaves it True.
        Exists = True
        If Not FileIO.FileSystem.FileExists(strPath) And Not FileIO.FileSystem.DirectoryExists(strPath) Then Exists = False

    End Function

#End Region

#Region "OpenWeb"

    Public Sub OpenWeb(ByVal strURL As String)

        Dim lngReturn As Long

        lngReturn = ShellExecute(frmMain.Handle.ToInt32, "open", strURL, "0", "0", SW_SHOWNORMAL)

        ' ShellExecute returns 31 when no application is associated with the link, so the Windows
        ' "Open with" dialog is offered instead.
        If lngReturn = SE_ERR_NOASSOC Then
            MsgBox("Couldn't load the default web application!")
            Shell("rundll32.exe shell32.dll,OpenAs_RunDLL " & strURL, AppWinStyle.NormalFocus)
        End If

    End Sub

#End Region

#Region "Get Documents Folder Directory"

    Public Function MyDocuments() As String

        On Error GoTo err_MyDocuments

        Dim strTmp As String

        strTmp = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        If strTmp = "" Then Return "N/A"

        Return strTmp

err_MyDocuments:
        ErrorEvent(Err.Number, Err.Description, Err.Source, "(MyDocuments() Function Error)")
        Return strTmp

    End Function

#End Region

#Region "Grabs Immortal Throne SaveData Folder Directory (User Independent)"

    Public Function ITSaveData() As String

        On Error GoTo err_ITSaveData

        ' Passes the "N/A" marker on rather than appending the subfolder to it.
        If MyDocuments() = "N/A" Then Return "N/A"

        Return MyDocuments() & "\My Games\Titan Quest - Immortal Throne\SaveData"

err_ITSaveData:
        ErrorEvent(Err.Number, Err.Description, Err.Source, "(ITSaveData() Function Error)")

    End Function

#End Region

End Module
