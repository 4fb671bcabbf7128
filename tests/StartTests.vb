Imports System.Linq

''' <summary>The start, version detection and choice, the refresh, the labels and the exit.</summary>
Public Class StartTests

    <Fact>
    Public Sub StartOpensTheWindowAndDetectsTheVersion()
        Run(Sub()
                Install("1.30")
                ' The tabs must appear in exactly this order.
                Assert.Equal({"Dortador", "Raven", "SoulSeekkor", "MaxSound", "AGRU", "User Created"}, Window.tabMain.TabPages.Cast(Of TabPage)().Select(Function(Page) Page.Text).ToArray())
                Assert.Equal(7, Window.cboVersion.Items.Count)
                ' Showing the form runs its start-up. That start-up must detect 1.30 from the
                ' installed files, enable the 1.30 boxes, announce a backup and write Game.bak.
                Window.Show()
                Assert.Equal("1.30", Window.cboVersion.Text)
                Assert.True(Window.chkBmanPotionStacking.Enabled)
                Assert.Contains(Messages, Function(Text) Text.StartsWith("A backup file of your game.dll"))
                Assert.True(File.Exists(Path.Combine(Folder, "Game.bak")))
            End Sub)
    End Sub

    <Fact>
    Public Sub ChecksumDetects115()
        Run(Sub()
                Install("1.15")
                ' CreateChecksum returns the name of the version it detects from the installed
                ' files.
                Assert.Equal("1.15", CreateChecksum())
            End Sub)
    End Sub

    <Fact>
    Public Sub ChoosingImmortalThroneScansItsFiles()
        Run(Sub()
                Install("1.10 IT")
                ' Selecting another version first makes the next assignment a real change, so the
                ' selection handler runs for 1.10 IT.
                Window.cboVersion.SelectedItem = "1.30"
                Window.cboVersion.SelectedItem = "1.10 IT"
                Assert.True(Window.chkBmanShowHidden.Enabled)
                Assert.True(Window.chkBmanShowItemsToggle.Enabled)
                Assert.False(Window.chkBmanShowHidden.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub RefreshTicksEnablesOrGreysEachBoxFromTheFile()
        Run(Sub()
                Install("1.30")
                ' Choose sets the version and raises one refresh tick by hand rather than waiting
                ' for the timer.
                Choose("1.30")
                Assert.True(Window.chkBmanPotionStacking.Enabled)
                Assert.False(Window.chkBmanPotionStacking.Checked)
                ' With these bytes at that offset, the refresh must tick the box and colour it
                ' blue. With the bytes written further down, it must grey the box out and untick
                ' it.
                Put("Game.dll", &HB4265, "909090909090")
                Refresh()
                Assert.True(Window.chkBmanPotionStacking.Checked)
                Assert.Equal(System.Drawing.Color.Blue, Window.chkBmanPotionStacking.ForeColor)
                Put("Game.dll", &HB4265, "123456")
                Refresh()
                Assert.False(Window.chkBmanPotionStacking.Enabled)
                Assert.False(Window.chkBmanPotionStacking.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub EveryInformationLabelAnswers()
        Run(Sub()
                ' Collects every "?" label on every tab. There must be 33, and each must answer a
                ' click with exactly one message starting "Mod Type: ".
                Dim Labels = Window.tabMain.TabPages.Cast(Of TabPage)().SelectMany(Function(Page) Page.Controls.OfType(Of Label)()).Where(Function(Item) Item.Text = "?").ToList()
                Assert.Equal(33, Labels.Count)
                For Each Item As Label In Labels
                    ' Clearing for each label lets Assert.Single count only the messages from this
                    ' click.
                    Messages.Clear()
                    Click(Item)
                    Assert.Single(Messages)
                    Assert.StartsWith("Mod Type: ", Messages(0))
                Next
                Messages.Clear()
                Click(Window.lblPatchGame)
                Assert.Contains("not used for Immortal Throne", Messages.Single())
            End Sub)
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindow()
        Run(Sub()
                ' Window reads the My.Forms default instance, which is created anew after
                ' disposal. The form is therefore held in a local, so that IsDisposed is checked
                ' on the same form that was closed.
                Dim Closing As frmMain = Window
                Closing.Show()
                Closing.cmdExit.PerformClick()
                Assert.True(Closing.IsDisposed)
            End Sub)
    End Sub

End Class
