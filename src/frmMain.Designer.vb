<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tabBman = New System.Windows.Forms.TabPage()
        Me.tabRaven = New System.Windows.Forms.TabPage()
        Me.tabSoulSeekkor = New System.Windows.Forms.TabPage()
        Me.tabMaxSound = New System.Windows.Forms.TabPage()
        Me.tabAGRU = New System.Windows.Forms.TabPage()
        Me.tabUserCreated = New System.Windows.Forms.TabPage()
        Me.chkBmanPotionStacking = New System.Windows.Forms.CheckBox()
        Me.lblBmanPotionStacking = New System.Windows.Forms.Label()
        Me.chkBmanRelicsInUniques = New System.Windows.Forms.CheckBox()
        Me.lblBmanRelicsInUniques = New System.Windows.Forms.Label()
        Me.chkBmanRelicsInAll = New System.Windows.Forms.CheckBox()
        Me.lblBmanRelicsInAll = New System.Windows.Forms.Label()
        Me.chkBmanRelicsAreRelative = New System.Windows.Forms.CheckBox()
        Me.lblBmanRelicsAreRelative = New System.Windows.Forms.Label()
        Me.chkBmanShowDamage = New System.Windows.Forms.CheckBox()
        Me.lblBmanShowDamage = New System.Windows.Forms.Label()
        Me.chkBmanShowPetDamage = New System.Windows.Forms.CheckBox()
        Me.lblBmanShowPetDamage = New System.Windows.Forms.Label()
        Me.chkBmanFlyingBodies = New System.Windows.Forms.CheckBox()
        Me.lblBmanFlyingBodies = New System.Windows.Forms.Label()
        Me.chkBmanRockinCriticals = New System.Windows.Forms.CheckBox()
        Me.lblBmanRockinCriticals = New System.Windows.Forms.Label()
        Me.chkBmanRemoveBrokenItems = New System.Windows.Forms.CheckBox()
        Me.lblBmanRemoveBrokenItems = New System.Windows.Forms.Label()
        Me.chkBmanShowHidden = New System.Windows.Forms.CheckBox()
        Me.lblBmanShowHidden = New System.Windows.Forms.Label()
        Me.chkBmanShowItemsToggle = New System.Windows.Forms.CheckBox()
        Me.lblBmanShowItemsToggle = New System.Windows.Forms.Label()
        Me.chkBmanUniqueChanceMultiplier = New System.Windows.Forms.CheckBox()
        Me.lblBmanUniqueChanceMultiplier = New System.Windows.Forms.Label()
        Me.chkBmanRemoveUncommonItems = New System.Windows.Forms.CheckBox()
        Me.lblBmanRemoveUncommonItems = New System.Windows.Forms.Label()
        Me.chkBmanRemoveCommonItems = New System.Windows.Forms.CheckBox()
        Me.lblBmanRemoveCommonItems = New System.Windows.Forms.Label()
        Me.chkBmanNoArtifactIngredients = New System.Windows.Forms.CheckBox()
        Me.lblBmanNoArtifactIngredients = New System.Windows.Forms.Label()
        Me.lblBmanITOnly = New System.Windows.Forms.Label()
        Me.chkRavenExperienceMultiplier = New System.Windows.Forms.CheckBox()
        Me.lblRavenExperienceMultiplier = New System.Windows.Forms.Label()
        Me.chkRavenStatsPerLevel = New System.Windows.Forms.CheckBox()
        Me.lblRavenStatsPerLevel = New System.Windows.Forms.Label()
        Me.chkRavenSkillsPerLevel = New System.Windows.Forms.CheckBox()
        Me.lblRavenSkillsPerLevel = New System.Windows.Forms.Label()
        Me.chkRavenChanceMultiplier = New System.Windows.Forms.CheckBox()
        Me.lblRavenChanceMultiplier = New System.Windows.Forms.Label()
        Me.chkRavenChestItems = New System.Windows.Forms.CheckBox()
        Me.lblRavenChestItems = New System.Windows.Forms.Label()
        Me.chkSSIgnoreItemRequirements = New System.Windows.Forms.CheckBox()
        Me.lblSSIgnoreItemRequirements = New System.Windows.Forms.Label()
        Me.chkSSRemoveDeathPenalty = New System.Windows.Forms.CheckBox()
        Me.lblSSRemoveDeathPenalty = New System.Windows.Forms.Label()
        Me.chkSSRemoveSkillCooldown = New System.Windows.Forms.CheckBox()
        Me.lblSSRemoveSkillCooldown = New System.Windows.Forms.Label()
        Me.chkSSDisableZeusSpeech = New System.Windows.Forms.CheckBox()
        Me.lblSSDisableZeusSpeech = New System.Windows.Forms.Label()
        Me.chkSSMoneyNeverGoesDown = New System.Windows.Forms.CheckBox()
        Me.lblSSMoneyNeverGoesDown = New System.Windows.Forms.Label()
        Me.chkSSUnlimitedHealthPlayerMonsters = New System.Windows.Forms.CheckBox()
        Me.lblSSUnlimitedHealthPlayerMonsters = New System.Windows.Forms.Label()
        Me.chkSSUnlimitedEnergyPlayerMonsters = New System.Windows.Forms.CheckBox()
        Me.lblSSUnlimitedEnergyPlayerMonsters = New System.Windows.Forms.Label()
        Me.chkSSUndoMasteryAnytime = New System.Windows.Forms.CheckBox()
        Me.lblSSUndoMasteryAnytime = New System.Windows.Forms.Label()
        Me.chkSSPermanentPatchGame = New System.Windows.Forms.CheckBox()
        Me.lblSSPermanentPatchGame = New System.Windows.Forms.Label()
        Me.chkSSDisplayAnger = New System.Windows.Forms.CheckBox()
        Me.lblSSDisplayAnger = New System.Windows.Forms.Label()
        Me.chkSSNoArtifactIngredients = New System.Windows.Forms.CheckBox()
        Me.lblSSNoArtifactIngredients = New System.Windows.Forms.Label()
        Me.lblSSITOnly = New System.Windows.Forms.Label()
        Me.lblSSTQOnly = New System.Windows.Forms.Label()
        Me.chkMaxSoundFreezeTime = New System.Windows.Forms.CheckBox()
        Me.lblMaxSoundFreezeTime = New System.Windows.Forms.Label()
        Me.chkAGRUNoGoldDrops = New System.Windows.Forms.CheckBox()
        Me.lblAGRUNoGoldDrops = New System.Windows.Forms.Label()
        Me.lblUserCreated = New System.Windows.Forms.Label()
        Me.lblGameVersion = New System.Windows.Forms.Label()
        Me.cboVersion = New System.Windows.Forms.ComboBox()
        Me.lblD2D = New System.Windows.Forms.Label()
        Me.lblBuild = New System.Windows.Forms.Label()
        Me.cmdPatchGame = New System.Windows.Forms.Button()
        Me.lblPatchGame = New System.Windows.Forms.Label()
        Me.cmdFixAllCF = New System.Windows.Forms.Button()
        Me.lblFixAllCF = New System.Windows.Forms.Label()
        Me.cmdRestore = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.lblD2DNotation = New System.Windows.Forms.Label()
        Me.lblD2DNotation2 = New System.Windows.Forms.Label()
        Me.tmrRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.tabMain.SuspendLayout()
        Me.tabBman.SuspendLayout()
        Me.tabRaven.SuspendLayout()
        Me.tabSoulSeekkor.SuspendLayout()
        Me.tabMaxSound.SuspendLayout()
        Me.tabAGRU.SuspendLayout()
        Me.tabUserCreated.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tabBman)
        Me.tabMain.Controls.Add(Me.tabRaven)
        Me.tabMain.Controls.Add(Me.tabSoulSeekkor)
        Me.tabMain.Controls.Add(Me.tabMaxSound)
        Me.tabMain.Controls.Add(Me.tabAGRU)
        Me.tabMain.Controls.Add(Me.tabUserCreated)
        Me.tabMain.Location = New System.Drawing.Point(12, 40)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(448, 420)
        Me.tabMain.TabIndex = 0
        '
        'tabBman
        '
        Me.tabBman.Controls.Add(Me.chkBmanPotionStacking)
        Me.tabBman.Controls.Add(Me.lblBmanPotionStacking)
        Me.tabBman.Controls.Add(Me.chkBmanRelicsInUniques)
        Me.tabBman.Controls.Add(Me.lblBmanRelicsInUniques)
        Me.tabBman.Controls.Add(Me.chkBmanRelicsInAll)
        Me.tabBman.Controls.Add(Me.lblBmanRelicsInAll)
        Me.tabBman.Controls.Add(Me.chkBmanRelicsAreRelative)
        Me.tabBman.Controls.Add(Me.lblBmanRelicsAreRelative)
        Me.tabBman.Controls.Add(Me.chkBmanShowDamage)
        Me.tabBman.Controls.Add(Me.lblBmanShowDamage)
        Me.tabBman.Controls.Add(Me.chkBmanShowPetDamage)
        Me.tabBman.Controls.Add(Me.lblBmanShowPetDamage)
        Me.tabBman.Controls.Add(Me.chkBmanFlyingBodies)
        Me.tabBman.Controls.Add(Me.lblBmanFlyingBodies)
        Me.tabBman.Controls.Add(Me.chkBmanRockinCriticals)
        Me.tabBman.Controls.Add(Me.lblBmanRockinCriticals)
        Me.tabBman.Controls.Add(Me.chkBmanRemoveBrokenItems)
        Me.tabBman.Controls.Add(Me.lblBmanRemoveBrokenItems)
        Me.tabBman.Controls.Add(Me.chkBmanShowHidden)
        Me.tabBman.Controls.Add(Me.lblBmanShowHidden)
        Me.tabBman.Controls.Add(Me.chkBmanShowItemsToggle)
        Me.tabBman.Controls.Add(Me.lblBmanShowItemsToggle)
        Me.tabBman.Controls.Add(Me.chkBmanUniqueChanceMultiplier)
        Me.tabBman.Controls.Add(Me.lblBmanUniqueChanceMultiplier)
        Me.tabBman.Controls.Add(Me.chkBmanRemoveUncommonItems)
        Me.tabBman.Controls.Add(Me.lblBmanRemoveUncommonItems)
        Me.tabBman.Controls.Add(Me.chkBmanRemoveCommonItems)
        Me.tabBman.Controls.Add(Me.lblBmanRemoveCommonItems)
        Me.tabBman.Controls.Add(Me.chkBmanNoArtifactIngredients)
        Me.tabBman.Controls.Add(Me.lblBmanNoArtifactIngredients)
        Me.tabBman.Controls.Add(Me.lblBmanITOnly)
        Me.tabBman.Location = New System.Drawing.Point(4, 22)
        Me.tabBman.Name = "tabBman"
        Me.tabBman.Padding = New System.Windows.Forms.Padding(3)
        Me.tabBman.Size = New System.Drawing.Size(440, 394)
        Me.tabBman.TabIndex = 0
        Me.tabBman.Text = "Dortador"
        Me.tabBman.UseVisualStyleBackColor = True
        '
        'chkBmanPotionStacking
        '
        Me.chkBmanPotionStacking.Location = New System.Drawing.Point(10, 8)
        Me.chkBmanPotionStacking.Name = "chkBmanPotionStacking"
        Me.chkBmanPotionStacking.Size = New System.Drawing.Size(380, 20)
        Me.chkBmanPotionStacking.TabIndex = 0
        Me.chkBmanPotionStacking.Text = "Potion Stacking"
        Me.chkBmanPotionStacking.UseVisualStyleBackColor = True
        '
        'lblBmanPotionStacking
        '
        Me.lblBmanPotionStacking.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBmanPotionStacking.Location = New System.Drawing.Point(400, 11)
        Me.lblBmanPotionStacking.Name = "lblBmanPotionStacking"
        Me.lblBmanPotionStacking.Size = New System.Drawing.Size(15, 13)
        Me.lblBmanPotionStacking.TabIndex = 1
        Me.lblBmanPotionStacking.Text = "?"
        '
        'chkBmanRelicsInUniques
        '
        Me.chkBmanRelicsInUniques.Location = New System.Drawing.Point(10, 31)
        Me.chkBmanRelicsInUniques.Name = "chkBmanRelicsInUniques"
        Me.chkBmanRelicsInUniques.Size = New System.Drawing.Size(380, 20)
        Me.chkBmanRelicsInUniques.TabIndex = 2
        Me.chkBmanRelicsInUniques.Text = "Relics In Uniques"
        Me.chkBmanRelicsInUniques.UseVisualStyleBackColor = True
        '
        'lblBmanRelicsInUniques
        '
        Me.lblBmanRelicsInUniques.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBmanRelicsInUniques.Location = New System.Drawing.Point(400, 34)
        Me.lblBmanRelicsInUniques.Name = "lblBmanRelicsInUniques"
        Me.lblBmanRelicsInUniques.Size = New System.Drawing.Size(15, 13)
        Me.lblBmanRelicsInUniques.TabIndex = 3
        Me.lblBmanRelicsInUniques.Text = "?"
        '
        'chkBmanRelicsInAll
        '
        Me.chkBmanRelicsInAll.Location = New System.Drawing.Point(10, 54)
        Me.chkBmanRelicsInAll.Name = "chkBmanRelicsInAll"
        Me.chkBmanRelicsInAll.Size = New System.Drawing.Size(380, 20)
        Me.chkBmanRelicsInAll.TabIndex = 4
        Me.chkBmanRelicsInAll.Text = "Relics In All Items"
        Me.chkBmanRelicsInAll.UseVisualStyleBackColor = True
        '
        'lblBmanRelicsInAll
        '
        Me.lblBmanRelicsInAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBmanRelicsInAll.Location = New System.Drawing.Point(400, 57)
        Me.lblBmanRelicsInAll.Name = "lblBmanRelicsInAll"
        Me.lblBmanRelicsInAll.Size = New System.Drawing.Size(15, 13)
        Me.lblBmanRelicsInAll.TabIndex = 5
        Me.lblBmanRelicsInAll.Text = "?"
        '
        'chkBmanRelicsAreRelative
        '
        Me.chkBmanRelicsAreRelative.Location = New System.Drawing.Point(10, 77)
        Me.chkBmanRelicsAreRelative.Name = "chkBmanRelicsAreRelative"
        Me.chkBmanRelicsAreRelative.Size = New System.Drawing.Size(380, 20)
        Me.chkBmanRelicsAreRelative.TabIndex = 6
        Me.chkBmanRelicsAreRelative.Text = "Relics Are Relative"
        Me.chkBmanRelicsAreRelative.UseVisualStyleBackColor = True
        '
        'lblBmanRelicsAreRelative
        '
        Me.lblBmanRelicsAreRelative.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBmanRelicsAreRelative.Location = New System.Drawing.Point(400, 80)
        Me.lblBmanRelicsAreRelative.Name = "lblBmanRelicsAreRelative"
        Me.lblBmanRelicsAreRelative.Size = New System.Drawing.Size(15, 13)
        Me.lblBmanRelicsAreRelative.TabIndex = 7
        Me.lblBmanRelicsAreRelative.Text = "?"
        '
        'chkBmanShowDamage
        '
        Me.chkBmanShowDamage.Location = New System.Drawing.Point(10, 100)
        Me.chkBmanShowDamage.Name = "chkBmanShowDamage"
        Me.chkBmanShowDamage.Size = New System.Drawing.Size(380, 20)
        Me.chkBmanShowDamage.TabIndex = 8
        Me.chkBmanShowDamage.Text = "Show All Damage"
        Me.chkBmanShowDamage.UseVisualStyleBackColor = True
        '
        'lblBmanShowDamage
        '
        Me.lblBmanShowDamage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBmanShowDamage.Location = New System.Drawing.Point(400, 103)
        Me.lblBmanShowDamage.Name = "lblBmanShowDamage"
        Me.lblBmanShowDamage.Size = New System.Drawing.Size(15, 13)
        Me.lblBmanShowDamage.TabIndex = 9
        Me.lblBmanShowDamage.Text = "?"
        '
        'chkBmanShowPetDamage
        '
        Me.chkBmanShowPetDamage.Location = New System.Drawing.Point(10, 123)
        Me.chkBmanShowPetDamage.Name = "chkBmanShowPetDamage"
        Me.chkBmanShowPetDamage.Size = New System.Drawing.Size(380, 20)
        Me.chkBmanShowPetDamage.TabIndex = 10
        Me.chkBmanShowPetDamage.Text = "Show Pet Damage"
        Me.chkBmanShowPetDamage.UseVisualStyleBackColor = True
        '
        'lblBmanShowPetDamage
        '
        Me.lblBmanShowPetDamage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBmanShowPetDamage.Location = New System.Drawing.Point(400, 126)
        Me.lblBmanShowPetDamage.Name = "lblBmanShowPetDamage"
        Me.lblBmanShowPetDamage.Size = New System.Drawing.Size(15, 13)
        Me.lblBmanShowPetDamage.TabIndex = 11
        Me.lblBmanShowPetDamage.Text = "?"
        '
        'chkBmanFlyingBodies
        '
        Me.chkBmanFlyingBodies.Location = New System.Drawing.Point(10, 146)
        Me.chkBmanFlyingBodies.Name = "chkBmanFlyingBodies"
        Me.chkBmanFlyingBodies.Size = New System.Drawing.Size(380, 20)
        Me.chkBmanFlyingBodies.TabIndex = 12
        Me.chkBmanFlyingBodies.Text = "Flying Bodies"
        Me.chkBmanFlyingBodies.UseVisualStyleBackColor = True
        '
        'lblBmanFlyingBodies
        '
        Me.lblBmanFlyingBodies.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBmanFlyingBodies.Location = New System.Drawing.Point(400, 149)
        Me.lblBmanFlyingBodies.Name = "lblBmanFlyingBodies"
        Me.lblBmanFlyingBodies.Size = New System.Drawing.Size(15, 13)
        Me.lblBmanFlyingBodies.TabIndex = 13
        Me.lblBmanFlyingBodies.Text = "?"
        '
        'chkBmanRockinCriticals
        '
        Me.chkBmanRockinCriticals.Location = New System.Drawing.Point(10, 169)
        Me.chkBmanRockinCriticals.Name = "chkBmanRockinCriticals"
        Me.chkBmanRockinCriticals.Size = New System.Drawing.Size(380, 20)
        Me.chkBmanRockinCriticals.TabIndex = 14
        Me.chkBmanRockinCriticals.Text = "Rockin' Criticals"
        Me.chkBmanRockinCriticals.UseVisualStyleBackColor = True
        '
        'lblBmanRockinCriticals
        '
        Me.lblBmanRockinCriticals.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBmanRockinCriticals.Location = New System.Drawing.Point(400, 172)
        Me.lblBmanRockinCriticals.Name = "lblBmanRockinCriticals"
        Me.lblBmanRockinCriticals.Size = New System.Drawing.Size(15, 13)
        Me.lblBmanRockinCriticals.TabIndex = 15
        Me.lblBmanRockinCriticals.Text = "?"
        '
        'chkBmanRemoveBrokenItems
        '
        Me.chkBmanRemoveBrokenItems.Location = New System.Drawing.Point(10, 192)
        Me.chkBmanRemoveBrokenItems.Name = "chkBmanRemoveBrokenItems"
        Me.chkBmanRemoveBrokenItems.Size = New System.Drawing.Size(380, 20)
        Me.chkBmanRemoveBrokenItems.TabIndex = 16
        Me.chkBmanRemoveBrokenItems.Text = "Remove Broken Items"
        Me.chkBmanRemoveBrokenItems.UseVisualStyleBackColor = True
        '
        'lblBmanRemoveBrokenItems
        '
        Me.lblBmanRemoveBrokenItems.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBmanRemoveBrokenItems.Location = New System.Drawing.Point(400, 195)
        Me.lblBmanRemoveBrokenItems.Name = "lblBmanRemoveBrokenItems"
        Me.lblBmanRemoveBrokenItems.Size = New System.Drawing.Size(15, 13)
        Me.lblBmanRemoveBrokenItems.TabIndex = 17
        Me.lblBmanRemoveBrokenItems.Text = "?"
        '
        'chkBmanShowHidden
        '
        Me.chkBmanShowHidden.Location = New System.Drawing.Point(10, 215)
        Me.chkBmanShowHidden.Name = "chkBmanShowHidden"
        Me.chkBmanShowHidden.Size = New System.Drawing.Size(380, 20)
        Me.chkBmanShowHidden.TabIndex = 18
        Me.chkBmanShowHidden.Text = "Show Hidden Text *"
        Me.chkBmanShowHidden.UseVisualStyleBackColor = True
        '
        'lblBmanShowHidden
        '
        Me.lblBmanShowHidden.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBmanShowHidden.Location = New System.Drawing.Point(400, 218)
        Me.lblBmanShowHidden.Name = "lblBmanShowHidden"
        Me.lblBmanShowHidden.Size = New System.Drawing.Size(15, 13)
        Me.lblBmanShowHidden.TabIndex = 19
        Me.lblBmanShowHidden.Text = "?"
        '
        'chkBmanShowItemsToggle
        '
        Me.chkBmanShowItemsToggle.Location = New System.Drawing.Point(10, 238)
        Me.chkBmanShowItemsToggle.Name = "chkBmanShowItemsToggle"
        Me.chkBmanShowItemsToggle.Size = New System.Drawing.Size(380, 20)
        Me.chkBmanShowItemsToggle.TabIndex = 20
        Me.chkBmanShowItemsToggle.Text = "Show Items Toggle (Ctrl+F11) *"
        Me.chkBmanShowItemsToggle.UseVisualStyleBackColor = True
        '
        'lblBmanShowItemsToggle
        '
        Me.lblBmanShowItemsToggle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBmanShowItemsToggle.Location = New System.Drawing.Point(400, 241)
        Me.lblBmanShowItemsToggle.Name = "lblBmanShowItemsToggle"
        Me.lblBmanShowItemsToggle.Size = New System.Drawing.Size(15, 13)
        Me.lblBmanShowItemsToggle.TabIndex = 21
        Me.lblBmanShowItemsToggle.Text = "?"
        '
        'chkBmanUniqueChanceMultiplier
        '
        Me.chkBmanUniqueChanceMultiplier.Location = New System.Drawing.Point(10, 261)
        Me.chkBmanUniqueChanceMultiplier.Name = "chkBmanUniqueChanceMultiplier"
        Me.chkBmanUniqueChanceMultiplier.Size = New System.Drawing.Size(380, 20)
        Me.chkBmanUniqueChanceMultiplier.TabIndex = 22
        Me.chkBmanUniqueChanceMultiplier.Text = "Unique Chance Multiplier (Monsters) *"
        Me.chkBmanUniqueChanceMultiplier.UseVisualStyleBackColor = True
        '
        'lblBmanUniqueChanceMultiplier
        '
        Me.lblBmanUniqueChanceMultiplier.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBmanUniqueChanceMultiplier.Location = New System.Drawing.Point(400, 264)
        Me.lblBmanUniqueChanceMultiplier.Name = "lblBmanUniqueChanceMultiplier"
        Me.lblBmanUniqueChanceMultiplier.Size = New System.Drawing.Size(15, 13)
        Me.lblBmanUniqueChanceMultiplier.TabIndex = 23
        Me.lblBmanUniqueChanceMultiplier.Text = "?"
        '
        'chkBmanRemoveUncommonItems
        '
        Me.chkBmanRemoveUncommonItems.Location = New System.Drawing.Point(10, 284)
        Me.chkBmanRemoveUncommonItems.Name = "chkBmanRemoveUncommonItems"
        Me.chkBmanRemoveUncommonItems.Size = New System.Drawing.Size(380, 20)
        Me.chkBmanRemoveUncommonItems.TabIndex = 24
        Me.chkBmanRemoveUncommonItems.Text = "Remove Uncommon Items *"
        Me.chkBmanRemoveUncommonItems.UseVisualStyleBackColor = True
        '
        'lblBmanRemoveUncommonItems
        '
        Me.lblBmanRemoveUncommonItems.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBmanRemoveUncommonItems.Location = New System.Drawing.Point(400, 287)
        Me.lblBmanRemoveUncommonItems.Name = "lblBmanRemoveUncommonItems"
        Me.lblBmanRemoveUncommonItems.Size = New System.Drawing.Size(15, 13)
        Me.lblBmanRemoveUncommonItems.TabIndex = 25
        Me.lblBmanRemoveUncommonItems.Text = "?"
        '
        'chkBmanRemoveCommonItems
        '
        Me.chkBmanRemoveCommonItems.Location = New System.Drawing.Point(10, 307)
        Me.chkBmanRemoveCommonItems.Name = "chkBmanRemoveCommonItems"
        Me.chkBmanRemoveCommonItems.Size = New System.Drawing.Size(380, 20)
        Me.chkBmanRemoveCommonItems.TabIndex = 26
        Me.chkBmanRemoveCommonItems.Text = "Remove Common Items *"
        Me.chkBmanRemoveCommonItems.UseVisualStyleBackColor = True
        '
        'lblBmanRemoveCommonItems
        '
        Me.lblBmanRemoveCommonItems.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBmanRemoveCommonItems.Location = New System.Drawing.Point(400, 310)
        Me.lblBmanRemoveCommonItems.Name = "lblBmanRemoveCommonItems"
        Me.lblBmanRemoveCommonItems.Size = New System.Drawing.Size(15, 13)
        Me.lblBmanRemoveCommonItems.TabIndex = 27
        Me.lblBmanRemoveCommonItems.Text = "?"
        '
        'chkBmanNoArtifactIngredients
        '
        Me.chkBmanNoArtifactIngredients.Location = New System.Drawing.Point(10, 330)
        Me.chkBmanNoArtifactIngredients.Name = "chkBmanNoArtifactIngredients"
        Me.chkBmanNoArtifactIngredients.Size = New System.Drawing.Size(380, 20)
        Me.chkBmanNoArtifactIngredients.TabIndex = 28
        Me.chkBmanNoArtifactIngredients.Text = "No Artifact Ingredients *"
        Me.chkBmanNoArtifactIngredients.UseVisualStyleBackColor = True
        '
        'lblBmanNoArtifactIngredients
        '
        Me.lblBmanNoArtifactIngredients.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBmanNoArtifactIngredients.Location = New System.Drawing.Point(400, 333)
        Me.lblBmanNoArtifactIngredients.Name = "lblBmanNoArtifactIngredients"
        Me.lblBmanNoArtifactIngredients.Size = New System.Drawing.Size(15, 13)
        Me.lblBmanNoArtifactIngredients.TabIndex = 29
        Me.lblBmanNoArtifactIngredients.Text = "?"
        '
        'lblBmanITOnly
        '
        Me.lblBmanITOnly.Location = New System.Drawing.Point(10, 359)
        Me.lblBmanITOnly.Name = "lblBmanITOnly"
        Me.lblBmanITOnly.Size = New System.Drawing.Size(400, 13)
        Me.lblBmanITOnly.TabIndex = 30
        Me.lblBmanITOnly.Text = "* Immortal Throne (1.10 IT) only"
        '
        'tabRaven
        '
        Me.tabRaven.Controls.Add(Me.chkRavenExperienceMultiplier)
        Me.tabRaven.Controls.Add(Me.lblRavenExperienceMultiplier)
        Me.tabRaven.Controls.Add(Me.chkRavenStatsPerLevel)
        Me.tabRaven.Controls.Add(Me.lblRavenStatsPerLevel)
        Me.tabRaven.Controls.Add(Me.chkRavenSkillsPerLevel)
        Me.tabRaven.Controls.Add(Me.lblRavenSkillsPerLevel)
        Me.tabRaven.Controls.Add(Me.chkRavenChanceMultiplier)
        Me.tabRaven.Controls.Add(Me.lblRavenChanceMultiplier)
        Me.tabRaven.Controls.Add(Me.chkRavenChestItems)
        Me.tabRaven.Controls.Add(Me.lblRavenChestItems)
        Me.tabRaven.Location = New System.Drawing.Point(4, 22)
        Me.tabRaven.Name = "tabRaven"
        Me.tabRaven.Padding = New System.Windows.Forms.Padding(3)
        Me.tabRaven.Size = New System.Drawing.Size(440, 394)
        Me.tabRaven.TabIndex = 1
        Me.tabRaven.Text = "Raven"
        Me.tabRaven.UseVisualStyleBackColor = True
        '
        'chkRavenExperienceMultiplier
        '
        Me.chkRavenExperienceMultiplier.Location = New System.Drawing.Point(10, 8)
        Me.chkRavenExperienceMultiplier.Name = "chkRavenExperienceMultiplier"
        Me.chkRavenExperienceMultiplier.Size = New System.Drawing.Size(380, 20)
        Me.chkRavenExperienceMultiplier.TabIndex = 31
        Me.chkRavenExperienceMultiplier.Text = "Experience Multiplier"
        Me.chkRavenExperienceMultiplier.UseVisualStyleBackColor = True
        '
        'lblRavenExperienceMultiplier
        '
        Me.lblRavenExperienceMultiplier.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRavenExperienceMultiplier.Location = New System.Drawing.Point(400, 11)
        Me.lblRavenExperienceMultiplier.Name = "lblRavenExperienceMultiplier"
        Me.lblRavenExperienceMultiplier.Size = New System.Drawing.Size(15, 13)
        Me.lblRavenExperienceMultiplier.TabIndex = 32
        Me.lblRavenExperienceMultiplier.Text = "?"
        '
        'chkRavenStatsPerLevel
        '
        Me.chkRavenStatsPerLevel.Location = New System.Drawing.Point(10, 31)
        Me.chkRavenStatsPerLevel.Name = "chkRavenStatsPerLevel"
        Me.chkRavenStatsPerLevel.Size = New System.Drawing.Size(380, 20)
        Me.chkRavenStatsPerLevel.TabIndex = 33
        Me.chkRavenStatsPerLevel.Text = "Stat Points Gained Per Level"
        Me.chkRavenStatsPerLevel.UseVisualStyleBackColor = True
        '
        'lblRavenStatsPerLevel
        '
        Me.lblRavenStatsPerLevel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRavenStatsPerLevel.Location = New System.Drawing.Point(400, 34)
        Me.lblRavenStatsPerLevel.Name = "lblRavenStatsPerLevel"
        Me.lblRavenStatsPerLevel.Size = New System.Drawing.Size(15, 13)
        Me.lblRavenStatsPerLevel.TabIndex = 34
        Me.lblRavenStatsPerLevel.Text = "?"
        '
        'chkRavenSkillsPerLevel
        '
        Me.chkRavenSkillsPerLevel.Location = New System.Drawing.Point(10, 54)
        Me.chkRavenSkillsPerLevel.Name = "chkRavenSkillsPerLevel"
        Me.chkRavenSkillsPerLevel.Size = New System.Drawing.Size(380, 20)
        Me.chkRavenSkillsPerLevel.TabIndex = 35
        Me.chkRavenSkillsPerLevel.Text = "Skill Points Gained Per Level"
        Me.chkRavenSkillsPerLevel.UseVisualStyleBackColor = True
        '
        'lblRavenSkillsPerLevel
        '
        Me.lblRavenSkillsPerLevel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRavenSkillsPerLevel.Location = New System.Drawing.Point(400, 57)
        Me.lblRavenSkillsPerLevel.Name = "lblRavenSkillsPerLevel"
        Me.lblRavenSkillsPerLevel.Size = New System.Drawing.Size(15, 13)
        Me.lblRavenSkillsPerLevel.TabIndex = 36
        Me.lblRavenSkillsPerLevel.Text = "?"
        '
        'chkRavenChanceMultiplier
        '
        Me.chkRavenChanceMultiplier.Location = New System.Drawing.Point(10, 77)
        Me.chkRavenChanceMultiplier.Name = "chkRavenChanceMultiplier"
        Me.chkRavenChanceMultiplier.Size = New System.Drawing.Size(380, 20)
        Me.chkRavenChanceMultiplier.TabIndex = 37
        Me.chkRavenChanceMultiplier.Text = "Unique Chance Multiplier (Chests)"
        Me.chkRavenChanceMultiplier.UseVisualStyleBackColor = True
        '
        'lblRavenChanceMultiplier
        '
        Me.lblRavenChanceMultiplier.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRavenChanceMultiplier.Location = New System.Drawing.Point(400, 80)
        Me.lblRavenChanceMultiplier.Name = "lblRavenChanceMultiplier"
        Me.lblRavenChanceMultiplier.Size = New System.Drawing.Size(15, 13)
        Me.lblRavenChanceMultiplier.TabIndex = 38
        Me.lblRavenChanceMultiplier.Text = "?"
        '
        'chkRavenChestItems
        '
        Me.chkRavenChestItems.Location = New System.Drawing.Point(10, 100)
        Me.chkRavenChestItems.Name = "chkRavenChestItems"
        Me.chkRavenChestItems.Size = New System.Drawing.Size(380, 20)
        Me.chkRavenChestItems.TabIndex = 39
        Me.chkRavenChestItems.Text = "Increase Chest Items By #"
        Me.chkRavenChestItems.UseVisualStyleBackColor = True
        '
        'lblRavenChestItems
        '
        Me.lblRavenChestItems.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRavenChestItems.Location = New System.Drawing.Point(400, 103)
        Me.lblRavenChestItems.Name = "lblRavenChestItems"
        Me.lblRavenChestItems.Size = New System.Drawing.Size(15, 13)
        Me.lblRavenChestItems.TabIndex = 40
        Me.lblRavenChestItems.Text = "?"
        '
        'tabSoulSeekkor
        '
        Me.tabSoulSeekkor.Controls.Add(Me.chkSSIgnoreItemRequirements)
        Me.tabSoulSeekkor.Controls.Add(Me.lblSSIgnoreItemRequirements)
        Me.tabSoulSeekkor.Controls.Add(Me.chkSSRemoveDeathPenalty)
        Me.tabSoulSeekkor.Controls.Add(Me.lblSSRemoveDeathPenalty)
        Me.tabSoulSeekkor.Controls.Add(Me.chkSSRemoveSkillCooldown)
        Me.tabSoulSeekkor.Controls.Add(Me.lblSSRemoveSkillCooldown)
        Me.tabSoulSeekkor.Controls.Add(Me.chkSSDisableZeusSpeech)
        Me.tabSoulSeekkor.Controls.Add(Me.lblSSDisableZeusSpeech)
        Me.tabSoulSeekkor.Controls.Add(Me.chkSSMoneyNeverGoesDown)
        Me.tabSoulSeekkor.Controls.Add(Me.lblSSMoneyNeverGoesDown)
        Me.tabSoulSeekkor.Controls.Add(Me.chkSSUnlimitedHealthPlayerMonsters)
        Me.tabSoulSeekkor.Controls.Add(Me.lblSSUnlimitedHealthPlayerMonsters)
        Me.tabSoulSeekkor.Controls.Add(Me.chkSSUnlimitedEnergyPlayerMonsters)
        Me.tabSoulSeekkor.Controls.Add(Me.lblSSUnlimitedEnergyPlayerMonsters)
        Me.tabSoulSeekkor.Controls.Add(Me.chkSSUndoMasteryAnytime)
        Me.tabSoulSeekkor.Controls.Add(Me.lblSSUndoMasteryAnytime)
        Me.tabSoulSeekkor.Controls.Add(Me.chkSSPermanentPatchGame)
        Me.tabSoulSeekkor.Controls.Add(Me.lblSSPermanentPatchGame)
        Me.tabSoulSeekkor.Controls.Add(Me.chkSSDisplayAnger)
        Me.tabSoulSeekkor.Controls.Add(Me.lblSSDisplayAnger)
        Me.tabSoulSeekkor.Controls.Add(Me.chkSSNoArtifactIngredients)
        Me.tabSoulSeekkor.Controls.Add(Me.lblSSNoArtifactIngredients)
        Me.tabSoulSeekkor.Controls.Add(Me.lblSSITOnly)
        Me.tabSoulSeekkor.Controls.Add(Me.lblSSTQOnly)
        Me.tabSoulSeekkor.Location = New System.Drawing.Point(4, 22)
        Me.tabSoulSeekkor.Name = "tabSoulSeekkor"
        Me.tabSoulSeekkor.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSoulSeekkor.Size = New System.Drawing.Size(440, 394)
        Me.tabSoulSeekkor.TabIndex = 2
        Me.tabSoulSeekkor.Text = "SoulSeekkor"
        Me.tabSoulSeekkor.UseVisualStyleBackColor = True
        '
        'chkSSIgnoreItemRequirements
        '
        Me.chkSSIgnoreItemRequirements.Location = New System.Drawing.Point(10, 8)
        Me.chkSSIgnoreItemRequirements.Name = "chkSSIgnoreItemRequirements"
        Me.chkSSIgnoreItemRequirements.Size = New System.Drawing.Size(380, 20)
        Me.chkSSIgnoreItemRequirements.TabIndex = 41
        Me.chkSSIgnoreItemRequirements.Text = "Ignore Item Requirements"
        Me.chkSSIgnoreItemRequirements.UseVisualStyleBackColor = True
        '
        'lblSSIgnoreItemRequirements
        '
        Me.lblSSIgnoreItemRequirements.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSSIgnoreItemRequirements.Location = New System.Drawing.Point(400, 11)
        Me.lblSSIgnoreItemRequirements.Name = "lblSSIgnoreItemRequirements"
        Me.lblSSIgnoreItemRequirements.Size = New System.Drawing.Size(15, 13)
        Me.lblSSIgnoreItemRequirements.TabIndex = 42
        Me.lblSSIgnoreItemRequirements.Text = "?"
        '
        'chkSSRemoveDeathPenalty
        '
        Me.chkSSRemoveDeathPenalty.Location = New System.Drawing.Point(10, 31)
        Me.chkSSRemoveDeathPenalty.Name = "chkSSRemoveDeathPenalty"
        Me.chkSSRemoveDeathPenalty.Size = New System.Drawing.Size(380, 20)
        Me.chkSSRemoveDeathPenalty.TabIndex = 43
        Me.chkSSRemoveDeathPenalty.Text = "Remove Death Penalty"
        Me.chkSSRemoveDeathPenalty.UseVisualStyleBackColor = True
        '
        'lblSSRemoveDeathPenalty
        '
        Me.lblSSRemoveDeathPenalty.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSSRemoveDeathPenalty.Location = New System.Drawing.Point(400, 34)
        Me.lblSSRemoveDeathPenalty.Name = "lblSSRemoveDeathPenalty"
        Me.lblSSRemoveDeathPenalty.Size = New System.Drawing.Size(15, 13)
        Me.lblSSRemoveDeathPenalty.TabIndex = 44
        Me.lblSSRemoveDeathPenalty.Text = "?"
        '
        'chkSSRemoveSkillCooldown
        '
        Me.chkSSRemoveSkillCooldown.Location = New System.Drawing.Point(10, 54)
        Me.chkSSRemoveSkillCooldown.Name = "chkSSRemoveSkillCooldown"
        Me.chkSSRemoveSkillCooldown.Size = New System.Drawing.Size(380, 20)
        Me.chkSSRemoveSkillCooldown.TabIndex = 45
        Me.chkSSRemoveSkillCooldown.Text = "Remove Skill Cooldown"
        Me.chkSSRemoveSkillCooldown.UseVisualStyleBackColor = True
        '
        'lblSSRemoveSkillCooldown
        '
        Me.lblSSRemoveSkillCooldown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSSRemoveSkillCooldown.Location = New System.Drawing.Point(400, 57)
        Me.lblSSRemoveSkillCooldown.Name = "lblSSRemoveSkillCooldown"
        Me.lblSSRemoveSkillCooldown.Size = New System.Drawing.Size(15, 13)
        Me.lblSSRemoveSkillCooldown.TabIndex = 46
        Me.lblSSRemoveSkillCooldown.Text = "?"
        '
        'chkSSDisableZeusSpeech
        '
        Me.chkSSDisableZeusSpeech.Location = New System.Drawing.Point(10, 77)
        Me.chkSSDisableZeusSpeech.Name = "chkSSDisableZeusSpeech"
        Me.chkSSDisableZeusSpeech.Size = New System.Drawing.Size(380, 20)
        Me.chkSSDisableZeusSpeech.TabIndex = 47
        Me.chkSSDisableZeusSpeech.Text = "Disable Zeus Speech"
        Me.chkSSDisableZeusSpeech.UseVisualStyleBackColor = True
        '
        'lblSSDisableZeusSpeech
        '
        Me.lblSSDisableZeusSpeech.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSSDisableZeusSpeech.Location = New System.Drawing.Point(400, 80)
        Me.lblSSDisableZeusSpeech.Name = "lblSSDisableZeusSpeech"
        Me.lblSSDisableZeusSpeech.Size = New System.Drawing.Size(15, 13)
        Me.lblSSDisableZeusSpeech.TabIndex = 48
        Me.lblSSDisableZeusSpeech.Text = "?"
        '
        'chkSSMoneyNeverGoesDown
        '
        Me.chkSSMoneyNeverGoesDown.Location = New System.Drawing.Point(10, 100)
        Me.chkSSMoneyNeverGoesDown.Name = "chkSSMoneyNeverGoesDown"
        Me.chkSSMoneyNeverGoesDown.Size = New System.Drawing.Size(380, 20)
        Me.chkSSMoneyNeverGoesDown.TabIndex = 49
        Me.chkSSMoneyNeverGoesDown.Text = "Money Never Goes Down"
        Me.chkSSMoneyNeverGoesDown.UseVisualStyleBackColor = True
        '
        'lblSSMoneyNeverGoesDown
        '
        Me.lblSSMoneyNeverGoesDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSSMoneyNeverGoesDown.Location = New System.Drawing.Point(400, 103)
        Me.lblSSMoneyNeverGoesDown.Name = "lblSSMoneyNeverGoesDown"
        Me.lblSSMoneyNeverGoesDown.Size = New System.Drawing.Size(15, 13)
        Me.lblSSMoneyNeverGoesDown.TabIndex = 50
        Me.lblSSMoneyNeverGoesDown.Text = "?"
        '
        'chkSSUnlimitedHealthPlayerMonsters
        '
        Me.chkSSUnlimitedHealthPlayerMonsters.Location = New System.Drawing.Point(10, 123)
        Me.chkSSUnlimitedHealthPlayerMonsters.Name = "chkSSUnlimitedHealthPlayerMonsters"
        Me.chkSSUnlimitedHealthPlayerMonsters.Size = New System.Drawing.Size(380, 20)
        Me.chkSSUnlimitedHealthPlayerMonsters.TabIndex = 51
        Me.chkSSUnlimitedHealthPlayerMonsters.Text = "Unlimited Health (Player/Monsters)"
        Me.chkSSUnlimitedHealthPlayerMonsters.UseVisualStyleBackColor = True
        '
        'lblSSUnlimitedHealthPlayerMonsters
        '
        Me.lblSSUnlimitedHealthPlayerMonsters.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSSUnlimitedHealthPlayerMonsters.Location = New System.Drawing.Point(400, 126)
        Me.lblSSUnlimitedHealthPlayerMonsters.Name = "lblSSUnlimitedHealthPlayerMonsters"
        Me.lblSSUnlimitedHealthPlayerMonsters.Size = New System.Drawing.Size(15, 13)
        Me.lblSSUnlimitedHealthPlayerMonsters.TabIndex = 52
        Me.lblSSUnlimitedHealthPlayerMonsters.Text = "?"
        '
        'chkSSUnlimitedEnergyPlayerMonsters
        '
        Me.chkSSUnlimitedEnergyPlayerMonsters.Location = New System.Drawing.Point(10, 146)
        Me.chkSSUnlimitedEnergyPlayerMonsters.Name = "chkSSUnlimitedEnergyPlayerMonsters"
        Me.chkSSUnlimitedEnergyPlayerMonsters.Size = New System.Drawing.Size(380, 20)
        Me.chkSSUnlimitedEnergyPlayerMonsters.TabIndex = 53
        Me.chkSSUnlimitedEnergyPlayerMonsters.Text = "Unlimited Energy (Player/Monsters)"
        Me.chkSSUnlimitedEnergyPlayerMonsters.UseVisualStyleBackColor = True
        '
        'lblSSUnlimitedEnergyPlayerMonsters
        '
        Me.lblSSUnlimitedEnergyPlayerMonsters.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSSUnlimitedEnergyPlayerMonsters.Location = New System.Drawing.Point(400, 149)
        Me.lblSSUnlimitedEnergyPlayerMonsters.Name = "lblSSUnlimitedEnergyPlayerMonsters"
        Me.lblSSUnlimitedEnergyPlayerMonsters.Size = New System.Drawing.Size(15, 13)
        Me.lblSSUnlimitedEnergyPlayerMonsters.TabIndex = 54
        Me.lblSSUnlimitedEnergyPlayerMonsters.Text = "?"
        '
        'chkSSUndoMasteryAnytime
        '
        Me.chkSSUndoMasteryAnytime.Location = New System.Drawing.Point(10, 169)
        Me.chkSSUndoMasteryAnytime.Name = "chkSSUndoMasteryAnytime"
        Me.chkSSUndoMasteryAnytime.Size = New System.Drawing.Size(380, 20)
        Me.chkSSUndoMasteryAnytime.TabIndex = 55
        Me.chkSSUndoMasteryAnytime.Text = "Undo Mastery Anytime"
        Me.chkSSUndoMasteryAnytime.UseVisualStyleBackColor = True
        '
        'lblSSUndoMasteryAnytime
        '
        Me.lblSSUndoMasteryAnytime.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSSUndoMasteryAnytime.Location = New System.Drawing.Point(400, 172)
        Me.lblSSUndoMasteryAnytime.Name = "lblSSUndoMasteryAnytime"
        Me.lblSSUndoMasteryAnytime.Size = New System.Drawing.Size(15, 13)
        Me.lblSSUndoMasteryAnytime.TabIndex = 56
        Me.lblSSUndoMasteryAnytime.Text = "?"
        '
        'chkSSPermanentPatchGame
        '
        Me.chkSSPermanentPatchGame.Location = New System.Drawing.Point(10, 192)
        Me.chkSSPermanentPatchGame.Name = "chkSSPermanentPatchGame"
        Me.chkSSPermanentPatchGame.Size = New System.Drawing.Size(380, 20)
        Me.chkSSPermanentPatchGame.TabIndex = 57
        Me.chkSSPermanentPatchGame.Text = "Permanent Patch Game **"
        Me.chkSSPermanentPatchGame.UseVisualStyleBackColor = True
        '
        'lblSSPermanentPatchGame
        '
        Me.lblSSPermanentPatchGame.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSSPermanentPatchGame.Location = New System.Drawing.Point(400, 195)
        Me.lblSSPermanentPatchGame.Name = "lblSSPermanentPatchGame"
        Me.lblSSPermanentPatchGame.Size = New System.Drawing.Size(15, 13)
        Me.lblSSPermanentPatchGame.TabIndex = 58
        Me.lblSSPermanentPatchGame.Text = "?"
        '
        'chkSSDisplayAnger
        '
        Me.chkSSDisplayAnger.Location = New System.Drawing.Point(10, 215)
        Me.chkSSDisplayAnger.Name = "chkSSDisplayAnger"
        Me.chkSSDisplayAnger.Size = New System.Drawing.Size(380, 20)
        Me.chkSSDisplayAnger.TabIndex = 59
        Me.chkSSDisplayAnger.Text = "Display Anger *"
        Me.chkSSDisplayAnger.UseVisualStyleBackColor = True
        '
        'lblSSDisplayAnger
        '
        Me.lblSSDisplayAnger.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSSDisplayAnger.Location = New System.Drawing.Point(400, 218)
        Me.lblSSDisplayAnger.Name = "lblSSDisplayAnger"
        Me.lblSSDisplayAnger.Size = New System.Drawing.Size(15, 13)
        Me.lblSSDisplayAnger.TabIndex = 60
        Me.lblSSDisplayAnger.Text = "?"
        '
        'chkSSNoArtifactIngredients
        '
        Me.chkSSNoArtifactIngredients.Location = New System.Drawing.Point(10, 238)
        Me.chkSSNoArtifactIngredients.Name = "chkSSNoArtifactIngredients"
        Me.chkSSNoArtifactIngredients.Size = New System.Drawing.Size(380, 20)
        Me.chkSSNoArtifactIngredients.TabIndex = 61
        Me.chkSSNoArtifactIngredients.Text = "No Artifact Ingredients *"
        Me.chkSSNoArtifactIngredients.UseVisualStyleBackColor = True
        '
        'lblSSNoArtifactIngredients
        '
        Me.lblSSNoArtifactIngredients.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSSNoArtifactIngredients.Location = New System.Drawing.Point(400, 241)
        Me.lblSSNoArtifactIngredients.Name = "lblSSNoArtifactIngredients"
        Me.lblSSNoArtifactIngredients.Size = New System.Drawing.Size(15, 13)
        Me.lblSSNoArtifactIngredients.TabIndex = 62
        Me.lblSSNoArtifactIngredients.Text = "?"
        '
        'lblSSITOnly
        '
        Me.lblSSITOnly.Location = New System.Drawing.Point(10, 267)
        Me.lblSSITOnly.Name = "lblSSITOnly"
        Me.lblSSITOnly.Size = New System.Drawing.Size(400, 13)
        Me.lblSSITOnly.TabIndex = 63
        Me.lblSSITOnly.Text = "* Immortal Throne (1.10 IT) only"
        '
        'lblSSTQOnly
        '
        Me.lblSSTQOnly.Location = New System.Drawing.Point(10, 285)
        Me.lblSSTQOnly.Name = "lblSSTQOnly"
        Me.lblSSTQOnly.Size = New System.Drawing.Size(400, 13)
        Me.lblSSTQOnly.TabIndex = 64
        Me.lblSSTQOnly.Text = "** Titan Quest (1.20 and 1.30) only"
        '
        'tabMaxSound
        '
        Me.tabMaxSound.Controls.Add(Me.chkMaxSoundFreezeTime)
        Me.tabMaxSound.Controls.Add(Me.lblMaxSoundFreezeTime)
        Me.tabMaxSound.Location = New System.Drawing.Point(4, 22)
        Me.tabMaxSound.Name = "tabMaxSound"
        Me.tabMaxSound.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMaxSound.Size = New System.Drawing.Size(440, 394)
        Me.tabMaxSound.TabIndex = 3
        Me.tabMaxSound.Text = "MaxSound"
        Me.tabMaxSound.UseVisualStyleBackColor = True
        '
        'chkMaxSoundFreezeTime
        '
        Me.chkMaxSoundFreezeTime.Location = New System.Drawing.Point(10, 8)
        Me.chkMaxSoundFreezeTime.Name = "chkMaxSoundFreezeTime"
        Me.chkMaxSoundFreezeTime.Size = New System.Drawing.Size(380, 20)
        Me.chkMaxSoundFreezeTime.TabIndex = 65
        Me.chkMaxSoundFreezeTime.Text = "Freeze Time Of Day"
        Me.chkMaxSoundFreezeTime.UseVisualStyleBackColor = True
        '
        'lblMaxSoundFreezeTime
        '
        Me.lblMaxSoundFreezeTime.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMaxSoundFreezeTime.Location = New System.Drawing.Point(400, 11)
        Me.lblMaxSoundFreezeTime.Name = "lblMaxSoundFreezeTime"
        Me.lblMaxSoundFreezeTime.Size = New System.Drawing.Size(15, 13)
        Me.lblMaxSoundFreezeTime.TabIndex = 66
        Me.lblMaxSoundFreezeTime.Text = "?"
        '
        'tabAGRU
        '
        Me.tabAGRU.Controls.Add(Me.chkAGRUNoGoldDrops)
        Me.tabAGRU.Controls.Add(Me.lblAGRUNoGoldDrops)
        Me.tabAGRU.Location = New System.Drawing.Point(4, 22)
        Me.tabAGRU.Name = "tabAGRU"
        Me.tabAGRU.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAGRU.Size = New System.Drawing.Size(440, 394)
        Me.tabAGRU.TabIndex = 4
        Me.tabAGRU.Text = "AGRU"
        Me.tabAGRU.UseVisualStyleBackColor = True
        '
        'chkAGRUNoGoldDrops
        '
        Me.chkAGRUNoGoldDrops.Location = New System.Drawing.Point(10, 8)
        Me.chkAGRUNoGoldDrops.Name = "chkAGRUNoGoldDrops"
        Me.chkAGRUNoGoldDrops.Size = New System.Drawing.Size(380, 20)
        Me.chkAGRUNoGoldDrops.TabIndex = 67
        Me.chkAGRUNoGoldDrops.Text = "No Gold Drops"
        Me.chkAGRUNoGoldDrops.UseVisualStyleBackColor = True
        '
        'lblAGRUNoGoldDrops
        '
        Me.lblAGRUNoGoldDrops.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblAGRUNoGoldDrops.Location = New System.Drawing.Point(400, 11)
        Me.lblAGRUNoGoldDrops.Name = "lblAGRUNoGoldDrops"
        Me.lblAGRUNoGoldDrops.Size = New System.Drawing.Size(15, 13)
        Me.lblAGRUNoGoldDrops.TabIndex = 68
        Me.lblAGRUNoGoldDrops.Text = "?"
        '
        'tabUserCreated
        '
        Me.tabUserCreated.Controls.Add(Me.lblUserCreated)
        Me.tabUserCreated.Location = New System.Drawing.Point(4, 22)
        Me.tabUserCreated.Name = "tabUserCreated"
        Me.tabUserCreated.Padding = New System.Windows.Forms.Padding(3)
        Me.tabUserCreated.Size = New System.Drawing.Size(440, 394)
        Me.tabUserCreated.TabIndex = 5
        Me.tabUserCreated.Text = "User Created"
        Me.tabUserCreated.UseVisualStyleBackColor = True
        '
        'lblUserCreated
        '
        Me.lblUserCreated.Location = New System.Drawing.Point(10, 14)
        Me.lblUserCreated.Name = "lblUserCreated"
        Me.lblUserCreated.Size = New System.Drawing.Size(400, 13)
        Me.lblUserCreated.TabIndex = 69
        Me.lblUserCreated.Text = "No user created mods have been added yet."
        '
        'lblGameVersion
        '
        Me.lblGameVersion.Location = New System.Drawing.Point(12, 15)
        Me.lblGameVersion.Name = "lblGameVersion"
        Me.lblGameVersion.Size = New System.Drawing.Size(85, 13)
        Me.lblGameVersion.TabIndex = 70
        Me.lblGameVersion.Text = "Game Version:"
        '
        'cboVersion
        '
        Me.cboVersion.FormattingEnabled = True
        Me.cboVersion.Items.AddRange(New Object() {"1.10 IT", "1.30", "1.20", "1.15", "1.11", "1.08", "1.01"})
        Me.cboVersion.Location = New System.Drawing.Point(100, 12)
        Me.cboVersion.Name = "cboVersion"
        Me.cboVersion.Size = New System.Drawing.Size(90, 21)
        Me.cboVersion.TabIndex = 71
        '
        'lblD2D
        '
        Me.lblD2D.Visible = False
        Me.lblD2D.Location = New System.Drawing.Point(196, 15)
        Me.lblD2D.Name = "lblD2D"
        Me.lblD2D.Size = New System.Drawing.Size(40, 13)
        Me.lblD2D.TabIndex = 72
        Me.lblD2D.Text = "(D2D)"
        '
        'lblBuild
        '
        Me.lblBuild.Location = New System.Drawing.Point(360, 15)
        Me.lblBuild.Name = "lblBuild"
        Me.lblBuild.Size = New System.Drawing.Size(100, 13)
        Me.lblBuild.TabIndex = 73
        Me.lblBuild.Text = "Build 2.0"
        '
        'cmdPatchGame
        '
        Me.cmdPatchGame.Location = New System.Drawing.Point(12, 468)
        Me.cmdPatchGame.Name = "cmdPatchGame"
        Me.cmdPatchGame.Size = New System.Drawing.Size(110, 23)
        Me.cmdPatchGame.TabIndex = 74
        Me.cmdPatchGame.Text = "Patch Game"
        Me.cmdPatchGame.UseVisualStyleBackColor = True
        '
        'lblPatchGame
        '
        Me.lblPatchGame.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPatchGame.Location = New System.Drawing.Point(125, 473)
        Me.lblPatchGame.Name = "lblPatchGame"
        Me.lblPatchGame.Size = New System.Drawing.Size(15, 13)
        Me.lblPatchGame.TabIndex = 75
        Me.lblPatchGame.Text = "?"
        '
        'cmdFixAllCF
        '
        Me.cmdFixAllCF.Location = New System.Drawing.Point(150, 468)
        Me.cmdFixAllCF.Name = "cmdFixAllCF"
        Me.cmdFixAllCF.Size = New System.Drawing.Size(140, 23)
        Me.cmdFixAllCF.TabIndex = 76
        Me.cmdFixAllCF.Text = "Fix All Caravan Files"
        Me.cmdFixAllCF.UseVisualStyleBackColor = True
        '
        'lblFixAllCF
        '
        Me.lblFixAllCF.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblFixAllCF.Location = New System.Drawing.Point(293, 473)
        Me.lblFixAllCF.Name = "lblFixAllCF"
        Me.lblFixAllCF.Size = New System.Drawing.Size(15, 13)
        Me.lblFixAllCF.TabIndex = 77
        Me.lblFixAllCF.Text = "?"
        '
        'cmdRestore
        '
        Me.cmdRestore.Location = New System.Drawing.Point(12, 497)
        Me.cmdRestore.Name = "cmdRestore"
        Me.cmdRestore.Size = New System.Drawing.Size(140, 23)
        Me.cmdRestore.TabIndex = 78
        Me.cmdRestore.Text = "Restore Game Files"
        Me.cmdRestore.UseVisualStyleBackColor = True
        '
        'cmdExit
        '
        Me.cmdExit.Location = New System.Drawing.Point(385, 497)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(75, 23)
        Me.cmdExit.TabIndex = 79
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'lblD2DNotation
        '
        Me.lblD2DNotation.Location = New System.Drawing.Point(12, 528)
        Me.lblD2DNotation.Name = "lblD2DNotation"
        Me.lblD2DNotation.Size = New System.Drawing.Size(448, 13)
        Me.lblD2DNotation.TabIndex = 80
        Me.lblD2DNotation.Text = "(D2D) beside the version marks the Direct2Drive release of Immortal Throne."
        '
        'lblD2DNotation2
        '
        Me.lblD2DNotation2.Location = New System.Drawing.Point(12, 543)
        Me.lblD2DNotation2.Name = "lblD2DNotation2"
        Me.lblD2DNotation2.Size = New System.Drawing.Size(448, 13)
        Me.lblD2DNotation2.TabIndex = 81
        Me.lblD2DNotation2.Text = "Click a '?' beside a mod or a feature to see what it does."
        '
        'tmrRefresh
        '
        Me.tmrRefresh.Enabled = True
        Me.tmrRefresh.Interval = 1000
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(472, 564)
        Me.Controls.Add(Me.lblD2DNotation2)
        Me.Controls.Add(Me.lblD2DNotation)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdRestore)
        Me.Controls.Add(Me.lblFixAllCF)
        Me.Controls.Add(Me.cmdFixAllCF)
        Me.Controls.Add(Me.lblPatchGame)
        Me.Controls.Add(Me.cmdPatchGame)
        Me.Controls.Add(Me.lblBuild)
        Me.Controls.Add(Me.lblD2D)
        Me.Controls.Add(Me.cboVersion)
        Me.Controls.Add(Me.lblGameVersion)
        Me.Controls.Add(Me.tabMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = strAppTitle
        Me.tabMain.ResumeLayout(False)
        Me.tabBman.ResumeLayout(False)
        Me.tabBman.PerformLayout()
        Me.tabRaven.ResumeLayout(False)
        Me.tabRaven.PerformLayout()
        Me.tabSoulSeekkor.ResumeLayout(False)
        Me.tabSoulSeekkor.PerformLayout()
        Me.tabMaxSound.ResumeLayout(False)
        Me.tabMaxSound.PerformLayout()
        Me.tabAGRU.ResumeLayout(False)
        Me.tabAGRU.PerformLayout()
        Me.tabUserCreated.ResumeLayout(False)
        Me.tabUserCreated.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tabBman As System.Windows.Forms.TabPage
    Friend WithEvents tabRaven As System.Windows.Forms.TabPage
    Friend WithEvents cboVersion As System.Windows.Forms.ComboBox
    Friend WithEvents tabSoulSeekkor As System.Windows.Forms.TabPage
    Friend WithEvents tabMaxSound As System.Windows.Forms.TabPage
    Friend WithEvents tabAGRU As System.Windows.Forms.TabPage
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents chkBmanShowHidden As System.Windows.Forms.CheckBox
    Friend WithEvents chkBmanShowItemsToggle As System.Windows.Forms.CheckBox
    Friend WithEvents chkBmanUniqueChanceMultiplier As System.Windows.Forms.CheckBox
    Friend WithEvents chkBmanRemoveUncommonItems As System.Windows.Forms.CheckBox
    Friend WithEvents chkBmanRemoveCommonItems As System.Windows.Forms.CheckBox
    Friend WithEvents chkBmanNoArtifactIngredients As System.Windows.Forms.CheckBox
    Friend WithEvents chkBmanShowPetDamage As System.Windows.Forms.CheckBox
    Friend WithEvents chkBmanRemoveBrokenItems As System.Windows.Forms.CheckBox
    Friend WithEvents chkBmanRockinCriticals As System.Windows.Forms.CheckBox
    Friend WithEvents chkBmanRelicsInAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkBmanRelicsAreRelative As System.Windows.Forms.CheckBox
    Friend WithEvents chkBmanFlyingBodies As System.Windows.Forms.CheckBox
    Friend WithEvents chkBmanShowDamage As System.Windows.Forms.CheckBox
    Friend WithEvents chkBmanRelicsInUniques As System.Windows.Forms.CheckBox
    Friend WithEvents chkBmanPotionStacking As System.Windows.Forms.CheckBox
    Friend WithEvents lblBmanITOnly As System.Windows.Forms.Label
    Friend WithEvents chkRavenSkillsPerLevel As System.Windows.Forms.CheckBox
    Friend WithEvents chkRavenStatsPerLevel As System.Windows.Forms.CheckBox
    Friend WithEvents chkRavenExperienceMultiplier As System.Windows.Forms.CheckBox
    Friend WithEvents chkSSDisplayAnger As System.Windows.Forms.CheckBox
    Friend WithEvents chkSSNoArtifactIngredients As System.Windows.Forms.CheckBox
    Friend WithEvents lblSSITOnly As System.Windows.Forms.Label
    Friend WithEvents lblSSTQOnly As System.Windows.Forms.Label
    Friend WithEvents chkSSPermanentPatchGame As System.Windows.Forms.CheckBox
    Friend WithEvents chkSSIgnoreItemRequirements As System.Windows.Forms.CheckBox
    Friend WithEvents chkSSRemoveDeathPenalty As System.Windows.Forms.CheckBox
    Friend WithEvents chkSSRemoveSkillCooldown As System.Windows.Forms.CheckBox
    Friend WithEvents chkSSUnlimitedEnergyPlayerMonsters As System.Windows.Forms.CheckBox
    Friend WithEvents chkSSUnlimitedHealthPlayerMonsters As System.Windows.Forms.CheckBox
    Friend WithEvents chkSSMoneyNeverGoesDown As System.Windows.Forms.CheckBox
    Friend WithEvents chkSSDisableZeusSpeech As System.Windows.Forms.CheckBox
    Friend WithEvents chkSSUndoMasteryAnytime As System.Windows.Forms.CheckBox
    Friend WithEvents chkMaxSoundFreezeTime As System.Windows.Forms.CheckBox
    Friend WithEvents chkAGRUNoGoldDrops As System.Windows.Forms.CheckBox
    Friend WithEvents lblBmanShowHidden As System.Windows.Forms.Label
    Friend WithEvents lblBmanShowItemsToggle As System.Windows.Forms.Label
    Friend WithEvents lblBmanUniqueChanceMultiplier As System.Windows.Forms.Label
    Friend WithEvents lblBmanRemoveUncommonItems As System.Windows.Forms.Label
    Friend WithEvents lblBmanRemoveCommonItems As System.Windows.Forms.Label
    Friend WithEvents lblBmanNoArtifactIngredients As System.Windows.Forms.Label
    Friend WithEvents lblBmanShowPetDamage As System.Windows.Forms.Label
    Friend WithEvents lblBmanRemoveBrokenItems As System.Windows.Forms.Label
    Friend WithEvents lblBmanRockinCriticals As System.Windows.Forms.Label
    Friend WithEvents lblBmanRelicsInAll As System.Windows.Forms.Label
    Friend WithEvents lblBmanRelicsAreRelative As System.Windows.Forms.Label
    Friend WithEvents lblBmanFlyingBodies As System.Windows.Forms.Label
    Friend WithEvents lblBmanShowDamage As System.Windows.Forms.Label
    Friend WithEvents lblBmanRelicsInUniques As System.Windows.Forms.Label
    Friend WithEvents lblBmanPotionStacking As System.Windows.Forms.Label
    Friend WithEvents lblRavenChestItems As System.Windows.Forms.Label
    Friend WithEvents lblRavenChanceMultiplier As System.Windows.Forms.Label
    Friend WithEvents lblRavenSkillsPerLevel As System.Windows.Forms.Label
    Friend WithEvents lblRavenStatsPerLevel As System.Windows.Forms.Label
    Friend WithEvents lblRavenExperienceMultiplier As System.Windows.Forms.Label
    Friend WithEvents chkRavenChestItems As System.Windows.Forms.CheckBox
    Friend WithEvents chkRavenChanceMultiplier As System.Windows.Forms.CheckBox
    Friend WithEvents lblSSDisplayAnger As System.Windows.Forms.Label
    Friend WithEvents lblSSNoArtifactIngredients As System.Windows.Forms.Label
    Friend WithEvents lblSSPermanentPatchGame As System.Windows.Forms.Label
    Friend WithEvents lblSSIgnoreItemRequirements As System.Windows.Forms.Label
    Friend WithEvents lblSSRemoveDeathPenalty As System.Windows.Forms.Label
    Friend WithEvents lblSSRemoveSkillCooldown As System.Windows.Forms.Label
    Friend WithEvents lblSSUnlimitedEnergyPlayerMonsters As System.Windows.Forms.Label
    Friend WithEvents lblSSUnlimitedHealthPlayerMonsters As System.Windows.Forms.Label
    Friend WithEvents lblSSMoneyNeverGoesDown As System.Windows.Forms.Label
    Friend WithEvents lblSSDisableZeusSpeech As System.Windows.Forms.Label
    Friend WithEvents lblSSUndoMasteryAnytime As System.Windows.Forms.Label
    Friend WithEvents lblMaxSoundFreezeTime As System.Windows.Forms.Label
    Friend WithEvents lblAGRUNoGoldDrops As System.Windows.Forms.Label
    Friend WithEvents lblBuild As System.Windows.Forms.Label
    Friend WithEvents tmrRefresh As System.Windows.Forms.Timer
    Friend WithEvents lblD2D As System.Windows.Forms.Label
    Friend WithEvents cmdPatchGame As System.Windows.Forms.Button
    Friend WithEvents lblPatchGame As System.Windows.Forms.Label
    Friend WithEvents cmdRestore As System.Windows.Forms.Button
    Friend WithEvents cmdFixAllCF As System.Windows.Forms.Button
    Friend WithEvents lblFixAllCF As System.Windows.Forms.Label
    Friend WithEvents lblD2DNotation As System.Windows.Forms.Label
    Friend WithEvents lblD2DNotation2 As System.Windows.Forms.Label
    Friend WithEvents lblGameVersion As System.Windows.Forms.Label
    Friend WithEvents tabUserCreated As System.Windows.Forms.TabPage
    Friend WithEvents lblUserCreated As System.Windows.Forms.Label

End Class
