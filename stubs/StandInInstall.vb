' Stand-in game install maker (the game itself can't be had). It writes, for one version, Game.dll,
' Engine.dll, the executable (Titan Quest.exe, or Tqit.exe for 1.10 IT) and ArchiveTool.exe into a
' folder. At every offset that the program checks or patches for that version they hold the
' original bytes the program names, so that its scan shows those mods enabled and unticked; all
' other bytes are 0. The executable gets a minimal PE header with one section, so that the
' stand-in game (tqgame.c) can load it. Run: StandInInstall.exe <folder> [version, default 1.30]
Imports System.Collections.Generic
Imports System.IO

Public Module StandInInstall

    ' The versions, in the order of the offset columns of Originals.
    Private ReadOnly Versions() As String = {"1.10 IT", "1.30", "1.20", "1.15", "1.11", "1.08", "1.01"}

    ' What CreateChecksum makes of each version's ArchiveTool.exe: four bytes, low byte first.
    Private ReadOnly Checksums() As String = {"87:32:135:86", "84:245:195:117", "140:47:90:124", "143:166:212:57", "143:164:157:57", "143:34:220:57", "144:168:148:92"}

    ' The file (G Game.dll, E Engine.dll, X the executable), the original bytes in hex, then the
    ' 1-based offset in hex for each version in turn ("-" or nothing where the version has none):
    ' SoulSeekkor's mods, Dortador's, Raven's values (0 is each one's original), no gold drops and
    ' the frozen time of day, in that order.
    Private ReadOnly Originals() As String = {
        "G 7D A49EA 93B63 93AFF 93421 9471C 949EE 94D69",
        "G D9 8E81D 85EBE 85E5A 85371 84C9E 84FE5 8531A",
        "G E8 F9004 DAFC5 DAF61 DA366 DA3F1 DA406 DA26F",
        "G 74 7C3F7 752CA 75276 7494D 74217 745E5 749B4",
        "G 2B442404 C19D 19747 19747 193F3 196C6 19465 19493",
        "G D8642404 1A997 2739D 2738F 27017 26F1C 26EB6 26F2D",
        "G D9442404 1A96F 27375 27367 26FEF 26EF4 26E8E 26F05",
        "G 740B8D8E 45A42",
        "X 74 684DA",
        "X 04 - 3CB1 3CB1",
        "X 74 93C2C 73BDC 73A2C",
        "G 898678030000 - B4265 B4201 B3B1C B4AC2 B4E52 B5063",
        "G 76068986 CDC8B",
        "G 1BC040 CDCE2 B42CF B426B B3B86 B4B2C B4EBC B50CD",
        "G 741283F8 AAA44 9755B 974F7 96E19 98114 983E6 986F4",
        "G 740D AAA49 97560 974FC 96E1E 98119 983EB 986F9",
        "G 0F95C0EB AA71F 9726D 97209 96B2B 97E26 980F8 98412",
        "G 32C0 AA724 97272 9720E 96B30 97E2B 980FD 98417",
        "G 32DB AA52F 9707D 97019 9693B 97C36 97F08 98222",
        "G 0F85AD010000 - 38A35 38A27 38990 3858D 38640 387AD",
        "G 0F85AC01 38EAC",
        "G 4C 38EEB 38A70 38A62 389CB 385C8 3867B 387E8",
        "G 4C 38F3C 38AB9 38AAB 38A14 38611 386C4 38831",
        "G A0F01610 38C45",
        "G B02D1310 - 387CC",
        "G B02B1310 - - 387BE",
        "G 181C1310 - - - 38727",
        "G 701B1310 - - - - 38324",
        "G 481B1310 - - - - - 383D7",
        "G B00A1310 - - - - - - 38544",
        "G 558BEC83EC1056578BF9E890A6FEFF8D4DFFFF1560F014108B3564F014105068903017108D4DF0FFD6 4F41A",
        "G 8D45F0508BCFE888C3FEFF8D4DF0FF159CF014108D4DFFFF1568F014108D4DFFFF1560F014105068402117108D4DF0FFD68D 4F443",
        "G 508B0683EC10 38F30",
        "G 2D343334393452345B3464346A34 2E5A21",
        "G 8D4D6B518B08 - - - - - 386B5",
        "G 558BEC83EC1056578BF9E8E9F9FEFF8B356C0D12108D45FF5068E44E13108D4DF0FFD68D45F0508BCFE85313FFFF8D4DF0FF155C0D12108D45FF5068EC4013108D4DF0FFD68D45F0508BCFE8FDF9FE - - - - - 4A0D6",
        "G E6 - - - - - 28B329",
        "G EF - - - - - 28B32B",
        "G 08311131 - - - - - 28B32D",
        "G 74088D4D E18E 1A55F 1A55F 1A20B 1A4DE 1A27D 1A2AB",
        "G 0F8592000000 - 38B47 38B39 38AA2 3869F 38752 388BF",
        "G 757C8D4D 38FD7",
        "G FF502C6A A8D03",
        "G 4DF0 4F480",
        "G 8B4E7003 AF423",
        "G 8BF1FF76 AFF0D",
        "G 74335375 187E47",
        "X 83E82053 B8D17",
        "G 00 14D300 120EE0 120DE0",
        "G 00 14D332 120EFD 120DFD",
        "G 00 14D362 120F07 120E07",
        "G 00000000 14D37D 120F22 120E22",
        "G 00 14D36F 120F14 120E14",
        "G 0F84 8245E 7AA65 7AA11 7A138 79A1E 79D8E 7A0F0",
        "G 0F85 3DD42 3C967 - 3C88E 3BEC3 3C0A4 3C5A3",
        "G 0F84 - - 3C948",
        "E 8B8BD4050000 E9E3",
        "E 8B4608680000C0416A0050E8ED47FFFF83C40C5E59C3CCCC - 1E434",
        "E 8B4608680000C0416A0050E8ED47FFFF83C40C5E59C3CCCC - - 1E3E4",
        "E 8B4608680000C0416A0050E82D45FFFF83C40C5E59C3CCCC - - - 1E584",
        "E 8B4608680000C0416A0050E8AD4EFFFF83C40C5E59C3CCCC - - - - 1D6E4",
        "E 8B4608680000C0416A0050E88D4CFFFF83C40C5E59C3CCCC - - - - - 1D4B4",
        "E 8B4608680000C0416A0050E8ED4DFFFF83C40C5E59C3CCCC - - - - - - 1DDF4"
    }

    Public Sub Main(ByVal args() As String)
        Make(args(0), If(args.Length > 1, args(1), "1.30"))
    End Sub

    Public Sub Make(ByVal strFolder As String, ByVal strVersion As String)
        Dim intColumn As Integer = Array.IndexOf(Versions, strVersion)
        If intColumn < 0 Then Throw New ArgumentException("Unknown version: " & strVersion)
        Dim strNames As New Dictionary(Of String, String) From {{"G", "Game.dll"}, {"E", "Engine.dll"}, {"X", If(intColumn = 0, "Tqit.exe", "Titan Quest.exe")}}
        Dim Patches As New List(Of Tuple(Of String, Integer, Byte()))
        Dim Sizes As New Dictionary(Of String, Integer) From {{"G", 0}, {"E", 0}, {"X", &H1000}}

        For Each strRow As String In Originals
            Dim strFields() As String = strRow.Split(" "c)
            If strFields.Length <= 2 + intColumn OrElse strFields(2 + intColumn) = "-" Then Continue For
            Dim bytValue(strFields(1).Length \ 2 - 1) As Byte
            For i As Integer = 0 To bytValue.Length - 1
                bytValue(i) = Convert.ToByte(strFields(1).Substring(2 * i, 2), 16)
            Next
            Dim intPosition As Integer = Convert.ToInt32(strFields(2 + intColumn), 16) - 1
            Patches.Add(Tuple.Create(strFields(0), intPosition, bytValue))
            Sizes(strFields(0)) = Math.Max(Sizes(strFields(0)), intPosition + bytValue.Length + 16)
        Next

        Directory.CreateDirectory(strFolder)
        For Each strFile As String In strNames.Keys
            Dim bytFile(Sizes(strFile) - 1) As Byte
            If strFile = "X" Then WritePEHeader(bytFile)
            For Each Patch In Patches
                If Patch.Item1 = strFile Then Patch.Item3.CopyTo(bytFile, Patch.Item2)
            Next
            File.WriteAllBytes(Path.Combine(strFolder, strNames(strFile)), bytFile)
        Next

        ' CreateChecksum folds the file as v = rotate-left(v, 1) + byte, with bytes 13 to 16 zeroed
        ' and the last byte left out: 16 zero bytes, then the 32 bits of the target (most
        ' significant first), then one more byte, give v = target.
        Dim strParts() As String = Checksums(intColumn).Split(":"c)
        Dim lngTarget As Long = 0
        For i As Integer = 3 To 0 Step -1
            lngTarget = lngTarget * 256 + CLng(strParts(i))
        Next
        Dim bytTool(16 + 32) As Byte
        For i As Integer = 0 To 31
            bytTool(16 + i) = CByte((lngTarget >> (31 - i)) And 1)
        Next
        File.WriteAllBytes(Path.Combine(strFolder, "ArchiveTool.exe"), bytTool)

        ' The program names some of these files in lower case as well (game.dll, engine.dll, and the
        ' game.bak and engine.bak that its scan makes), which Windows does not tell apart. On a
        ' case-sensitive file system, links join each pair.
        For Each strLink As String() In {({"game.dll", "Game.dll"}), ({"engine.dll", "Engine.dll"}), ({"Game.bak", "game.bak"}), ({"Engine.bak", "engine.bak"})}
            If Not File.Exists(Path.Combine(strFolder, strLink(0))) Then symlink(strLink(1), Path.Combine(strFolder, strLink(0)))
        Next
    End Sub

    Private Declare Function symlink Lib "libc" (ByVal strTarget As String, ByVal strLink As String) As Integer

    ' One section from file position &H1000 to the end, loaded at ImageBase &H400000 + RVA &H1000.
    Private Sub WritePEHeader(ByVal bytFile() As Byte)
        Dim intRaw As Integer = bytFile.Length - &H1000
        PutValue(bytFile, 0, &H5A4D, 2)           ' "MZ"
        PutValue(bytFile, &H3C, &H80, 4)          ' where the PE header starts
        PutValue(bytFile, &H80, &H4550, 4)        ' "PE"
        PutValue(bytFile, &H84, &H14C, 2)         ' i386
        PutValue(bytFile, &H86, 1, 2)             ' one section
        PutValue(bytFile, &H94, &HE0, 2)          ' size of the optional header
        PutValue(bytFile, &H98, &H10B, 2)         ' PE32
        PutValue(bytFile, &H98 + 28, &H400000, 4) ' ImageBase
        Dim intSection As Integer = &H98 + &HE0
        PutValue(bytFile, intSection, &H7865742E, 4) ' ".tex"
        PutValue(bytFile, intSection + 4, &H74, 4)   ' "t"
        PutValue(bytFile, intSection + 8, intRaw, 4)
        PutValue(bytFile, intSection + 12, &H1000, 4)
        PutValue(bytFile, intSection + 16, intRaw, 4)
        PutValue(bytFile, intSection + 20, &H1000, 4)
    End Sub

    Private Sub PutValue(ByVal bytFile() As Byte, ByVal intPosition As Integer, ByVal intValue As Integer, ByVal intWidth As Integer)
        Array.Copy(BitConverter.GetBytes(intValue), 0, bytFile, intPosition, intWidth)
    End Sub

End Module
