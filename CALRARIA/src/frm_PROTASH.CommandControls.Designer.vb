Partial Class frm_PROTASH
    Inherits System.Windows.Forms.form

    Friend WithEvents chk_AUT_CALC As System.Windows.Forms.CheckBox
    Friend WithEvents cmdNEW As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink12 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdASFKEF As System.Windows.Forms.Button
    Friend WithEvents cmdArrangeKalypseis As System.Windows.Forms.Button
    Friend WithEvents txt_TODAYS_DATE As PACONTROLS.txtMyDate
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents cmb_CAR_ASF_PRA_CIF As System.Windows.Forms.ComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txt_CAR_ASF_PRA_SYNERGA As PACONTROLS.txtMyString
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
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents lblPROSFID As System.Windows.Forms.Label
    Friend WithEvents lblPROTID As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents txtARITHSYMV As PACONTROLS.txtMyString
    Friend WithEvents txt_CAR_ASF_HM_BM As PACONTROLS.txtMyDate
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents C1ToolBar3 As C1.Win.C1Command.C1ToolBar
    Friend WithEvents C1CommandLink16 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdSAVESYMV As C1.Win.C1Command.C1Command
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
