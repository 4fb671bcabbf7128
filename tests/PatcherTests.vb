Imports System.Linq

''' <summary>Patcher's rules, on a file of the tests' folder.</summary>
Public Class PatcherTests

    ''' <summary>
    ''' Every call works on Patch.bin in the tests' folder and passes Nothing for the wildcards and
    ''' -1 as the last argument. Offsets are 1-based hex, so "&amp;H1" is the first byte, as Bytes
    ''' reads it back.
    ''' </summary>
    Private Shared Function Patch(ByVal Offsets() As String, ByVal Originals() As String, ByVal Modified() As String) As Long
        Return Patcher(Path.Combine(Folder, "Patch.bin"), Offsets, Originals, Modified, Nothing, -1)
    End Function

    <Fact>
    Public Sub InputsThatDoNotPairChangeNothing()
        Run(Sub()
                File.WriteAllBytes(Path.Combine(Folder, "Patch.bin"), {&H11, &H22, &H33, &H44})
                ' Two offsets against one original and one replacement is a count mismatch, so
                ' Patcher returns 0 and leaves the file as it was.
                Assert.Equal(0L, Patch({"&H1", "&H3"}, {"11"}, {"99"}))
                ' The same bytes as original and replacement are refused.
                Assert.Equal(0L, Patch({"&H1"}, {"11"}, {"11"}))
                ' Two original bytes against one replacement byte are refused as well.
                Assert.Equal(0L, Patch({"&H1"}, {"1122"}, {"99"}))
                ' Each refused call adds exactly one message, in call order.
                Assert.Equal({"Number of given inputs must be equal!", "Code input cannot be equal!", "Code input length must be equal!"}, Messages.ToArray())
                Assert.Equal("11223344", Bytes("Patch.bin", 1, 4))
            End Sub)
    End Sub

    <Fact>
    Public Sub AppliesThenRestores()
        Run(Sub()
                File.WriteAllBytes(Path.Combine(Folder, "Patch.bin"), {&H11, &H22, &H33, &H44})
                ' The file holds both originals, so both pairs are written and 1 is returned. The
                ' identical call that follows finds the replacements and writes the originals
                ' back, returning 2.
                Assert.Equal(1L, Patch({"&H1", "&H3"}, {"1122", "33"}, {"9999", "EB"}))
                Assert.Equal("9999EB44", Bytes("Patch.bin", 1, 4))
                Assert.Equal(2L, Patch({"&H1", "&H3"}, {"1122", "33"}, {"9999", "EB"}))
                Assert.Equal("11223344", Bytes("Patch.bin", 1, 4))
            End Sub)
    End Sub

    <Fact>
    Public Sub NeitherValueFoundWritesEveryOriginalBack()
        Run(Sub()
                File.WriteAllBytes(Path.Combine(Folder, "Patch.bin"), {&H99, &H99, &H55, &H44})
                ' Offset 1 holds its replacement, but offset 3 holds 55, which is neither 33 nor
                ' EB. The call therefore returns 0 and writes every original, leaving 11223344.
                Assert.Equal(0L, Patch({"&H1", "&H3"}, {"1122", "33"}, {"9999", "EB"}))
                Assert.Equal("11223344", Bytes("Patch.bin", 1, 4))
                Assert.Equal({"Patch was unsuccessful."}, Messages.ToArray())
                ' An entry with an empty address is skipped on the way back too.
                Put("Patch.bin", 1, "55")
                Assert.Equal(0L, Patch({"&H1", ""}, {"11", "00"}, {"99", "00"}))
                Assert.Equal("11223344", Bytes("Patch.bin", 1, 4))
                ' An offset past the end of the file holds neither value, so nothing is patched.
                Assert.Equal(0L, Patch({"&H9"}, {"11"}, {"99"}))
                ' Messages keeps growing within a test, so only the latest one is checked.
                Assert.Equal("Patch was unsuccessful.", Messages.Last())
            End Sub)
    End Sub

    <Fact>
    Public Sub ErrorsAreReportedWithTheirNumber()
        Run(Sub()
                File.WriteAllBytes(Path.Combine(Folder, "Patch.bin"), {&H11, &H22, &H33, &H44})
                ' Wildcards that are not in threes fail after the write, and the original goes back.
                Assert.Equal(9L, Patcher(Path.Combine(Folder, "Patch.bin"), {"&H1"}, {"11"}, {"99"}, {"&H2", "5"}, -1))
                Assert.Equal("11223344", Bytes("Patch.bin", 1, 4))
                ' A file that is in use can't be opened at all.
                Using Stream As New FileStream(Path.Combine(Folder, "Patch.bin"), FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                    ' The FileShare.None lock makes Patcher's own open fail, so any nonzero error
                    ' number passes. The lock is released before the bytes are read back.
                    Assert.NotEqual(0L, Patch({"&H1"}, {"11"}, {"99"}))
                End Using
                Assert.Equal("11223344", Bytes("Patch.bin", 1, 4))
                ' After both failures the refresh timer must still be running.
                Assert.True(Window.tmrRefresh.Enabled)
                ' Each failed call reports one message with this prefix, so two are expected.
                Assert.Equal(2, Messages.Where(Function(Text) Text.StartsWith("An error occurred while attempting to patch")).Count())
            End Sub)
    End Sub

End Class
