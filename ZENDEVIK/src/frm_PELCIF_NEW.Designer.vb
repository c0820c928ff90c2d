Partial Class frm_PELCIF_NEW
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Public Sub New()
		MyBase.New()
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
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents frmKey As System.Windows.Forms.GroupBox
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents frmDetails As System.Windows.Forms.GroupBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents txt_PEL_CIF As PACONTROLS.txtMyString
	Friend WithEvents txt_PEL_EPON As PACONTROLS.txtMyString
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents txt_PEL_PATRON As PACONTROLS.txtMyString
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents txt_PEL_ODOS As PACONTROLS.txtMyString
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents txt_PEL_POLIS As PACONTROLS.txtMyString
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents txt_PEL_PERIOX As PACONTROLS.txtMyString
	Friend WithEvents txt_PEL_TAXKO As PACONTROLS.txtMyString
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents txt_PEL_AFM As PACONTROLS.txtMyString
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents txt_PEL_THLEF As PACONTROLS.txtMyString
	Friend WithEvents txt_PEL_FAX As PACONTROLS.txtMyString
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents txt_PEL_MOBILE As PACONTROLS.txtMyString
	Friend WithEvents Label18 As System.Windows.Forms.Label
	Friend WithEvents lblStatus As System.Windows.Forms.Label
	Friend WithEvents txt_PEL_ONOM As PACONTROLS.txtMyString
	Friend WithEvents txt_PEL_ODARI As PACONTROLS.txtMyString
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents txt_PEL_ADT As PACONTROLS.txtMyString
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents txt_PEL_CODEPAG As PACONTROLS.txtMyString
	Friend WithEvents lbl_EPAGE_PERIGR As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents frmSXOLIA As System.Windows.Forms.GroupBox
	Friend WithEvents txt_PEL_SXOLIA As PACONTROLS.txtMyString
	Friend WithEvents Label42 As System.Windows.Forms.Label
	Friend WithEvents Label40 As System.Windows.Forms.Label
	Friend WithEvents Label41 As System.Windows.Forms.Label
	Friend WithEvents Label38 As System.Windows.Forms.Label
	Friend WithEvents cmb_PEL_CODE_TEKN As System.Windows.Forms.ComboBox
	Friend WithEvents cmb_PEL_OIK_KATAST As System.Windows.Forms.ComboBox
	Friend WithEvents cmb_PEL_FYLO As System.Windows.Forms.ComboBox
	Friend WithEvents C1CommandHolder As C1.Win.C1Command.C1CommandHolder
	Friend WithEvents cmdDisplay As C1.Win.C1Command.C1Command
	Friend WithEvents cmdModify As C1.Win.C1Command.C1Command
	Friend WithEvents cmdInsert As C1.Win.C1Command.C1Command
	Friend WithEvents cmdSave As C1.Win.C1Command.C1Command
	Friend WithEvents cmdDelete As C1.Win.C1Command.C1Command
	Friend WithEvents cmdPrint As C1.Win.C1Command.C1Command
	Friend WithEvents cmdExit As C1.Win.C1Command.C1Command
	Friend WithEvents cmdAccept As C1.Win.C1Command.C1Command
	Friend WithEvents cmdFirst As C1.Win.C1Command.C1Command
	Friend WithEvents cmdPrevious As C1.Win.C1Command.C1Command
	Friend WithEvents cmdNext As C1.Win.C1Command.C1Command
	Friend WithEvents cmdLast As C1.Win.C1Command.C1Command
	Friend WithEvents C1ContextMenu As C1.Win.C1Command.C1ContextMenu
	Friend WithEvents C1CommandLink5 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents C1CommandLink6 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents C1CommandLink7 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents C1CommandLink8 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents C1CommandLink10 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents C1CommandLink24 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents C1CommandLink12 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents C1CommandLink14 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents C1CommandLink20 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents C1CommandLink21 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents C1CommandLink22 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents C1CommandLink23 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents C1CommandDock As C1.Win.C1Command.C1CommandDock
	Friend WithEvents FENMEDORStandardToolBar As C1.Win.C1Command.C1ToolBar
	Friend WithEvents C1CommandLink1 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents C1CommandLink2 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents C1CommandLink3 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents C1CommandLink4 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents C1CommandLink9 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents C1CommandLink15 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents C1CommandLink11 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents C1CommandLink19 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents C1CommandLink13 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents C1CommandLink16 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents C1CommandLink17 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents C1CommandLink18 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents Label28 As System.Windows.Forms.Label
	Friend WithEvents txt_PEL_DOY_ONOM As PACONTROLS.txtMyString
	Friend WithEvents txt_PEL_SYSTINON As PACONTROLS.txtMyString
	Friend WithEvents cmdImportList As C1.Win.C1Command.C1Command
	Friend WithEvents cmdExportList As C1.Win.C1Command.C1Command
	Friend WithEvents C1CommandLink25 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents C1CommandLink26 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents C1CommandLink27 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents C1CommandLink28 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents txt_PEL_HM_ADEIAS As PACONTROLS.txtMyDate
	Friend WithEvents txt_PEL_HMGEN As PACONTROLS.txtMyDate
	Friend WithEvents C1OximGrid As C1.Win.C1FlexGrid.C1FlexGrid
	Friend WithEvents lblOXHMATA As System.Windows.Forms.Label
	Friend WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents cmdTBLInsert As C1.Win.C1Input.C1Button
	Friend WithEvents cmdTBLDelete As C1.Win.C1Input.C1Button
	Friend WithEvents txt_PEL_ARI_DIPLOM As PACONTROLS.txtMyString
#End Region 
	Private hmenu_all(13) As C1.Win.C1Command.C1Command
	Private hmenu_display(12) As C1.Win.C1Command.C1Command
	Private hmenu_update(1) As C1.Win.C1Command.C1Command
	Private ConfirmRejectForm As New ConfirmReject
	Private insert_mode As Boolean
	Private update_mode As Boolean
	Private lastactivectrl As System.Windows.Forms.Control
	Private rsPELCIF As New ADODB.Recordset
	Private rsPELCIFBDisplay As New ADODB.Recordset
	Private PelDataAdapter As New ADODB.OleDbDataAdapter
	Private PelDataSet As New System.Data.DataSet
	Private XromaEpilog As String
	Private ArrangedVS As C1.Win.C1Input.VisualStyle
	Private ArrangedVSGrid As C1.Win.C1FlexGrid.VisualStyle
	Private CL As System.Drawing.Color
	Private CarXroma() As XromaData
	Private Const Pelates_Ascii_Filename As String = "PELCIF.DAT"
	Private Const PelatesB_Ascii_Filename As String = "PELCIFB.DAT"
End Class
