Imports System.Linq
Imports System.Text

''' <summary>The caravan fix, the restore from .bak and Patch Game.</summary>
Public Class FileTests

    ' A caravan file: its check at 1, the length of its stored path at 53, the path from 57, then data.
    Private Shared Sub WriteCaravan(ByVal Name As String, ByVal StoredPath As String)
        Directory.CreateDirectory(Path.GetDirectoryName(Name))
        ' Fifty-six zero bytes make up the header, so the check in the first four bytes starts as
        ' 0 and only the first byte of the length field is set. CByte throws OverflowException for
        ' a path of more than 255 characters. For the 37-character path used below, the file is 56
        ' + 37 + 5 = 98 bytes.
        Dim Data As New List(Of Byte)(New Byte(55) {})
        Data(52) = CByte(StoredPath.Length)
        Data.AddRange(Encoding.ASCII.GetBytes(StoredPath))
        Data.AddRange({1, 2, 3, 4, 5})
        File.WriteAllBytes(Name, Data.ToArray())
    End Sub

    Private Shared Function StoredPath(ByVal Name As String) As String
        Dim Data() As Byte = File.ReadAllBytes(Name)
        ' Reads back exactly as many characters as byte 53 gives, so a path that the fix rewrote
        ' with a new length comes back whole.
        Return Encoding.ASCII.GetString(Data, 56, Data(52))
    End Function

    <Fact>
    Public Sub FixCaravanFilesMendsPathThenCheck()
        Run(Sub()
                ' Backslashes only, as in the Windows paths that the fix compares.
                Dim Character As String = Folder.Replace("/", "\") & "\Caravans\_Hero"
                Dim Caravan As String = Character & "\winsys.dxb"
                WriteCaravan(Caravan, "C:\Old\SaveData\Main\_Hero\winsys.dxb")
                ' The return values checked here are 1 after the stored path is rewritten, 0 when
                ' path and check already agree, and 2 when only the check is wrong.
                Assert.Equal(1S, FixCaravanFiles(Character))
                Assert.Equal(Caravan, StoredPath(Caravan))
                Assert.Equal(CreateCaravanCheck(Caravan), BitConverter.ToInt32(File.ReadAllBytes(Caravan), 0))
                ' The five trailing bytes must follow the new path directly, so the data after the
                ' path has moved by the difference in length between the old path and the new one.
                Assert.Equal({1, 2, 3, 4, 5}, File.ReadAllBytes(Caravan).Skip(56 + Caravan.Length).Select(Function(Item) CInt(Item)).ToArray())
                Assert.True(File.Exists(Caravan & "fixbak"))
                Assert.Equal(0S, FixCaravanFiles(Character))
                ' Overwriting the first four bytes breaks the check and leaves the mended path in
                ' place.
                Using Stream As New FileStream(Caravan, FileMode.Open)
                    Stream.Write({9, 9, 9, 9}, 0, 4)
                End Using
                Assert.Equal(2S, FixCaravanFiles(Character))
                Assert.Equal(CreateCaravanCheck(Caravan), BitConverter.ToInt32(File.ReadAllBytes(Caravan), 0))
            End Sub)
    End Sub

    <Fact>
    Public Sub FixAllCaravanFilesWalksTheSaveFolders()
        Run(Sub()
                Dim SaveData As String = ITSaveData()
                ' The Finally below deletes the folder two levels above SaveData, so the test
                ' stops rather than delete a folder it did not make.
                Assert.False(Directory.Exists(SaveData), "Run the tests with HOME set to an empty folder: " & SaveData & " exists.")
                Try
                    WriteCaravan(SaveData & "\Main\_Hero\winsys.dxb", "C:\Old\Main\_Hero\winsys.dxb")
                    Directory.CreateDirectory(SaveData & "\Main\_NoCaravan")
                    ' No User folder: players without custom-map characters have none.
                    WriteCaravan(SaveData & "\Sys\winsys.dxb", "C:\Old\SaveData\Sys\winsys.dxb")
                    ' Messages(0) is the prompt and Messages(1) is the summary. The folder without
                    ' a caravan adds to no count, and Sys\winsys.dxb shows up only as the shared
                    ' storage line.
                    Click(Window.cmdFixAllCF)
                    Assert.StartsWith("This feature will search for all caravan files", Messages(0))
                    Assert.Equal("Process completed successfully!" & vbCrLf & vbCrLf & "Characters With Caravans Unmodified: 0" & vbCrLf & "Characters With Paths Modified: 1" & vbCrLf & "Characters With Integrity Checks Recalculated: 1" & vbCrLf & "Shared Storage Updated=True" & vbCrLf & "Errors: 0", Messages(1))
                    Assert.Equal(SaveData & "\Main\_Hero\winsys.dxb", StoredPath(SaveData & "\Main\_Hero\winsys.dxb"))
                Finally
                    ' Backslashes become slashes so that GetDirectoryName splits the path on
                    ' Linux, where a backslash is an ordinary file name character.
                    Directory.Delete(Path.GetDirectoryName(Path.GetDirectoryName(SaveData.Replace("\", "/"))), True)
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub RestoreCopiesTheBackupsBack()
        Run(Sub()
                Install("1.30")
                Choose("1.30")
                ' Both writes put non-original bytes at the 1.30 sites of potion stacking and the
                ' permanent patch, so the restore has something to undo.
                Put("Game.dll", &HB4265, "909090909090")
                Put("Titan Quest.exe", &H3CB1, "00")
                Click(Window.cmdRestore)
                Assert.Contains(Messages, Function(Text) Text.EndsWith(" files successfully restored!"))
                Assert.Equal("898678030000", Bytes("Game.dll", &HB4265, 6))
                Assert.Equal("04", Bytes("Titan Quest.exe", &H3CB1, 1))
                Assert.False(Window.chkBmanPotionStacking.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub PatchGameWritesTheRunningGamesMemory()
        Run(Sub()
                Install("1.30")
                Choose("1.30")
                Messages.Clear()
                Click(Window.cmdPatchGame)
                Assert.StartsWith("Titan Quest is not running", Messages.Single())
                ' The test waits for the line ready on the redirected output before it reads the
                ' game's memory, so the read does not race the start-up.
                Dim Game As Process = Process.Start(New ProcessStartInfo(Path.Combine(Folder, "tqgame"), """" & Path.Combine(Folder, "Titan Quest.exe") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Try
                    Assert.Equal("ready", Game.StandardOutput.ReadLine())
                    Dim Value As Short
                    Dim Done As Integer
                    ' The stand-in exe's one section starts at file position &H1000, loaded at &H400000 + &H1000.
                    ReadProcessMemory(Game.Id, &H403CB0, Value, 1, Done)
                    ' 4 is the original byte that the test install wrote at 1-based 3CB1, which is
                    ' file position &H3CB0. That is &H2CB0 into the section, so the address is
                    ' &H401000 + &H2CB0 = &H403CB0.
                    Assert.Equal(4S, Value)
                    Messages.Clear()
                    Click(Window.cmdPatchGame)
                    Assert.StartsWith("Titan Quest has been patched", Messages.Single())
                    ReadProcessMemory(Game.Id, &H403CB0, Value, 1, Done)
                    Assert.Equal(0S, Value)
                    Messages.Clear()
                    Click(Window.cmdPatchGame)
                    Assert.Equal("Titan Quest is already patched!", Messages.Single())
                    ' Patch Game changes only the running game's memory, and the executable on
                    ' disk still holds the original 04.
                    Assert.Equal("04", Bytes("Titan Quest.exe", &H3CB1, 1))
                Finally
                    ' Killing the process in Finally means a failed assertion leaves no game
                    ' running, and WaitForExit holds the test until the process has ended.
                    Game.Kill()
                    Game.WaitForExit()
                End Try
            End Sub)
    End Sub

End Class
