Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents tabDortador As System.Windows.Forms.TabPage
    Friend WithEvents tabBelsaRia As System.Windows.Forms.TabPage
    Friend WithEvents chkDortadorShowHidden As System.Windows.Forms.CheckBox
    Friend WithEvents chkDortadorShowItemsToggle As System.Windows.Forms.CheckBox
    Friend WithEvents chkDortadorUniqueChanceMultiplier As System.Windows.Forms.CheckBox
    Friend WithEvents chkDortadorRemoveUncommonItems As System.Windows.Forms.CheckBox
    Friend WithEvents chkDortadorRemoveCommonItems As System.Windows.Forms.CheckBox
    Friend WithEvents chkDortadorNoArtifactIngredients As System.Windows.Forms.CheckBox
    Friend WithEvents chkDortadorShowPetDamage As System.Windows.Forms.CheckBox
    Friend WithEvents chkDortadorRemoveBrokenItems As System.Windows.Forms.CheckBox
    Friend WithEvents chkDortadorRockinCriticals As System.Windows.Forms.CheckBox
    Friend WithEvents chkDortadorRelicsInAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkDortadorRelicsAreRelative As System.Windows.Forms.CheckBox
    Friend WithEvents chkDortadorFlyingBodies As System.Windows.Forms.CheckBox
    Friend WithEvents chkDortadorShowDamage As System.Windows.Forms.CheckBox
    Friend WithEvents chkDortadorRelicsInUniques As System.Windows.Forms.CheckBox
    Friend WithEvents chkDortadorPotionStacking As System.Windows.Forms.CheckBox
    Friend WithEvents lblDortadorITOnly As System.Windows.Forms.Label
End Class
