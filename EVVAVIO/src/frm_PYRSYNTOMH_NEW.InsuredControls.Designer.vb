Partial Class frm_PYRSYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txt_ASF_DOY_ONOM As PACONTROLS.txtMyString
	Friend WithEvents txt_ASF_AFM As PACONTROLS.txtMyString
	Friend WithEvents txt_ASF_PERIOX As PACONTROLS.txtMyString
	Friend WithEvents txt_ASF_ODARI As PACONTROLS.txtMyString
	Friend WithEvents txt_ASF_ODOS As PACONTROLS.txtMyString
	Friend WithEvents txt_ASF_TAXKO As PACONTROLS.txtMyString
	Friend WithEvents txt_ASF_ONOM As PACONTROLS.txtMyString
	Friend WithEvents txt_ASF_POLIS As PACONTROLS.txtMyString
	Friend WithEvents txt_ASF_EPON As PACONTROLS.txtMyString
	Friend WithEvents txt_ASF_ADT As PACONTROLS.txtMyString
	Friend WithEvents txt_ASF_THLEF As PACONTROLS.txtMyString

    Friend WithEvents chk_ASF_IDIOS As System.Windows.Forms.CheckBox

    Friend WithEvents lblPROTID As System.Windows.Forms.Label
    Friend WithEvents lblPROSFID As System.Windows.Forms.Label
    Friend WithEvents labelPROTID As System.Windows.Forms.Label
    Friend WithEvents labelPROSFID As System.Windows.Forms.Label
    Friend WithEvents rchtxt_PYR_ASF_YPOORIA As System.Windows.Forms.RichTextBox
    Friend WithEvents rchtxt_PYR_ASFAL_APALLAG As System.Windows.Forms.RichTextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents frmDEMCOADDKAL As System.Windows.Forms.GroupBox
    Friend WithEvents chklst_BRIVELIA_ADDKALYPS As System.Windows.Forms.CheckedListBox

    Friend WithEvents tabMASTER As C1.Win.C1Command.C1DockingTab
    Friend WithEvents tab_PYR_ASF_BAS As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents tab_PYR_ASF_EKP_EPI As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents tab_PYR_ASF_LOIPA As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents cmdSAVEPEL As C1.Win.C1Input.C1Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_PYR_ASF_HM_AGOR As PACONTROLS.txtMyDate
	Friend WithEvents cmdArrangeKalypseis As C1.Win.C1Input.C1Button
	Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents lbl_PYR_ASF_PLHTH_KALYPS As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents cmb_PYR_ASF_PLASTO As System.Windows.Forms.ComboBox
	Friend WithEvents Label45 As System.Windows.Forms.Label
	Friend WithEvents lblEIDKATAS As System.Windows.Forms.Label
End Class
