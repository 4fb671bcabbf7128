#Region "Imports"
Imports System.IO
Imports System.IO.MemoryStream
Imports Scripting 'For File System Object
#End Region

''' <summary>
''' Groups the read-only scan that maps bytes in the installed game binaries onto the state of the
''' checkboxes on frmMain; it reads and writes those controls directly and keeps no state of its own
''' between calls.
''' </summary>
Module modModsTQ
    ''' <summary>
    ''' Backs up each game binary once, then reads fixed offsets from game.dll, engine.dll and Titan
    ''' Quest.exe. Each offset is picked by the version text in frmMain.cboVersion. For every tweak,
    ''' a known patched value ticks the box and colours it blue, the known original value leaves it
    ''' unticked but usable, and any other value greys it out. The version must be chosen before
    ''' this runs, because "N/A" or an unlisted version skips the reads entirely.
    ''' </summary>
    Public Sub CheckTQMods() 'Verify if the mods are enabled (Changes checkbox state)
        ' Any runtime error from this point, including a failed copy, open or read, jumps straight
        ' to errHandle. Every check after the failing one is skipped, and those controls keep
        ' whatever state they already had.
        On Error GoTo errHandle
        Dim bByte As Byte
        ' One stream is shared by all three files. OpenFile fills it from the file in turn, and
        ' every GetByte, GetInteger and GetSingle call reads from it instead of from disk.
        Dim objStream As MemoryStream = New MemoryStream
        Dim itm As Integer
        Dim intFile As Integer
        ' Offsets are assigned below as strings such as "&H93B63". Visual Basic's
        ' string-to-Integer conversion accepts the &H prefix and parses the rest as hexadecimal,
        ' so "&H93B63" becomes 604003. Zero is kept as the marker for "this version has no offset
        ' for this tweak".
        Dim lngPos As Integer
        ' Receives the floating-point value read from engine.dll, which is shown in the Freeze
        ' Time Of Day label when that tweak is found applied.
        Dim sngValue As Single

        'Backup game.dll
        If Not Exists(Application.StartupPath & "\game.bak") And Exists(Application.StartupPath & "\game.dll") Then FileCopy(CleanStr(Application.StartupPath & "\game.dll"), CleanStr(Application.StartupPath & "\game.bak")) : MsgBox("A backup file of your game.dll has been created for your convenience, if you encounter any problems, simply restore this file (game.bak).", MsgBoxStyle.OkOnly, "File Backup")
        'Backup engine.dll
        If Not Exists(Application.StartupPath & "\engine.bak") And Exists(Application.StartupPath & "\engine.dll") Then FileCopy(CleanStr(Application.StartupPath & "\engine.dll"), CleanStr(Application.StartupPath & "\engine.bak")) : MsgBox("A backup file of your engine.dll has been created for your convenience, if you encounter any problems, simply restore this file (engine.bak).", MsgBoxStyle.OkOnly, "File Backup")
        'Backup Titan Quest.exe
        If Not Exists(Application.StartupPath & "\Titan Quest.bak") And Exists(Application.StartupPath & "\Titan Quest.exe") Then FileCopy(CleanStr(Application.StartupPath & "\Titan Quest.exe"), CleanStr(Application.StartupPath & "\Titan Quest.bak")) : MsgBox("A backup file of your Titan Quest.exe has been created for your convenience, if you encounter any problems, simply restore this file (Titan Quest.bak).", MsgBoxStyle.OkOnly, "File Backup")
        'Backup Titan QuestD.exe
        If Not Exists(Application.StartupPath & "\Titan QuestD.bak") And Exists(Application.StartupPath & "\Titan QuestD.exe") Then FileCopy(CleanStr(Application.StartupPath & "\Titan QuestD.exe"), CleanStr(Application.StartupPath & "\Titan QuestD.bak")) : MsgBox("A backup file of your Titan QuestD.exe has been created for your convenience, if you encounter any problems, simply restore this file (Titan QuestD.bak).", MsgBoxStyle.OkOnly, "File Backup")

        'Reset all Mods to the disabled state
        frmMain.chkBmanNoArtifactIngredients.Enabled = False
        ' These boxes are disabled on every call, and nothing later in this routine ever sets them
        ' back to Enabled. They therefore stay greyed out after it runs.
        frmMain.chkBmanRemoveCommonItems.Enabled = False
        frmMain.chkBmanRemoveUncommonItems.Enabled = False

        frmMain.chkBmanUniqueChanceMultiplier.Enabled = False

        frmMain.chkBmanShowItemsToggle.Enabled = False
        frmMain.chkBmanShowHidden.Enabled = False

        frmMain.chkSSNoArtifactIngredients.Enabled = False

        frmMain.chkSSDisplayAnger.Enabled = False

        ' The game.dll checks run only when the file is present and a concrete version is
        ' selected. If either condition fails, every game.dll checkbox keeps its previous Checked,
        ' Enabled and colour state untouched.
        If Exists(Application.StartupPath & "\game.dll") And frmMain.cboVersion.Text <> "N/A" Then
            ' Fills objStream from game.dll. All the checks in this block read from that in-memory
            ' copy until it is closed at the end of the block.
            OpenFile(Application.StartupPath & "\game.dll", objStream)

            ' Only versions 1.30 and 1.20 are probed for the older form of the Ignore Item
            ' Requirements change. When the byte at the version's probe offset equals 235, the
            ' user is warned and the file is rewritten on disk.
            If frmMain.cboVersion.Text = "1.30" Then
                bByte = GetByte(&H76764, objStream)
                If bByte = 235 Then
                    ' The removal writes to the real file through the legacy file-number API,
                    ' opened in Binary mode. It does not write into objStream. The Ignore Item
                    ' Requirements check below therefore still reads the bytes that were loaded
                    ' before this write.
                    intFile = FreeFile()
                    FileOpen(intFile, Application.StartupPath & "\game.dll", OpenMode.Binary)
                    MsgBox("An outdated version of the 'Ignore Item Requirements' mod was found, removing!", MsgBoxStyle.Exclamation, "Outdated Mod!")
                    ' Two values are written, one at the probe offset and one at the next
                    ' position. The same pair of offsets appears in the 1.20 branch below, shifted
                    ' to that version's probe offset.
                    FilePut(intFile, CByte(&H74), &H76764)
                    FilePut(intFile, CByte(&H4), &H76765)
                    ' Releases only the handle opened above.
                    FileClose(intFile)
                End If
            ElseIf frmMain.cboVersion.Text = "1.20" Then
                bByte = GetByte(&H76710, objStream)
                If bByte = 235 Then
                    intFile = FreeFile()
                    FileOpen(intFile, Application.StartupPath & "\game.dll", OpenMode.Binary)
                    MsgBox("An outdated version of the 'Ignore Item Requirements' mod was found, removing!", MsgBoxStyle.Exclamation, "Outdated Mod!")
                    FilePut(intFile, CByte(&H74), &H76710)
                    FilePut(intFile, CByte(&H4), &H76711)
                    FileClose(intFile)
                End If
            End If

            'Ignore Item Requirements Mod
            lngPos = 0

            ' Every tweak follows the same pattern. A chain of version comparisons picks the
            ' offset for that build and enables the box, and an unlisted version leaves lngPos at
            ' zero so the value check is skipped.
            If frmMain.cboVersion.Text = "1.30" Then
                lngPos = "&H93B63"
                frmMain.chkSSIgnoreItemRequirements.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.20" Then
                lngPos = "&H93AFF"
                frmMain.chkSSIgnoreItemRequirements.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.15" Then
                lngPos = "&H93421"
                frmMain.chkSSIgnoreItemRequirements.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.11" Then
                lngPos = "&H9471C"
                frmMain.chkSSIgnoreItemRequirements.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.08" Then
                lngPos = "&H949EE"
                frmMain.chkSSIgnoreItemRequirements.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.01" Then
                lngPos = "&H94D69"
                frmMain.chkSSIgnoreItemRequirements.Enabled = True
            Else
                ' For an unlisted version the box is only disabled. Its Checked state and colour
                ' are left as they were, so a tick from an earlier scan can still be showing on a
                ' greyed-out control.
                frmMain.chkSSIgnoreItemRequirements.Enabled = False
            End If

            ' Runs only when a known version supplied an offset. Zero cannot be reached by any of
            ' the offsets listed above.
            If lngPos <> 0 Then
                bByte = GetByte(lngPos, objStream)

                ' A single byte decides one of three states. 144 means the tweak is present
                ' (ticked, blue), 125 means the file is unchanged (unticked, black), and anything
                ' else disables the box.
                If bByte = 144 Then
                    frmMain.chkSSIgnoreItemRequirements.Checked = True
                    frmMain.chkSSIgnoreItemRequirements.Enabled = True
                    frmMain.chkSSIgnoreItemRequirements.ForeColor = Color.Blue
                ElseIf (bByte = 125) Then
                    frmMain.chkSSIgnoreItemRequirements.Checked = False
                    frmMain.chkSSIgnoreItemRequirements.Enabled = True
                    frmMain.chkSSIgnoreItemRequirements.ForeColor = Color.Black
                Else
                    ' A byte matching neither known value means the file differs from what this
                    ' routine expects for the chosen version. The box is disabled so the tweak
                    ' cannot be toggled on an unrecognised file.
                    frmMain.chkSSIgnoreItemRequirements.Checked = False
                    frmMain.chkSSIgnoreItemRequirements.Enabled = False
                    frmMain.chkSSIgnoreItemRequirements.ForeColor = Color.Black
                End If
            End If

            'Remove Death Penalty
            lngPos = 0

            If frmMain.cboVersion.Text = "1.30" Then
                lngPos = "&H85EBE"
                frmMain.chkSSRemoveDeathPenalty.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.20" Then
                lngPos = "&H85E5A"
                frmMain.chkSSRemoveDeathPenalty.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.15" Then
                lngPos = "&H85371"
                frmMain.chkSSRemoveDeathPenalty.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.11" Then
                lngPos = "&H84C9E"
                frmMain.chkSSRemoveDeathPenalty.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.08" Then
                lngPos = "&H84FE5"
                frmMain.chkSSRemoveDeathPenalty.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.01" Then
                lngPos = "&H8531A"
                frmMain.chkSSRemoveDeathPenalty.Enabled = True
            Else
                frmMain.chkSSRemoveDeathPenalty.Enabled = False
            End If

            If lngPos <> 0 Then
                bByte = GetByte(lngPos, objStream)

                ' Same three-state rule as above. Here the unpatched marker is 217, while the
                ' patched marker 144 is shared with the previous check.
                If bByte = 144 Then
                    frmMain.chkSSRemoveDeathPenalty.Checked = True
                    frmMain.chkSSRemoveDeathPenalty.Enabled = True
                    frmMain.chkSSRemoveDeathPenalty.ForeColor = Color.Blue
                ElseIf bByte = 217 Then
                    frmMain.chkSSRemoveDeathPenalty.Checked = False
                    frmMain.chkSSRemoveDeathPenalty.Enabled = True
                    frmMain.chkSSRemoveDeathPenalty.ForeColor = Color.Black
                Else
                    frmMain.chkSSRemoveDeathPenalty.Checked = False
                    frmMain.chkSSRemoveDeathPenalty.Enabled = False
                    frmMain.chkSSRemoveDeathPenalty.ForeColor = Color.Black
                End If
            End If

            'Remove Cooldown After Skilled Created
            lngPos = 0

            If frmMain.cboVersion.Text = "1.30" Then
                lngPos = "&HDAFC5"
                frmMain.chkSSRemoveSkillCooldown.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.20" Then
                lngPos = "&HDAF61"
                frmMain.chkSSRemoveSkillCooldown.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.15" Then
                lngPos = "&HDA366"
                frmMain.chkSSRemoveSkillCooldown.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.11" Then
                lngPos = "&HDA3F1"
                frmMain.chkSSRemoveSkillCooldown.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.08" Then
                lngPos = "&HDA406"
                frmMain.chkSSRemoveSkillCooldown.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.01" Then
                lngPos = "&HDA26F"
                frmMain.chkSSRemoveSkillCooldown.Enabled = True
            Else
                frmMain.chkSSRemoveSkillCooldown.Enabled = False
            End If
            If lngPos <> 0 Then
                bByte = GetByte(lngPos, objStream)
                ' Same three states again. 144 means patched, 232 means original, and any other
                ' byte disables the Remove Skill Cooldown box.
                If bByte = 144 Then
                    frmMain.chkSSRemoveSkillCooldown.Checked = True
                    frmMain.chkSSRemoveSkillCooldown.Enabled = True
                    frmMain.chkSSRemoveSkillCooldown.ForeColor = Color.Blue
                ElseIf bByte = 232 Then
                    frmMain.chkSSRemoveSkillCooldown.Checked = False
                    frmMain.chkSSRemoveSkillCooldown.Enabled = True
                    frmMain.chkSSRemoveSkillCooldown.ForeColor = Color.Black
                Else
                    frmMain.chkSSRemoveSkillCooldown.Checked = False
                    frmMain.chkSSRemoveSkillCooldown.Enabled = False
                    frmMain.chkSSRemoveSkillCooldown.ForeColor = Color.Black
                End If
            End If

            'Disable Zeus Talking In Temple
            lngPos = 0
            If frmMain.cboVersion.Text = "1.30" Then
                lngPos = "&H752CA"
                frmMain.chkSSDisableZeusSpeech.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.20" Then
                lngPos = "&H75276"
                frmMain.chkSSDisableZeusSpeech.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.15" Then
                lngPos = "&H7494D"
                frmMain.chkSSDisableZeusSpeech.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.11" Then
                lngPos = "&H74217"
                frmMain.chkSSDisableZeusSpeech.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.08" Then
                lngPos = "&H745E5"
                frmMain.chkSSDisableZeusSpeech.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.01" Then
                lngPos = "&H749B4"
                frmMain.chkSSDisableZeusSpeech.Enabled = True
            Else
                frmMain.chkSSDisableZeusSpeech.Enabled = False
            End If

            If lngPos <> 0 Then
                bByte = GetByte(lngPos, objStream)
                ' This tweak uses different markers from the previous three. 235 means applied and
                ' 116 means original, the same pair that Undo Mastery Anytime checks in Titan
                ' Quest.exe.
                If bByte = 235 Then
                    frmMain.chkSSDisableZeusSpeech.Checked = True
                    frmMain.chkSSDisableZeusSpeech.Enabled = True
                    frmMain.chkSSDisableZeusSpeech.ForeColor = Color.Blue
                ElseIf bByte = 116 Then
                    frmMain.chkSSDisableZeusSpeech.Checked = False
                    frmMain.chkSSDisableZeusSpeech.Enabled = True
                    frmMain.chkSSDisableZeusSpeech.ForeColor = Color.Black
                Else
                    frmMain.chkSSDisableZeusSpeech.Checked = False
                    frmMain.chkSSDisableZeusSpeech.Enabled = False
                    frmMain.chkSSDisableZeusSpeech.ForeColor = Color.Black
                End If
            End If

            'Money Never Goes Down
            lngPos = 0
            ' Versions 1.30 and 1.20 share the same offset here, so both branches assign an
            ' identical value. Either branch can be changed on its own if a build moves.
            If frmMain.cboVersion.Text = "1.30" Then
                lngPos = "&H19747"
                frmMain.chkSSMoneyNeverGoesDown.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.20" Then
                lngPos = "&H19747"
                frmMain.chkSSMoneyNeverGoesDown.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.15" Then
                lngPos = "&H193F3"
                frmMain.chkSSMoneyNeverGoesDown.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.11" Then
                lngPos = "&H196C6"
                frmMain.chkSSMoneyNeverGoesDown.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.08" Then
                lngPos = "&H19465"
                frmMain.chkSSMoneyNeverGoesDown.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.01" Then
                lngPos = "&H19493"
                frmMain.chkSSMoneyNeverGoesDown.Enabled = True
            Else
                frmMain.chkSSMoneyNeverGoesDown.Enabled = False
            End If

            If lngPos <> 0 Then
                ' From here on, several tweaks compare a whole Integer read at the offset rather
                ' than a single byte. An exact match is needed, so one changed byte within the
                ' read makes the value unknown.
                itm = GetInteger(lngPos, objStream)
                ' -1869574000 is the applied value shared by Money Never Goes Down, both Unlimited
                ' checks, Potion Stacking, Show Damage and Show Pet Damage. Only the unpatched
                ' value differs between those tweaks.
                If itm = -1869574000 Then
                    frmMain.chkSSMoneyNeverGoesDown.Checked = True
                    frmMain.chkSSMoneyNeverGoesDown.Enabled = True
                    frmMain.chkSSMoneyNeverGoesDown.ForeColor = Color.Blue
                ElseIf itm = 69485611 Then
                    frmMain.chkSSMoneyNeverGoesDown.Checked = False
                    frmMain.chkSSMoneyNeverGoesDown.Enabled = True
                    frmMain.chkSSMoneyNeverGoesDown.ForeColor = Color.Black
                Else
                    frmMain.chkSSMoneyNeverGoesDown.Checked = False
                    frmMain.chkSSMoneyNeverGoesDown.Enabled = False
                    frmMain.chkSSMoneyNeverGoesDown.ForeColor = Color.Black
                End If
            End If

            'Unlimited Player/Monsters Health
            lngPos = 0
            If frmMain.cboVersion.Text = "1.30" Then
                lngPos = "&H2739D"
                frmMain.chkSSUnlimitedHealthPlayerMonsters.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.20" Then
                lngPos = "&H2738F"
                frmMain.chkSSUnlimitedHealthPlayerMonsters.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.15" Then
                lngPos = "&H27017"
                frmMain.chkSSUnlimitedHealthPlayerMonsters.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.11" Then
                lngPos = "&H26F1C"
                frmMain.chkSSUnlimitedHealthPlayerMonsters.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.08" Then
                lngPos = "&H26EB6"
                frmMain.chkSSUnlimitedHealthPlayerMonsters.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.01" Then
                lngPos = "&H26F2D"
                frmMain.chkSSUnlimitedHealthPlayerMonsters.Enabled = True
            Else
                frmMain.chkSSUnlimitedHealthPlayerMonsters.Enabled = False
            End If

            If lngPos <> 0 Then
                itm = GetInteger(lngPos, objStream)
                ' Uses the shared applied value. 69493976 marks the original file, and any other
                ' Integer disables the Unlimited Health box.
                If itm = -1869574000 Then
                    frmMain.chkSSUnlimitedHealthPlayerMonsters.Checked = True
                    frmMain.chkSSUnlimitedHealthPlayerMonsters.Enabled = True
                    frmMain.chkSSUnlimitedHealthPlayerMonsters.ForeColor = Color.Blue
                ElseIf (itm = 69493976) Then
                    frmMain.chkSSUnlimitedHealthPlayerMonsters.Checked = False
                    frmMain.chkSSUnlimitedHealthPlayerMonsters.Enabled = True
                    frmMain.chkSSUnlimitedHealthPlayerMonsters.ForeColor = Color.Black
                Else
                    frmMain.chkSSUnlimitedHealthPlayerMonsters.Checked = False
                    frmMain.chkSSUnlimitedHealthPlayerMonsters.Enabled = False
                    frmMain.chkSSUnlimitedHealthPlayerMonsters.ForeColor = Color.Black
                End If
            End If

            'Unlimited Player/Monsters Energy
            lngPos = 0
            If frmMain.cboVersion.Text = "1.30" Then
                lngPos = "&H27375"
                frmMain.chkSSUnlimitedEnergyPlayerMonsters.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.20" Then
                lngPos = "&H27367"
                frmMain.chkSSUnlimitedEnergyPlayerMonsters.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.15" Then
                lngPos = "&H26FEF"
                frmMain.chkSSUnlimitedEnergyPlayerMonsters.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.11" Then
                lngPos = "&H26EF4"
                frmMain.chkSSUnlimitedEnergyPlayerMonsters.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.08" Then
                lngPos = "&H26E8E"
                frmMain.chkSSUnlimitedEnergyPlayerMonsters.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.01" Then
                lngPos = "&H26F05"
                frmMain.chkSSUnlimitedEnergyPlayerMonsters.Enabled = True
            Else
                frmMain.chkSSUnlimitedEnergyPlayerMonsters.Enabled = False
            End If

            If lngPos <> 0 Then
                itm = GetInteger(lngPos, objStream)

                ' Shares the applied value with the Health check just above. Its original value,
                ' 69485785, differs from the Health one, 69493976, so each tweak is recognised on
                ' its own.
                If itm = -1869574000 Then
                    frmMain.chkSSUnlimitedEnergyPlayerMonsters.Checked = True
                    frmMain.chkSSUnlimitedEnergyPlayerMonsters.Enabled = True
                    frmMain.chkSSUnlimitedEnergyPlayerMonsters.ForeColor = Color.Blue
                ElseIf itm = 69485785 Then
                    frmMain.chkSSUnlimitedEnergyPlayerMonsters.Checked = False
                    frmMain.chkSSUnlimitedEnergyPlayerMonsters.Enabled = True
                    frmMain.chkSSUnlimitedEnergyPlayerMonsters.ForeColor = Color.Black
                Else
                    frmMain.chkSSUnlimitedEnergyPlayerMonsters.Checked = False
                    frmMain.chkSSUnlimitedEnergyPlayerMonsters.Enabled = False
                    frmMain.chkSSUnlimitedEnergyPlayerMonsters.ForeColor = Color.Black
                End If
            End If

            'Potion Stacking
            lngPos = 0
            If frmMain.cboVersion.Text = "1.30" Then
                lngPos = "&HB4265"
                frmMain.chkBmanPotionStacking.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.20" Then
                lngPos = "&HB4201"
                frmMain.chkBmanPotionStacking.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.15" Then
                lngPos = "&HB3B1C"
                frmMain.chkBmanPotionStacking.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.11" Then
                lngPos = "&HB4AC2"
                frmMain.chkBmanPotionStacking.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.08" Then
                lngPos = "&HB4E52"
                frmMain.chkBmanPotionStacking.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.01" Then
                lngPos = "&HB5063"
                frmMain.chkBmanPotionStacking.Enabled = True
            Else
                frmMain.chkBmanPotionStacking.Enabled = False
            End If

            If lngPos <> 0 Then
                itm = GetInteger(lngPos, objStream)
                ' Potion Stacking uses the shared applied value. Its original value is 58230409.
                If itm = -1869574000 Then
                    frmMain.chkBmanPotionStacking.Checked = True
                    frmMain.chkBmanPotionStacking.Enabled = True
                    frmMain.chkBmanPotionStacking.ForeColor = Color.Blue
                ElseIf itm = 58230409 Then
                    frmMain.chkBmanPotionStacking.Checked = False
                    frmMain.chkBmanPotionStacking.Enabled = True
                    frmMain.chkBmanPotionStacking.ForeColor = Color.Black
                Else
                    frmMain.chkBmanPotionStacking.Checked = False
                    frmMain.chkBmanPotionStacking.Enabled = False
                    frmMain.chkBmanPotionStacking.ForeColor = Color.Black
                End If
            End If


            'Flying Bodies
            lngPos = 0
            If frmMain.cboVersion.Text = "1.30" Then
                lngPos = "&H387CC"
                frmMain.chkBmanFlyingBodies.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.20" Then
                lngPos = "&H387BE"
                frmMain.chkBmanFlyingBodies.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.15" Then
                lngPos = "&H38727"
                frmMain.chkBmanFlyingBodies.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.11" Then
                lngPos = "&H38324"
                frmMain.chkBmanFlyingBodies.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.08" Then
                lngPos = "&H383D7"
                frmMain.chkBmanFlyingBodies.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.01" Then
                lngPos = "&H38544"
                frmMain.chkBmanFlyingBodies.Enabled = True
            Else
                frmMain.chkBmanFlyingBodies.Enabled = False
            End If

            If lngPos <> 0 Then
                itm = GetInteger(lngPos, objStream)
                ' Unlike the other checks, both the applied and the original values depend on the
                ' version, so each value is paired with its version text. For example, on 1.01
                ' only 269949600 ticks the box, even though 269953440 ticks it on 1.08, 1.20 and
                ' 1.30.
                If (itm = 269953440 And frmMain.cboVersion.Text = "1.08") Or (itm = 269949600 And frmMain.cboVersion.Text = "1.01") Or (itm = 269945688 And frmMain.cboVersion.Text = "1.11") Or (itm = 269955584 And frmMain.cboVersion.Text = "1.15") Or (itm = 269953440 And frmMain.cboVersion.Text = "1.20") Or (itm = 269953440 And frmMain.cboVersion.Text = "1.30") Then
                    frmMain.chkBmanFlyingBodies.Checked = True
                    frmMain.chkBmanFlyingBodies.Enabled = True
                    frmMain.chkBmanFlyingBodies.ForeColor = Color.Blue
                ElseIf (itm = 269687624 And frmMain.cboVersion.Text = "1.08") Or (itm = 269683376 And frmMain.cboVersion.Text = "1.01") Or (itm = 269687664 And frmMain.cboVersion.Text = "1.11") Or (itm = 269687832 And frmMain.cboVersion.Text = "1.15") Or (itm = 269691824 And frmMain.cboVersion.Text = "1.20") Or (itm = 269692336 And frmMain.cboVersion.Text = "1.30") Then
                    frmMain.chkBmanFlyingBodies.Checked = False
                    frmMain.chkBmanFlyingBodies.Enabled = True
                    frmMain.chkBmanFlyingBodies.ForeColor = Color.Black
                Else
                    ' Reached for a value not listed for the selected version, including a value
                    ' that is valid only for a different version.
                    frmMain.chkBmanFlyingBodies.Checked = False
                    frmMain.chkBmanFlyingBodies.Enabled = False
                    frmMain.chkBmanFlyingBodies.ForeColor = Color.Black
                End If
            End If

            'Show Damage
            lngPos = 0
            If frmMain.cboVersion.Text = "1.30" Then
                lngPos = "&H38A35"
                frmMain.chkBmanShowDamage.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.20" Then
                lngPos = "&H38A27"
                frmMain.chkBmanShowDamage.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.15" Then
                lngPos = "&H38990"
                frmMain.chkBmanShowDamage.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.11" Then
                lngPos = "&H3858D"
                frmMain.chkBmanShowDamage.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.08" Then
                lngPos = "&H38640"
                frmMain.chkBmanShowDamage.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.01" Then
                lngPos = "&H387AD"
                frmMain.chkBmanShowDamage.Enabled = True
            Else
                frmMain.chkBmanShowDamage.Enabled = False
            End If

            If lngPos <> 0 Then
                itm = GetInteger(lngPos, objStream)
                ' Shared applied value again. 28149007 marks the original file for Show Damage.
                If itm = -1869574000 Then
                    frmMain.chkBmanShowDamage.Checked = True
                    frmMain.chkBmanShowDamage.Enabled = True
                    frmMain.chkBmanShowDamage.ForeColor = Color.Blue
                ElseIf itm = 28149007 Then
                    frmMain.chkBmanShowDamage.Checked = False
                    frmMain.chkBmanShowDamage.Enabled = True
                    frmMain.chkBmanShowDamage.ForeColor = Color.Black
                Else
                    frmMain.chkBmanShowDamage.Checked = False
                    frmMain.chkBmanShowDamage.Enabled = False
                    frmMain.chkBmanShowDamage.ForeColor = Color.Black
                End If
            End If

            'Rockin' Criticals
            lngPos = 0
            ' This tweak exists for 1.08 only. Every other version gets a relabelled, disabled box
            ' and no read, because lngPos stays zero.
            If frmMain.cboVersion.Text = "1.08" Then
                lngPos = "&H386B5"
                ' The label is reset here because the else branch appends a version note. Without
                ' this line, switching back to 1.08 would keep the "(1.08 Only)" text.
                frmMain.chkBmanRockinCriticals.Text = "Rockin' Criticals"
                frmMain.chkBmanRockinCriticals.Enabled = True
            Else
                frmMain.chkBmanRockinCriticals.Text = "Rockin' Criticals (1.08 Only)"
                frmMain.chkBmanRockinCriticals.Enabled = False
            End If

            If lngPos <> 0 Then
                itm = GetInteger(lngPos, objStream)

                ' Its own pair of values: 18489065 means applied and 1365986701 means original.
                If itm = 18489065 Then
                    frmMain.chkBmanRockinCriticals.Checked = True
                    frmMain.chkBmanRockinCriticals.Enabled = True
                    frmMain.chkBmanRockinCriticals.ForeColor = Color.Blue
                ElseIf itm = 1365986701 Then
                    frmMain.chkBmanRockinCriticals.Checked = False
                    frmMain.chkBmanRockinCriticals.Enabled = True
                    frmMain.chkBmanRockinCriticals.ForeColor = Color.Black
                Else
                    frmMain.chkBmanRockinCriticals.Checked = False
                    frmMain.chkBmanRockinCriticals.Enabled = False
                    frmMain.chkBmanRockinCriticals.ForeColor = Color.Black
                End If
            End If

            'Relics Create Uniques
            lngPos = 0
            If frmMain.cboVersion.Text = "1.30" Then
                lngPos = "&H9755B"
                frmMain.chkBmanRelicsInUniques.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.20" Then
                lngPos = "&H974F7"
                frmMain.chkBmanRelicsInUniques.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.15" Then
                lngPos = "&H96E19"
                frmMain.chkBmanRelicsInUniques.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.11" Then
                lngPos = "&H98114"
                frmMain.chkBmanRelicsInUniques.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.08" Then
                lngPos = "&H983E6"
                frmMain.chkBmanRelicsInUniques.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.01" Then
                lngPos = "&H986F4"
                frmMain.chkBmanRelicsInUniques.Enabled = True
            Else
                frmMain.chkBmanRelicsInUniques.Enabled = False
            End If

            If lngPos <> 0 Then
                itm = GetInteger(lngPos, objStream)
                ' Both values are negative Integers: -125595504 means applied and -125627788 means
                ' original. Any other read disables Relics Create Uniques.
                If itm = -125595504 Then
                    frmMain.chkBmanRelicsInUniques.Checked = True
                    frmMain.chkBmanRelicsInUniques.Enabled = True
                    frmMain.chkBmanRelicsInUniques.ForeColor = Color.Blue
                ElseIf itm = -125627788 Then
                    frmMain.chkBmanRelicsInUniques.Checked = False
                    frmMain.chkBmanRelicsInUniques.Enabled = True
                    frmMain.chkBmanRelicsInUniques.ForeColor = Color.Black
                Else
                    frmMain.chkBmanRelicsInUniques.Checked = False
                    frmMain.chkBmanRelicsInUniques.Enabled = False
                    frmMain.chkBmanRelicsInUniques.ForeColor = Color.Black
                End If
            End If

            'Relics Create All
            lngPos = 0
            If frmMain.cboVersion.Text = "1.30" Then
                lngPos = "&H9726D"
                frmMain.chkBmanRelicsInAll.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.20" Then
                lngPos = "&H97209"
                frmMain.chkBmanRelicsInAll.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.15" Then
                lngPos = "&H96B2B"
                frmMain.chkBmanRelicsInAll.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.11" Then
                lngPos = "&H97E26"
                frmMain.chkBmanRelicsInAll.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.08" Then
                lngPos = "&H980F8"
                frmMain.chkBmanRelicsInAll.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.01" Then
                lngPos = "&H98412"
                frmMain.chkBmanRelicsInAll.Enabled = True
            Else
                frmMain.chkBmanRelicsInAll.Enabled = False
            End If

            If lngPos <> 0 Then
                itm = GetInteger(lngPos, objStream)
                ' Same shape as the previous check, but with its own values: -342883920 means
                ' applied and -339700465 means original.
                If itm = -342883920 Then
                    frmMain.chkBmanRelicsInAll.Checked = True
                    frmMain.chkBmanRelicsInAll.Enabled = True
                    frmMain.chkBmanRelicsInAll.ForeColor = Color.Blue
                ElseIf itm = -339700465 Then
                    frmMain.chkBmanRelicsInAll.Checked = False
                    frmMain.chkBmanRelicsInAll.Enabled = True
                    frmMain.chkBmanRelicsInAll.ForeColor = Color.Black
                Else
                    frmMain.chkBmanRelicsInAll.Checked = False
                    frmMain.chkBmanRelicsInAll.Enabled = False
                    frmMain.chkBmanRelicsInAll.ForeColor = Color.Black
                End If
            End If

            'Make Relics Relative
            lngPos = 0
            If frmMain.cboVersion.Text = "1.30" Then
                lngPos = "&H9707D"
                frmMain.chkBmanRelicsAreRelative.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.20" Then
                lngPos = "&H97019"
                frmMain.chkBmanRelicsAreRelative.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.15" Then
                lngPos = "&H9693B"
                frmMain.chkBmanRelicsAreRelative.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.11" Then
                lngPos = "&H97C36"
                frmMain.chkBmanRelicsAreRelative.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.08" Then
                lngPos = "&H97F08"
                frmMain.chkBmanRelicsAreRelative.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.01" Then
                lngPos = "&H98222"
                frmMain.chkBmanRelicsAreRelative.Enabled = True
            Else
                frmMain.chkBmanRelicsAreRelative.Enabled = False
            End If

            If lngPos <> 0 Then
                bByte = GetByte(lngPos, objStream)
                ' Single-byte check. 179 means applied and 50 means original.
                If bByte = 179 Then
                    frmMain.chkBmanRelicsAreRelative.Checked = True
                    frmMain.chkBmanRelicsAreRelative.Enabled = True
                    frmMain.chkBmanRelicsAreRelative.ForeColor = Color.Blue
                ElseIf bByte = 50 Then
                    frmMain.chkBmanRelicsAreRelative.Checked = False
                    frmMain.chkBmanRelicsAreRelative.Enabled = True
                    frmMain.chkBmanRelicsAreRelative.ForeColor = Color.Black
                Else
                    frmMain.chkBmanRelicsAreRelative.Checked = False
                    frmMain.chkBmanRelicsAreRelative.Enabled = False
                    frmMain.chkBmanRelicsAreRelative.ForeColor = Color.Black
                End If
            End If

            'Remove Broken Items
            lngPos = 0

            If frmMain.cboVersion.Text = "1.30" Then
                lngPos = "&H1A55F"
                frmMain.chkBmanRemoveBrokenItems.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.20" Then
                lngPos = "&H1A55F"
                frmMain.chkBmanRemoveBrokenItems.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.15" Then
                lngPos = "&H1A20B"
                frmMain.chkBmanRemoveBrokenItems.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.11" Then
                lngPos = "&H1A4DE"
                frmMain.chkBmanRemoveBrokenItems.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.08" Then
                lngPos = "&H1A27D"
                frmMain.chkBmanRemoveBrokenItems.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.01" Then
                lngPos = "&H1A2AB"
                frmMain.chkBmanRemoveBrokenItems.Enabled = True
            Else
                frmMain.chkBmanRemoveBrokenItems.Enabled = False
            End If

            If lngPos <> 0 Then
                itm = GetInteger(lngPos, objStream)
                ' As with Money Never Goes Down, 1.30 and 1.20 share one offset. 1301123216 means
                ' applied and 1301088372 means original.
                If itm = 1301123216 Then
                    frmMain.chkBmanRemoveBrokenItems.Checked = True
                    frmMain.chkBmanRemoveBrokenItems.Enabled = True
                    frmMain.chkBmanRemoveBrokenItems.ForeColor = Color.Blue
                ElseIf itm = 1301088372 Then
                    frmMain.chkBmanRemoveBrokenItems.Checked = False
                    frmMain.chkBmanRemoveBrokenItems.Enabled = True
                    frmMain.chkBmanRemoveBrokenItems.ForeColor = Color.Black
                Else
                    frmMain.chkBmanRemoveBrokenItems.Checked = False
                    frmMain.chkBmanRemoveBrokenItems.Enabled = False
                    frmMain.chkBmanRemoveBrokenItems.ForeColor = Color.Black
                End If
            End If

            'Show Player Pet Damage
            lngPos = 0
            If frmMain.cboVersion.Text = "1.30" Then
                lngPos = "&H38B47"
                frmMain.chkBmanShowPetDamage.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.20" Then
                lngPos = "&H38B39"
                frmMain.chkBmanShowPetDamage.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.15" Then
                lngPos = "&H38AA2"
                frmMain.chkBmanShowPetDamage.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.11" Then
                lngPos = "&H3869F"
                frmMain.chkBmanShowPetDamage.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.08" Then
                lngPos = "&H38752"
                frmMain.chkBmanShowPetDamage.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.01" Then
                lngPos = "&H388BF"
                frmMain.chkBmanShowPetDamage.Enabled = True
            Else
                frmMain.chkBmanShowPetDamage.Enabled = False
            End If

            If lngPos <> 0 Then
                itm = GetInteger(lngPos, objStream)
                ' Shared applied value. The original value is 9602319.
                If itm = -1869574000 Then
                    frmMain.chkBmanShowPetDamage.Checked = True
                    frmMain.chkBmanShowPetDamage.Enabled = True
                    frmMain.chkBmanShowPetDamage.ForeColor = Color.Blue
                ElseIf itm = 9602319 Then
                    frmMain.chkBmanShowPetDamage.Checked = False
                    frmMain.chkBmanShowPetDamage.Enabled = True
                    frmMain.chkBmanShowPetDamage.ForeColor = Color.Black
                Else
                    frmMain.chkBmanShowPetDamage.Checked = False
                    frmMain.chkBmanShowPetDamage.Enabled = False
                    frmMain.chkBmanShowPetDamage.ForeColor = Color.Black
                End If
            End If

            'Experience Multiplier
            lngPos = 0
            ' The multiplier tweaks below exist only in 1.30 and 1.20. Their offsets in those two
            ' builds differ by exactly &H100, for example &H120EE0 and &H120DE0. The byte read is
            ' the setting itself rather than a patched/original marker.
            If frmMain.cboVersion.Text = "1.30" Then
                lngPos = "&H120EE0"
                frmMain.chkRavenExperienceMultiplier.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.20" Then
                lngPos = "&H120DE0"
                frmMain.chkRavenExperienceMultiplier.Enabled = True
            Else
                ' For other versions the label gets a version note and the box is disabled.
                ' Checked is left as it was from any earlier scan.
                frmMain.chkRavenExperienceMultiplier.Text = "Experience Multiplier (1.20 and 1.30 Only)"
                frmMain.chkRavenExperienceMultiplier.Enabled = False
            End If

            If lngPos <> 0 Then
                bByte = GetByte(lngPos, objStream)
                ' Any byte from 1 to 250 counts as an applied multiplier, 0 means unchanged, and
                ' 251 to 255 fall through to the disabled state. For example, a byte of 3 ticks
                ' the box and shows "Experience Multiplier X3".
                If bByte >= 1 And bByte <= 250 Then
                    frmMain.chkRavenExperienceMultiplier.Checked = True
                    frmMain.chkRavenExperienceMultiplier.Enabled = True
                    frmMain.chkRavenExperienceMultiplier.ForeColor = Color.Blue
                    frmMain.chkRavenExperienceMultiplier.Text = "Experience Multiplier X" & bByte
                ElseIf bByte = 0 Then
                    frmMain.chkRavenExperienceMultiplier.Checked = False
                    frmMain.chkRavenExperienceMultiplier.Enabled = True
                    frmMain.chkRavenExperienceMultiplier.ForeColor = Color.Black
                    frmMain.chkRavenExperienceMultiplier.Text = "Experience Multiplier"
                Else
                    ' Every branch rewrites the label. This clears a version note or an old "X"
                    ' value left from a previous scan.
                    frmMain.chkRavenExperienceMultiplier.Checked = False
                    frmMain.chkRavenExperienceMultiplier.Enabled = False
                    frmMain.chkRavenExperienceMultiplier.ForeColor = Color.Black
                    frmMain.chkRavenExperienceMultiplier.Text = "Experience Multiplier"
                End If
            End If

            'Stat Points Gained Per Level
            lngPos = 0
            If frmMain.cboVersion.Text = "1.30" Then
                lngPos = "&H120EFD"
                frmMain.chkRavenStatsPerLevel.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.20" Then
                lngPos = "&H120DFD"
                frmMain.chkRavenStatsPerLevel.Enabled = True
            Else
                frmMain.chkRavenStatsPerLevel.Text = "Stat Points Gained Per Level (1.20 and 1.30 Only)"
                frmMain.chkRavenStatsPerLevel.Enabled = False
            End If
            If lngPos <> 0 Then
                bByte = GetByte(lngPos, objStream)
                ' Same 1 to 250 rule as the Experience Multiplier. For example, a byte of 5 shows
                ' "Stat Points Gained Per Level Is 5", 0 means unchanged, and larger bytes disable
                ' the box.
                If bByte >= 1 And bByte <= 250 Then
                    frmMain.chkRavenStatsPerLevel.Checked = True
                    frmMain.chkRavenStatsPerLevel.Enabled = True
                    frmMain.chkRavenStatsPerLevel.ForeColor = Color.Blue
                    frmMain.chkRavenStatsPerLevel.Text = "Stat Points Gained Per Level Is " & bByte
                ElseIf bByte = 0 Then
                    frmMain.chkRavenStatsPerLevel.Checked = False
                    frmMain.chkRavenStatsPerLevel.Enabled = True
                    frmMain.chkRavenStatsPerLevel.ForeColor = Color.Black
                    frmMain.chkRavenStatsPerLevel.Text = "Stat Points Gained Per Level"
                Else
                    frmMain.chkRavenStatsPerLevel.Checked = False
                    frmMain.chkRavenStatsPerLevel.Enabled = False
                    frmMain.chkRavenStatsPerLevel.ForeColor = Color.Black
                    frmMain.chkRavenStatsPerLevel.Text = "Stat Points Gained Per Level"
                End If 'END ByteValue Check
            End If 'END lngPos

            'Skill Points Gained Per Level
            lngPos = 0
            If frmMain.cboVersion.Text = "1.30" Then
                lngPos = "&H120F07"
                frmMain.chkRavenSkillsPerLevel.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.20" Then
                lngPos = "&H120E07"
                frmMain.chkRavenSkillsPerLevel.Enabled = True
            Else
                frmMain.chkRavenSkillsPerLevel.Text = "Skill Points Gained Per Level (1.20 and 1.30 Only)"
                frmMain.chkRavenSkillsPerLevel.Enabled = False
            End If
            If lngPos <> 0 Then
                bByte = GetByte(lngPos, objStream)
                ' Same 1 to 250 rule, read from the offset ten bytes past the stat-points one in
                ' each version.
                If bByte >= 1 And bByte <= 250 Then
                    frmMain.chkRavenSkillsPerLevel.Checked = True
                    frmMain.chkRavenSkillsPerLevel.Enabled = True
                    frmMain.chkRavenSkillsPerLevel.ForeColor = Color.Blue
                    frmMain.chkRavenSkillsPerLevel.Text = "Skill Points Gained Per Level Is " & bByte
                ElseIf bByte = 0 Then
                    frmMain.chkRavenSkillsPerLevel.Checked = False
                    frmMain.chkRavenSkillsPerLevel.Enabled = True
                    frmMain.chkRavenSkillsPerLevel.ForeColor = Color.Black
                    frmMain.chkRavenSkillsPerLevel.Text = "Skill Points Gained Per Level"
                Else
                    frmMain.chkRavenSkillsPerLevel.Checked = False
                    frmMain.chkRavenSkillsPerLevel.Enabled = False
                    frmMain.chkRavenSkillsPerLevel.ForeColor = Color.Black
                    frmMain.chkRavenSkillsPerLevel.Text = "Skill Points Gained Per Level"
                End If 'END ByteValue Check
            End If 'END lngPos

            'Unique Chance Multiplier (Chests)
            lngPos = 0
            If frmMain.cboVersion.Text = "1.30" Then
                lngPos = "&H120F22"
                frmMain.chkRavenChanceMultiplier.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.20" Then
                lngPos = "&H120E22"
                frmMain.chkRavenChanceMultiplier.Enabled = True
            Else
                frmMain.chkRavenChanceMultiplier.Text = "Unique Chance Multiplier (Chests) (1.20 and 1.30 Only)"
                frmMain.chkRavenChanceMultiplier.Enabled = False
            End If
            If lngPos <> 0 Then
                itm = GetInteger(lngPos, objStream)
                ' The value must be a nonzero multiple of 50. Mod keeps the sign of the dividend,
                ' so negative multiples such as -50 also pass, which gives 1 + (-50 / 50) = 0.
                If itm <> 0 And itm Mod 50 = 0 Then
                    frmMain.chkRavenChanceMultiplier.Checked = True
                    frmMain.chkRavenChanceMultiplier.Enabled = True
                    frmMain.chkRavenChanceMultiplier.ForeColor = Color.Blue
                    ' The multiplier is derived as 1 + value / 50, and "/" is floating division.
                    ' For example, a value of 100 gives 1 + 2 = 3, so the label reads "Unique
                    ' Chance Multiplier X3 (Chests)".
                    frmMain.chkRavenChanceMultiplier.Text = "Unique Chance Multiplier X" & CStr((1 + ((itm) / 50))) & " (Chests)"
                    ' Tag holds the same derived multiplier as a Double, for example 3 when the
                    ' value is 100. The zero and unknown cases below store 1 instead.
                    frmMain.chkRavenChanceMultiplier.Tag = (1 + ((itm) / 50))
                ElseIf itm = 0 Then
                    frmMain.chkRavenChanceMultiplier.Checked = False
                    frmMain.chkRavenChanceMultiplier.Enabled = True
                    frmMain.chkRavenChanceMultiplier.ForeColor = Color.Black
                    frmMain.chkRavenChanceMultiplier.Text = "Unique Chance Multiplier (Chests)"
                    ' A zero value means no bonus, so the stored multiplier is 1, the neutral
                    ' value.
                    frmMain.chkRavenChanceMultiplier.Tag = 1
                Else
                    ' Reached for nonzero values that are not multiples of 50, such as 75. The box
                    ' is disabled and Tag is still reset to 1.
                    frmMain.chkRavenChanceMultiplier.Checked = False
                    frmMain.chkRavenChanceMultiplier.Enabled = False
                    frmMain.chkRavenChanceMultiplier.ForeColor = Color.Black
                    frmMain.chkRavenChanceMultiplier.Text = "Unique Chance Multiplier (Chests)"
                    frmMain.chkRavenChanceMultiplier.Tag = 1
                End If 'END ByteValue Check
            End If 'END lngPos

            'Increase Chest Items By #
            lngPos = 0
            If frmMain.cboVersion.Text = "1.30" Then
                lngPos = "&H120F14"
                frmMain.chkRavenChestItems.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.20" Then
                lngPos = "&H120E14"
                frmMain.chkRavenChestItems.Enabled = True
            Else
                frmMain.chkRavenChestItems.Text = "Increase Items In Chest By # (1.20 and 1.30 Only)"
                frmMain.chkRavenChestItems.Enabled = False
            End If
            If lngPos <> 0 Then
                bByte = GetByte(lngPos, objStream)
                ' Every nonzero byte is treated as applied. For example, a byte of 5 ticks the
                ' box, labels it "Increase Chest Items +5" and stores 5 in Tag.
                If bByte <> 0 Then
                    frmMain.chkRavenChestItems.Checked = True
                    frmMain.chkRavenChestItems.Enabled = True
                    frmMain.chkRavenChestItems.ForeColor = Color.Blue
                    frmMain.chkRavenChestItems.Text = "Increase Chest Items +" & bByte
                    frmMain.chkRavenChestItems.Tag = bByte
                ElseIf bByte = 0 Then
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
                End If 'END ByteValue Check
            End If 'END lngPos

            'Set No More Gold Drops Mod
            lngPos = 0
            If frmMain.cboVersion.Text = "1.30" Then
                lngPos = "&H7AA65"
                frmMain.chkAGRUNoGoldDrops.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.20" Then
                lngPos = "&H7AA11"
                frmMain.chkAGRUNoGoldDrops.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.15" Then
                lngPos = "&H7A138"
                frmMain.chkAGRUNoGoldDrops.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.11" Then
                lngPos = "&H79A1E"
                frmMain.chkAGRUNoGoldDrops.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.08" Then
                lngPos = "&H79D8E"
                frmMain.chkAGRUNoGoldDrops.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.01" Then
                lngPos = "&H7A0F0"
                frmMain.chkAGRUNoGoldDrops.Enabled = True
            Else
                frmMain.chkAGRUNoGoldDrops.Enabled = False
            End If
            If lngPos <> 0 Then
                bByte = GetByte(lngPos, objStream)
                ' Single-byte check. 144 means applied and 15 means original.
                If bByte = 144 Then
                    frmMain.chkAGRUNoGoldDrops.Checked = True
                    frmMain.chkAGRUNoGoldDrops.Enabled = True
                    frmMain.chkAGRUNoGoldDrops.ForeColor = Color.Blue
                ElseIf bByte = 15 Then
                    frmMain.chkAGRUNoGoldDrops.Checked = False
                    frmMain.chkAGRUNoGoldDrops.Enabled = True
                    frmMain.chkAGRUNoGoldDrops.ForeColor = Color.Black
                Else
                    frmMain.chkAGRUNoGoldDrops.Checked = False
                    frmMain.chkAGRUNoGoldDrops.Enabled = False
                    frmMain.chkAGRUNoGoldDrops.ForeColor = Color.Black
                End If
            End If

            ' Ends use of the game.dll copy before objStream is reused for engine.dll below.
            objStream.Close()
        End If

        ' engine.dll holds a single tweak. It is gated the same way as the game.dll block, on the
        ' file existing and a concrete version being selected.
        If Exists(Application.StartupPath & "\engine.dll") And frmMain.cboVersion.Text <> "N/A" Then
            OpenFile(Application.StartupPath & "\engine.dll", objStream)

            lngPos = 0
            If frmMain.cboVersion.Text = "1.30" Then
                lngPos = "&H1E434"
                frmMain.chkMaxSoundFreezeTime.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.20" Then
                lngPos = "&H1E3E4"
                frmMain.chkMaxSoundFreezeTime.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.15" Then
                lngPos = "&H1E584"
                frmMain.chkMaxSoundFreezeTime.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.11" Then
                lngPos = "&H1D6E4"
                frmMain.chkMaxSoundFreezeTime.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.08" Then
                lngPos = "&H1D4B4"
                frmMain.chkMaxSoundFreezeTime.Enabled = True
            ElseIf frmMain.cboVersion.Text = "1.01" Then
                lngPos = "&H1DDF4"
                frmMain.chkMaxSoundFreezeTime.Enabled = True
            Else
                frmMain.chkMaxSoundFreezeTime.Enabled = False
            End If
            If lngPos <> 0 Then
                bByte = GetByte(lngPos, objStream)
                ' 184 at the offset means the time-of-day change is applied and 139 means
                ' original. The setting itself is stored right after that marker byte.
                If bByte = 184 Then
                    frmMain.chkMaxSoundFreezeTime.Checked = True
                    frmMain.chkMaxSoundFreezeTime.Enabled = True
                    frmMain.chkMaxSoundFreezeTime.ForeColor = Color.Blue
                    ' In every listed version this second offset is exactly one past the marker
                    ' offset. For example, 1.30 checks &H1E434 and reads the value at &H1E435.
                    Dim lSngPos As Integer

                    lSngPos = 0
                    If frmMain.cboVersion.Text = "1.30" Then
                        lSngPos = "&H1E435"
                    ElseIf frmMain.cboVersion.Text = "1.20" Then
                        lSngPos = "&H1E3E5"
                    ElseIf frmMain.cboVersion.Text = "1.15" Then
                        lSngPos = "&H1E585"
                    ElseIf frmMain.cboVersion.Text = "1.11" Then
                        lSngPos = "&H1D6E5"
                    ElseIf frmMain.cboVersion.Text = "1.08" Then
                        lSngPos = "&H1D4B5"
                    ElseIf frmMain.cboVersion.Text = "1.01" Then
                        lSngPos = "&H1DDF5"
                    End If

                    ' Only a listed version sets lSngPos, so an unlisted one leaves it at zero and
                    ' keeps the existing label.
                    If lSngPos > 0 Then
                        sngValue = GetSingle(lSngPos, objStream)
                        ' The stored Single is shown in the label. For example, a value of 12.5
                        ' becomes "Freeze Time Of Day <12.5>".
                        frmMain.chkMaxSoundFreezeTime.Text = "Freeze Time Of Day <" & sngValue & ">"
                    End If
                ElseIf bByte = 139 Then
                    ' In both the original and the unknown state the label is restored. This drops
                    ' any value shown by an earlier scan.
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

            'Close File
            objStream.Close()
        End If

        ' Both executable tweaks are enabled up front when the file exists and a version is
        ' chosen. The version checks below can then disable them again.
        If Exists(Application.StartupPath & "\Titan Quest.exe") And frmMain.cboVersion.Text <> "N/A" Then
            frmMain.chkSSPermanentPatchGame.Enabled = True
            frmMain.chkSSUndoMasteryAnytime.Enabled = True

            ' The file's existence was already checked by the enclosing condition, so this branch
            ' is always taken.
            If Exists(Application.StartupPath & "\Titan Quest.exe") Then
                OpenFile(Application.StartupPath & "\Titan Quest.exe", objStream)

                'Undo Mastery Anytime
                lngPos = 0
                ' Undo Mastery Anytime applies only to 1.30 and 1.20. Other versions get a
                ' relabelled, disabled box.
                If frmMain.cboVersion.Text = "1.30" Then
                    lngPos = "&H73BDC"
                    frmMain.chkSSUndoMasteryAnytime.Text = "Undo Mastery Anytime"
                    frmMain.chkSSUndoMasteryAnytime.Enabled = True
                ElseIf frmMain.cboVersion.Text = "1.20" Then
                    lngPos = "&H73A2C"
                    frmMain.chkSSUndoMasteryAnytime.Text = "Undo Mastery Anytime"
                    frmMain.chkSSUndoMasteryAnytime.Enabled = True
                Else
                    frmMain.chkSSUndoMasteryAnytime.Text = "Undo Mastery Anytime (1.20 and 1.30 Only)"
                    frmMain.chkSSUndoMasteryAnytime.Enabled = False
                End If
                If lngPos <> 0 Then
                    bByte = GetByte(lngPos, objStream)
                    ' Same markers as Disable Zeus Speech: 235 means applied and 116 means
                    ' original.
                    If bByte = 235 Then
                        frmMain.chkSSUndoMasteryAnytime.Checked = True
                        frmMain.chkSSUndoMasteryAnytime.Enabled = True
                        frmMain.chkSSUndoMasteryAnytime.ForeColor = Color.Blue
                    ElseIf bByte = 116 Then
                        frmMain.chkSSUndoMasteryAnytime.Checked = False
                        frmMain.chkSSUndoMasteryAnytime.Enabled = True
                        frmMain.chkSSUndoMasteryAnytime.ForeColor = Color.Black
                    Else
                        frmMain.chkSSUndoMasteryAnytime.Checked = False
                        frmMain.chkSSUndoMasteryAnytime.Enabled = False
                        frmMain.chkSSUndoMasteryAnytime.ForeColor = Color.Black
                    End If
                End If

                ' Both supported versions use the same offset, &H3CB1, for the Permanent Patch
                ' Game check.
                lngPos = 0
                If frmMain.cboVersion.Text = "1.30" Then
                    lngPos = "&H3CB1"
                    frmMain.chkSSPermanentPatchGame.Enabled = True
                ElseIf frmMain.cboVersion.Text = "1.20" Then
                    lngPos = "&H3CB1"
                    frmMain.chkSSPermanentPatchGame.Enabled = True
                Else
                    frmMain.chkSSPermanentPatchGame.Enabled = False
                End If
                If lngPos <> 0 Then
                    bByte = GetByte(lngPos, objStream)
                    ' Here 0 means applied and 4 means original, the reverse of the "zero means
                    ' unchanged" reading used by the multiplier tweaks.
                    If bByte = 0 Then
                        frmMain.chkSSPermanentPatchGame.Checked = True
                        frmMain.chkSSPermanentPatchGame.Enabled = True
                        frmMain.chkSSPermanentPatchGame.ForeColor = Color.Blue
                    ElseIf bByte = 4 Then
                        frmMain.chkSSPermanentPatchGame.Checked = False
                        frmMain.chkSSPermanentPatchGame.Enabled = True
                        frmMain.chkSSPermanentPatchGame.ForeColor = Color.Black
                    Else
                        frmMain.chkSSPermanentPatchGame.Checked = False
                        frmMain.chkSSPermanentPatchGame.Enabled = False
                        frmMain.chkSSPermanentPatchGame.ForeColor = Color.Black
                    End If
                End If
            End If
            'Close File
            objStream.Close()
        Else
            ' Without Titan Quest.exe, or without a chosen version, both executable tweaks are
            ' disabled. Their Checked state is left as it was.
            frmMain.chkSSPermanentPatchGame.Enabled = False
            frmMain.chkSSUndoMasteryAnytime.Enabled = False
        End If

        ' Leaves before the label so a normal run never reports an error.
        Exit Sub

' Reached only through On Error. Any checks left after the failing step are not run.
errHandle:
        ' Passes the error number, description and source to ErrorEvent, along with a fixed tag
        ' naming the check routine.
        ErrorEvent(Err.Number, Err.Description, Err.Source, "(CheckMods() Error)")
    End Sub
End Module
