Imports System.Linq
''' <summary>The mod boxes of every tab, run as a user's clicks on the program's own form.</summary>
Public Class ModTests

    <Fact>
    Public Sub PotionStackingTogglesGameDll()
        Run(Sub()
                Install("1.30")
                Choose("1.30")
                Tick(Window.chkBmanPotionStacking)
                ' Six 90 bytes, the x86 one-byte no-op, replace the six original bytes
                ' 898678030000 at the 1.30 offset, and a second tick writes the originals back.
                Assert.Equal("909090909090", Bytes("Game.dll", &HB4265, 6))
                Assert.True(Window.chkBmanPotionStacking.Checked)
                Tick(Window.chkBmanPotionStacking)
                Assert.Equal("898678030000", Bytes("Game.dll", &HB4265, 6))
                Assert.False(Window.chkBmanPotionStacking.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub UnsupportedVersionsChangeNoFile()
        Run(Sub()
                Install("1.30")
                Dim Before() As Byte = File.ReadAllBytes(Path.Combine(Folder, "Game.dll"))
                ' Four ticks must give four warnings: two under N/A, and two more for these two
                ' mods under 1.30. Game.dll must stay byte for byte the same.
                Choose("N/A")
                Tick(Window.chkBmanRelicsInUniques)
                Tick(Window.chkRavenStatsPerLevel)
                Choose("1.30")
                Tick(Window.chkBmanRockinCriticals)
                Tick(Window.chkBmanShowHidden)
                Assert.Equal(4, Messages.FindAll(Function(Text) Text.StartsWith("Your game version has not been set")).Count)
                Assert.Equal(Before, File.ReadAllBytes(Path.Combine(Folder, "Game.dll")))
            End Sub)
    End Sub

    <Fact>
    Public Sub ImmortalThroneTogglesBothWays()
        Run(Sub()
                Install("1.10 IT")
                Choose("1.10 IT")
                Tick(Window.chkBmanRemoveCommonItems)
                Assert.Equal("E96700FA", Bytes("Game.dll", &HAF423, 4))
                Assert.True(Window.chkBmanRemoveCommonItems.Checked)
                Tick(Window.chkSSUndoMasteryAnytime)
                ' In the 1.10 IT executable the short conditional jump 74 becomes the
                ' unconditional short jump EB.
                Assert.Equal("EB", Bytes("Tqit.exe", &H93C2C, 1))
                Assert.True(Window.chkSSUndoMasteryAnytime.Checked)
                Tick(Window.chkBmanRemoveCommonItems)
                Assert.Equal("8B4E7003", Bytes("Game.dll", &HAF423, 4))
                Assert.False(Window.chkBmanRemoveCommonItems.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub UniqueChanceForMonstersIsWrittenAndCleared()
        Run(Sub()
                Install("1.10 IT")
                Choose("1.10 IT")
                ' The answer 30001 is not written, so the two bytes keep their original 4DF0. The
                ' answer 12 is then written as a 16-bit little-endian value, 0C 00, and shows in
                ' the box's text.
                Answers.Enqueue("30001")
                Tick(Window.chkBmanUniqueChanceMultiplier)
                Assert.Equal("4DF0", Bytes("Game.dll", &H4F480, 2))
                Answers.Enqueue("12")
                Tick(Window.chkBmanUniqueChanceMultiplier)
                Assert.Equal("0C00", Bytes("Game.dll", &H4F480, 2))
                Assert.Equal("Unique Chance Multiplier X12 (Monsters)", Window.chkBmanUniqueChanceMultiplier.Text)
                ' No answer is queued for this third tick, which restores 4DF0 and clears the box.
                Tick(Window.chkBmanUniqueChanceMultiplier)
                Assert.Equal("4DF0", Bytes("Game.dll", &H4F480, 2))
                Assert.False(Window.chkBmanUniqueChanceMultiplier.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub RavenValuesAreSetAndCleared()
        Run(Sub()
                Install("1.30")
                Choose("1.30")
                Answers.Enqueue("5")
                Tick(Window.chkRavenStatsPerLevel)
                ' The test install holds 0 at each of these value offsets. The answer 5 goes in as
                ' one byte, and unticking writes 0 back and drops the value from the text.
                Assert.Equal("05", Bytes("Game.dll", &H120EFD, 1))
                Assert.Equal("Stat Points Gained Per Level Is 5", Window.chkRavenStatsPerLevel.Text)
                Tick(Window.chkRavenStatsPerLevel)
                Assert.Equal("00", Bytes("Game.dll", &H120EFD, 1))
                Assert.Equal("Stat Points Gained Per Level", Window.chkRavenStatsPerLevel.Text)
                Answers.Enqueue("3")
                Tick(Window.chkRavenChanceMultiplier)
                ' The answer 3 is not stored as itself: the four bytes read 100 as a little-endian
                ' integer.
                Assert.Equal("64000000", Bytes("Game.dll", &H120F22, 4))
                Assert.Equal("Unique Chance Multiplier X3 (Chests)", Window.chkRavenChanceMultiplier.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub RavenValuesOutOfRangeChangeNoFile()
        Run(Sub()
                Install("1.30")
                Choose("1.30")
                Dim Before() As Byte = File.ReadAllBytes(Path.Combine(Folder, "Game.dll"))
                ' The answers 251, 1 and 2.5 each bring a "The value must be" message. The fourth
                ' tick has no queued answer, stands for a cancelled box and brings none, hence the
                ' count of 3.
                Answers.Enqueue("251")
                Tick(Window.chkRavenExperienceMultiplier)
                Answers.Enqueue("1")
                Tick(Window.chkRavenChanceMultiplier)
                Answers.Enqueue("2.5")
                Tick(Window.chkRavenChestItems)
                ' A cancelled input box
                Tick(Window.chkRavenSkillsPerLevel)
                Assert.Equal(3, Messages.FindAll(Function(Text) Text.StartsWith("The value must be")).Count)
                Assert.Equal(Before, File.ReadAllBytes(Path.Combine(Folder, "Game.dll")))
                Assert.False(Window.chkRavenExperienceMultiplier.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub IgnoreItemRequirementsTogglesGameDll()
        Run(Sub()
                Install("1.30")
                Choose("1.30")
                Tick(Window.chkSSIgnoreItemRequirements)
                ' The 1.30 site holds the single original byte 7D, which the tick replaces with 90
                ' and the untick restores.
                Assert.Equal("90", Bytes("Game.dll", &H93B63, 1))
                Assert.True(Window.chkSSIgnoreItemRequirements.Checked)
                Tick(Window.chkSSIgnoreItemRequirements)
                Assert.Equal("7D", Bytes("Game.dll", &H93B63, 1))
                Assert.False(Window.chkSSIgnoreItemRequirements.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub PermanentPatchGameServesOnly120And130()
        Run(Sub()
                Install("1.30")
                ' The files come from the 1.30 install, but 1.20 is chosen. The test expects the
                ' same site, 1-based 3CB1 of the executable, for both versions, so the byte
                ' changes from 04 to 00.
                Choose("1.20")
                Tick(Window.chkSSPermanentPatchGame)
                Assert.Equal("00", Bytes("Titan Quest.exe", &H3CB1, 1))
                Assert.True(Window.chkSSPermanentPatchGame.Checked)
                ' Under 1.15 the tick only warns and leaves the byte at 00.
                Choose("1.15")
                Tick(Window.chkSSPermanentPatchGame)
                Assert.Equal("00", Bytes("Titan Quest.exe", &H3CB1, 1))
                Assert.StartsWith("Your game version has not been set", Messages.Last())
            End Sub)
    End Sub

    <Fact>
    Public Sub OutdatedIgnoreItemRequirementsIsRemovedAsTwoBytes()
        Run(Sub()
                Install("1.30")
                ' EB00 is put where the scan looks for the outdated form. Choosing 1.30 runs the
                ' scan, which writes 7404 over those two bytes only and leaves ABCDEF as it was.
                Put("Game.dll", &H76764, "EB00ABCDEF")
                Choose("1.30")
                Assert.Equal("7404ABCDEF", Bytes("Game.dll", &H76764, 5))
                Assert.Contains("An outdated version of the 'Ignore Item Requirements' mod was found, removing!", Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub FreezeTimeWritesTheHour()
        Run(Sub()
                Install("1.30")
                Choose("1.30")
                ' The answer 25 is refused and Engine.dll keeps its first original byte 8B. For
                ' 12.5 the site becomes B8 followed by the float 12.5: 12.5 is 1.5625 × 2^3, the
                ' exponent is 127 + 3 = 130, which gives 0x41480000, stored low byte first as 00
                ' 00 48 41.
                Answers.Enqueue("25")
                Tick(Window.chkMaxSoundFreezeTime)
                Assert.Equal("8B", Bytes("Engine.dll", &H1E434, 1))
                Answers.Enqueue("12.5")
                Tick(Window.chkMaxSoundFreezeTime)
                Assert.Equal("B800004841", Bytes("Engine.dll", &H1E434, 5))
                Assert.Equal("Freeze Time Of Day <12.5>", Window.chkMaxSoundFreezeTime.Text)
                ' Unticking writes back the original bytes, which start 8B46086800.
                Tick(Window.chkMaxSoundFreezeTime)
                Assert.Equal("8B46086800", Bytes("Engine.dll", &H1E434, 5))
            End Sub)
    End Sub

    <Fact>
    Public Sub NoGoldDropsPatchesBothSites()
        Run(Sub()
                Install("1.30")
                Choose("1.30")
                ' At both sites the conditional jump 0F 84 or 0F 85 becomes 90 E9, an x86 no-op
                ' followed by an unconditional jump that takes its displacement from the four
                ' bytes after it.
                Tick(Window.chkAGRUNoGoldDrops)
                Assert.Equal("90E9", Bytes("Game.dll", &H7AA65, 2))
                Assert.Equal("90E9", Bytes("Game.dll", &H3C967, 2))
                Assert.True(Window.chkAGRUNoGoldDrops.Checked)
            End Sub)
    End Sub

End Class
