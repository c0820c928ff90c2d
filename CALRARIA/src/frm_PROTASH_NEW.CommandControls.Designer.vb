Partial Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblPraOnom As System.Windows.Forms.Label
    Friend WithEvents cmdC1Ypol As C1.Win.C1Command.C1Command
    Friend WithEvents cmdC1AsfKef As C1.Win.C1Command.C1Command
    Friend WithEvents C1ContextMenu As C1.Win.C1Command.C1ContextMenu
    Friend WithEvents C1CommandLink2 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink3 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink5 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink6 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink7 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink13 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink14 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink15 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents lblARITHPROSF As System.Windows.Forms.Label
    Friend WithEvents lblARITHPROT As System.Windows.Forms.Label
    Friend WithEvents lblPROSFID As System.Windows.Forms.Label
    Friend WithEvents lblPROTID As System.Windows.Forms.Label
    Friend WithEvents txtARITHSYMV As PACONTROLS.txtMyString
    Friend WithEvents txt_CAR_ASF_HM_BM As PACONTROLS.txtMyDate
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents C1ToolBar3 As C1.Win.C1Command.C1ToolBar
    Friend WithEvents TabMaster As C1.Win.C1Command.C1DockingTab
    Friend WithEvents tab_CAR_ASF_PEL As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents tab_CAR_ASF_PEL_OXHM As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents tab_CAR_ASF_EKPTOS_EPIVAR As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents cmdArrangeKalypseis As C1.Win.C1Input.C1Button
    Friend WithEvents cmdASFKEF As C1.Win.C1Input.C1Button
    Friend WithEvents cmdAnalytika As C1.Win.C1Input.C1Button
    Friend WithEvents TabControl2 As C1.Win.C1Command.C1DockingTab
    Friend WithEvents TabPage4 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents TabPage5 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents TabPage6 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents cmdSAVESYMV As C1.Win.C1Input.C1Button
    Friend WithEvents cmdSAVEPEL As C1.Win.C1Input.C1Button
    Friend WithEvents cmdC1Anal As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink1 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
