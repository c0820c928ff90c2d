Partial Class frm_SYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    Friend WithEvents txt_CAR_ASF_PROTO_ETOS As PACONTROLS.txtMyString
    Friend WithEvents txt_CAR_ASF_COMM_VALUE As PACONTROLS.txtMyNumber
    Friend WithEvents cmb_CAR_ASF_XROMA As System.Windows.Forms.ComboBox
    Friend WithEvents chk_CAR_ASF_ADASM As System.Windows.Forms.CheckBox
    Friend WithEvents chk_CAR_ASF_PAKET As System.Windows.Forms.CheckBox
    Friend WithEvents cmb_CAR_ASF_PAKET_KEY As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_CAR_ASF_XRH_KEY As System.Windows.Forms.ComboBox
    Friend WithEvents cmdNEW As C1.Win.C1Command.C1Command
    Friend WithEvents cmdOPEN As C1.Win.C1Command.C1Command
    Friend WithEvents cmdSAVE As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink4 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink5 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink8 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink9 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink10 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink11 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdC1Ypol As C1.Win.C1Command.C1Command
    Friend WithEvents cmdC1AsfKef As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink12 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink1 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents txt_TODAYS_DATE As PACONTROLS.txtMyDate
    Friend WithEvents lblHmeromhnia As System.Windows.Forms.Label
    Friend WithEvents lblARITHPROSF As System.Windows.Forms.Label
    Friend WithEvents tabMASTER As C1.Win.C1Command.C1DockingTab
    Friend WithEvents tab_CAR_ASF_PEL_OXHM As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents tab_CAR_ASF_EKPTOS_EPIVAR As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents cmdArrangeKalypseis As C1.Win.C1Input.C1Button
    Friend WithEvents cmdAnalytika As C1.Win.C1Input.C1Button
    Friend WithEvents cmdASFKEF As C1.Win.C1Input.C1Button
    Friend WithEvents cmdC1Anal As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink14 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink15 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents lblPROSFID As System.Windows.Forms.Label
End Class
