Imports System.IO
''' <summary>
''' Decides, for each optional patch, whether the game's three program files hold its applied bytes,
''' its original bytes or neither, and sets the matching checkbox on frmMain. CheckITMods works
''' through the files in a fixed order: backups first, then game.dll, engine.dll and Tqit.exe. Each
''' file section has its own guard and runs between one OpenFile call and one Close on the shared
''' objStream. Every check reads a Byte, Short, Integer or Single at an offset that exists only for
''' the "1.10 IT" version and compares it with known values. The module-level strColor array is used
''' by one check only, and any runtime error ends the run in ErrorEvent.
''' </summary>
Module modModsIT
    ''' <summary>
    ''' Holds colour values for the one check that reports through IsEnabled: index 0 for the
    ''' unpatched result and index 1 for the patched one. CStr stores them as decimal strings, and
    ''' CInt turns them back into an Integer before ColorTranslator.FromOle reads it as a system
    ''' colour (index 0) or a blue-green-red value (index 1). Both entries are refilled at the start
    ''' of every call.
    ''' </summary>
    Private strColor(1) As String
    ''' <summary>
    ''' Every check block below has the same shape: a version gate that sets the offset, a read at
    ''' that offset, and a three-way match. To add a patch, copy a block and change its offset, its
    ''' read width and its two known values. Because On Error jumps straight to the handler, an
    ''' error in one block leaves every later checkbox in whatever state it had before this call.
    ''' </summary>
    Sub CheckITMods()
        ' Any runtime error, from the file copies, the binary write or any of the reads, jumps to
        ' errHandle. Nothing after the failing statement runs.
        On Error GoTo errHandle

        ' i carries the offset of the current check. Each block sets it back to 0, and only the
        ' "1.10 IT" branch gives it a positive value, so the test i > 0 also means "this version
        ' has an offset for this patch".
        Dim i As Integer
        Dim b As Byte
        Dim s As Short
        Dim si As Single
        ' l is a signed Integer. A stored value with its top bit set therefore compares as a
        ' negative number, which is why several of the expected values below are negative.
        Dim l As Integer
        Dim offset As Integer
        ' The same stream variable is passed to every OpenFile call and closed after each file's
        ' checks. All reads between an OpenFile and its Close therefore see that one file's bytes.
        Dim objStream As New MemoryStream
        ' handle is used only by the outdated-patch write, and status only by the IsEnabled check.
        Dim handle As Integer
        Dim status As Integer

        'colors
        strColor(0) = CStr(&H80000012)
        ' Read only by the remove-broken-items check, where the status returned by IsEnabled
        ' selects the index.
        strColor(1) = CStr(&HFF0000)

        ' A backup is made only when the .bak is absent and the original exists. An existing
        ' backup is therefore never overwritten, and later runs do not show the message again. And
        ' does not short-circuit, so both Exists calls always run.
        If Exists(Application.StartupPath & "\game.bak") = False And Exists(Application.StartupPath & "\game.dll") Then
            ' The copy goes through CleanStr for both paths, while the Exists tests above use the
            ' raw paths.
            FileCopy(CleanStr(Application.StartupPath & "\game.dll"), CleanStr(Application.StartupPath & "\game.bak"))
            MsgBox("A backup file of your IT game.dll has been created for your convenience, if you encounter any problems, simply restore this file (game.bak).", MsgBoxStyle.OkOnly, "File Backup")
        End If

        ' Same once-only rule as for game.dll, applied to engine.dll.
        If Exists(Application.StartupPath & "\engine.bak") = False And Exists(Application.StartupPath & "\engine.dll") Then
            FileCopy(CleanStr(Application.StartupPath & "\engine.dll"), CleanStr(Application.StartupPath & "\engine.bak"))
            MsgBox("A backup file of your IT engine.dll has been created for your convenience, if you encounter any problems, simply restore this file (engine.bak).", MsgBoxStyle.OkOnly, "File Backup")
        End If

        ' Same rule for the executable. The backups come before the binary write further down, and
        ' a failed copy jumps to the handler, so that write never runs on a game.dll without a
        ' .bak beside it.
        If Exists(Application.StartupPath & "\Tqit.bak") = False And Exists(Application.StartupPath & "\Tqit.exe") Then
            FileCopy(CleanStr(Application.StartupPath & "\Tqit.exe"), CleanStr(Application.StartupPath & "\Tqit.bak"))
            MsgBox("A backup file of your Tqit.exe has been created for your convenience, if you encounter any problems, simply restore this file (Tqit.bak).", MsgBoxStyle.OkOnly, "File Backup")
        End If

        ' Disabled on every run, whatever the version or file contents; nothing in this routine
        ' enables it again.
        frmMain.chkSSPermanentPatchGame.Enabled = False

        ' The game.dll section runs only when the file exists and a version is selected. With
        ' "N/A", none of its checkboxes change and each keeps the state it had before.
        If Exists(Application.StartupPath & "\game.dll") = True And frmMain.cboVersion.Text <> "N/A" Then

            ' Every GetByte, GetShort and GetInteger call in this section reads from objStream, so
            ' the file must be loaded here before the first check.
            Call OpenFile(Application.StartupPath & "\game.dll", objStream)


            'remove outdated ignore item requirements mod
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' Read only for the 1.10 IT build, at offset 514688. A value of 235 there marks
                ' the outdated form of the patch. Any other value leaves the file untouched and
                ' shows no message.
                b = GetByte(514688, objStream)
                If b = 235 Then
                    ' FreeFile returns a file number not currently in use, for the FileOpen,
                    ' FilePut and FileClose calls that follow.
                    handle = FreeFile()
                    FileOpen(handle, Application.StartupPath & "\game.dll", OpenMode.Binary)
                    ' The warning appears before the write, so the user sees it even if the write
                    ' then fails and the handler takes over.
                    MsgBox("An outdated version of the 'Ignore Item Requirements' mod was found, removing!", MsgBoxStyle.Exclamation, "Outdated Mod!")

                    ' In Binary mode, the third argument of FilePut is a 1-based byte position in
                    ' the file. The two writes therefore target consecutive positions starting at
                    ' 514688, and they go to the file on disk rather than through objStream.
                    FilePut(handle, CByte(116), 514688)
                    FilePut(handle, CByte(4), 514689)
                    ' Releases the file number taken from FreeFile.
                    FileClose(handle)

                End If
            End If

            'ignore item requirements
            i = 0
            ' Same gate as every block below. Only "1.10 IT" has an offset; for any other selected
            ' version i stays 0, the read is skipped, and the checkbox is only disabled.
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &HA49EA is 674282.
                i = &HA49EA
                frmMain.chkSSIgnoreItemRequirements.Enabled = True
            Else
                frmMain.chkSSIgnoreItemRequirements.Enabled = False
            End If

            ' One byte decides the state. 144 means the patch is applied, 125 means the file holds
            ' the unpatched byte, and any other value matches neither. In that last case the
            ' checkbox is disabled rather than offered.
            If i > 0 Then
                b = GetByte(i, objStream)
                If b = 144 Then
                    frmMain.chkSSIgnoreItemRequirements.Checked = True
                    frmMain.chkSSIgnoreItemRequirements.Enabled = True
                    ' Blue marks an applied patch; both unticked states reset the colour to Black,
                    ' so a colour left from an earlier run does not linger.
                    frmMain.chkSSIgnoreItemRequirements.ForeColor = Color.Blue
                ElseIf b = 125 Then
                    frmMain.chkSSIgnoreItemRequirements.Checked = False
                    frmMain.chkSSIgnoreItemRequirements.Enabled = True
                    frmMain.chkSSIgnoreItemRequirements.ForeColor = Color.Black
                Else
                    frmMain.chkSSIgnoreItemRequirements.Checked = False
                    frmMain.chkSSIgnoreItemRequirements.Enabled = False
                    frmMain.chkSSIgnoreItemRequirements.ForeColor = Color.Black
                End If
            End If


            'remove death penalty
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &H8E81D is 583709. As in the previous check, 144 marks the patched byte, but the
                ' unpatched byte here is 217.
                i = &H8E81D
                frmMain.chkSSRemoveDeathPenalty.Enabled = True
            Else
                frmMain.chkSSRemoveDeathPenalty.Enabled = False
            End If
            If i > 0 Then
                b = GetByte(i, objStream)
                If b = 144 Then
                    frmMain.chkSSRemoveDeathPenalty.Checked = True
                    frmMain.chkSSRemoveDeathPenalty.Enabled = True
                    frmMain.chkSSRemoveDeathPenalty.ForeColor = Color.Blue
                ElseIf b = 217 Then
                    frmMain.chkSSRemoveDeathPenalty.Checked = False
                    frmMain.chkSSRemoveDeathPenalty.Enabled = True
                    frmMain.chkSSRemoveDeathPenalty.ForeColor = Color.Black
                Else
                    frmMain.chkSSRemoveDeathPenalty.Checked = False
                    frmMain.chkSSRemoveDeathPenalty.Enabled = False
                    frmMain.chkSSRemoveDeathPenalty.ForeColor = Color.Black
                End If
            End If

            'remove skill cool downs
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &HF9004 is 1019908. The patched byte is again 144 and the unpatched byte is 232.
                i = &HF9004
                frmMain.chkSSRemoveSkillCooldown.Enabled = True
            Else
                frmMain.chkSSRemoveSkillCooldown.Enabled = False
            End If
            If i > 0 Then
                b = GetByte(i, objStream)
                If b = 144 Then
                    frmMain.chkSSRemoveSkillCooldown.Checked = True
                    frmMain.chkSSRemoveSkillCooldown.Enabled = True
                    frmMain.chkSSRemoveSkillCooldown.ForeColor = Color.Blue
                ElseIf b = 232 Then
                    frmMain.chkSSRemoveSkillCooldown.Checked = False
                    frmMain.chkSSRemoveSkillCooldown.Enabled = True
                    frmMain.chkSSRemoveSkillCooldown.ForeColor = Color.Black
                Else
                    frmMain.chkSSRemoveSkillCooldown.Checked = False
                    frmMain.chkSSRemoveSkillCooldown.Enabled = False
                    frmMain.chkSSRemoveSkillCooldown.ForeColor = Color.Black
                End If
            End If

            'Disable Zeus Speech
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &H7C3F7 is 508919. The patched and unpatched bytes here are 235 and 116, the
                ' same pair used by the undo-mastery check in Tqit.exe.
                i = &H7C3F7
                frmMain.chkSSDisableZeusSpeech.Enabled = True
            Else
                frmMain.chkSSDisableZeusSpeech.Enabled = False
            End If
            If i > 0 Then
                b = GetByte(i, objStream)
                If b = 235 Then
                    frmMain.chkSSDisableZeusSpeech.Checked = True
                    frmMain.chkSSDisableZeusSpeech.Enabled = True
                    frmMain.chkSSDisableZeusSpeech.ForeColor = Color.Blue
                ElseIf b = 116 Then
                    frmMain.chkSSDisableZeusSpeech.Checked = False
                    frmMain.chkSSDisableZeusSpeech.Enabled = True
                    frmMain.chkSSDisableZeusSpeech.ForeColor = Color.Black
                Else
                    frmMain.chkSSDisableZeusSpeech.Checked = False
                    frmMain.chkSSDisableZeusSpeech.Enabled = False
                    frmMain.chkSSDisableZeusSpeech.ForeColor = Color.Black
                End If
            End If

            'Money never goes down
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &HC19D is 49565. From here on, several checks compare the whole Integer returned
                ' by GetInteger instead of a single byte, and each known state must match exactly.
                i = &HC19D
                frmMain.chkSSMoneyNeverGoesDown.Enabled = True
            Else
                frmMain.chkSSMoneyNeverGoesDown.Enabled = False
            End If

            If i > 0 Then
                l = GetInteger(i, objStream)
                ' -1869574000 is also the patched value for the two monster checks below; only
                ' their unpatched values differ.
                If l = -1869574000 Then
                    frmMain.chkSSMoneyNeverGoesDown.Checked = True
                    frmMain.chkSSMoneyNeverGoesDown.Enabled = True
                    frmMain.chkSSMoneyNeverGoesDown.ForeColor = Color.Blue
                ElseIf l = 69485611 Then
                    frmMain.chkSSMoneyNeverGoesDown.Checked = False
                    frmMain.chkSSMoneyNeverGoesDown.Enabled = True
                    frmMain.chkSSMoneyNeverGoesDown.ForeColor = Color.Black
                Else
                    frmMain.chkSSMoneyNeverGoesDown.Checked = False
                    frmMain.chkSSMoneyNeverGoesDown.Enabled = False
                    frmMain.chkSSMoneyNeverGoesDown.ForeColor = Color.Black
                End If
            End If

            'monster player remove damage
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &H1A997 is 108951, which is 40 bytes past the offset of the energy check that
                ' follows.
                i = &H1A997
                frmMain.chkSSUnlimitedHealthPlayerMonsters.Enabled = True
            Else
                frmMain.chkSSUnlimitedHealthPlayerMonsters.Enabled = False
            End If

            If i > 0 Then
                ' Applied is -1869574000 again; unpatched is 69493976.
                l = GetInteger(i, objStream)
                If l = -1869574000 Then
                    frmMain.chkSSUnlimitedHealthPlayerMonsters.Checked = True
                    frmMain.chkSSUnlimitedHealthPlayerMonsters.Enabled = True
                    frmMain.chkSSUnlimitedHealthPlayerMonsters.ForeColor = Color.Blue
                ElseIf l = 69493976 Then
                    frmMain.chkSSUnlimitedHealthPlayerMonsters.Checked = False
                    frmMain.chkSSUnlimitedHealthPlayerMonsters.Enabled = True
                    frmMain.chkSSUnlimitedHealthPlayerMonsters.ForeColor = Color.Black
                Else
                    frmMain.chkSSUnlimitedHealthPlayerMonsters.Checked = False
                    frmMain.chkSSUnlimitedHealthPlayerMonsters.Enabled = False
                    frmMain.chkSSUnlimitedHealthPlayerMonsters.ForeColor = Color.Black
                End If
            End If

            'monster player free energy
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &H1A96F is 108911. Applied is -1869574000 as in the two checks above, and
                ' unpatched is 69485785.
                i = &H1A96F
                frmMain.chkSSUnlimitedEnergyPlayerMonsters.Enabled = True
            Else
                frmMain.chkSSUnlimitedEnergyPlayerMonsters.Enabled = False
            End If

            If i > 0 Then
                l = GetInteger(i, objStream)
                If l = -1869574000 Then
                    frmMain.chkSSUnlimitedEnergyPlayerMonsters.Checked = True
                    frmMain.chkSSUnlimitedEnergyPlayerMonsters.Enabled = True
                    frmMain.chkSSUnlimitedEnergyPlayerMonsters.ForeColor = Color.Blue
                ElseIf l = 69485785 Then
                    frmMain.chkSSUnlimitedEnergyPlayerMonsters.Checked = False
                    frmMain.chkSSUnlimitedEnergyPlayerMonsters.Enabled = True
                    frmMain.chkSSUnlimitedEnergyPlayerMonsters.ForeColor = Color.Black
                Else
                    frmMain.chkSSUnlimitedEnergyPlayerMonsters.Checked = False
                    frmMain.chkSSUnlimitedEnergyPlayerMonsters.Enabled = False
                    frmMain.chkSSUnlimitedEnergyPlayerMonsters.ForeColor = Color.Black
                End If
            End If

            'display anger
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &H45A42 is 285250. Both known values are negative, so the stored Integer has its
                ' top bit set in either state.
                i = &H45A42
                frmMain.chkSSDisplayAnger.Enabled = True
            Else
                frmMain.chkSSDisplayAnger.Enabled = False
            End If

            If i > 0 Then
                l = GetInteger(i, objStream)
                If l = -1903325040 Then
                    frmMain.chkSSDisplayAnger.Checked = True
                    frmMain.chkSSDisplayAnger.Enabled = True
                    frmMain.chkSSDisplayAnger.ForeColor = Color.Blue
                ElseIf l = -1903359116 Then
                    frmMain.chkSSDisplayAnger.Checked = False
                    frmMain.chkSSDisplayAnger.Enabled = True
                    frmMain.chkSSDisplayAnger.ForeColor = Color.Black
                Else
                    frmMain.chkSSDisplayAnger.Checked = False
                    frmMain.chkSSDisplayAnger.Enabled = False
                    frmMain.chkSSDisplayAnger.ForeColor = Color.Black
                End If
            End If

            'potion stacking
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &HCDC8B is 842891. The patched value -2037840149 and the unpatched value
                ' -2037840266 differ by 117.
                i = &HCDC8B
                frmMain.chkBmanPotionStacking.Enabled = True
            Else
                frmMain.chkBmanPotionStacking.Enabled = False
            End If

            If i > 0 Then
                l = GetInteger(i, objStream)
                If l = -2037840149 Then
                    frmMain.chkBmanPotionStacking.Checked = True
                    frmMain.chkBmanPotionStacking.Enabled = True
                    frmMain.chkBmanPotionStacking.ForeColor = Color.Blue
                ElseIf l = -2037840266 Then
                    frmMain.chkBmanPotionStacking.Checked = False
                    frmMain.chkBmanPotionStacking.Enabled = True
                    frmMain.chkBmanPotionStacking.ForeColor = Color.Black
                Else
                    frmMain.chkBmanPotionStacking.Checked = False
                    frmMain.chkBmanPotionStacking.Enabled = False
                    frmMain.chkBmanPotionStacking.ForeColor = Color.Black
                End If
            End If

            'flying bodies
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &H38C45 is 232517.
                i = &H38C45
                frmMain.chkBmanFlyingBodies.Enabled = True
            Else
                frmMain.chkBmanFlyingBodies.Enabled = False
            End If

            If i > 0 Then
                l = GetInteger(i, objStream)
                If l = 270194208 Then
                    frmMain.chkBmanFlyingBodies.Checked = True
                    frmMain.chkBmanFlyingBodies.Enabled = True
                    frmMain.chkBmanFlyingBodies.ForeColor = Color.Blue
                ElseIf l = 269938848 Or l = 270194658 Then
                    frmMain.chkBmanFlyingBodies.Checked = False
                    frmMain.chkBmanFlyingBodies.Enabled = True
                    frmMain.chkBmanFlyingBodies.ForeColor = Color.Black
                Else
                    frmMain.chkBmanFlyingBodies.Checked = False
                    frmMain.chkBmanFlyingBodies.Enabled = False
                    frmMain.chkBmanFlyingBodies.ForeColor = Color.Black
                End If
            End If

            'show damage
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &H38EAC is 233132, which is 615 bytes after the flying-bodies offset.
                i = &H38EAC
                frmMain.chkBmanShowDamage.Enabled = True
            Else
                frmMain.chkBmanShowDamage.Enabled = False
            End If

            If i > 0 Then
                l = GetInteger(i, objStream)
                If l = 3638543 Then
                    frmMain.chkBmanShowDamage.Checked = True
                    frmMain.chkBmanShowDamage.Enabled = True
                    frmMain.chkBmanShowDamage.ForeColor = Color.Blue
                ElseIf l = 28083471 Then
                    frmMain.chkBmanShowDamage.Checked = False
                    frmMain.chkBmanShowDamage.Enabled = True
                    frmMain.chkBmanShowDamage.ForeColor = Color.Black
                Else
                    frmMain.chkBmanShowDamage.Checked = False
                    frmMain.chkBmanShowDamage.Enabled = False
                    frmMain.chkBmanShowDamage.ForeColor = Color.Black
                End If
            End If

            'rockin criticals
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &H4F41A is 324634. The unique-chance Short further down reads at &H4F480, 102
                ' bytes later.
                i = &H4F41A
                frmMain.chkBmanRockinCriticals.Enabled = True
            Else
                frmMain.chkBmanRockinCriticals.Enabled = False
            End If

            If i > 0 Then
                l = GetInteger(i, objStream)
                If l = -598686775 Then
                    frmMain.chkBmanRockinCriticals.Checked = True
                    frmMain.chkBmanRockinCriticals.Enabled = True
                    frmMain.chkBmanRockinCriticals.ForeColor = Color.Blue
                ElseIf l = -2081649835 Then
                    frmMain.chkBmanRockinCriticals.Checked = False
                    frmMain.chkBmanRockinCriticals.Enabled = True
                    frmMain.chkBmanRockinCriticals.ForeColor = Color.Black
                Else
                    frmMain.chkBmanRockinCriticals.Checked = False
                    frmMain.chkBmanRockinCriticals.Enabled = False
                    frmMain.chkBmanRockinCriticals.ForeColor = Color.Black
                End If
            End If

            'relics in unique tier
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' The three relic checks read at &HAAA44, &HAA71F and &HAA52F (698948, 698143 and
                ' 697647). Each is detected on its own, so any combination of them can show as
                ' applied.
                i = &HAAA44
                frmMain.chkBmanRelicsInUniques.Enabled = True
            Else
                frmMain.chkBmanRelicsInUniques.Enabled = False
            End If

            If i > 0 Then
                l = GetInteger(i, objStream)
                If l = -125595504 Then
                    frmMain.chkBmanRelicsInUniques.Checked = True
                    frmMain.chkBmanRelicsInUniques.Enabled = True
                    frmMain.chkBmanRelicsInUniques.ForeColor = Color.Blue
                ElseIf l = -125627788 Then
                    frmMain.chkBmanRelicsInUniques.Checked = False
                    frmMain.chkBmanRelicsInUniques.Enabled = True
                    frmMain.chkBmanRelicsInUniques.ForeColor = Color.Black
                Else
                    frmMain.chkBmanRelicsInUniques.Checked = False
                    frmMain.chkBmanRelicsInUniques.Enabled = False
                    frmMain.chkBmanRelicsInUniques.ForeColor = Color.Black
                End If
            End If

            'relics in all tiers
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &HAA71F is 698143. Applied is -342883920 and unpatched is -339700465.
                i = &HAA71F
                frmMain.chkBmanRelicsInAll.Enabled = True
            Else
                frmMain.chkBmanRelicsInAll.Enabled = False
            End If

            If i > 0 Then
                l = GetInteger(i, objStream)
                If l = -342883920 Then
                    frmMain.chkBmanRelicsInAll.Checked = True
                    frmMain.chkBmanRelicsInAll.Enabled = True
                    frmMain.chkBmanRelicsInAll.ForeColor = Color.Blue
                ElseIf l = -339700465 Then
                    frmMain.chkBmanRelicsInAll.Checked = False
                    frmMain.chkBmanRelicsInAll.Enabled = True
                    frmMain.chkBmanRelicsInAll.ForeColor = Color.Black
                Else
                    frmMain.chkBmanRelicsInAll.Checked = False
                    frmMain.chkBmanRelicsInAll.Enabled = False
                    frmMain.chkBmanRelicsInAll.ForeColor = Color.Black
                End If
            End If

            'relics relative
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' Unlike the other two relic checks, this one reads a single byte: 179 means
                ' applied and 50 means unpatched.
                i = &HAA52F
                frmMain.chkBmanRelicsAreRelative.Enabled = True
            Else
                frmMain.chkBmanRelicsAreRelative.Enabled = False
            End If

            If i > 0 Then
                b = GetByte(i, objStream)
                If b = 179 Then
                    frmMain.chkBmanRelicsAreRelative.Checked = True
                    frmMain.chkBmanRelicsAreRelative.Enabled = True
                    frmMain.chkBmanRelicsAreRelative.ForeColor = Color.Blue
                ElseIf b = 50 Then
                    frmMain.chkBmanRelicsAreRelative.Checked = False
                    frmMain.chkBmanRelicsAreRelative.Enabled = True
                    frmMain.chkBmanRelicsAreRelative.ForeColor = Color.Black
                Else
                    frmMain.chkBmanRelicsAreRelative.Checked = False
                    frmMain.chkBmanRelicsAreRelative.Enabled = False
                    frmMain.chkBmanRelicsAreRelative.ForeColor = Color.Black
                End If
            End If

            'remove broken items
            i = 0
            ' Unlike the other blocks, the 1.10 IT branch does not enable the checkbox here. It is
            ' enabled only below, when IsEnabled returns 0 or 1.
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &HE18E is 57742.
                i = &HE18E
            Else
                frmMain.chkBmanRemoveBrokenItems.Enabled = False
            End If

            If i > 0 Then
                ' CLng and then CStr pass the offset as the decimal string "57742". Only the
                ' returned status is used: 0 and 1 are the two recognised states, and every other
                ' value disables the checkbox.
                status = IsEnabled(-1, CStr(i), "7408", "9090", objStream)
                If status = 1 Or status = 0 Then
                    frmMain.chkBmanRemoveBrokenItems.Enabled = True
                    frmMain.chkBmanRemoveBrokenItems.Checked = (status <> 0)
                    ' status also indexes strColor: 1 gives the ticked state with strColor(1), and
                    ' 0 gives the unticked state with strColor(0). The If above keeps the index
                    ' within the array's range of 0 to 1.
                    frmMain.chkBmanRemoveBrokenItems.ForeColor = ColorTranslator.FromOle(CInt(strColor(status)))
                Else
                    frmMain.chkBmanRemoveBrokenItems.Enabled = False
                    frmMain.chkBmanRemoveBrokenItems.Checked = False
                    frmMain.chkBmanRemoveBrokenItems.Enabled = False
                End If
            End If

            'no artifact ingredients
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &H187E47 is 1605191. This game.dll check drives chkBmanNoArtifactIngredients,
                ' which is a separate checkbox from the Tqit.exe check of similar name further
                ' down. Each checkbox reflects only its own file.
                i = &H187E47
                frmMain.chkBmanNoArtifactIngredients.Enabled = True
            Else
                frmMain.chkBmanNoArtifactIngredients.Enabled = False
            End If

            If i > 0 Then
                l = GetInteger(i, objStream)
                ' Applied 1968388468 and unpatched 1968386932 differ by 1536.
                If l = 1968388468 Then
                    frmMain.chkBmanNoArtifactIngredients.Checked = True
                    frmMain.chkBmanNoArtifactIngredients.Enabled = True
                    frmMain.chkBmanNoArtifactIngredients.ForeColor = Color.Blue
                ElseIf l = 1968386932 Then
                    frmMain.chkBmanNoArtifactIngredients.Checked = False
                    frmMain.chkBmanNoArtifactIngredients.Enabled = True
                    frmMain.chkBmanNoArtifactIngredients.ForeColor = Color.Black
                Else
                    frmMain.chkBmanNoArtifactIngredients.Checked = False
                    frmMain.chkBmanNoArtifactIngredients.Enabled = False
                    frmMain.chkBmanNoArtifactIngredients.ForeColor = Color.Black
                End If
            End If

            'unique item chance
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &H4F480 is 324736. This is the only check that reads a Short, because the stored
                ' value is itself the multiplier shown in the label.
                i = &H4F480
                frmMain.chkBmanUniqueChanceMultiplier.Enabled = True
            Else
                frmMain.chkBmanUniqueChanceMultiplier.Enabled = False
            End If

            If i > 0 Then
                s = GetShort(i, objStream)

                ' There are three cases. -4019 is the unpatched value. Any value from 2 to 30000
                ' counts as an applied multiplier: for example, 10 gives "Unique Chance Multiplier
                ' X10 (Monsters)". Everything else disables the checkbox, including 1, 0 and any
                ' other negative value.
                If s <> -4019 And s >= 2 And s <= 30000 Then
                    frmMain.chkBmanUniqueChanceMultiplier.Checked = True
                    frmMain.chkBmanUniqueChanceMultiplier.Enabled = True
                    frmMain.chkBmanUniqueChanceMultiplier.ForeColor = Color.Blue
                    frmMain.chkBmanUniqueChanceMultiplier.Text = "Unique Chance Multiplier X" & s & " (Monsters)"
                ElseIf s = -4019 Then
                    frmMain.chkBmanUniqueChanceMultiplier.Checked = False
                    frmMain.chkBmanUniqueChanceMultiplier.Enabled = True
                    frmMain.chkBmanUniqueChanceMultiplier.ForeColor = Color.Black
                    ' The label is reset in both other branches, so a number from a previous run
                    ' does not stay in the text.
                    frmMain.chkBmanUniqueChanceMultiplier.Text = "Unique Chance Multiplier (Monsters)"
                Else
                    frmMain.chkBmanUniqueChanceMultiplier.Checked = False
                    frmMain.chkBmanUniqueChanceMultiplier.Enabled = False
                    frmMain.chkBmanUniqueChanceMultiplier.ForeColor = Color.Black
                    frmMain.chkBmanUniqueChanceMultiplier.Text = "Unique Chance Multiplier (Monsters)"
                End If
            End If

            'remove common items
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &HAF423 is 717859, and the uncommon-items offset &HAFF0D is 720653. The two
                ' checks are independent, so each checkbox tracks only its own offset.
                i = &HAF423
                frmMain.chkBmanRemoveCommonItems.Enabled = True
            Else
                frmMain.chkBmanRemoveCommonItems.Enabled = False
            End If

            If i > 0 Then
                l = GetInteger(i, objStream)
                ' Applied is -100636695 and unpatched is 57691787.
                If l = -100636695 Then
                    frmMain.chkBmanRemoveCommonItems.Checked = True
                    frmMain.chkBmanRemoveCommonItems.Enabled = True
                    frmMain.chkBmanRemoveCommonItems.ForeColor = Color.Blue
                ElseIf l = 57691787 Then
                    frmMain.chkBmanRemoveCommonItems.Checked = False
                    frmMain.chkBmanRemoveCommonItems.Enabled = True
                    frmMain.chkBmanRemoveCommonItems.ForeColor = Color.Black
                Else
                    frmMain.chkBmanRemoveCommonItems.Checked = False
                    frmMain.chkBmanRemoveCommonItems.Enabled = False
                    frmMain.chkBmanRemoveCommonItems.ForeColor = Color.Black
                End If
            End If

            'remove uncommon items
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                i = &HAFF0D
                frmMain.chkBmanRemoveUncommonItems.Enabled = True
            Else
                frmMain.chkBmanRemoveUncommonItems.Enabled = False
            End If

            If i > 0 Then
                l = GetInteger(i, objStream)
                ' Applied is -181576215 and unpatched is 1996485003.
                If l = -181576215 Then
                    frmMain.chkBmanRemoveUncommonItems.Checked = True
                    frmMain.chkBmanRemoveUncommonItems.Enabled = True
                    frmMain.chkBmanRemoveUncommonItems.ForeColor = Color.Blue
                ElseIf l = 1996485003 Then
                    frmMain.chkBmanRemoveUncommonItems.Checked = False
                    frmMain.chkBmanRemoveUncommonItems.Enabled = True
                    frmMain.chkBmanRemoveUncommonItems.ForeColor = Color.Black
                Else
                    frmMain.chkBmanRemoveUncommonItems.Checked = False
                    frmMain.chkBmanRemoveUncommonItems.Enabled = False
                    frmMain.chkBmanRemoveUncommonItems.ForeColor = Color.Black
                End If
            End If

            'show pet damage
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &H38FD7 is 233431, which is 299 bytes after the show-damage offset.
                i = &H38FD7
                frmMain.chkBmanShowPetDamage.Enabled = True
            Else
                frmMain.chkBmanShowPetDamage.Enabled = False
            End If

            If i > 0 Then
                l = GetInteger(i, objStream)
                If l = 1301123216 Then
                    frmMain.chkBmanShowPetDamage.Checked = True
                    frmMain.chkBmanShowPetDamage.Enabled = True
                    frmMain.chkBmanShowPetDamage.ForeColor = Color.Blue
                ElseIf l = 1301118069 Then
                    frmMain.chkBmanShowPetDamage.Checked = False
                    frmMain.chkBmanShowPetDamage.Enabled = True
                    frmMain.chkBmanShowPetDamage.ForeColor = Color.Black
                Else
                    frmMain.chkBmanShowPetDamage.Checked = False
                    frmMain.chkBmanShowPetDamage.Enabled = False
                    frmMain.chkBmanShowPetDamage.ForeColor = Color.Black
                End If
            End If

            'show hidden text
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &HA8D03 is 691459. Applied is 1787844696 and unpatched is 1781289215.
                i = &HA8D03
                frmMain.chkBmanShowHidden.Enabled = True
            Else
                frmMain.chkBmanShowHidden.Enabled = False
            End If
            If i > 0 Then
                l = GetInteger(i, objStream)
                If l = 1787844696 Then
                    frmMain.chkBmanShowHidden.Checked = True
                    frmMain.chkBmanShowHidden.Enabled = True
                    frmMain.chkBmanShowHidden.ForeColor = Color.Blue
                ElseIf l = 1781289215 Then
                    frmMain.chkBmanShowHidden.Checked = False
                    frmMain.chkBmanShowHidden.Enabled = True
                    frmMain.chkBmanShowHidden.ForeColor = Color.Black
                Else
                    frmMain.chkBmanShowHidden.Checked = False
                    frmMain.chkBmanShowHidden.Enabled = False
                    frmMain.chkBmanShowHidden.ForeColor = Color.Black
                End If
            End If

            'experience multiplier
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &H14D300 is 1364736. The five Raven checks read from one region of about 130
                ' bytes: 1364736, 1364786, 1364834, 1364847 and 1364861.
                i = &H14D300
                frmMain.chkRavenExperienceMultiplier.Enabled = True
            Else
                frmMain.chkRavenExperienceMultiplier.Enabled = False
            End If
            If i > 0 Then
                b = GetByte(i, objStream)
                ' Here the byte is the value itself. 0 is unpatched, 1 to 250 is an applied value
                ' shown in the label (5 gives "Experience Multiplier X5"), and 251 to 255 disable
                ' the checkbox. The other branches restore the plain label.
                If b >= 1 And b <= 250 Then
                    frmMain.chkRavenExperienceMultiplier.Checked = True
                    frmMain.chkRavenExperienceMultiplier.Enabled = True
                    frmMain.chkRavenExperienceMultiplier.ForeColor = Color.Blue
                    frmMain.chkRavenExperienceMultiplier.Text = "Experience Multiplier X" & b
                ElseIf b = 0 Then
                    frmMain.chkRavenExperienceMultiplier.Checked = False
                    frmMain.chkRavenExperienceMultiplier.Enabled = True
                    frmMain.chkRavenExperienceMultiplier.ForeColor = Color.Black
                    frmMain.chkRavenExperienceMultiplier.Text = "Experience Multiplier"
                Else
                    frmMain.chkRavenExperienceMultiplier.Checked = False
                    frmMain.chkRavenExperienceMultiplier.Enabled = False
                    frmMain.chkRavenExperienceMultiplier.ForeColor = Color.Black
                    frmMain.chkRavenExperienceMultiplier.Text = "Experience Multiplier"
                End If
            End If

            'stat points per level
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &H14D332 is 1364786, which is 50 bytes after the experience byte.
                i = &H14D332
                frmMain.chkRavenStatsPerLevel.Enabled = True
            Else
                frmMain.chkRavenStatsPerLevel.Enabled = False
            End If
            If i > 0 Then
                b = GetByte(i, objStream)
                ' Same split as the experience check: 0 is unpatched, 1 to 250 is applied, and 251
                ' to 255 disable the checkbox. For example, 3 gives "Stat Points Gained Per Level
                ' Is 3".
                If b >= 1 And b <= 250 Then
                    frmMain.chkRavenStatsPerLevel.Checked = True
                    frmMain.chkRavenStatsPerLevel.Enabled = True
                    frmMain.chkRavenStatsPerLevel.ForeColor = Color.Blue
                    frmMain.chkRavenStatsPerLevel.Text = "Stat Points Gained Per Level Is " & b
                ElseIf b = 0 Then
                    frmMain.chkRavenStatsPerLevel.Checked = False
                    frmMain.chkRavenStatsPerLevel.Enabled = True
                    frmMain.chkRavenStatsPerLevel.ForeColor = Color.Black
                    frmMain.chkRavenStatsPerLevel.Text = "Stat Points Gained Per Level"
                Else
                    frmMain.chkRavenStatsPerLevel.Checked = False
                    frmMain.chkRavenStatsPerLevel.Enabled = False
                    frmMain.chkRavenStatsPerLevel.ForeColor = Color.Black
                    frmMain.chkRavenStatsPerLevel.Text = "Stat Points Gained Per Level"
                End If
            End If

            'skill points per level
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &H14D362 is 1364834.
                i = &H14D362
                frmMain.chkRavenSkillsPerLevel.Enabled = True
            Else
                frmMain.chkRavenSkillsPerLevel.Enabled = False
            End If
            If i > 0 Then
                b = GetByte(i, objStream)
                ' Same split again. The label reports the stored byte directly, and 0 resets the
                ' plain text.
                If b >= 1 And b <= 250 Then
                    frmMain.chkRavenSkillsPerLevel.Checked = True
                    frmMain.chkRavenSkillsPerLevel.Enabled = True
                    frmMain.chkRavenSkillsPerLevel.ForeColor = Color.Blue
                    frmMain.chkRavenSkillsPerLevel.Text = "Skill Points Gained Per Level Is " & b
                ElseIf b = 0 Then
                    frmMain.chkRavenSkillsPerLevel.Checked = False
                    frmMain.chkRavenSkillsPerLevel.Enabled = True
                    frmMain.chkRavenSkillsPerLevel.ForeColor = Color.Black
                    frmMain.chkRavenSkillsPerLevel.Text = "Skill Points Gained Per Level"
                Else
                    frmMain.chkRavenSkillsPerLevel.Checked = False
                    frmMain.chkRavenSkillsPerLevel.Enabled = False
                    frmMain.chkRavenSkillsPerLevel.ForeColor = Color.Black
                    frmMain.chkRavenSkillsPerLevel.Text = "Skill Points Gained Per Level"
                End If
            End If

            'item drop chance
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &H14D37D is 1364861. This Raven check reads an Integer rather than a byte.
                i = &H14D37D
                frmMain.chkRavenChanceMultiplier.Enabled = True
            Else
                frmMain.chkRavenChanceMultiplier.Enabled = False
            End If

            If i > 0 Then
                l = GetInteger(i, objStream)

                ' A nonzero multiple of 50 counts as applied and becomes a multiplier of 1 + l /
                ' 50: l = 100 gives 1 + 2 = 3 and the label "Unique Chance Multiplier X3
                ' (Chests)". The / operator returns a Double, so Tag holds the Double 3 here but
                ' the Integer 1 in the other branches. Zero is unpatched, and any value that is
                ' not a multiple of 50 disables the checkbox.
                If l <> 0 And l Mod 50 = 0 Then
                    frmMain.chkRavenChanceMultiplier.Checked = True
                    frmMain.chkRavenChanceMultiplier.Enabled = True
                    frmMain.chkRavenChanceMultiplier.ForeColor = Color.Blue
                    frmMain.chkRavenChanceMultiplier.Text = "Unique Chance Multiplier X" & (1 + l / 50) & " (Chests)"
                    frmMain.chkRavenChanceMultiplier.Tag = 1 + l / 50
                ElseIf l = 0 Then
                    frmMain.chkRavenChanceMultiplier.Checked = False
                    frmMain.chkRavenChanceMultiplier.Enabled = True
                    frmMain.chkRavenChanceMultiplier.ForeColor = Color.Black
                    frmMain.chkRavenChanceMultiplier.Text = "Unique Chance Multiplier (Chests)"
                    frmMain.chkRavenChanceMultiplier.Tag = 1
                Else
                    frmMain.chkRavenChanceMultiplier.Checked = False
                    frmMain.chkRavenChanceMultiplier.Enabled = False
                    frmMain.chkRavenChanceMultiplier.ForeColor = Color.Black
                    frmMain.chkRavenChanceMultiplier.Text = "Unique Chance Multiplier (Chests)"
                    frmMain.chkRavenChanceMultiplier.Tag = 1
                End If
            End If

            'chest items
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &H14D36F is 1364847, which lies between the skill-points byte and the
                ' chest-chance Integer.
                i = &H14D36F
                frmMain.chkRavenChestItems.Enabled = True
            Else
                frmMain.chkRavenChestItems.Enabled = False
            End If
            If i > 0 Then
                b = GetByte(i, objStream)
                ' Any nonzero byte counts as an applied bonus: for example, 4 gives "Increase
                ' Chest Items +4", with Tag holding that Byte. Zero resets the label and stores
                ' the Integer 0 in Tag.
                If b <> 0 Then
                    frmMain.chkRavenChestItems.Checked = True
                    frmMain.chkRavenChestItems.Enabled = True
                    frmMain.chkRavenChestItems.ForeColor = Color.Blue
                    frmMain.chkRavenChestItems.Text = "Increase Chest Items +" & b
                    frmMain.chkRavenChestItems.Tag = b
                ElseIf b = 0 Then
                    frmMain.chkRavenChestItems.Checked = False
                    frmMain.chkRavenChestItems.Enabled = True
                    frmMain.chkRavenChestItems.ForeColor = Color.Black
                    frmMain.chkRavenChestItems.Text = "Increase Chest Items By #"
                    frmMain.chkRavenChestItems.Tag = 0
                Else
                    frmMain.chkRavenChestItems.Checked = False
                    frmMain.chkRavenChestItems.Enabled = False
                    frmMain.chkRavenChestItems.ForeColor = Color.Black
                    frmMain.chkRavenChestItems.Text = "Increase Chest Items By #"
                    frmMain.chkRavenChestItems.Tag = 0
                End If
            End If

            'no gold drops
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &H8245E is 533598. The patched byte is 144 and the unpatched byte is 15.
                i = &H8245E
                frmMain.chkAGRUNoGoldDrops.Enabled = True
            Else
                frmMain.chkAGRUNoGoldDrops.Enabled = False
            End If
            If i > 0 Then
                b = GetByte(i, objStream)
                If b = 144 Then
                    frmMain.chkAGRUNoGoldDrops.Checked = True
                    frmMain.chkAGRUNoGoldDrops.Enabled = True
                    frmMain.chkAGRUNoGoldDrops.ForeColor = Color.Blue
                ElseIf b = 15 Then
                    frmMain.chkAGRUNoGoldDrops.Checked = False
                    frmMain.chkAGRUNoGoldDrops.Enabled = True
                    frmMain.chkAGRUNoGoldDrops.ForeColor = Color.Black
                Else
                    frmMain.chkAGRUNoGoldDrops.Checked = False
                    frmMain.chkAGRUNoGoldDrops.Enabled = False
                    frmMain.chkAGRUNoGoldDrops.ForeColor = Color.Black
                End If
            End If
            ' Closes the game.dll stream before the same variable is passed to OpenFile for
            ' engine.dll.
            objStream.Close()
        End If

        'check engine.dll options
        If Exists(Application.StartupPath & "\engine.dll") = True And frmMain.cboVersion.Text <> "N/A" Then

            ' Runs under the same guard as game.dll: nothing in this section runs without
            ' engine.dll or with "N/A". This section holds a single check.
            Call OpenFile(Application.StartupPath & "\engine.dll", objStream)

            'disable freeze at certain time
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &HE9E3 is 59875.
                i = &HE9E3
                frmMain.chkMaxSoundFreezeTime.Enabled = True
            Else
                frmMain.chkMaxSoundFreezeTime.Enabled = False
            End If

            If i > 0 Then
                b = GetByte(i, objStream)
                ' 185 marks the patch as applied. Only in this case is a Single read and shown in
                ' the label; the unpatched byte 139 and unknown values reset the label.
                If b = 185 Then
                    frmMain.chkMaxSoundFreezeTime.Checked = True
                    frmMain.chkMaxSoundFreezeTime.Enabled = True
                    frmMain.chkMaxSoundFreezeTime.ForeColor = Color.Blue

                    offset = 0

                    If frmMain.cboVersion.Text = "1.10 IT" Then
                        ' The Single starts one byte after the flag byte (&HE9E4 is 59876), so the
                        ' stored value directly follows the byte tested above.
                        offset = &HE9E4
                    End If

                    If offset > 0 Then
                        si = GetSingle(offset, objStream)
                        ' The & operator converts si to text using the current culture. A value
                        ' such as 12.5 may therefore appear as "Freeze Time Of Day <12.5>" or with
                        ' a comma, depending on the system's settings.
                        frmMain.chkMaxSoundFreezeTime.Text = "Freeze Time Of Day <" & si & ">"
                    End If

                ElseIf b = 139 Then
                    frmMain.chkMaxSoundFreezeTime.Checked = False
                    frmMain.chkMaxSoundFreezeTime.Enabled = True
                    frmMain.chkMaxSoundFreezeTime.ForeColor = Color.Black
                    frmMain.chkMaxSoundFreezeTime.Text = "Freeze Time Of Day"

                Else
                    frmMain.chkMaxSoundFreezeTime.Checked = False
                    frmMain.chkMaxSoundFreezeTime.Enabled = False
                    frmMain.chkMaxSoundFreezeTime.ForeColor = Color.Black
                    frmMain.chkMaxSoundFreezeTime.Text = "Freeze Time Of Day"
                End If
            End If

            ' Closes the engine.dll stream before Tqit.exe is loaded into the same variable.
            objStream.Close()
            'end check
        End If

        ' The executable checks run only when Tqit.exe exists, TqitD.exe does not, and a version
        ' is selected. Otherwise the Else branch disables the three executable checkboxes, even if
        ' an earlier run had enabled them.
        If Exists(Application.StartupPath & "\Tqit.exe") = True And Exists(Application.StartupPath & "\TqitD.exe") = False And frmMain.cboVersion.Text <> "N/A" Then

            'check Tqit.exe options
            If Exists(Application.StartupPath & "\Tqit.exe") = True Then
                ' Loads Tqit.exe into objStream for the three checks that follow.
                Call OpenFile(Application.StartupPath & "\Tqit.exe", objStream)
            Else
                Exit Sub
            End If

            'undo mastery anytime
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &H93C2C is 605228 within Tqit.exe. The patched byte is 235 and the unpatched
                ' byte is 116.
                i = &H93C2C
                frmMain.chkSSUndoMasteryAnytime.Enabled = True
            Else
                frmMain.chkSSUndoMasteryAnytime.Enabled = False
            End If

            If i > 0 Then
                b = GetByte(i, objStream)
                If b = 235 Then
                    frmMain.chkSSUndoMasteryAnytime.Checked = True
                    frmMain.chkSSUndoMasteryAnytime.Enabled = True
                    frmMain.chkSSUndoMasteryAnytime.ForeColor = Color.Blue
                ElseIf b = 116 Then
                    frmMain.chkSSUndoMasteryAnytime.Checked = False
                    frmMain.chkSSUndoMasteryAnytime.Enabled = True
                    frmMain.chkSSUndoMasteryAnytime.ForeColor = Color.Black
                Else
                    frmMain.chkSSUndoMasteryAnytime.Checked = False
                    frmMain.chkSSUndoMasteryAnytime.Enabled = False
                    frmMain.chkSSUndoMasteryAnytime.ForeColor = Color.Black
                End If
            End If

            'no artifact ingredients
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &H684DA is 427226. This is the executable's own artifact-ingredients check,
                ' independent of the one in game.dll. The patched byte is 144 and the unpatched
                ' byte is 116.
                i = &H684DA
                frmMain.chkSSNoArtifactIngredients.Enabled = True
            Else
                frmMain.chkSSNoArtifactIngredients.Enabled = False
            End If

            If i > 0 Then
                b = GetByte(i, objStream)
                If b = 144 Then
                    frmMain.chkSSNoArtifactIngredients.Checked = True
                    frmMain.chkSSNoArtifactIngredients.Enabled = True
                    frmMain.chkSSNoArtifactIngredients.ForeColor = Color.Blue
                ElseIf b = 116 Then
                    frmMain.chkSSNoArtifactIngredients.Checked = False
                    frmMain.chkSSNoArtifactIngredients.Enabled = True
                    frmMain.chkSSNoArtifactIngredients.ForeColor = Color.Black
                Else
                    frmMain.chkSSNoArtifactIngredients.Checked = False
                    frmMain.chkSSNoArtifactIngredients.Enabled = False
                    frmMain.chkSSNoArtifactIngredients.ForeColor = Color.Black
                End If
            End If

            'Ctrl+F11 show either <hidden characters> or <items>
            i = 0
            If frmMain.cboVersion.Text = "1.10 IT" Then
                ' &HB8D17 is 757015. It is compared as an Integer: 704754515 means applied and
                ' 1394665603 means not applied.
                i = &HB8D17
                frmMain.chkBmanShowItemsToggle.Enabled = True
            Else
                frmMain.chkBmanShowItemsToggle.Enabled = False
            End If
            If i > 0 Then
                l = GetInteger(i, objStream)
                If l = 704754515 Then
                    frmMain.chkBmanShowItemsToggle.Checked = True
                    frmMain.chkBmanShowItemsToggle.Enabled = True
                    frmMain.chkBmanShowItemsToggle.ForeColor = Color.Blue
                ElseIf l = 1394665603 Then
                    frmMain.chkBmanShowItemsToggle.Checked = False
                    frmMain.chkBmanShowItemsToggle.Enabled = True
                    frmMain.chkBmanShowItemsToggle.ForeColor = Color.Black
                Else
                    frmMain.chkBmanShowItemsToggle.Checked = False
                    frmMain.chkBmanShowItemsToggle.Enabled = False
                    frmMain.chkBmanShowItemsToggle.ForeColor = Color.Black
                End If
            End If

            ' Closes the Tqit.exe stream; this is the last use of objStream in the call.
            objStream.Close()
            'end check
        Else
            ' Reached when the executable is missing, TqitD.exe is present, or no version is
            ' selected. The checkboxes are disabled, but their Checked state and colour stay as
            ' they were.
            frmMain.chkSSUndoMasteryAnytime.Enabled = False
            frmMain.chkSSNoArtifactIngredients.Enabled = False
            frmMain.chkBmanShowItemsToggle.Enabled = False
        End If

        ' Keeps the normal path from falling through into the error handler.
        Exit Sub
errHandle:
        ' Passes the error number, text and source to ErrorEvent, tagged with this routine's name.
        ' The sub then ends, so checkboxes not yet reached keep their previous state.
        ErrorEvent(Err.Number, Err.Description, Err.Source, "(CheckITMods() Error)")
    End Sub
End Module
