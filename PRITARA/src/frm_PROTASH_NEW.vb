' Declares the fields of the partial form class frm_PROTASH_NEW: its controls and command objects,
' then a set of private working values. Each control field is Friend WithEvents, so any method in
' the class whose Handles clause names that field is attached to the events of whatever instance
' is assigned to it. The private fields hold state that the class's methods share across separate
' events, and each starts at its type's default (Nothing, False or zero) until the class assigns
' it. The Imports at the top apply only to code in this file, letting it use members of
' System.Math, System.Environment and System.IO.Path without qualifying them.
Imports System.Math
Imports System.Environment
Imports C1.Win.C1FlexGrid
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports System.IO.Path
Imports PACLASSES.PACLASSES

Partial Public Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' IContainer derives from IDisposable, so whatever fills this container has to dispose it
    ''' together with the form, or the components it holds are not released.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Friend makes every control field reachable from any code in the same assembly, not only from
    ''' this form. Assigning a new instance to a WithEvents field detaches the Handles-clause
    ''' handlers from the old instance and attaches them to the new one.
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
    ''' <summary>
    ''' Besides txtMyString, the PACONTROLS library supplies txtMyDate for the fields typed that way
    ''' and txtMyNumber further down.
    ''' </summary>
    Friend WithEvents txt_PEL_HMGEN As PACONTROLS.txtMyDate
    Friend WithEvents lbl_HMGENN As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents cmb_PEL_CODE_TEKN As System.Windows.Forms.ComboBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents cmb_PEL_OIK_KATAST As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_HMADEIAS As System.Windows.Forms.Label
    Friend WithEvents txt_PEL_HM_ADEIAS As PACONTROLS.txtMyDate
    Friend WithEvents txt_PEL_ARI_DIPLOM As PACONTROLS.txtMyString
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents frmPELATHS As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Each C1Command is a separate object from the C1CommandLink fields declared below. A link
    ''' places a command on a toolbar or menu, so one command can be reached from more than one
    ''' place.
    ''' </summary>
    Friend WithEvents C1CommandHolder As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents cmdPRINT As C1.Win.C1Command.C1Command
    Friend WithEvents cmdEXIT As C1.Win.C1Command.C1Command
    Friend WithEvents frmDIARKEIA As System.Windows.Forms.GroupBox
    Friend WithEvents rdb_CAR_ASF_EKSAM As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_CAR_ASF_ETHS As System.Windows.Forms.RadioButton
    Friend WithEvents txt_CAR_ASF_HM_LHKS As PACONTROLS.txtMyDate
    Friend WithEvents txt_CAR_ASF_HM_ENARKS As PACONTROLS.txtMyDate
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents frmSTOIXEIAOXHM As System.Windows.Forms.GroupBox
    Friend WithEvents cmbMETAV_DIKEO As System.Windows.Forms.ComboBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents lbl_CAR_ASF_COMM_VALUE As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents lblMETAV_DIKEO As System.Windows.Forms.Label
    Friend WithEvents txt_CAR_ASF_KEFAL As PACONTROLS.txtMyNumber
    Friend WithEvents lblASF_KEFAL As System.Windows.Forms.Label
    Friend WithEvents lbl_CAR_ASF_OXHM_KATHARA As System.Windows.Forms.Label
    Friend WithEvents lblKATHARA As System.Windows.Forms.Label
    Friend WithEvents lbl_CAR_ASF_PLHTH_KALYPS As System.Windows.Forms.Label
    Friend WithEvents lbl_CAR_ASF_OXHM_OLIKA As System.Windows.Forms.Label
    Friend WithEvents lblPLHTH_KALYPS As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents chk_AUT_CALC As System.Windows.Forms.CheckBox
    Friend WithEvents cmdNEW As C1.Win.C1Command.C1Command
    ''' <summary>
    ''' The numbered C1CommandLink fields are plain link objects. Their names do not tie them to any
    ''' particular command; that pairing is set wherever each link's Command is assigned.
    ''' </summary>
    Friend WithEvents C1CommandLink12 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents txt_TODAYS_DATE As PACONTROLS.txtMyDate
    Friend WithEvents lblHmeromhnia As System.Windows.Forms.Label
    Friend WithEvents frmSYNERGA As System.Windows.Forms.GroupBox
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
    Friend WithEvents lblARITHPROSF As System.Windows.Forms.Label
    Friend WithEvents lblARITHPROT As System.Windows.Forms.Label
    Friend WithEvents lblPROSFID As System.Windows.Forms.Label
    Friend WithEvents lblPROTID As System.Windows.Forms.Label
    Friend WithEvents txtARITHSYMV As PACONTROLS.txtMyString
    Friend WithEvents txt_CAR_ASF_HM_BM As PACONTROLS.txtMyDate
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents C1ToolBar3 As C1.Win.C1Command.C1ToolBar
    ''' <summary>
    ''' TabMaster is a C1DockingTab, and the three C1DockingTabPage fields that follow are pages of
    ''' that kind.
    ''' </summary>
    Friend WithEvents TabMaster As C1.Win.C1Command.C1DockingTab
    Friend WithEvents tab_CAR_ASF_PEL As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents tab_CAR_ASF_PEL_OXHM As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents tab_CAR_ASF_EKPTOS_EPIVAR As C1.Win.C1Command.C1DockingTabPage
    ''' <summary>
    ''' These buttons are C1Input C1Button controls, not WinForms Button controls, so their look
    ''' follows C1 visual styles such as the one held in ArrangedVS.
    ''' </summary>
    Friend WithEvents cmdArrangeKalypseis As C1.Win.C1Input.C1Button
    Friend WithEvents cmdASFKEF As C1.Win.C1Input.C1Button
    Friend WithEvents cmdAnalytika As C1.Win.C1Input.C1Button
    Friend WithEvents cmdSAVESYMV As C1.Win.C1Input.C1Button
    Friend WithEvents cmdSAVEPEL As C1.Win.C1Input.C1Button
    Friend WithEvents cmdC1Anal As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink1 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmb_CAR_ASF_MARKA As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_CAR_ASF_MODEL As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_CAR_ASF_IPPOI_DIN As PACONTROLS.txtMyString
    Friend WithEvents txt_PLITH_ZHM As PACONTROLS.txtMyNumber
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmb_CAR_ASF_KAUSIMA As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmb_CAR_ASF_IDIOT As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Holds a reference to a control. It stays Nothing until assigned, so any read has to allow
    ''' for that.
    ''' </summary>
    Private lastactivectrl As System.Windows.Forms.Control
    ''' <summary>
    ''' Short ranges from -32768 to 32767 and starts at 0. With VB's default overflow checking,
    ''' storing a larger result throws OverflowException instead of wrapping.
    ''' </summary>
    Private tmpmeres As Short
    Private tmpet_mer As Short
    ''' <summary>
    ''' Every Boolean field in this group starts False when the form is created, so a flag is True
    ''' only after code in the class sets it.
    ''' </summary>
    Private KalypsMeKef As Boolean
    Private ChangeKalypsMeKef As Boolean
    Private ChangeKalypsMeApal As Boolean
    Private ChangeKalypsMeAsf As Boolean
    Private ChangeKalypsMeEkpt As Boolean
    Private ChangeKalypsMeEpiv As Boolean
    ''' <summary>
    ''' Both names are fully qualified because C1Input and C1FlexGrid each define a type named
    ''' VisualStyle. An unqualified VisualStyle would bind to the C1FlexGrid one, since only that
    ''' namespace is imported.
    ''' </summary>
    Private ArrangedVS As C1.Win.C1Input.VisualStyle
    Private ArrangedVSGrid As C1.Win.C1FlexGrid.VisualStyle
    ''' <summary>
    ''' Color is a structure, so this field starts as Color.Empty rather than Nothing. Color.Empty
    ''' is not the same value as Color.Black.
    ''' </summary>
    Private CL As System.Drawing.Color
    ''' <summary>
    ''' Array of the class's nested DUPLICATE_KALYPSEIS type, declared with no bounds. It is Nothing
    ''' until a ReDim or an assignment creates it, so reading Length or an element earlier throws
    ''' NullReferenceException. Growing it with ReDim Preserve keeps the existing elements.
    ''' </summary>
    Private DuplKalInList() As frm_PROTASH_NEW.DUPLICATE_KALYPSEIS
    ''' <summary>
    ''' The Decimal fields from here down store base-10 fractions exactly, so adding 0.1 ten times
    ''' gives exactly 1, where Double would drift slightly. Each field starts at 0.
    ''' </summary>
    Private tmpILIKIA_POS As Decimal
    Private tmpETHDIPL_POS As Decimal
    Private tmpTOTAL_KATH As Decimal
    Private tmpTOTAL_DIKEO As Decimal
    Private tmpTOTAL_FKE_DEKA As Decimal
    Private tmpTOTAL_FKE_EIKOSI As Decimal
    Private tmpTOTAL_TEOAY As Decimal
    Private tmpTOTAL_EPIKU As Decimal
    Private tmpTOTAL_XARTO As Decimal
    Private tmpTOTAL_OLIKA As Decimal
    ''' <summary>
    ''' Like the other flags, this starts False. Being a field, its value carries over from one
    ''' event handler call to the next.
    ''' </summary>
    Private EventWasRaisedByLoadDetails As Boolean
    Private ProceedWithEmail As Boolean
    ''' <summary>
    ''' Keeps a C1 ClickEventArgs in a field so that it outlives the handler call that produced it.
    ''' It is Nothing until assigned.
    ''' </summary>
    Private ev As C1.Win.C1Command.ClickEventArgs
End Class
