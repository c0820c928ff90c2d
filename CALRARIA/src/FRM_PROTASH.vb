' Declares the fields of a Windows Forms form: input controls placed by the designer (custom
' string and date text boxes and combo boxes), labels, tab pages, an image list and a C1 toolbar
' with its commands, followed by the form's working state. The controls are declared WithEvents,
' so methods with Handles clauses can answer their events. The state fields are Short and Boolean
' scratch values, change flags, an array of DUPLICATE_KALYPSEIS and ten Decimal totals. They live
' as long as the form instance, so methods of the class carry values between calls through them
' instead of starting fresh each call. Option Strict Off allows late binding and implicit
' narrowing conversions, while Option Explicit On still requires every variable to be declared.
Option Strict Off
Option Explicit On
Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frm_PROTASH
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	''' <summary>
	''' Holds components created by the designer that are not controls; it is Nothing until
	''' something assigns it, so any code that disposes it has to test for Nothing first.
	''' </summary>
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' Declared WithEvents, so a method with a Handles clause on this field receives its events;
	''' assigning a different instance to the field moves those handlers to the new instance.
	''' </summary>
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
	Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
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
	''' <summary>
	''' Date boxes such as this one and txt_PEL_HMGEN are of type txtMyDate rather than txtMyString,
	''' so code must read them through that type's members.
	''' </summary>
	Friend WithEvents txt_PEL_HM_ADEIAS As PACONTROLS.txtMyDate
	Friend WithEvents txt_PEL_ARI_DIPLOM As PACONTROLS.txtMyString
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Label31 As System.Windows.Forms.Label
	Friend WithEvents Label32 As System.Windows.Forms.Label
	Friend WithEvents tab_CAR_ASF_PEL As System.Windows.Forms.TabPage
	Friend WithEvents tab_CAR_ASF_PEL_OXHM As System.Windows.Forms.TabPage
	Friend WithEvents tab_CAR_ASF_EKPTOS_EPIVAR As System.Windows.Forms.TabPage
	Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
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
	''' <summary>
	''' In the C1Command library a toolbar shows commands through C1CommandLink objects, while the
	''' C1CommandHolder owns the C1Command instances themselves.
	''' </summary>
	Friend WithEvents C1ToolBar1 As C1.Win.C1Command.C1ToolBar
	Friend WithEvents C1CommandLink1 As C1.Win.C1Command.C1CommandLink
	Friend WithEvents C1CommandHolder As C1.Win.C1Command.C1CommandHolder
	''' <summary>
	''' cmdPRINT, cmdEXIT and cmdSAVEPEL are separate WithEvents commands, so a handler for one does
	''' not run for the others unless its Handles clause lists them together.
	''' </summary>
	Friend WithEvents cmdPRINT As C1.Win.C1Command.C1Command
	Friend WithEvents cmdEXIT As C1.Win.C1Command.C1Command
	Friend WithEvents cmdSAVEPEL As C1.Win.C1Command.C1Command
#End Region

	''' <summary>
	''' Not WithEvents, so no Handles clause can attach to it; it stays Nothing until code creates
	''' or assigns a ConfirmReject instance.
	''' </summary>
	Private ConfirmRejectForm As ConfirmReject


#Region "Declarations"

	'---------------------------------------------------------------------------------------------------------
	'Μεταβλητή που χρησιμοποιείται για να αποθηκευεί το πεδίο ΜΕΡΕΣ απο την αντίστοιχη ρουτίνα Processing_Mode
	'---------------------------------------------------------------------------------------------------------
	Dim tmpmeres As Short

	'----------------------------------------------------------------------------------------
	'Μεταβλητή που αποθηκευεί το τελευταίο ενεργό Control για να αντιμετωπίσει το LostFocus
	'----------------------------------------------------------------------------------------
	Private lastactivectrl As Control

	'------------------------------------------------------------------------------------------------
	'Μεταβλητές που χρησιμοποίούνται για να αποθηκέυσουν το ΕΤΟΣ_ΜΕΡΑ ενός συγκεκριμένου πρωτοκόλλου
	'------------------------------------------------------------------------------------------------
	Private tmpet_mer As Short

	'------------------------------------------------------------------------------------------------
	'Μεταβλητές που χρησιμοποίούνται για να γνωρίσουν ότι καποια αλλαγή είναι καιριας σημασίας
	'------------------------------------------------------------------------------------------------

	Private KalypsMeKef, ChangeKalypsMeKef, ChangeKalypsMeApal, ChangeKalypsMeAsf, _
	        ChangeKalypsMeEkpt, ChangeKalypsMeEpiv As Boolean

	''' <summary>
	''' Declared without bounds, the array is Nothing until a ReDim or an assignment gives it
	''' storage, so reading its Length or indexing it before then raises a NullReferenceException.
	''' </summary>
	Dim DuplKalInList() As DUPLICATE_KALYPSEIS
	'-------------------------------------------------------------------------------------------------
	'Μεταβλητές για Επιδοτήσεις
	'---------------------------------------------------------------------------------------------------
	Dim tmpILIKIA_POS As Decimal
	''' <summary>
	''' Like the other Decimal fields in this group, this starts at 0D for each new form instance
	''' and keeps its value between method calls until code resets it.
	''' </summary>
	Dim tmpETHDIPL_POS As Decimal
	Dim tmpTOTAL_KATH As Decimal
	Dim tmpTOTAL_DIKEO As Decimal
	Dim tmpTOTAL_FKE_DEKA As Decimal
	Dim tmpTOTAL_FKE_EIKOSI As Decimal
	Dim tmpTOTAL_TEOAY As Decimal
	Dim tmpTOTAL_EPIKU As Decimal
	Dim tmpTOTAL_XARTO As Decimal
	Dim tmpTOTAL_OLIKA As Decimal
	'-------------------------------------------------------------------------------------------------
	'Είναι TRUE όταν καλείται η ρουτίνα LatestProtocolDetails απο την ρουτίνα LoadDetails
	'---------------------------------------------------------------------------------------------------
	Dim EventWasRaisedByLoadDetails As Boolean
	''' <summary>
	''' A Boolean field starts False, so any code testing this flag sees False until some method
	''' sets it True on this form instance.
	''' </summary>
	Dim ProceedWithEmail As Boolean
	''' <summary>
	''' Holds a C1Command ClickEventArgs reference at class level; it is Nothing until assigned, so
	''' code that passes it on cannot assume an instance exists.
	''' </summary>
	Dim ev As C1.Win.C1Command.ClickEventArgs
#End Region

End Class
