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
