Option Strict Off
Option Explicit On

Partial Class frm_PROTASH_NEW
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		ConfirmRejectForm = New ConfirmReject()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Friend WithEvents txt_PEL_CIF As PACONTROLS.txtMyString
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents cmb_PEL_FYLO As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lbl_EPAGE_PERIGR As System.Windows.Forms.Label
	Friend WithEvents txt_PEL_CODEPAG As PACONTROLS.txtMyString
    Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents txt_PEL_ADT As PACONTROLS.txtMyString
    Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents txt_PEL_MOBILE As PACONTROLS.txtMyString
    Friend WithEvents Label18 As System.Windows.Forms.Label
	Friend WithEvents txt_PEL_FAX As PACONTROLS.txtMyString
	Friend WithEvents txt_PEL_DOY_ONOM As PACONTROLS.txtMyString
    Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents txt_PEL_AFM As PACONTROLS.txtMyString
    Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents txt_PEL_PERIOX As PACONTROLS.txtMyString
	Friend WithEvents txt_PEL_ODARI As PACONTROLS.txtMyString
    Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents txt_PEL_ODOS As PACONTROLS.txtMyString
    Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents txt_PEL_PATRON As PACONTROLS.txtMyString
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txt_PEL_THLEF As PACONTROLS.txtMyString
	Friend WithEvents txt_PEL_TAXKO As PACONTROLS.txtMyString
	Friend WithEvents txt_PEL_POLIS As PACONTROLS.txtMyString
	Friend WithEvents txt_PEL_ONOM As PACONTROLS.txtMyString
    Friend WithEvents txt_PEL_EPON As PACONTROLS.txtMyString
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txt_PEL_HMGEN As PACONTROLS.txtMyDate
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents cmb_PEL_CODE_TEKN As System.Windows.Forms.ComboBox
	Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents cmb_PEL_OIK_KATAST As System.Windows.Forms.ComboBox
	Friend WithEvents Label27 As System.Windows.Forms.Label
	Friend WithEvents Label29 As System.Windows.Forms.Label
	Friend WithEvents Label30 As System.Windows.Forms.Label
	Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txt_PEL_HM_ADEIAS As PACONTROLS.txtMyDate
    Friend WithEvents txt_PEL_ARI_DIPLOM As PACONTROLS.txtMyString
    Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Label31 As System.Windows.Forms.Label
	Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents frmPELATHS As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents Label34 As System.Windows.Forms.Label
	Friend WithEvents Label35 As System.Windows.Forms.Label
	Friend WithEvents Label36 As System.Windows.Forms.Label
	Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
	Friend WithEvents Label43 As System.Windows.Forms.Label
	Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
	Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
	Friend WithEvents Label52 As System.Windows.Forms.Label
	Friend WithEvents Label53 As System.Windows.Forms.Label
	Friend WithEvents Label54 As System.Windows.Forms.Label
	Friend WithEvents Label55 As System.Windows.Forms.Label
	Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents C1CommandHolder As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents cmdPRINT As C1.Win.C1Command.C1Command
    Friend WithEvents cmdEXIT As C1.Win.C1Command.C1Command
    Friend WithEvents cmb_ODHG1_FYLO As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_EPAGE_ODHG1_PERIGR As System.Windows.Forms.Label
    Friend WithEvents txt_ODHG1_CODEPAG As PACONTROLS.txtMyString
    Friend WithEvents txt_ODHG1_PATRON As PACONTROLS.txtMyString
    Friend WithEvents txt_ODHG1_ONOM As PACONTROLS.txtMyString
    Friend WithEvents cmb_ODHG2_FYLO As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_EPAGE_ODHG2_PERIGR As System.Windows.Forms.Label
#End Region 
End Class
