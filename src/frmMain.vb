Imports Microsoft.VisualBasic.ControlChars

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clicking a mod's label only shows that mod's type and description. Nothing is read from or
    ''' written to the game files here.
    ''' </summary>
    Private Sub lblSSPermanentPatchGame_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles lblSSPermanentPatchGame.Click

        ' CrLf comes from the ControlChars import at the top of the file and puts the type and the
        ' description on separate lines of the message box.
        MsgBox("Mod Type: Executable" & CrLf & _
                "Description: A file patch version of the 'Patch Game' memory " & _
                "hack, this makes your game permanently patched so you never " & _
                "have to use TQ Vault Monitor or 'Patch Game' after making " & _
                "changes to your characters.", MsgBoxStyle.Information, "Mod Information")

    End Sub

    ''' <summary>
    ''' Information only, like the other label handlers. It uses the same 'Mod Information' caption
    ''' and Information icon.
    ''' </summary>
    Private Sub lblMaxSoundFreezeTime_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles lblMaxSoundFreezeTime.Click

        MsgBox("Mod Type: DLL" & CrLf & _
                "Description: Freezes the time of day to the entered value.", _
                    MsgBoxStyle.Information, "Mod Information")

    End Sub

    ''' <summary>
    ''' Same pattern as the other label handlers: a fixed message with no file access.
    ''' </summary>
    Private Sub lblAGRUNoGoldDrops_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles lblAGRUNoGoldDrops.Click

        MsgBox("Mod Type: DLL" & CrLf & _
                    "Description: Stops gold from dropping.", _
                        MsgBoxStyle.Information, "Mod Information")

    End Sub

    ' Dortador's mods
    Private Sub chkDortadorPotionStacking_MouseUp( _
            ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
            Handles chkBmanPotionStacking.MouseUp

        ' Toggles potion stacking. Offsets are chosen first, so an unsupported version exits
        ' before any file is opened. For "1.10 IT" only, bytes are then written straight into
        ' Game.dll at fixed positions when a check byte matches. For every supported version, the
        ' two offsets and their byte strings are then passed to Patcher.
        Dim bytCheck As Byte                ' Byte read from the file
        ' A run-time error jumps to myError, which refreshes the form and turns the timer back on,
        ' even when the failure came after the timer was switched off.
        On Error GoTo myError

        ' bytAsm holds the six bytes written at positions 695467 to 695472, and bytOld holds the
        ' three written at 695556 to 695558. The ReDim statements below size them to exactly those
        ' counts: indexes 0 to 5 and 0 to 2.
        Dim bytAsm() As Byte
        Dim bytOld() As Byte
        Dim i As Integer                    ' Holds a for/next counter
        Dim intFileNumber As Integer        ' Temp holder for the current file handle #
        Dim lngPos As Long                  ' Current file position
        ' These are parallel arrays: entry n of stringOffsets pairs with entry n of
        ' stringOldPatches and entry n of stringNewPatches when they are passed to Patcher.
        Dim stringOffsets(1) As String
        Dim stringOldPatches() As String
        Dim stringNewPatches() As String

        ReDim stringOldPatches(1)
        ReDim stringNewPatches(1)
        ReDim bytAsm(5)
        ReDim bytOld(2)

        ' Get selected version
        If cboVersion.Text = "1.10 IT" Then

            ' Initialize values
            stringOffsets(0) = "&HCDC8B"
            ' For "1.10 IT" the second offset lies 87 bytes after the first (&HCDCE2 minus
            ' &HCDC8B). Every other version uses a gap of 106 (for example &HB42CF minus &HB4265),
            ' so keep each pair together when adding a version.
            stringOffsets(1) = "&HCDCE2"

        ElseIf cboVersion.Text = "1.30" Then

            ' Initialize values
            stringOffsets(0) = "&HB4265"
            stringOffsets(1) = "&HB42CF"

        ElseIf cboVersion.Text = "1.20" Then

            ' Initialize values
            stringOffsets(0) = "&HB4201"
            stringOffsets(1) = "&HB426B"

        ElseIf cboVersion.Text = "1.15" Then

            ' Initialize values
            stringOffsets(0) = "&HB3B1C"
            stringOffsets(1) = "&HB3B86"

        ElseIf cboVersion.Text = "1.11" Then

            ' Initialize values
            stringOffsets(0) = "&HB4AC2"
            stringOffsets(1) = "&HB4B2C"

        ElseIf cboVersion.Text = "1.08" Then

            ' Initialize values
            stringOffsets(0) = "&HB4E52"
            stringOffsets(1) = "&HB4EBC"

        ElseIf cboVersion.Text = "1.01" Then

            ' Initialize values
            stringOffsets(0) = "&HB5063"
            stringOffsets(1) = "&HB50CD"

        Else
            ' Reached when the combo text matches none of the listed versions. The handler returns
            ' here without calling Patcher and without the refresh at myError.
            MsgBox("Your game version has not been set or you are using an " & _
                    "unsupported version, please make sure you have the" & _
                    " correct version selected for this game.", _
                    MsgBoxStyle.Exclamation, "Error!")
            Exit Sub

        End If

        ' Get selected version
        If cboVersion.Text = "1.10 IT" Then

            ' This second version test repeats the first one. The direct file write and the
            ' alternate byte strings apply only to "1.10 IT".
            tmrRefresh.Enabled = False
            ' FreeFile returns an unused file number. That number then identifies Game.dll for the
            ' FileGet, FilePut and FileClose calls below.
            intFileNumber = FreeFile()

            ' If Game.dll is missing beside the executable, the direct write is skipped. The byte
            ' strings are still set, and Patcher is still called with the same path.
            If Exists(Application.StartupPath & "\Game.dll") Then

                ' Binary mode allows single bytes to be read and written at explicit positions.
                ' FileGet and FilePut positions are 1-based, so position 695467 is the byte at
                ' zero-based offset 695466.
                FileOpen(intFileNumber, CleanStr(Application.StartupPath & "\Game.dll"), OpenMode.Binary)
                ' Reads one byte at 695467, the first of the six positions that the loop below
                ' overwrites.
                FileGet(intFileNumber, bytCheck, 695467)

                ' The six-byte and three-byte writes happen only when the check byte equals 144.
                ' Any other value leaves the file unchanged by this block.
                If bytCheck = 144 Then

                    bytAsm(0) = 137
                    bytAsm(1) = 134
                    bytAsm(2) = 120
                    bytAsm(3) = 3
                    bytAsm(4) = 0
                    bytAsm(5) = 0
                    bytOld(0) = 27
                    bytOld(1) = 192
                    bytOld(2) = 64

                    i = 0
                    ' i advances in step with lngPos, so position 695467 gets bytAsm(0), 695468
                    ' gets bytAsm(1), and so on up to 695472, which gets bytAsm(5).
                    For lngPos = 695467 To 695472
                        FilePut(intFileNumber, bytAsm(i), lngPos)
                        i = i + 1
                    Next lngPos

                    ' i is reset before the second loop, so positions 695556, 695557 and 695558
                    ' receive bytOld(0), bytOld(1) and bytOld(2).
                    i = 0
                    For lngPos = 695556 To 695558
                        FilePut(intFileNumber, bytOld(i), lngPos)
                        i = i + 1
                    Next lngPos

                End If
            End If

            ' The file number is closed before Patcher is handed Game.dll by path, and the timer
            ' is restored right after.
            FileClose(intFileNumber)
            tmrRefresh.Enabled = True

            ' Initialize values
            stringOldPatches(0) = "76"
            ' For "1.10 IT", both string arrays hold one byte for the first offset and three bytes
            ' for the second, at two hex characters per byte.
            stringOldPatches(1) = "1BC040"
            stringNewPatches(0) = "EB"
            stringNewPatches(1) = "29C090"

        Else

            ' Initialize values
            stringOldPatches(0) = "898678030000"
            ' Other versions pass six bytes at the first offset ("898678030000" and
            ' "909090909090", twelve hex characters each). At the second offset they keep the same
            ' stringOldPatches value as "1.10 IT" but use a different stringNewPatches value.
            stringOldPatches(1) = "1BC040"
            stringNewPatches(0) = "909090909090"
            stringNewPatches(1) = "33C090"
        End If

        ' Patch the game!
        Patcher(Application.StartupPath & "\Game.dll", stringOffsets, _
                    stringOldPatches, stringNewPatches, Nothing, -1)

' Also reached after a normal finish, so the form is always refreshed.
myError:
        tmrRefresh_Tick(Me, e)
        ' Turns the timer back on here too, because an error could have skipped the re-enable
        ' after FileClose.
        tmrRefresh.Enabled = True

    End Sub

    ' Dortador's mods
    Private Sub chkDortadorRelicsInUniques_MouseUp( _
            ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
            Handles chkBmanRelicsInUniques.MouseUp

        ' Toggles relics in uniques. The two offsets are five bytes apart in every version (for
        ' example &HAAA49 minus &HAAA44), and every version uses the same byte strings. Errors go
        ' to myError, which only refreshes the form.
        On Error GoTo myError

        Dim stringOffsets(1) As String
        Dim stringOldPatches(1) As String
        Dim stringNewPatches(1) As String

        ' Set version
        If cboVersion.Text = "1.10 IT" Then

            ' Initialize values
            stringOffsets(0) = "&HAAA44"
            stringOffsets(1) = "&HAAA49"

        ElseIf cboVersion.Text = "1.30" Then

            ' Initialize values
            stringOffsets(0) = "&H9755B"
            stringOffsets(1) = "&H97560"

        ElseIf cboVersion.Text = "1.20" Then

            ' Initialize values
            stringOffsets(0) = "&H974F7"
            stringOffsets(1) = "&H974FC"

        ElseIf cboVersion.Text = "1.15" Then

            ' Initialize values
            stringOffsets(0) = "&H96E19"
            stringOffsets(1) = "&H96E1E"

        ElseIf cboVersion.Text = "1.11" Then

            ' Initialize values
            stringOffsets(0) = "&H98114"
            stringOffsets(1) = "&H98119"

        ElseIf cboVersion.Text = "1.08" Then

            ' Initialize values
            stringOffsets(0) = "&H983E6"
            stringOffsets(1) = "&H983EB"

        ElseIf cboVersion.Text = "1.01" Then

            ' Initialize values
            stringOffsets(0) = "&H986F4"
            stringOffsets(1) = "&H986F9"

        Else
            MsgBox("Your game version has not been set or you are using an " & _
                    "unsupported version, please make sure you have the" & _
                    " correct version selected for this game.", _
                    MsgBoxStyle.Exclamation, "Error!")
            Exit Sub

        End If

        ' Initialize values
        stringOldPatches(0) = "7412"
        ' Each string in a pair is two bytes (four hex characters) long, the same length as its
        ' partner at the same index.
        stringOldPatches(1) = "740D"
        stringNewPatches(0) = "9090"
        stringNewPatches(1) = "9090"

        ' Patch the game!
        Patcher(Application.StartupPath & "\Game.dll", stringOffsets, _
                    stringOldPatches, stringNewPatches, Nothing, -1)

' Refreshes the form after Patcher returns or after an error.
myError:
        tmrRefresh_Tick(Me, e)

    End Sub

    ' Dortador's mods - Show All Damage
    Private Sub chkDortadorShowDamage_MouseUp( _
            ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
            Handles chkBmanShowDamage.MouseUp

        ' Toggles showing all damage at three offsets. Patcher's result decides a follow-up: 1
        ' shows a reminder about the in-game 'Show Criticals' option, and 2, while pet damage is
        ' still checked, turns pet damage off too.
        On Error GoTo myError

        Dim stringOffsets(2) As String
        Dim stringOldPatches(2) As String
        Dim stringNewPatches(2) As String
        ' Receives Patcher's return value, which is tested for 1 and 2 below.
        Dim intSuccess As Long

        ' Set version
        If cboVersion.Text = "1.10 IT" Then

            ' Initialize values
            stringOffsets(0) = "&H38EAC"
            ' For "1.10 IT" the three offsets are 63 and 81 bytes apart (&H38EEB minus &H38EAC,
            ' and &H38F3C minus &H38EEB). Every other version uses gaps of 59 and 73.
            stringOffsets(1) = "&H38EEB"
            stringOffsets(2) = "&H38F3C"

        ElseIf cboVersion.Text = "1.30" Then

            ' Initialize values
            stringOffsets(0) = "&H38A35"
            stringOffsets(1) = "&H38A70"
            stringOffsets(2) = "&H38AB9"

        ElseIf cboVersion.Text = "1.20" Then

            ' Initialize values
            stringOffsets(0) = "&H38A27"
            stringOffsets(1) = "&H38A62"
            stringOffsets(2) = "&H38AAB"

        ElseIf cboVersion.Text = "1.15" Then

            ' Initialize values
            stringOffsets(0) = "&H38990"
            stringOffsets(1) = "&H389CB"
            stringOffsets(2) = "&H38A14"

        ElseIf cboVersion.Text = "1.11" Then

            ' Initialize values
            stringOffsets(0) = "&H3858D"
            stringOffsets(1) = "&H385C8"
            stringOffsets(2) = "&H38611"

        ElseIf cboVersion.Text = "1.08" Then

            ' Initialize values
            stringOffsets(0) = "&H38640"
            stringOffsets(1) = "&H3867B"
            stringOffsets(2) = "&H386C4"

        ElseIf cboVersion.Text = "1.01" Then

            ' Initialize values
            stringOffsets(0) = "&H387AD"
            stringOffsets(1) = "&H387E8"
            stringOffsets(2) = "&H38831"

        Else
            MsgBox("Your game version has not been set or you are using an " & _
                    "unsupported version, please make sure you have the" & _
                    " correct version selected for this game.", _
                    MsgBoxStyle.Exclamation, "Error!")
            Exit Sub

        End If

        ' Only the first position's bytes depend on the version. The second and third positions
        ' use the same one-byte pair ("4C" and "3C") everywhere.
        If cboVersion.Text = "1.10 IT" Then

            ' Initialize values
            stringOldPatches(0) = "0F8537000000"
            stringOldPatches(1) = "4C"
            stringOldPatches(2) = "4C"
            stringNewPatches(0) = "0F85AC010000"
            stringNewPatches(1) = "3C"
            stringNewPatches(2) = "3C"

        Else

            ' Initialize values
            stringOldPatches(0) = "0F85AD010000"
            stringOldPatches(1) = "4C"
            stringOldPatches(2) = "4C"
            stringNewPatches(0) = "909090909090"
            stringNewPatches(1) = "3C"
            stringNewPatches(2) = "3C"

        End If

        ' Patch the game!
        intSuccess = Patcher(Application.StartupPath & "\Game.dll", _
                                stringOffsets, _
                                stringOldPatches, stringNewPatches, _
                                Nothing, -1)

        ' A result of 1 leads only to a reminder message.
        If intSuccess = 1 Then
            MsgBox("Remember that you must have the 'Show Criticals' feature " & _
                        "active in-game for this mod to do anything!", _
                        MsgBoxStyle.Information, "Mod Requirements")

        ElseIf intSuccess = 2 Then

            ' Any result other than 1 or 2 leads to no follow-up here.
            If chkBmanShowPetDamage.Checked = True Then
                MsgBox("Dortador's 'Show Pet Damage' mod was active, the mod" & _
                        " you disabled must be active in order for it to" & _
                        " work.  Disabling Dortador's 'Show Pet Damage' mod for" & _
                        " you.", MsgBoxStyle.Information, "Mod Requirements")
                ' Checked is set to False before the pet handler is called. Changing Checked in
                ' code does not raise MouseUp, so the handler has to be called directly for its
                ' Patcher call to run. The pet handler only forwards e on to other calls, so
                ' passing this handler's arguments is enough.
                chkBmanShowPetDamage.Checked = False
                chkDortadorShowPetDamage_MouseUp(Me, e)
            End If
        End If

' Reached after success or after any run-time error, and refreshes the form through the timer
' handler.
myError:
        tmrRefresh_Tick(Me, e)

    End Sub

    ' Dortador's mods
    Private Sub chkDortadorFlyingBodies_MouseUp( _
            ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
            Handles chkBmanFlyingBodies.MouseUp

        ' Toggles flying bodies at one offset. Unlike the other handlers, both byte strings vary
        ' by version, so the version is tested three times: once for the offset and once in each
        ' Select Case.
        On Error GoTo myError

        Dim stringOffsets(0) As String
        Dim stringOldPatches(0) As String
        Dim stringNewPatches(0) As String

        ' Set version
        If cboVersion.Text = "1.10 IT" Then

            ' Initialize values
            stringOffsets(0) = "&H38C45"

        ElseIf cboVersion.Text = "1.30" Then

            ' Initialize values
            stringOffsets(0) = "&H387CC"

        ElseIf cboVersion.Text = "1.20" Then

            ' Initialize values
            stringOffsets(0) = "&H387BE"

        ElseIf cboVersion.Text = "1.15" Then

            ' Initialize values
            stringOffsets(0) = "&H38727"

        ElseIf cboVersion.Text = "1.11" Then

            ' Initialize values
            stringOffsets(0) = "&H38324"

        ElseIf cboVersion.Text = "1.08" Then

            ' Initialize values
            stringOffsets(0) = "&H383D7"

        ElseIf cboVersion.Text = "1.01" Then

            ' Initialize values
            stringOffsets(0) = "&H38544"

        Else
            MsgBox("Your game version has not been set or you are using an " & _
                    "unsupported version, please make sure you have the" & _
                    " correct version selected for this game.", _
                    MsgBoxStyle.Exclamation, "Error!")
            Exit Sub

        End If

        ' Initialize values
        Select Case cboVersion.Text
            ' Each Case must match a version accepted above. A version listed there but missing
            ' here would leave the string as Nothing when Patcher is called.
            Case "1.10 IT"
                stringOldPatches(0) = "A0F016"
            Case "1.30"
                stringOldPatches(0) = "B02D13"
            Case "1.20"
                stringOldPatches(0) = "B02B13"
            Case "1.15"
                stringOldPatches(0) = "181C13"
            Case "1.11"
                stringOldPatches(0) = "701B13"
            Case "1.08"
                stringOldPatches(0) = "481B13"
            Case "1.01"
                stringOldPatches(0) = "B00A13"
        End Select

        ' Several versions share a stringNewPatches value ("A02917" for "1.30", "1.20" and "1.08")
        ' while their stringOldPatches values differ, so each table must be edited on its own.
        Select Case cboVersion.Text
            Case "1.10 IT"
                stringNewPatches(0) = "20D61A"
            Case "1.30"
                stringNewPatches(0) = "A02917"
            Case "1.20"
                stringNewPatches(0) = "A02917"
            Case "1.15"
                stringNewPatches(0) = "003217"
            Case "1.11"
                stringNewPatches(0) = "580B17"
            Case "1.08"
                stringNewPatches(0) = "A02917"
            Case "1.01"
                stringNewPatches(0) = "A01A17"
        End Select

        ' Patch the game!
        Patcher(Application.StartupPath & "\Game.dll", stringOffsets, _
                        stringOldPatches, stringNewPatches, Nothing, -1)

' Refreshes the form after Patcher returns or after an error.
myError:
        tmrRefresh_Tick(Me, e)

    End Sub

    ' Dortador's mods
    Private Sub chkDortadorRelicsAreRelative_MouseUp( _
           ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
           Handles chkBmanRelicsAreRelative.MouseUp

        ' Toggles relative relics at a single version-dependent offset. All versions share one
        ' two-byte pair of strings.
        On Error GoTo myError

        Dim stringOffsets(0) As String
        Dim stringOldPatches(0) As String
        Dim stringNewPatches(0) As String

        ' Set version
        If cboVersion.Text = "1.10 IT" Then

            stringOffsets(0) = "&HAA52F"

        ElseIf cboVersion.Text = "1.30" Then

            ' Initialize values
            stringOffsets(0) = "&H9707D"

        ElseIf cboVersion.Text = "1.20" Then

            ' Initialize values
            stringOffsets(0) = "&H97019"

        ElseIf cboVersion.Text = "1.15" Then

            ' Initialize values
            stringOffsets(0) = "&H9693B"

        ElseIf cboVersion.Text = "1.11" Then

            ' Initialize values
            stringOffsets(0) = "&H97C36"

        ElseIf cboVersion.Text = "1.08" Then

            ' Initialize values
            stringOffsets(0) = "&H97F08"

        ElseIf cboVersion.Text = "1.01" Then

            ' Initialize values
            stringOffsets(0) = "&H98222"

        Else
            MsgBox("Your game version has not been set or you are using an " & _
                    "unsupported version, please make sure you have the" & _
                    " correct version selected for this game.", _
                    MsgBoxStyle.Exclamation, "Error!")
            Exit Sub

        End If

        ' Initialize values
        stringOldPatches(0) = "32DB"
        stringNewPatches(0) = "B301"

        ' Patch the game!
        Patcher(Application.StartupPath & "\Game.dll", stringOffsets, stringOldPatches, stringNewPatches, Nothing, -1)

myError:
        ' Same refresh step as the other handlers.
        tmrRefresh_Tick(Me, e)

    End Sub

    ' Dortador's mods
    Private Sub chkDortadorRelicsInAll_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkBmanRelicsInAll.MouseUp

        ' Toggles relics in all items at two offsets that are five bytes apart in every version
        ' (for example &HAA724 minus &HAA71F). Like the relics-in-uniques handler, but with a
        ' three-byte pair at the first offset and a two-byte pair at the second.
        On Error GoTo myError

        Dim stringOffsets(1) As String
        Dim stringOldPatches(1) As String
        Dim stringNewPatches(1) As String

        ' Set version
        If cboVersion.Text = "1.10 IT" Then

            ' Initialize values
            stringOffsets(0) = "&HAA71F"
            stringOffsets(1) = "&HAA724"

        ElseIf cboVersion.Text = "1.30" Then

            ' Initialize values
            stringOffsets(0) = "&H9726D"
            stringOffsets(1) = "&H97272"

        ElseIf cboVersion.Text = "1.20" Then

            ' Initialize values
            stringOffsets(0) = "&H97209"
            stringOffsets(1) = "&H9720E"

        ElseIf cboVersion.Text = "1.15" Then

            ' Initialize values
            stringOffsets(0) = "&H96B2B"
            stringOffsets(1) = "&H96B30"

        ElseIf cboVersion.Text = "1.11" Then

            ' Initialize values
            stringOffsets(0) = "&H97E26"
            stringOffsets(1) = "&H97E2B"

        ElseIf cboVersion.Text = "1.08" Then

            ' Initialize values
            stringOffsets(0) = "&H980F8"
            stringOffsets(1) = "&H980FD"

        ElseIf cboVersion.Text = "1.01" Then

            ' Initialize values
            stringOffsets(0) = "&H98412"
            stringOffsets(1) = "&H98417"

        Else
            MsgBox("Your game version has not been set or you are using an " & _
                    "unsupported version, please make sure you have the" & _
                    " correct version selected for this game.", _
                    MsgBoxStyle.Exclamation, "Error!")
            Exit Sub

        End If

        ' Initialize values
        stringOldPatches(0) = "0F95C0"
        stringOldPatches(1) = "32C0"
        stringNewPatches(0) = "B00190"
        stringNewPatches(1) = "EBF9"

        ' Patch the game!
        Patcher(Application.StartupPath & "\Game.dll", stringOffsets, _
                        stringOldPatches, stringNewPatches, Nothing, -1)

myError:
        tmrRefresh_Tick(Me, e)

    End Sub

    ' Dortador's mods
    Private Sub chkDortadorRockinCriticals_MouseUp(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.MouseEventArgs) _
            Handles chkBmanRockinCriticals.MouseUp

        ' Toggles rockin criticals. Only "1.10 IT" and "1.08" are accepted. Every other version,
        ' including ones the other mods support, gets the unsupported-version message.
        On Error GoTo myError

        ' Sized for five positions because "1.08" uses five. "1.10 IT" fills only indexes 0 to 2,
        ' leaving indexes 3 and 4 as Nothing in all three arrays.
        Dim stringOffsets(4) As String
        Dim stringOldPatches(4) As String
        Dim stringNewPatches(4) As String

        ' Set version
        If cboVersion.Text = "1.10 IT" Then

            ' Initialize values
            stringOffsets(0) = "&H4F41A"
            ' For "1.10 IT" the offsets are not in ascending order. The same index also holds
            ' different kinds of blocks per version: index 0 is the long block for "1.10 IT" but a
            ' six-byte one for "1.08", which keeps its long block at index 1.
            stringOffsets(1) = "&H38F30"
            stringOffsets(2) = "&H2E5A21"

        ElseIf cboVersion.Text = "1.08" Then

            ' Initialize values
            stringOffsets(0) = "&H386B5"
            ' The last three "1.08" offsets are two bytes apart (&H28B329, &H28B32B, &H28B32D).
            ' Their strings are one, one and four bytes long, so no write reaches the next offset.
            stringOffsets(1) = "&H4A0D6"
            stringOffsets(2) = "&H28B329"
            stringOffsets(3) = "&H28B32B"
            stringOffsets(4) = "&H28B32D"

        Else
            MsgBox("Your game version has not been set or you are using an " & _
                    "unsupported version, please make sure you have the" & _
                    " correct version selected for this game.", _
                    MsgBoxStyle.Exclamation, "Error!")
            Exit Sub

        End If

        ' Initialize values
        If cboVersion.Text = "1.10 IT" Then

            ' The long strings are split with & only to fit the line. Each still forms one
            ' continuous hex string.
            stringOldPatches(0) = "558BEC83EC1056578BF9E890A6FEFF8D4DFFFF1560F014108B3564F014105068903017108D4DF0FFD6" & _
                    "8D45F0508BCFE888C3FEFF8D4DF0FF159CF014108D4DFFFF1568F014108D4DFFFF1560F014105068402117108D4DF0FFD68D"
            ' Six bytes go at the second "1.10 IT" offset. The third offset takes fourteen bytes
            ' (28 hex characters) in both arrays.
            stringOldPatches(1) = "508B0683EC10"
            stringOldPatches(2) = "2D343334393452345B3464346A34"
            stringNewPatches(0) = "C9C350DC1568F40410DFE09E9090762ED9E8D8E9D80D70F404105168010000005151D91C2468F4010000" & _
                    "518B0DEC2D2E10E874B703008BC8E8309203005958508B0683EC10E9D19AFEFF9090909090295C8FC2F528F03F0000A040"
            stringNewPatches(1) = "E9E764010090"
            stringNewPatches(2) = "1E342F34463452045B0464046A04"

        Else
            stringOldPatches(0) = "8D4D6B518B08"
            stringOldPatches(1) = "558BEC83EC1056578BF9E8E9F9FEFF8B356C0D12108D45FF5068E44E13108D4DF0FFD68D45F0508BCFE85313FFFF8D4DF0FF155C0D12108D45FF5068EC4013108D4DF0FFD68D45F0508BCFE8FDF9FE"
            stringOldPatches(2) = "E6"
            stringOldPatches(3) = "EF"
            stringOldPatches(4) = "08311131"
            ' The "1.08" stringNewPatches(0) is six bytes, the same length as stringOldPatches(0).
            stringNewPatches(0) = "E91E1A010090"
            stringNewPatches(1) = "C9C350DC1518A10410DFE09E90907627D9E8D8E9D80D20A1041051518B0D2C7D2810D91C2468F4010000E8FC8603008BC8E8E055030059588D4D6B518B08E9A1E5FEFF295C8FC2F528F03F0000A040"
            stringNewPatches(2) = "DA"
            stringNewPatches(3) = "EB"
            stringNewPatches(4) = "F3301201"

        End If

        ' Patch the game!
        Patcher(Application.StartupPath & "\Game.dll", stringOffsets, stringOldPatches, stringNewPatches, Nothing, -1)

myError:
        tmrRefresh_Tick(Me, e)

    End Sub

    ' Dortador's mods
    Private Sub chkDortadorRemoveBrokenItems_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkBmanRemoveBrokenItems.MouseUp

        ' Toggles removing broken items at one offset. "1.30" and "1.20" share the offset &H1A55F,
        ' and every version uses the same two-byte pair.
        On Error GoTo myError

        Dim stringOffsets(0) As String
        Dim stringOldPatches(0) As String
        Dim stringNewPatches(0) As String

        ' Set version
        If cboVersion.Text = "1.10 IT" Then

            ' Initialize values
            stringOffsets(0) = "&HE18E"

        ElseIf cboVersion.Text = "1.30" Then

            ' Initialize values
            stringOffsets(0) = "&H1A55F"

        ElseIf cboVersion.Text = "1.20" Then

            ' Initialize values
            stringOffsets(0) = "&H1A55F"

        ElseIf cboVersion.Text = "1.15" Then

            ' Initialize values
            stringOffsets(0) = "&H1A20B"

        ElseIf cboVersion.Text = "1.11" Then

            ' Initialize values
            stringOffsets(0) = "&H1A4DE"

        ElseIf cboVersion.Text = "1.08" Then

            ' Initialize values
            stringOffsets(0) = "&H1A27D"

        ElseIf cboVersion.Text = "1.01" Then

            ' Initialize values
            stringOffsets(0) = "&H1A2AB"

        Else
            MsgBox("Your game version has not been set or you are using an " & _
                    "unsupported version, please make sure you have the" & _
                    " correct version selected for this game.", _
                    MsgBoxStyle.Exclamation, "Error!")
            Exit Sub

        End If

        ' Initialize values
        stringOldPatches(0) = "7408"
        stringNewPatches(0) = "9090"

        ' Patch the game!
        Patcher(Application.StartupPath & "\Game.dll", stringOffsets, stringOldPatches, stringNewPatches, Nothing, -1)

myError:
        ' Refreshes the form after Patcher returns or after an error.
        tmrRefresh_Tick(Me, e)

    End Sub

    ' Dortador's mods
    Private Sub chkDortadorShowPetDamage_MouseUp( _
            ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
            Handles chkBmanShowPetDamage.MouseUp

        ' Toggles pet damage at one offset. When Patcher returns 1 and Show All Damage is
        ' unchecked, that mod is checked and its handler is run. The Show All Damage handler does
        ' the reverse on a result of 2.
        On Error GoTo myError

        Dim stringOffsets(0) As String
        Dim stringOldPatches(0) As String
        Dim stringNewPatches(0) As String
        Dim intSuccess As Long

        ' Set version
        If cboVersion.Text = "1.10 IT" Then

            ' Initialize values
            stringOffsets(0) = "&H38FD7"

        ElseIf cboVersion.Text = "1.30" Then

            ' Initialize values
            stringOffsets(0) = "&H38B47"

        ElseIf cboVersion.Text = "1.20" Then

            ' Initialize values
            stringOffsets(0) = "&H38B39"

        ElseIf cboVersion.Text = "1.15" Then

            ' Initialize values
            stringOffsets(0) = "&H38AA2"

        ElseIf cboVersion.Text = "1.11" Then

            ' Initialize values
            stringOffsets(0) = "&H3869F"

        ElseIf cboVersion.Text = "1.08" Then

            ' Initialize values
            stringOffsets(0) = "&H38752"

        ElseIf cboVersion.Text = "1.01" Then

            ' Initialize values
            stringOffsets(0) = "&H388BF"

        Else
            MsgBox("Your game version has not been set or you are using an " & _
                    "unsupported version, please make sure you have the" & _
                    " correct version selected for this game.", _
                    MsgBoxStyle.Exclamation, "Error!")
            Exit Sub

        End If

        ' Initialize values
        If cboVersion.Text = "1.10 IT" Then
            ' "1.10 IT" changes two bytes here and other versions change six, so the string pair
            ' must switch along with the offset.
            stringOldPatches(0) = "757C"
            stringNewPatches(0) = "9090"
        Else
            stringOldPatches(0) = "0F8592000000"
            stringNewPatches(0) = "909090909090"
        End If

        ' Patch the game!
        intSuccess = Patcher(Application.StartupPath & "\Game.dll", _
                                        stringOffsets, _
                                        stringOldPatches, _
                                        stringNewPatches, _
                                        Nothing, -1)

        If intSuccess = 1 Then

            ' This Checked guard keeps the Show All Damage handler from running again when that
            ' mod is already checked.
            If chkBmanShowDamage.Checked = False Then

                MsgBox("In order for this mod to work, you must have the " & _
                            "'Show Criticals' option in-game enabled, and have " & _
                            "Dortador's 'Show All Damage' mod enabled.  Dortador's " & _
                            "'Show All Damage' mod will now be activated for you.", _
                            MsgBoxStyle.Information, "Mod Requirements")

                ' Checked is set in code first, which does not raise MouseUp. The handler is then
                ' called directly so that its Patcher call runs. It may show its own 'Show
                ' Criticals' reminder if that call returns 1.
                chkBmanShowDamage.Checked = True
                chkDortadorShowDamage_MouseUp(Me, e)

            End If
        End If

' After the nested call to the Show All Damage handler, the refresh runs twice, because that
' handler refreshes the form as well.
myError:
        tmrRefresh_Tick(Me, e)

    End Sub

    ' Dortador's mods (Immortal Throne only)
    Private Sub chkBmanShowHidden_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkBmanShowHidden.MouseUp

        ToggleMod("\Game.dll", VersionOffset("1.10 IT", "&HA8D03"), "FF502C6A", "5858906A", e)

    End Sub

    ' Dortador's mods (Immortal Throne only)
    Private Sub chkBmanShowItemsToggle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkBmanShowItemsToggle.MouseUp

        ToggleMod("\Tqit.exe", VersionOffset("1.10 IT", "&HB8D17"), "83E82053", "53B3012A", e)

    End Sub

    ' Dortador's mods (Immortal Throne only)
    Private Sub chkBmanRemoveUncommonItems_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkBmanRemoveUncommonItems.MouseUp

        ToggleMod("\Game.dll", VersionOffset("1.10 IT", "&HAFF0D"), "8BF1FF76", "E95D2DF5", e)

    End Sub

    ' Dortador's mods (Immortal Throne only)
    Private Sub chkBmanRemoveCommonItems_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkBmanRemoveCommonItems.MouseUp

        ToggleMod("\Game.dll", VersionOffset("1.10 IT", "&HAF423"), "8B4E7003", "E96700FA", e)

    End Sub

    ' Dortador's mods (Immortal Throne only)
    Private Sub chkBmanNoArtifactIngredients_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkBmanNoArtifactIngredients.MouseUp

        ToggleMod("\Game.dll", VersionOffset("1.10 IT", "&H187E47"), "74335375", "74395375", e)

    End Sub

    ' Dortador's mods (Immortal Throne only) - a value, not a toggle: the multiplier as a Short,
    ' original -4019
    Private Sub chkBmanUniqueChanceMultiplier_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkBmanUniqueChanceMultiplier.MouseUp

        SetValueMod(chkBmanUniqueChanceMultiplier, "\Game.dll", VersionOffset("1.10 IT", "&H4F480"), 2, -4019, _
                    "Please enter the multiplier for the chance of monsters dropping unique items", 2, 30000, e)

    End Sub

    Private Sub lblBmanPotionStacking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBmanPotionStacking.Click

        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Lets potions stack in your inventory.", MsgBoxStyle.Information, "Mod Information")

    End Sub

    Private Sub lblBmanRelicsInUniques_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBmanRelicsInUniques.Click

        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Lets relics and charms be added to unique items.", MsgBoxStyle.Information, "Mod Information")

    End Sub

    Private Sub lblBmanRelicsInAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBmanRelicsInAll.Click

        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Lets relics and charms be added to items of every tier.", MsgBoxStyle.Information, "Mod Information")

    End Sub

    Private Sub lblBmanRelicsAreRelative_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBmanRelicsAreRelative.Click

        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Makes relics relative to the items they are added to.", MsgBoxStyle.Information, "Mod Information")

    End Sub

    Private Sub lblBmanShowDamage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBmanShowDamage.Click

        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Shows the damage of every hit, not only of criticals.  (The 'Show Criticals' option in-game must be active.)", MsgBoxStyle.Information, "Mod Information")

    End Sub

    Private Sub lblBmanShowPetDamage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBmanShowPetDamage.Click

        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Shows the damage your pets deal.  (Needs Dortador's 'Show All Damage' mod and the 'Show Criticals' option in-game.)", MsgBoxStyle.Information, "Mod Information")

    End Sub

    Private Sub lblBmanFlyingBodies_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBmanFlyingBodies.Click

        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Sends the bodies of slain monsters flying.", MsgBoxStyle.Information, "Mod Information")

    End Sub

    Private Sub lblBmanRockinCriticals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBmanRockinCriticals.Click

        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Gives critical hits a stronger effect.  (1.08 and Immortal Throne only.)", MsgBoxStyle.Information, "Mod Information")

    End Sub

    Private Sub lblBmanRemoveBrokenItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBmanRemoveBrokenItems.Click

        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Stops broken items from dropping.", MsgBoxStyle.Information, "Mod Information")

    End Sub

    Private Sub lblBmanShowHidden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBmanShowHidden.Click

        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Shows the game's hidden text.  (Immortal Throne only.)", MsgBoxStyle.Information, "Mod Information")

    End Sub

    Private Sub lblBmanShowItemsToggle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBmanShowItemsToggle.Click

        MsgBox("Mod Type: Executable" & vbNewLine & "Description: Lets Ctrl+F11 toggle showing the items on the ground.  (Immortal Throne only.)", MsgBoxStyle.Information, "Mod Information")

    End Sub

    Private Sub lblBmanUniqueChanceMultiplier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBmanUniqueChanceMultiplier.Click

        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Multiplies the chance of monsters dropping unique items by the entered value.  (Immortal Throne only.)", MsgBoxStyle.Information, "Mod Information")

    End Sub

    Private Sub lblBmanRemoveUncommonItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBmanRemoveUncommonItems.Click

        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Stops uncommon items from dropping.  (Immortal Throne only.)", MsgBoxStyle.Information, "Mod Information")

    End Sub

    Private Sub lblBmanRemoveCommonItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBmanRemoveCommonItems.Click

        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Stops common items from dropping.  (Immortal Throne only.)", MsgBoxStyle.Information, "Mod Information")

    End Sub

    Private Sub lblBmanNoArtifactIngredients_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBmanNoArtifactIngredients.Click

        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Lets artifacts be created without their ingredients.  (Immortal Throne only.)", MsgBoxStyle.Information, "Mod Information")

    End Sub

End Class
