Partial Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_PROTASH_NEW))
        Me.C1ToolBar3 = New C1.Win.C1Command.C1ToolBar
        Me.frmSYNERGA = New System.Windows.Forms.GroupBox
        Me.lblPraOnom = New System.Windows.Forms.Label
        Me.txt_CAR_ASF_PRA_SYNERGA = New PACONTROLS.txtMyString
        Me.Label37 = New System.Windows.Forms.Label
        Me.cmb_CAR_ASF_PRA_CIF = New System.Windows.Forms.ComboBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.frmPELATHS = New System.Windows.Forms.GroupBox
        Me.cmdSAVEPEL = New C1.Win.C1Input.C1Button()
        Me.txt_PEL_ADT = New PACONTROLS.txtMyString
        Me.txt_PEL_MOBILE = New PACONTROLS.txtMyString
        Me.Label18 = New System.Windows.Forms.Label
        Me.cmb_PEL_OIK_KATAST = New System.Windows.Forms.ComboBox
        Me.txt_PEL_FAX = New PACONTROLS.txtMyString
        Me.txt_PEL_DOY_ONOM = New PACONTROLS.txtMyString
        Me.Label16 = New System.Windows.Forms.Label
        Me.txt_PEL_AFM = New PACONTROLS.txtMyString
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.cmb_PEL_CODE_TEKN = New System.Windows.Forms.ComboBox
        Me.txt_PEL_PERIOX = New PACONTROLS.txtMyString
        Me.txt_PEL_ODARI = New PACONTROLS.txtMyString
        Me.Label13 = New System.Windows.Forms.Label
        Me.txt_PEL_ODOS = New PACONTROLS.txtMyString
        Me.Label12 = New System.Windows.Forms.Label
        Me.txt_PEL_PATRON = New PACONTROLS.txtMyString
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_PEL_THLEF = New PACONTROLS.txtMyString
        Me.txt_PEL_TAXKO = New PACONTROLS.txtMyString
        Me.txt_PEL_CIF = New PACONTROLS.txtMyString
        Me.txt_PEL_ONOM = New PACONTROLS.txtMyString
        Me.txt_PEL_POLIS = New PACONTROLS.txtMyString
        Me.Label2 = New System.Windows.Forms.Label
        Me.txt_PEL_ARI_DIPLOM = New PACONTROLS.txtMyString
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txt_PEL_EPON = New PACONTROLS.txtMyString
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.cmb_PEL_FYLO = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lbl_EPAGE_PERIGR = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txt_PEL_CODEPAG = New PACONTROLS.txtMyString
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.txt_PEL_HM_ADEIAS = New PACONTROLS.txtMyDate
        Me.txt_PEL_HMGEN = New PACONTROLS.txtMyDate
        Me.lbl_HMGENN = New System.Windows.Forms.Label
        Me.lbl_HMADEIAS = New System.Windows.Forms.Label
        Me.txtARITHSYMV = New PACONTROLS.txtMyString()
        Me.frmKALYPSEIS = New System.Windows.Forms.GroupBox()
        Me.lvw_CAR_ASF_KALYPS = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader()
        Me.cmb_CAR_ASF_PAKET_KEY = New System.Windows.Forms.ComboBox()
        Me.chk_CAR_ASF_PAKET = New System.Windows.Forms.CheckBox()
        Me.lbl_CAR_ASF_OXHM_KATHARA = New System.Windows.Forms.Label()
        Me.lblKATHARA = New System.Windows.Forms.Label()
        Me.lbl_CAR_ASF_PLHTH_KALYPS = New System.Windows.Forms.Label()
        Me.lbl_CAR_ASF_OXHM_OLIKA = New System.Windows.Forms.Label()
        Me.lblPLHTH_KALYPS = New System.Windows.Forms.Label()
        Me.lblOLIKA = New System.Windows.Forms.Label()
        Me.frmSTOIXEIAOXHM = New System.Windows.Forms.GroupBox()
        Me.cmb_CAR_ASF_IDIOT = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cmb_CAR_ASF_KAUSIMA = New System.Windows.Forms.ComboBox()
        Me.txt_PLITH_ZHM = New PACONTROLS.txtMyNumber()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_CAR_ASF_IPPOI_DIN = New PACONTROLS.txtMyString()
        Me.cmbMETAV_DIKEO = New System.Windows.Forms.ComboBox()
        Me.txt_CAR_ASF_THESEIS = New PACONTROLS.txtMyString()
        Me.txt_CAR_ASF_COMM_VALUE = New PACONTROLS.txtMyNumber()
        Me.cmb_CAR_ASF_XROMA = New System.Windows.Forms.ComboBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.lbl_CAR_ASF_COMM_VALUE = New System.Windows.Forms.Label()
        Me.txt_CAR_ASF_PROTO_ETOS = New PACONTROLS.txtMyString()
        Me.cmb_CAR_ASF_EDRA = New System.Windows.Forms.ComboBox()
        Me.cmb_CAR_ASF_XRH_KEY = New System.Windows.Forms.ComboBox()
        Me.txt_CAR_ASF_KYB = New PACONTROLS.txtMyString()
        Me.txt_CAR_ASF_IPPOI = New PACONTROLS.txtMyString()
        Me.txt_CAR_ASF_ARITH_KYKL = New PACONTROLS.txtMyString()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.lblMETAV_DIKEO = New System.Windows.Forms.Label()
        Me.txt_CAR_ASF_KEFAL = New PACONTROLS.txtMyNumber()
        Me.lblASF_KEFAL = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.cmb_CAR_ASF_MARKA = New System.Windows.Forms.ComboBox()
        Me.txt_CAR_ASF_MARKA = New PACONTROLS.txtMyString()
        Me.cmb_CAR_ASF_MODEL = New System.Windows.Forms.ComboBox()
        Me.txt_CAR_ASF_MODEL = New PACONTROLS.txtMyString()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.frmDIARKEIA = New System.Windows.Forms.GroupBox()
        Me.rdb_CAR_ASF_EKSAM = New System.Windows.Forms.RadioButton()
        Me.rdb_CAR_ASF_ETHS = New System.Windows.Forms.RadioButton()
        Me.txt_CAR_ASF_HM_LHKS = New PACONTROLS.txtMyDate()
        Me.txt_CAR_ASF_HM_ENARKS = New PACONTROLS.txtMyDate()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.cmb_CAR_ASF_BM_BATH = New System.Windows.Forms.ComboBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txt_CAR_ASF_HM_BM = New PACONTROLS.txtMyDate()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.rdb_CAR_ASF_USER_DIARK = New System.Windows.Forms.RadioButton()
        Me.rdb_CAR_ASF_TRIM = New System.Windows.Forms.RadioButton()
        Me.frm_EPIVAR = New System.Windows.Forms.GroupBox()
        Me.lvw_CAR_ASF_EPIVAR = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.frm_EKPTOS = New System.Windows.Forms.GroupBox()
        Me.lvw_CAR_ASF_EKPTOS = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.C1CommandHolder = New C1.Win.C1Command.C1CommandHolder()
        Me.cmdPRINT = New C1.Win.C1Command.C1Command()
        Me.cmdEXIT = New C1.Win.C1Command.C1Command()
        Me.cmdOPEN = New C1.Win.C1Command.C1Command()
        Me.cmdSAVE = New C1.Win.C1Command.C1Command()
        Me.cmdSEND = New C1.Win.C1Command.C1Command()
        Me.cmdNEW = New C1.Win.C1Command.C1Command()
        Me.cmdC1Ypol = New C1.Win.C1Command.C1Command()
        Me.cmdC1AsfKef = New C1.Win.C1Command.C1Command()
        Me.cmdC1Anal = New C1.Win.C1Command.C1Command()
        Me.C1ContextMenu = New C1.Win.C1Command.C1ContextMenu()
        Me.C1CommandLink2 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink3 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink5 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink6 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink14 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink15 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink7 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink13 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink1 = New C1.Win.C1Command.C1CommandLink()
        Me.chk_AUT_CALC = New System.Windows.Forms.CheckBox
        Me.frm_ANAL = New System.Windows.Forms.GroupBox()
        Me.cmdOK = New System.Windows.Forms.Button
        Me.lvw_CAR_ASF_ANAL = New System.Windows.Forms.ListView()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader22 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader23 = New System.Windows.Forms.ColumnHeader()
        Me.FENMEDORStandardToolBar = New C1.Win.C1Command.C1ToolBar()
        Me.C1CommandLink12 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink4 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink8 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink9 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink10 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink11 = New C1.Win.C1Command.C1CommandLink()
        Me.lblStatus = New System.Windows.Forms.Label
        Me.txt_TODAYS_DATE = New PACONTROLS.txtMyDate
        Me.lblHmeromhnia = New System.Windows.Forms.Label
        Me.lblPROSFID = New System.Windows.Forms.Label
        Me.lblARITHPROSF = New System.Windows.Forms.Label
        Me.lblPROTID = New System.Windows.Forms.Label
        Me.lblARITHPROT = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSAVESYMV = New C1.Win.C1Input.C1Button()
        Me.cmdArrangeKalypseis = New C1.Win.C1Input.C1Button()
        Me.TabMaster = New C1.Win.C1Command.C1DockingTab()
        Me.tab_CAR_ASF_PEL_OXHM = New C1.Win.C1Command.C1DockingTabPage()
        Me.cmdAnalytika = New C1.Win.C1Input.C1Button()
        Me.cmdASFKEF = New C1.Win.C1Input.C1Button()
        Me.tab_CAR_ASF_EKPTOS_EPIVAR = New C1.Win.C1Command.C1DockingTabPage()
        Me.tab_CAR_ASF_PEL = New C1.Win.C1Command.C1DockingTabPage()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.frmSYNERGA.SuspendLayout()
        Me.frmPELATHS.SuspendLayout()
        Me.frmKALYPSEIS.SuspendLayout()
        Me.frmSTOIXEIAOXHM.SuspendLayout()
        Me.frmDIARKEIA.SuspendLayout()
        Me.frm_EPIVAR.SuspendLayout()
        Me.frm_EKPTOS.SuspendLayout()
        CType(Me.C1CommandHolder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frm_ANAL.SuspendLayout()
        CType(Me.TabMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabMaster.SuspendLayout()
        Me.tab_CAR_ASF_PEL_OXHM.SuspendLayout()
        Me.tab_CAR_ASF_EKPTOS_EPIVAR.SuspendLayout()
        Me.tab_CAR_ASF_PEL.SuspendLayout()
        Me.SuspendLayout()
        '
        'C1ToolBar3
        '
        Me.C1ToolBar3.AccessibleName = "Tool Bar"
        Me.C1ToolBar3.CommandHolder = Nothing
        Me.C1ToolBar3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.C1ToolBar3.Location = New System.Drawing.Point(402, 4)
        Me.C1ToolBar3.Movable = False
        Me.C1ToolBar3.Name = "C1ToolBar3"
        Me.C1ToolBar3.Size = New System.Drawing.Size(24, 24)
        Me.C1ToolBar3.Text = "C1ToolBar3"
        Me.C1ToolBar3.Visible = False
        Me.C1ToolBar3.VisualStyle = C1.Win.C1Command.VisualStyle.Custom
        '
        'frmSYNERGA
        '
        Me.frmSYNERGA.Controls.Add(Me.lblPraOnom)
        Me.frmSYNERGA.Controls.Add(Me.txt_CAR_ASF_PRA_SYNERGA)
        Me.frmSYNERGA.Controls.Add(Me.Label37)
        Me.frmSYNERGA.Controls.Add(Me.cmb_CAR_ASF_PRA_CIF)
        Me.frmSYNERGA.Controls.Add(Me.Label33)
        Me.frmSYNERGA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmSYNERGA.Location = New System.Drawing.Point(1, 30)
        Me.frmSYNERGA.Name = "frmSYNERGA"
        Me.frmSYNERGA.Size = New System.Drawing.Size(741, 38)
        Me.frmSYNERGA.TabIndex = 0
        Me.frmSYNERGA.TabStop = False
        Me.frmSYNERGA.Text = "Στοιχεία Πράκτορα"
        '
        'lblPraOnom
        '
        Me.lblPraOnom.BackColor = System.Drawing.Color.White
        Me.lblPraOnom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPraOnom.Enabled = False
        Me.lblPraOnom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPraOnom.Location = New System.Drawing.Point(193, 13)
        Me.lblPraOnom.Name = "lblPraOnom"
        Me.lblPraOnom.Size = New System.Drawing.Size(203, 20)
        Me.lblPraOnom.TabIndex = 14
        Me.lblPraOnom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_CAR_ASF_PRA_SYNERGA
        '
        Me.txt_CAR_ASF_PRA_SYNERGA.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_CAR_ASF_PRA_SYNERGA.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_PRA_SYNERGA.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NumericOnly
        Me.txt_CAR_ASF_PRA_SYNERGA.F4Zoom = False
        Me.txt_CAR_ASF_PRA_SYNERGA.F8F4Zoom = False
        Me.txt_CAR_ASF_PRA_SYNERGA.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_PRA_SYNERGA.ForeColor = System.Drawing.Color.Black
        Me.txt_CAR_ASF_PRA_SYNERGA.Location = New System.Drawing.Point(528, 13)
        Me.txt_CAR_ASF_PRA_SYNERGA.MaxLength = 8
        Me.txt_CAR_ASF_PRA_SYNERGA.MyBackColor = System.Drawing.Color.White
        Me.txt_CAR_ASF_PRA_SYNERGA.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_CAR_ASF_PRA_SYNERGA.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_CAR_ASF_PRA_SYNERGA.MyForeColor = System.Drawing.Color.Black
        Me.txt_CAR_ASF_PRA_SYNERGA.MyMultiLine = False
        Me.txt_CAR_ASF_PRA_SYNERGA.MyText = ""
        Me.txt_CAR_ASF_PRA_SYNERGA.Name = "txt_CAR_ASF_PRA_SYNERGA"
        Me.txt_CAR_ASF_PRA_SYNERGA.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_CAR_ASF_PRA_SYNERGA.Read_Only = False
        Me.txt_CAR_ASF_PRA_SYNERGA.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_CAR_ASF_PRA_SYNERGA.Size = New System.Drawing.Size(88, 20)
        Me.txt_CAR_ASF_PRA_SYNERGA.TabIndex = 1
        Me.txt_CAR_ASF_PRA_SYNERGA.ToolTipText = ""
        '
        'Label37
        '
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(415, 16)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(113, 14)
        Me.Label37.TabIndex = 12
        Me.Label37.Text = "Κωδικός Συνεργάτη"
        '
        'cmb_CAR_ASF_PRA_CIF
        '
        Me.cmb_CAR_ASF_PRA_CIF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CAR_ASF_PRA_CIF.Items.AddRange(New Object() {"0.Χωρίς Διαχωρισμό", "1.Άνδρας", "2.Γυναίκα"})
        Me.cmb_CAR_ASF_PRA_CIF.Location = New System.Drawing.Point(72, 13)
        Me.cmb_CAR_ASF_PRA_CIF.Name = "cmb_CAR_ASF_PRA_CIF"
        Me.cmb_CAR_ASF_PRA_CIF.Size = New System.Drawing.Size(117, 21)
        Me.cmb_CAR_ASF_PRA_CIF.TabIndex = 0
        '
        'Label33
        '
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(8, 16)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(54, 14)
        Me.Label33.TabIndex = 4
        Me.Label33.Text = "Κωδικός"
        '
        'frmPELATHS
        '
        Me.frmPELATHS.Controls.Add(Me.cmdSAVEPEL)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_ADT)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_MOBILE)
        Me.frmPELATHS.Controls.Add(Me.Label18)
        Me.frmPELATHS.Controls.Add(Me.cmb_PEL_OIK_KATAST)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_FAX)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_DOY_ONOM)
        Me.frmPELATHS.Controls.Add(Me.Label16)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_AFM)
        Me.frmPELATHS.Controls.Add(Me.Label15)
        Me.frmPELATHS.Controls.Add(Me.Label40)
        Me.frmPELATHS.Controls.Add(Me.cmb_PEL_CODE_TEKN)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_PERIOX)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_ODARI)
        Me.frmPELATHS.Controls.Add(Me.Label13)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_ODOS)
        Me.frmPELATHS.Controls.Add(Me.Label12)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_PATRON)
        Me.frmPELATHS.Controls.Add(Me.Label10)
        Me.frmPELATHS.Controls.Add(Me.Label1)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_THLEF)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_TAXKO)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_CIF)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_ONOM)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_POLIS)
        Me.frmPELATHS.Controls.Add(Me.Label2)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_ARI_DIPLOM)
        Me.frmPELATHS.Controls.Add(Me.Label7)
        Me.frmPELATHS.Controls.Add(Me.Label9)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_EPON)
        Me.frmPELATHS.Controls.Add(Me.Label3)
        Me.frmPELATHS.Controls.Add(Me.Label11)
        Me.frmPELATHS.Controls.Add(Me.Label38)
        Me.frmPELATHS.Controls.Add(Me.cmb_PEL_FYLO)
        Me.frmPELATHS.Controls.Add(Me.Label17)
        Me.frmPELATHS.Controls.Add(Me.Label14)
        Me.frmPELATHS.Controls.Add(Me.lbl_EPAGE_PERIGR)
        Me.frmPELATHS.Controls.Add(Me.Label8)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_CODEPAG)
        Me.frmPELATHS.Controls.Add(Me.Label5)
        Me.frmPELATHS.Controls.Add(Me.Label4)
        Me.frmPELATHS.Controls.Add(Me.Label41)
        Me.frmPELATHS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.frmPELATHS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmPELATHS.Location = New System.Drawing.Point(1, 67)
        Me.frmPELATHS.Name = "frmPELATHS"
        Me.frmPELATHS.Size = New System.Drawing.Size(741, 336)
        Me.frmPELATHS.TabIndex = 1
        Me.frmPELATHS.TabStop = False
        Me.frmPELATHS.Text = "Στοιχεία Πελάτη"
        '
        'cmdSAVEPEL
        '
        Me.cmdSAVEPEL.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmdSAVEPEL.Image = CType(resources.GetObject("cmdSAVEPEL.Image"), System.Drawing.Image)
        Me.cmdSAVEPEL.Location = New System.Drawing.Point(232, 16)
        Me.cmdSAVEPEL.Name = "cmdSAVEPEL"
        Me.cmdSAVEPEL.Size = New System.Drawing.Size(160, 23)
        Me.cmdSAVEPEL.TabIndex = 193
        Me.cmdSAVEPEL.Text = "Αποθήκευση Πελάτη"
        Me.cmdSAVEPEL.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdSAVEPEL.UseVisualStyleBackColor = True
        Me.cmdSAVEPEL.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.OfficeXP
        '
        'txt_PEL_ADT
        '
        Me.txt_PEL_ADT.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_ADT.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_ADT.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
        Me.txt_PEL_ADT.F4Zoom = False
        Me.txt_PEL_ADT.F8F4Zoom = False
        Me.txt_PEL_ADT.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_ADT.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_ADT.Location = New System.Drawing.Point(235, 164)
        Me.txt_PEL_ADT.MaxLength = 12
        Me.txt_PEL_ADT.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_ADT.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_PEL_ADT.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_ADT.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_ADT.MyMultiLine = False
        Me.txt_PEL_ADT.MyText = ""
        Me.txt_PEL_ADT.Name = "txt_PEL_ADT"
        Me.txt_PEL_ADT.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_ADT.Read_Only = False
        Me.txt_PEL_ADT.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_ADT.Size = New System.Drawing.Size(157, 20)
        Me.txt_PEL_ADT.TabIndex = 10
        Me.txt_PEL_ADT.ToolTipText = ""
        '
        'txt_PEL_MOBILE
        '
        Me.txt_PEL_MOBILE.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_MOBILE.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_MOBILE.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
        Me.txt_PEL_MOBILE.F4Zoom = False
        Me.txt_PEL_MOBILE.F8F4Zoom = False
        Me.txt_PEL_MOBILE.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_MOBILE.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_MOBILE.Location = New System.Drawing.Point(72, 264)
        Me.txt_PEL_MOBILE.MaxLength = 25
        Me.txt_PEL_MOBILE.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_MOBILE.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_PEL_MOBILE.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_MOBILE.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_MOBILE.MyMultiLine = False
        Me.txt_PEL_MOBILE.MyText = ""
        Me.txt_PEL_MOBILE.Name = "txt_PEL_MOBILE"
        Me.txt_PEL_MOBILE.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_MOBILE.Read_Only = False
        Me.txt_PEL_MOBILE.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_MOBILE.Size = New System.Drawing.Size(158, 20)
        Me.txt_PEL_MOBILE.TabIndex = 16
        Me.txt_PEL_MOBILE.ToolTipText = ""
        '
        'Label18
        '
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(7, 266)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(41, 16)
        Me.Label18.TabIndex = 172
        Me.Label18.Text = "Κινητό"
        '
        'cmb_PEL_OIK_KATAST
        '
        Me.cmb_PEL_OIK_KATAST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PEL_OIK_KATAST.Items.AddRange(New Object() {"0.Χωρίς Διαχωρισμό", "1.Έγγαμος", "2.Άγαμος", "3.Διαζευγμένος", "4.Χήρος"})
        Me.cmb_PEL_OIK_KATAST.Location = New System.Drawing.Point(263, 288)
        Me.cmb_PEL_OIK_KATAST.Name = "cmb_PEL_OIK_KATAST"
        Me.cmb_PEL_OIK_KATAST.Size = New System.Drawing.Size(129, 21)
        Me.cmb_PEL_OIK_KATAST.TabIndex = 19
        '
        'txt_PEL_FAX
        '
        Me.txt_PEL_FAX.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_FAX.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_FAX.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
        Me.txt_PEL_FAX.F4Zoom = False
        Me.txt_PEL_FAX.F8F4Zoom = False
        Me.txt_PEL_FAX.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_FAX.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_FAX.Location = New System.Drawing.Point(276, 238)
        Me.txt_PEL_FAX.MaxLength = 25
        Me.txt_PEL_FAX.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_FAX.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_PEL_FAX.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_FAX.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_FAX.MyMultiLine = False
        Me.txt_PEL_FAX.MyText = ""
        Me.txt_PEL_FAX.Name = "txt_PEL_FAX"
        Me.txt_PEL_FAX.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_FAX.Read_Only = False
        Me.txt_PEL_FAX.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_FAX.Size = New System.Drawing.Size(116, 20)
        Me.txt_PEL_FAX.TabIndex = 15
        Me.txt_PEL_FAX.ToolTipText = ""
        '
        'txt_PEL_DOY_ONOM
        '
        Me.txt_PEL_DOY_ONOM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_DOY_ONOM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_DOY_ONOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
        Me.txt_PEL_DOY_ONOM.F4Zoom = False
        Me.txt_PEL_DOY_ONOM.F8F4Zoom = False
        Me.txt_PEL_DOY_ONOM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_DOY_ONOM.ForeColor = System.Drawing.Color.White
        Me.txt_PEL_DOY_ONOM.Location = New System.Drawing.Point(232, 188)
        Me.txt_PEL_DOY_ONOM.MaxLength = 20
        Me.txt_PEL_DOY_ONOM.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_DOY_ONOM.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_PEL_DOY_ONOM.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_DOY_ONOM.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_DOY_ONOM.MyMultiLine = False
        Me.txt_PEL_DOY_ONOM.MyText = ""
        Me.txt_PEL_DOY_ONOM.Name = "txt_PEL_DOY_ONOM"
        Me.txt_PEL_DOY_ONOM.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_DOY_ONOM.Read_Only = False
        Me.txt_PEL_DOY_ONOM.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_DOY_ONOM.Size = New System.Drawing.Size(160, 20)
        Me.txt_PEL_DOY_ONOM.TabIndex = 12
        Me.txt_PEL_DOY_ONOM.ToolTipText = ""
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(200, 190)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 16)
        Me.Label16.TabIndex = 170
        Me.Label16.Text = "ΔΟΥ"
        '
        'txt_PEL_AFM
        '
        Me.txt_PEL_AFM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_AFM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_AFM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NumericOnly
        Me.txt_PEL_AFM.F4Zoom = False
        Me.txt_PEL_AFM.F8F4Zoom = False
        Me.txt_PEL_AFM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_AFM.Location = New System.Drawing.Point(72, 188)
        Me.txt_PEL_AFM.MaxLength = 9
        Me.txt_PEL_AFM.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_AFM.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_PEL_AFM.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_AFM.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_AFM.MyMultiLine = False
        Me.txt_PEL_AFM.MyText = ""
        Me.txt_PEL_AFM.Name = "txt_PEL_AFM"
        Me.txt_PEL_AFM.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_AFM.Read_Only = False
        Me.txt_PEL_AFM.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_AFM.Size = New System.Drawing.Size(118, 20)
        Me.txt_PEL_AFM.TabIndex = 11
        Me.txt_PEL_AFM.ToolTipText = ""
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(7, 190)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(42, 13)
        Me.Label15.TabIndex = 169
        Me.Label15.Text = "Α.Φ.Μ."
        '
        'Label40
        '
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(7, 290)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(41, 16)
        Me.Label40.TabIndex = 191
        Me.Label40.Text = "Τέκνα"
        '
        'cmb_PEL_CODE_TEKN
        '
        Me.cmb_PEL_CODE_TEKN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PEL_CODE_TEKN.Items.AddRange(New Object() {"0.Χωρίς Διαχωρισμό", "1.Ναι (με παιδιά)", "2.Όχι (χωρίς παιδιά)"})
        Me.cmb_PEL_CODE_TEKN.Location = New System.Drawing.Point(72, 288)
        Me.cmb_PEL_CODE_TEKN.Name = "cmb_PEL_CODE_TEKN"
        Me.cmb_PEL_CODE_TEKN.Size = New System.Drawing.Size(128, 21)
        Me.cmb_PEL_CODE_TEKN.TabIndex = 18
        '
        'txt_PEL_PERIOX
        '
        Me.txt_PEL_PERIOX.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_PERIOX.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_PERIOX.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
        Me.txt_PEL_PERIOX.F4Zoom = False
        Me.txt_PEL_PERIOX.F8F4Zoom = False
        Me.txt_PEL_PERIOX.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_PERIOX.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_PERIOX.Location = New System.Drawing.Point(192, 140)
        Me.txt_PEL_PERIOX.MaxLength = 25
        Me.txt_PEL_PERIOX.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_PERIOX.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_PEL_PERIOX.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_PERIOX.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_PERIOX.MyMultiLine = False
        Me.txt_PEL_PERIOX.MyText = ""
        Me.txt_PEL_PERIOX.Name = "txt_PEL_PERIOX"
        Me.txt_PEL_PERIOX.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_PERIOX.Read_Only = False
        Me.txt_PEL_PERIOX.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_PERIOX.Size = New System.Drawing.Size(200, 20)
        Me.txt_PEL_PERIOX.TabIndex = 8
        Me.txt_PEL_PERIOX.ToolTipText = ""
        '
        'txt_PEL_ODARI
        '
        Me.txt_PEL_ODARI.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_ODARI.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_ODARI.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
        Me.txt_PEL_ODARI.F4Zoom = False
        Me.txt_PEL_ODARI.F8F4Zoom = False
        Me.txt_PEL_ODARI.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_ODARI.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_ODARI.Location = New System.Drawing.Point(72, 116)
        Me.txt_PEL_ODARI.MaxLength = 4
        Me.txt_PEL_ODARI.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_ODARI.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_PEL_ODARI.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_ODARI.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_ODARI.MyMultiLine = False
        Me.txt_PEL_ODARI.MyText = ""
        Me.txt_PEL_ODARI.Name = "txt_PEL_ODARI"
        Me.txt_PEL_ODARI.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_ODARI.Read_Only = False
        Me.txt_PEL_ODARI.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_ODARI.Size = New System.Drawing.Size(65, 20)
        Me.txt_PEL_ODARI.TabIndex = 5
        Me.txt_PEL_ODARI.ToolTipText = ""
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(7, 118)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 16)
        Me.Label13.TabIndex = 167
        Me.Label13.Text = "Αριθμός"
        '
        'txt_PEL_ODOS
        '
        Me.txt_PEL_ODOS.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_ODOS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_ODOS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
        Me.txt_PEL_ODOS.F4Zoom = False
        Me.txt_PEL_ODOS.F8F4Zoom = False
        Me.txt_PEL_ODOS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_ODOS.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_ODOS.Location = New System.Drawing.Point(72, 92)
        Me.txt_PEL_ODOS.MaxLength = 30
        Me.txt_PEL_ODOS.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_ODOS.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_PEL_ODOS.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_ODOS.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_ODOS.MyMultiLine = False
        Me.txt_PEL_ODOS.MyText = ""
        Me.txt_PEL_ODOS.Name = "txt_PEL_ODOS"
        Me.txt_PEL_ODOS.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_ODOS.Read_Only = False
        Me.txt_PEL_ODOS.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_ODOS.Size = New System.Drawing.Size(320, 20)
        Me.txt_PEL_ODOS.TabIndex = 4
        Me.txt_PEL_ODOS.ToolTipText = ""
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(7, 94)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 13)
        Me.Label12.TabIndex = 166
        Me.Label12.Text = "Οδός"
        '
        'txt_PEL_PATRON
        '
        Me.txt_PEL_PATRON.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_PATRON.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_PATRON.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AlphaOnly
        Me.txt_PEL_PATRON.F4Zoom = False
        Me.txt_PEL_PATRON.F8F4Zoom = False
        Me.txt_PEL_PATRON.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_PATRON.Location = New System.Drawing.Point(346, 68)
        Me.txt_PEL_PATRON.MaxLength = 5
        Me.txt_PEL_PATRON.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_PATRON.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_PEL_PATRON.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_PATRON.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_PATRON.MyMultiLine = False
        Me.txt_PEL_PATRON.MyText = ""
        Me.txt_PEL_PATRON.Name = "txt_PEL_PATRON"
        Me.txt_PEL_PATRON.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_PATRON.Read_Only = False
        Me.txt_PEL_PATRON.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_PATRON.Size = New System.Drawing.Size(46, 20)
        Me.txt_PEL_PATRON.TabIndex = 3
        Me.txt_PEL_PATRON.ToolTipText = ""
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(283, 70)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 16)
        Me.Label10.TabIndex = 165
        Me.Label10.Text = "Πατρών."
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(7, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 16)
        Me.Label1.TabIndex = 157
        Me.Label1.Text = "Όνομα"
        '
        'txt_PEL_THLEF
        '
        Me.txt_PEL_THLEF.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_THLEF.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_THLEF.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
        Me.txt_PEL_THLEF.F4Zoom = False
        Me.txt_PEL_THLEF.F8F4Zoom = False
        Me.txt_PEL_THLEF.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_THLEF.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_THLEF.Location = New System.Drawing.Point(72, 238)
        Me.txt_PEL_THLEF.MaxLength = 25
        Me.txt_PEL_THLEF.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_THLEF.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_PEL_THLEF.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_THLEF.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_THLEF.MyMultiLine = False
        Me.txt_PEL_THLEF.MyText = ""
        Me.txt_PEL_THLEF.Name = "txt_PEL_THLEF"
        Me.txt_PEL_THLEF.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_THLEF.Read_Only = False
        Me.txt_PEL_THLEF.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_THLEF.Size = New System.Drawing.Size(158, 20)
        Me.txt_PEL_THLEF.TabIndex = 14
        Me.txt_PEL_THLEF.ToolTipText = ""
        '
        'txt_PEL_TAXKO
        '
        Me.txt_PEL_TAXKO.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_TAXKO.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_TAXKO.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NumericOnly
        Me.txt_PEL_TAXKO.F4Zoom = False
        Me.txt_PEL_TAXKO.F8F4Zoom = False
        Me.txt_PEL_TAXKO.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_TAXKO.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_TAXKO.Location = New System.Drawing.Point(72, 140)
        Me.txt_PEL_TAXKO.MaxLength = 5
        Me.txt_PEL_TAXKO.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_TAXKO.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_PEL_TAXKO.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_TAXKO.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_TAXKO.MyMultiLine = False
        Me.txt_PEL_TAXKO.MyText = ""
        Me.txt_PEL_TAXKO.Name = "txt_PEL_TAXKO"
        Me.txt_PEL_TAXKO.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_TAXKO.Read_Only = False
        Me.txt_PEL_TAXKO.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_TAXKO.Size = New System.Drawing.Size(65, 20)
        Me.txt_PEL_TAXKO.TabIndex = 7
        Me.txt_PEL_TAXKO.ToolTipText = ""
        '
        'txt_PEL_CIF
        '
        Me.txt_PEL_CIF.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_CIF.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_CIF.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NumericOnly
        Me.txt_PEL_CIF.F4Zoom = True
        Me.txt_PEL_CIF.F8F4Zoom = False
        Me.txt_PEL_CIF.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_CIF.Location = New System.Drawing.Point(72, 19)
        Me.txt_PEL_CIF.MaxLength = 8
        Me.txt_PEL_CIF.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_CIF.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_PEL_CIF.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_CIF.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_CIF.MyMultiLine = False
        Me.txt_PEL_CIF.MyText = ""
        Me.txt_PEL_CIF.Name = "txt_PEL_CIF"
        Me.txt_PEL_CIF.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_CIF.Read_Only = False
        Me.txt_PEL_CIF.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_CIF.Size = New System.Drawing.Size(118, 20)
        Me.txt_PEL_CIF.TabIndex = 0
        Me.txt_PEL_CIF.ToolTipText = ""
        '
        'txt_PEL_ONOM
        '
        Me.txt_PEL_ONOM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_ONOM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_ONOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
        Me.txt_PEL_ONOM.F4Zoom = False
        Me.txt_PEL_ONOM.F8F4Zoom = False
        Me.txt_PEL_ONOM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_ONOM.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_ONOM.Location = New System.Drawing.Point(72, 68)
        Me.txt_PEL_ONOM.MaxLength = 15
        Me.txt_PEL_ONOM.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_ONOM.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_PEL_ONOM.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_ONOM.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_ONOM.MyMultiLine = False
        Me.txt_PEL_ONOM.MyText = ""
        Me.txt_PEL_ONOM.Name = "txt_PEL_ONOM"
        Me.txt_PEL_ONOM.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_ONOM.Read_Only = False
        Me.txt_PEL_ONOM.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_ONOM.Size = New System.Drawing.Size(208, 20)
        Me.txt_PEL_ONOM.TabIndex = 2
        Me.txt_PEL_ONOM.ToolTipText = ""
        '
        'txt_PEL_POLIS
        '
        Me.txt_PEL_POLIS.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_POLIS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_POLIS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
        Me.txt_PEL_POLIS.F4Zoom = False
        Me.txt_PEL_POLIS.F8F4Zoom = False
        Me.txt_PEL_POLIS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_POLIS.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_POLIS.Location = New System.Drawing.Point(192, 116)
        Me.txt_PEL_POLIS.MaxLength = 20
        Me.txt_PEL_POLIS.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_POLIS.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_PEL_POLIS.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_POLIS.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_POLIS.MyMultiLine = False
        Me.txt_PEL_POLIS.MyText = ""
        Me.txt_PEL_POLIS.Name = "txt_PEL_POLIS"
        Me.txt_PEL_POLIS.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_POLIS.Read_Only = False
        Me.txt_PEL_POLIS.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_POLIS.Size = New System.Drawing.Size(200, 20)
        Me.txt_PEL_POLIS.TabIndex = 6
        Me.txt_PEL_POLIS.ToolTipText = ""
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(144, 118)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 16)
        Me.Label2.TabIndex = 158
        Me.Label2.Text = "Πόλη"
        '
        'txt_PEL_ARI_DIPLOM
        '
        Me.txt_PEL_ARI_DIPLOM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_ARI_DIPLOM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_ARI_DIPLOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
        Me.txt_PEL_ARI_DIPLOM.F4Zoom = False
        Me.txt_PEL_ARI_DIPLOM.F8F4Zoom = False
        Me.txt_PEL_ARI_DIPLOM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_ARI_DIPLOM.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_ARI_DIPLOM.Location = New System.Drawing.Point(276, 264)
        Me.txt_PEL_ARI_DIPLOM.MaxLength = 10
        Me.txt_PEL_ARI_DIPLOM.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_ARI_DIPLOM.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_PEL_ARI_DIPLOM.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_ARI_DIPLOM.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_ARI_DIPLOM.MyMultiLine = False
        Me.txt_PEL_ARI_DIPLOM.MyText = ""
        Me.txt_PEL_ARI_DIPLOM.Name = "txt_PEL_ARI_DIPLOM"
        Me.txt_PEL_ARI_DIPLOM.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_ARI_DIPLOM.Read_Only = False
        Me.txt_PEL_ARI_DIPLOM.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_ARI_DIPLOM.Size = New System.Drawing.Size(116, 20)
        Me.txt_PEL_ARI_DIPLOM.TabIndex = 17
        Me.txt_PEL_ARI_DIPLOM.ToolTipText = ""
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(232, 266)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 17)
        Me.Label7.TabIndex = 186
        Me.Label7.Text = "Αρ.Διπλ."
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(7, 46)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 16)
        Me.Label9.TabIndex = 150
        Me.Label9.Text = "Επίθετο"
        '
        'txt_PEL_EPON
        '
        Me.txt_PEL_EPON.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_EPON.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_EPON.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
        Me.txt_PEL_EPON.F4Zoom = False
        Me.txt_PEL_EPON.F8F4Zoom = False
        Me.txt_PEL_EPON.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_EPON.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_EPON.Location = New System.Drawing.Point(72, 44)
        Me.txt_PEL_EPON.MaxLength = 32
        Me.txt_PEL_EPON.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_EPON.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_PEL_EPON.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_EPON.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_EPON.MyMultiLine = False
        Me.txt_PEL_EPON.MyText = ""
        Me.txt_PEL_EPON.Name = "txt_PEL_EPON"
        Me.txt_PEL_EPON.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_EPON.Read_Only = False
        Me.txt_PEL_EPON.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_EPON.Size = New System.Drawing.Size(320, 20)
        Me.txt_PEL_EPON.TabIndex = 1
        Me.txt_PEL_EPON.ToolTipText = ""
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(7, 240)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 16)
        Me.Label3.TabIndex = 160
        Me.Label3.Text = "Τηλέφωνο"
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(7, 142)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(26, 16)
        Me.Label11.TabIndex = 154
        Me.Label11.Text = "Τ.Κ"
        '
        'Label38
        '
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(7, 166)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(35, 16)
        Me.Label38.TabIndex = 177
        Me.Label38.Text = "Φύλο"
        '
        'cmb_PEL_FYLO
        '
        Me.cmb_PEL_FYLO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PEL_FYLO.Items.AddRange(New Object() {"0.Χωρίς Διαχωρισμό", "1.Άνδρας", "2.Γυναίκα"})
        Me.cmb_PEL_FYLO.Location = New System.Drawing.Point(72, 164)
        Me.cmb_PEL_FYLO.Name = "cmb_PEL_FYLO"
        Me.cmb_PEL_FYLO.Size = New System.Drawing.Size(128, 21)
        Me.cmb_PEL_FYLO.TabIndex = 9
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(232, 240)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(32, 16)
        Me.Label17.TabIndex = 171
        Me.Label17.Text = "FAX"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(144, 142)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 13)
        Me.Label14.TabIndex = 168
        Me.Label14.Text = "Περιοχή"
        '
        'lbl_EPAGE_PERIGR
        '
        Me.lbl_EPAGE_PERIGR.BackColor = System.Drawing.Color.White
        Me.lbl_EPAGE_PERIGR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_EPAGE_PERIGR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_EPAGE_PERIGR.Location = New System.Drawing.Point(152, 214)
        Me.lbl_EPAGE_PERIGR.Name = "lbl_EPAGE_PERIGR"
        Me.lbl_EPAGE_PERIGR.Size = New System.Drawing.Size(240, 20)
        Me.lbl_EPAGE_PERIGR.TabIndex = 14
        Me.lbl_EPAGE_PERIGR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(7, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 14)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Κωδικός"
        '
        'txt_PEL_CODEPAG
        '
        Me.txt_PEL_CODEPAG.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PEL_CODEPAG.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_CODEPAG.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NumericOnly
        Me.txt_PEL_CODEPAG.F4Zoom = True
        Me.txt_PEL_CODEPAG.F8F4Zoom = False
        Me.txt_PEL_CODEPAG.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_CODEPAG.Location = New System.Drawing.Point(72, 214)
        Me.txt_PEL_CODEPAG.MaxLength = 4
        Me.txt_PEL_CODEPAG.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_CODEPAG.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_PEL_CODEPAG.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_CODEPAG.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_CODEPAG.MyMultiLine = False
        Me.txt_PEL_CODEPAG.MyText = ""
        Me.txt_PEL_CODEPAG.Name = "txt_PEL_CODEPAG"
        Me.txt_PEL_CODEPAG.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_CODEPAG.Read_Only = False
        Me.txt_PEL_CODEPAG.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_CODEPAG.Size = New System.Drawing.Size(65, 20)
        Me.txt_PEL_CODEPAG.TabIndex = 13
        Me.txt_PEL_CODEPAG.ToolTipText = ""
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(7, 217)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 15)
        Me.Label5.TabIndex = 174
        Me.Label5.Text = "Κωδ. Επαγγ."
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(200, 166)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 16)
        Me.Label4.TabIndex = 173
        Me.Label4.Text = "Α.Δ.Τ."
        '
        'Label41
        '
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(199, 292)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(65, 13)
        Me.Label41.TabIndex = 190
        Me.Label41.Text = "Οικ.Κατάστ."
        '
        'txt_PEL_HM_ADEIAS
        '
        Me.txt_PEL_HM_ADEIAS.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_HM_ADEIAS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_HM_ADEIAS.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.NumericOnly
        Me.txt_PEL_HM_ADEIAS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_HM_ADEIAS.Force_Input_Date = False
        Me.txt_PEL_HM_ADEIAS.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_HM_ADEIAS.Location = New System.Drawing.Point(232, 56)
        Me.txt_PEL_HM_ADEIAS.MaxLength = 10
        Me.txt_PEL_HM_ADEIAS.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_HM_ADEIAS.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_HM_ADEIAS.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_HM_ADEIAS.MyText = "00/00/0000"
        Me.txt_PEL_HM_ADEIAS.Name = "txt_PEL_HM_ADEIAS"
        Me.txt_PEL_HM_ADEIAS.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_HM_ADEIAS.Read_Only = False
        Me.txt_PEL_HM_ADEIAS.Size = New System.Drawing.Size(88, 20)
        Me.txt_PEL_HM_ADEIAS.TabIndex = 6
        Me.txt_PEL_HM_ADEIAS.ToolTipText = ""
        '
        'txt_PEL_HMGEN
        '
        Me.txt_PEL_HMGEN.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_HMGEN.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_HMGEN.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.NumericOnly
        Me.txt_PEL_HMGEN.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_HMGEN.Force_Input_Date = False
        Me.txt_PEL_HMGEN.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_HMGEN.Location = New System.Drawing.Point(54, 56)
        Me.txt_PEL_HMGEN.MaxLength = 10
        Me.txt_PEL_HMGEN.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_HMGEN.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_HMGEN.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_HMGEN.MyText = "00/00/0000"
        Me.txt_PEL_HMGEN.Name = "txt_PEL_HMGEN"
        Me.txt_PEL_HMGEN.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_HMGEN.Read_Only = False
        Me.txt_PEL_HMGEN.Size = New System.Drawing.Size(88, 20)
        Me.txt_PEL_HMGEN.TabIndex = 5
        Me.txt_PEL_HMGEN.ToolTipText = ""
        '
        'lbl_HMGENN
        '
        Me.lbl_HMGENN.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_HMGENN.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_HMGENN.ForeColor = System.Drawing.Color.Black
        Me.lbl_HMGENN.Location = New System.Drawing.Point(3, 58)
        Me.lbl_HMGENN.Name = "lbl_HMGENN"
        Me.lbl_HMGENN.Size = New System.Drawing.Size(54, 16)
        Me.lbl_HMGENN.TabIndex = 184
        Me.lbl_HMGENN.Text = "Ημ. Γενν."
        '
        'lbl_HMADEIAS
        '
        Me.lbl_HMADEIAS.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_HMADEIAS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_HMADEIAS.ForeColor = System.Drawing.Color.Black
        Me.lbl_HMADEIAS.Location = New System.Drawing.Point(147, 58)
        Me.lbl_HMADEIAS.Name = "lbl_HMADEIAS"
        Me.lbl_HMADEIAS.Size = New System.Drawing.Size(87, 16)
        Me.lbl_HMADEIAS.TabIndex = 185
        Me.lbl_HMADEIAS.Text = "Ημ.Διπλώματος"
        '
        'txtARITHSYMV
        '
        Me.txtARITHSYMV.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtARITHSYMV.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtARITHSYMV.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NumericOnly
        Me.txtARITHSYMV.F4Zoom = False
        Me.txtARITHSYMV.F8F4Zoom = False
        Me.txtARITHSYMV.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtARITHSYMV.ForeColor = System.Drawing.Color.Black
        Me.txtARITHSYMV.Location = New System.Drawing.Point(641, 5)
        Me.txtARITHSYMV.MaxLength = 11
        Me.txtARITHSYMV.MyBackColor = System.Drawing.Color.White
        Me.txtARITHSYMV.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txtARITHSYMV.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txtARITHSYMV.MyForeColor = System.Drawing.Color.Black
        Me.txtARITHSYMV.MyMultiLine = False
        Me.txtARITHSYMV.MyText = ""
        Me.txtARITHSYMV.Name = "txtARITHSYMV"
        Me.txtARITHSYMV.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtARITHSYMV.Read_Only = False
        Me.txtARITHSYMV.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txtARITHSYMV.Size = New System.Drawing.Size(89, 20)
        Me.txtARITHSYMV.TabIndex = 180
        Me.txtARITHSYMV.ToolTipText = ""
        Me.txtARITHSYMV.Visible = False
        '
        'frmKALYPSEIS
        '
        Me.frmKALYPSEIS.Controls.Add(Me.lvw_CAR_ASF_KALYPS)
        Me.frmKALYPSEIS.Controls.Add(Me.cmb_CAR_ASF_PAKET_KEY)
        Me.frmKALYPSEIS.Controls.Add(Me.chk_CAR_ASF_PAKET)
        Me.frmKALYPSEIS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmKALYPSEIS.Location = New System.Drawing.Point(328, 2)
        Me.frmKALYPSEIS.Name = "frmKALYPSEIS"
        Me.frmKALYPSEIS.Size = New System.Drawing.Size(417, 398)
        Me.frmKALYPSEIS.TabIndex = 6
        Me.frmKALYPSEIS.TabStop = False
        Me.frmKALYPSEIS.Text = "Καλύψεις"
        '
        'lvw_CAR_ASF_KALYPS
        '
        Me.lvw_CAR_ASF_KALYPS.CheckBoxes = True
        Me.lvw_CAR_ASF_KALYPS.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader12, Me.ColumnHeader17, Me.ColumnHeader20})
        Me.lvw_CAR_ASF_KALYPS.FullRowSelect = True
        Me.lvw_CAR_ASF_KALYPS.GridLines = True
        Me.lvw_CAR_ASF_KALYPS.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvw_CAR_ASF_KALYPS.Location = New System.Drawing.Point(4, 67)
        Me.lvw_CAR_ASF_KALYPS.MultiSelect = False
        Me.lvw_CAR_ASF_KALYPS.Name = "lvw_CAR_ASF_KALYPS"
        Me.lvw_CAR_ASF_KALYPS.Size = New System.Drawing.Size(409, 329)
        Me.lvw_CAR_ASF_KALYPS.TabIndex = 2
        Me.lvw_CAR_ASF_KALYPS.UseCompatibleStateImageBehavior = False
        Me.lvw_CAR_ASF_KALYPS.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Κωδ."
        Me.ColumnHeader7.Width = 52
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Περιγραφή"
        Me.ColumnHeader8.Width = 148
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Κεφάλαιο"
        Me.ColumnHeader12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader12.Width = 76
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Καθαρά"
        Me.ColumnHeader17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader17.Width = 62
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Πακέτο"
        Me.ColumnHeader20.Width = 50
        '
        'cmb_CAR_ASF_PAKET_KEY
        '
        Me.cmb_CAR_ASF_PAKET_KEY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CAR_ASF_PAKET_KEY.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_CAR_ASF_PAKET_KEY.Items.AddRange(New Object() {"1.ΠΑΚΕΤΟ 510"})
        Me.cmb_CAR_ASF_PAKET_KEY.Location = New System.Drawing.Point(4, 35)
        Me.cmb_CAR_ASF_PAKET_KEY.Name = "cmb_CAR_ASF_PAKET_KEY"
        Me.cmb_CAR_ASF_PAKET_KEY.Size = New System.Drawing.Size(407, 22)
        Me.cmb_CAR_ASF_PAKET_KEY.TabIndex = 1
        '
        'chk_CAR_ASF_PAKET
        '
        Me.chk_CAR_ASF_PAKET.ForeColor = System.Drawing.Color.Black
        Me.chk_CAR_ASF_PAKET.Location = New System.Drawing.Point(4, 14)
        Me.chk_CAR_ASF_PAKET.Name = "chk_CAR_ASF_PAKET"
        Me.chk_CAR_ASF_PAKET.Size = New System.Drawing.Size(147, 18)
        Me.chk_CAR_ASF_PAKET.TabIndex = 0
        Me.chk_CAR_ASF_PAKET.Text = "Πρόγραμμα Ασφάλισης"
        '
        'lbl_CAR_ASF_OXHM_KATHARA
        '
        Me.lbl_CAR_ASF_OXHM_KATHARA.BackColor = System.Drawing.Color.White
        Me.lbl_CAR_ASF_OXHM_KATHARA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_CAR_ASF_OXHM_KATHARA.ForeColor = System.Drawing.Color.Blue
        Me.lbl_CAR_ASF_OXHM_KATHARA.Location = New System.Drawing.Point(43, 381)
        Me.lbl_CAR_ASF_OXHM_KATHARA.Name = "lbl_CAR_ASF_OXHM_KATHARA"
        Me.lbl_CAR_ASF_OXHM_KATHARA.Size = New System.Drawing.Size(91, 18)
        Me.lbl_CAR_ASF_OXHM_KATHARA.TabIndex = 121
        Me.lbl_CAR_ASF_OXHM_KATHARA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblKATHARA
        '
        Me.lblKATHARA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.lblKATHARA.Location = New System.Drawing.Point(1, 384)
        Me.lblKATHARA.Name = "lblKATHARA"
        Me.lblKATHARA.Size = New System.Drawing.Size(49, 13)
        Me.lblKATHARA.TabIndex = 122
        Me.lblKATHARA.Text = "Καθαρά"
        Me.lblKATHARA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_CAR_ASF_PLHTH_KALYPS
        '
        Me.lbl_CAR_ASF_PLHTH_KALYPS.BackColor = System.Drawing.Color.White
        Me.lbl_CAR_ASF_PLHTH_KALYPS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_CAR_ASF_PLHTH_KALYPS.ForeColor = System.Drawing.Color.Blue
        Me.lbl_CAR_ASF_PLHTH_KALYPS.Location = New System.Drawing.Point(102, 358)
        Me.lbl_CAR_ASF_PLHTH_KALYPS.Name = "lbl_CAR_ASF_PLHTH_KALYPS"
        Me.lbl_CAR_ASF_PLHTH_KALYPS.Size = New System.Drawing.Size(32, 18)
        Me.lbl_CAR_ASF_PLHTH_KALYPS.TabIndex = 116
        Me.lbl_CAR_ASF_PLHTH_KALYPS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_CAR_ASF_OXHM_OLIKA
        '
        Me.lbl_CAR_ASF_OXHM_OLIKA.BackColor = System.Drawing.Color.White
        Me.lbl_CAR_ASF_OXHM_OLIKA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_CAR_ASF_OXHM_OLIKA.ForeColor = System.Drawing.Color.Blue
        Me.lbl_CAR_ASF_OXHM_OLIKA.Location = New System.Drawing.Point(199, 381)
        Me.lbl_CAR_ASF_OXHM_OLIKA.Name = "lbl_CAR_ASF_OXHM_OLIKA"
        Me.lbl_CAR_ASF_OXHM_OLIKA.Size = New System.Drawing.Size(91, 18)
        Me.lbl_CAR_ASF_OXHM_OLIKA.TabIndex = 117
        Me.lbl_CAR_ASF_OXHM_OLIKA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPLHTH_KALYPS
        '
        Me.lblPLHTH_KALYPS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.lblPLHTH_KALYPS.Location = New System.Drawing.Point(1, 361)
        Me.lblPLHTH_KALYPS.Name = "lblPLHTH_KALYPS"
        Me.lblPLHTH_KALYPS.Size = New System.Drawing.Size(99, 13)
        Me.lblPLHTH_KALYPS.TabIndex = 118
        Me.lblPLHTH_KALYPS.Text = "Πλήθος Καλύψεων"
        Me.lblPLHTH_KALYPS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOLIKA
        '
        Me.lblOLIKA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.lblOLIKA.Location = New System.Drawing.Point(157, 384)
        Me.lblOLIKA.Name = "lblOLIKA"
        Me.lblOLIKA.Size = New System.Drawing.Size(37, 13)
        Me.lblOLIKA.TabIndex = 119
        Me.lblOLIKA.Text = "Ολικά"
        Me.lblOLIKA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmSTOIXEIAOXHM
        '
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.cmb_CAR_ASF_IDIOT)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label20)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.cmb_CAR_ASF_KAUSIMA)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_PLITH_ZHM)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label6)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_IPPOI_DIN)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.cmbMETAV_DIKEO)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_THESEIS)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_COMM_VALUE)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.cmb_CAR_ASF_XROMA)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label60)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.lbl_CAR_ASF_COMM_VALUE)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_PROTO_ETOS)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.cmb_CAR_ASF_EDRA)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.cmb_CAR_ASF_XRH_KEY)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_KYB)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_IPPOI)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_ARITH_KYKL)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label66)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label67)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label68)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label69)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.lblMETAV_DIKEO)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_KEFAL)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.lblASF_KEFAL)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label62)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label65)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.cmb_CAR_ASF_MARKA)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_MARKA)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.cmb_CAR_ASF_MODEL)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_MODEL)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label59)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label63)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label64)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label19)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label22)
        Me.frmSTOIXEIAOXHM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmSTOIXEIAOXHM.Location = New System.Drawing.Point(1, 84)
        Me.frmSTOIXEIAOXHM.Name = "frmSTOIXEIAOXHM"
        Me.frmSTOIXEIAOXHM.Size = New System.Drawing.Size(323, 270)
        Me.frmSTOIXEIAOXHM.TabIndex = 3
        Me.frmSTOIXEIAOXHM.TabStop = False
        Me.frmSTOIXEIAOXHM.Text = "Στοιχεία Οχήματος"
        '
        'cmb_CAR_ASF_IDIOT
        '
        Me.cmb_CAR_ASF_IDIOT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CAR_ASF_IDIOT.ItemHeight = 13
        Me.cmb_CAR_ASF_IDIOT.Items.AddRange(New Object() {"Χωρίς Διαχωρισμό", "Δημόσιος υπάλληλος", "Ένστολος", "Ιερωμένος", "Τρίτεκνος – πολύτεκνος"})
        Me.cmb_CAR_ASF_IDIOT.Location = New System.Drawing.Point(58, 191)
        Me.cmb_CAR_ASF_IDIOT.Name = "cmb_CAR_ASF_IDIOT"
        Me.cmb_CAR_ASF_IDIOT.Size = New System.Drawing.Size(139, 21)
        Me.cmb_CAR_ASF_IDIOT.TabIndex = 19
        '
        'Label20
        '
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(2, 165)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(45, 16)
        Me.Label20.TabIndex = 120
        Me.Label20.Text = "Καύσιμο"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb_CAR_ASF_KAUSIMA
        '
        Me.cmb_CAR_ASF_KAUSIMA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CAR_ASF_KAUSIMA.ItemHeight = 13
        Me.cmb_CAR_ASF_KAUSIMA.Location = New System.Drawing.Point(58, 164)
        Me.cmb_CAR_ASF_KAUSIMA.Name = "cmb_CAR_ASF_KAUSIMA"
        Me.cmb_CAR_ASF_KAUSIMA.Size = New System.Drawing.Size(139, 21)
        Me.cmb_CAR_ASF_KAUSIMA.TabIndex = 18
        '
        'txt_PLITH_ZHM
        '
        Me.txt_PLITH_ZHM.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PLITH_ZHM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PLITH_ZHM.EnableArrowKeys = True
        Me.txt_PLITH_ZHM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PLITH_ZHM.Location = New System.Drawing.Point(238, 242)
        Me.txt_PLITH_ZHM.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_PLITH_ZHM.MyDecimalPlaces = 0
        Me.txt_PLITH_ZHM.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PLITH_ZHM.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_PLITH_ZHM.MyIncrement = CType(1, Short)
        Me.txt_PLITH_ZHM.MyMax = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txt_PLITH_ZHM.MyMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_PLITH_ZHM.MyThousandsSeparator = False
        Me.txt_PLITH_ZHM.MyValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_PLITH_ZHM.Name = "txt_PLITH_ZHM"
        Me.txt_PLITH_ZHM.Read_Only = False
        Me.txt_PLITH_ZHM.Size = New System.Drawing.Size(81, 20)
        Me.txt_PLITH_ZHM.TabIndex = 22
        Me.txt_PLITH_ZHM.ToolTipText = Nothing
        Me.txt_PLITH_ZHM.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(229, 253)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 16)
        Me.Label6.TabIndex = 116
        Me.Label6.Text = "Ίπποι"
        Me.Label6.Visible = False
        '
        'txt_CAR_ASF_IPPOI_DIN
        '
        Me.txt_CAR_ASF_IPPOI_DIN.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_CAR_ASF_IPPOI_DIN.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_IPPOI_DIN.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NumericOnly
        Me.txt_CAR_ASF_IPPOI_DIN.F4Zoom = False
        Me.txt_CAR_ASF_IPPOI_DIN.F8F4Zoom = False
        Me.txt_CAR_ASF_IPPOI_DIN.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_IPPOI_DIN.Location = New System.Drawing.Point(241, 248)
        Me.txt_CAR_ASF_IPPOI_DIN.MaxLength = 5
        Me.txt_CAR_ASF_IPPOI_DIN.MyBackColor = System.Drawing.Color.White
        Me.txt_CAR_ASF_IPPOI_DIN.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_CAR_ASF_IPPOI_DIN.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_CAR_ASF_IPPOI_DIN.MyForeColor = System.Drawing.Color.Black
        Me.txt_CAR_ASF_IPPOI_DIN.MyMultiLine = False
        Me.txt_CAR_ASF_IPPOI_DIN.MyText = ""
        Me.txt_CAR_ASF_IPPOI_DIN.Name = "txt_CAR_ASF_IPPOI_DIN"
        Me.txt_CAR_ASF_IPPOI_DIN.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_CAR_ASF_IPPOI_DIN.Read_Only = False
        Me.txt_CAR_ASF_IPPOI_DIN.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_CAR_ASF_IPPOI_DIN.Size = New System.Drawing.Size(33, 20)
        Me.txt_CAR_ASF_IPPOI_DIN.TabIndex = 3
        Me.txt_CAR_ASF_IPPOI_DIN.ToolTipText = ""
        Me.txt_CAR_ASF_IPPOI_DIN.Visible = False
        '
        'cmbMETAV_DIKEO
        '
        Me.cmbMETAV_DIKEO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMETAV_DIKEO.ItemHeight = 13
        Me.cmbMETAV_DIKEO.Items.AddRange(New Object() {"1.ΗΠΕΙΡΩΤΙΚΗ", "2.ΠΑΡΑΜΕΘΩΡΙΟΣ"})
        Me.cmbMETAV_DIKEO.Location = New System.Drawing.Point(281, 217)
        Me.cmbMETAV_DIKEO.Name = "cmbMETAV_DIKEO"
        Me.cmbMETAV_DIKEO.Size = New System.Drawing.Size(31, 21)
        Me.cmbMETAV_DIKEO.TabIndex = 21
        '
        'txt_CAR_ASF_THESEIS
        '
        Me.txt_CAR_ASF_THESEIS.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_CAR_ASF_THESEIS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_THESEIS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NumericOnly
        Me.txt_CAR_ASF_THESEIS.F4Zoom = False
        Me.txt_CAR_ASF_THESEIS.F8F4Zoom = False
        Me.txt_CAR_ASF_THESEIS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_THESEIS.Location = New System.Drawing.Point(280, 64)
        Me.txt_CAR_ASF_THESEIS.MaxLength = 4
        Me.txt_CAR_ASF_THESEIS.MyBackColor = System.Drawing.Color.White
        Me.txt_CAR_ASF_THESEIS.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_CAR_ASF_THESEIS.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_CAR_ASF_THESEIS.MyForeColor = System.Drawing.Color.Black
        Me.txt_CAR_ASF_THESEIS.MyMultiLine = False
        Me.txt_CAR_ASF_THESEIS.MyText = ""
        Me.txt_CAR_ASF_THESEIS.Name = "txt_CAR_ASF_THESEIS"
        Me.txt_CAR_ASF_THESEIS.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_CAR_ASF_THESEIS.Read_Only = False
        Me.txt_CAR_ASF_THESEIS.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_CAR_ASF_THESEIS.Size = New System.Drawing.Size(38, 20)
        Me.txt_CAR_ASF_THESEIS.TabIndex = 6
        Me.txt_CAR_ASF_THESEIS.ToolTipText = ""
        '
        'txt_CAR_ASF_COMM_VALUE
        '
        Me.txt_CAR_ASF_COMM_VALUE.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_CAR_ASF_COMM_VALUE.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_COMM_VALUE.EnableArrowKeys = True
        Me.txt_CAR_ASF_COMM_VALUE.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_COMM_VALUE.Location = New System.Drawing.Point(242, 248)
        Me.txt_CAR_ASF_COMM_VALUE.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_CAR_ASF_COMM_VALUE.MyDecimalPlaces = 0
        Me.txt_CAR_ASF_COMM_VALUE.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_CAR_ASF_COMM_VALUE.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_CAR_ASF_COMM_VALUE.MyIncrement = CType(1000, Short)
        Me.txt_CAR_ASF_COMM_VALUE.MyMax = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.txt_CAR_ASF_COMM_VALUE.MyMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_CAR_ASF_COMM_VALUE.MyThousandsSeparator = True
        Me.txt_CAR_ASF_COMM_VALUE.MyValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_CAR_ASF_COMM_VALUE.Name = "txt_CAR_ASF_COMM_VALUE"
        Me.txt_CAR_ASF_COMM_VALUE.Read_Only = False
        Me.txt_CAR_ASF_COMM_VALUE.Size = New System.Drawing.Size(77, 20)
        Me.txt_CAR_ASF_COMM_VALUE.TabIndex = 20
        Me.txt_CAR_ASF_COMM_VALUE.ToolTipText = Nothing
        Me.txt_CAR_ASF_COMM_VALUE.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        '
        'cmb_CAR_ASF_XROMA
        '
        Me.cmb_CAR_ASF_XROMA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CAR_ASF_XROMA.ItemHeight = 13
        Me.cmb_CAR_ASF_XROMA.Items.AddRange(New Object() {"1.ΗΠΕΙΡΩΤΙΚΗ", "2.ΠΑΡΑΜΕΘΩΡΙΟΣ"})
        Me.cmb_CAR_ASF_XROMA.Location = New System.Drawing.Point(58, 137)
        Me.cmb_CAR_ASF_XROMA.Name = "cmb_CAR_ASF_XROMA"
        Me.cmb_CAR_ASF_XROMA.Size = New System.Drawing.Size(139, 21)
        Me.cmb_CAR_ASF_XROMA.TabIndex = 16
        '
        'Label60
        '
        Me.Label60.ForeColor = System.Drawing.Color.Black
        Me.Label60.Location = New System.Drawing.Point(2, 20)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(35, 14)
        Me.Label60.TabIndex = 99
        Me.Label60.Text = "Έδρα"
        '
        'lbl_CAR_ASF_COMM_VALUE
        '
        Me.lbl_CAR_ASF_COMM_VALUE.ForeColor = System.Drawing.Color.Black
        Me.lbl_CAR_ASF_COMM_VALUE.Location = New System.Drawing.Point(229, 251)
        Me.lbl_CAR_ASF_COMM_VALUE.Name = "lbl_CAR_ASF_COMM_VALUE"
        Me.lbl_CAR_ASF_COMM_VALUE.Size = New System.Drawing.Size(41, 16)
        Me.lbl_CAR_ASF_COMM_VALUE.TabIndex = 94
        Me.lbl_CAR_ASF_COMM_VALUE.Text = "Αξία"
        Me.lbl_CAR_ASF_COMM_VALUE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_CAR_ASF_PROTO_ETOS
        '
        Me.txt_CAR_ASF_PROTO_ETOS.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_CAR_ASF_PROTO_ETOS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_PROTO_ETOS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NumericOnly
        Me.txt_CAR_ASF_PROTO_ETOS.F4Zoom = False
        Me.txt_CAR_ASF_PROTO_ETOS.F8F4Zoom = False
        Me.txt_CAR_ASF_PROTO_ETOS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_PROTO_ETOS.Location = New System.Drawing.Point(281, 137)
        Me.txt_CAR_ASF_PROTO_ETOS.MaxLength = 4
        Me.txt_CAR_ASF_PROTO_ETOS.MyBackColor = System.Drawing.Color.White
        Me.txt_CAR_ASF_PROTO_ETOS.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_CAR_ASF_PROTO_ETOS.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_CAR_ASF_PROTO_ETOS.MyForeColor = System.Drawing.Color.Black
        Me.txt_CAR_ASF_PROTO_ETOS.MyMultiLine = False
        Me.txt_CAR_ASF_PROTO_ETOS.MyText = ""
        Me.txt_CAR_ASF_PROTO_ETOS.Name = "txt_CAR_ASF_PROTO_ETOS"
        Me.txt_CAR_ASF_PROTO_ETOS.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_CAR_ASF_PROTO_ETOS.Read_Only = False
        Me.txt_CAR_ASF_PROTO_ETOS.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_CAR_ASF_PROTO_ETOS.Size = New System.Drawing.Size(38, 20)
        Me.txt_CAR_ASF_PROTO_ETOS.TabIndex = 17
        Me.txt_CAR_ASF_PROTO_ETOS.ToolTipText = ""
        '
        'cmb_CAR_ASF_EDRA
        '
        Me.cmb_CAR_ASF_EDRA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CAR_ASF_EDRA.ItemHeight = 13
        Me.cmb_CAR_ASF_EDRA.Items.AddRange(New Object() {"1.ΗΠΕΙΡΩΤΙΚΗ", "2.ΠΑΡΑΜΕΘΩΡΙΟΣ"})
        Me.cmb_CAR_ASF_EDRA.Location = New System.Drawing.Point(58, 16)
        Me.cmb_CAR_ASF_EDRA.Name = "cmb_CAR_ASF_EDRA"
        Me.cmb_CAR_ASF_EDRA.Size = New System.Drawing.Size(261, 21)
        Me.cmb_CAR_ASF_EDRA.TabIndex = 0
        '
        'cmb_CAR_ASF_XRH_KEY
        '
        Me.cmb_CAR_ASF_XRH_KEY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CAR_ASF_XRH_KEY.ItemHeight = 13
        Me.cmb_CAR_ASF_XRH_KEY.Items.AddRange(New Object() {"1.ΙΔΙΩΤΙΚΑ ΕΠΙΒΑΤΙΚΑ", "2.ΕΠΙΒΑΤΙΚΑ ΦΟΡΤΗΓΑ", "3.ΤΑΞΙ"})
        Me.cmb_CAR_ASF_XRH_KEY.Location = New System.Drawing.Point(58, 40)
        Me.cmb_CAR_ASF_XRH_KEY.Name = "cmb_CAR_ASF_XRH_KEY"
        Me.cmb_CAR_ASF_XRH_KEY.Size = New System.Drawing.Size(261, 21)
        Me.cmb_CAR_ASF_XRH_KEY.TabIndex = 1
        '
        'txt_CAR_ASF_KYB
        '
        Me.txt_CAR_ASF_KYB.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_CAR_ASF_KYB.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_KYB.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NumericOnly
        Me.txt_CAR_ASF_KYB.F4Zoom = False
        Me.txt_CAR_ASF_KYB.F8F4Zoom = False
        Me.txt_CAR_ASF_KYB.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_KYB.Location = New System.Drawing.Point(171, 64)
        Me.txt_CAR_ASF_KYB.MaxLength = 5
        Me.txt_CAR_ASF_KYB.MyBackColor = System.Drawing.Color.White
        Me.txt_CAR_ASF_KYB.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_CAR_ASF_KYB.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_CAR_ASF_KYB.MyForeColor = System.Drawing.Color.Black
        Me.txt_CAR_ASF_KYB.MyMultiLine = False
        Me.txt_CAR_ASF_KYB.MyText = ""
        Me.txt_CAR_ASF_KYB.Name = "txt_CAR_ASF_KYB"
        Me.txt_CAR_ASF_KYB.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_CAR_ASF_KYB.Read_Only = False
        Me.txt_CAR_ASF_KYB.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_CAR_ASF_KYB.Size = New System.Drawing.Size(47, 20)
        Me.txt_CAR_ASF_KYB.TabIndex = 5
        Me.txt_CAR_ASF_KYB.ToolTipText = ""
        '
        'txt_CAR_ASF_IPPOI
        '
        Me.txt_CAR_ASF_IPPOI.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_CAR_ASF_IPPOI.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_IPPOI.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NumericOnly
        Me.txt_CAR_ASF_IPPOI.F4Zoom = False
        Me.txt_CAR_ASF_IPPOI.F8F4Zoom = False
        Me.txt_CAR_ASF_IPPOI.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_IPPOI.Location = New System.Drawing.Point(58, 64)
        Me.txt_CAR_ASF_IPPOI.MaxLength = 5
        Me.txt_CAR_ASF_IPPOI.MyBackColor = System.Drawing.Color.White
        Me.txt_CAR_ASF_IPPOI.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_CAR_ASF_IPPOI.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_CAR_ASF_IPPOI.MyForeColor = System.Drawing.Color.Black
        Me.txt_CAR_ASF_IPPOI.MyMultiLine = False
        Me.txt_CAR_ASF_IPPOI.MyText = ""
        Me.txt_CAR_ASF_IPPOI.Name = "txt_CAR_ASF_IPPOI"
        Me.txt_CAR_ASF_IPPOI.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_CAR_ASF_IPPOI.Read_Only = False
        Me.txt_CAR_ASF_IPPOI.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_CAR_ASF_IPPOI.Size = New System.Drawing.Size(52, 20)
        Me.txt_CAR_ASF_IPPOI.TabIndex = 4
        Me.txt_CAR_ASF_IPPOI.ToolTipText = ""
        '
        'txt_CAR_ASF_ARITH_KYKL
        '
        Me.txt_CAR_ASF_ARITH_KYKL.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_CAR_ASF_ARITH_KYKL.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_ARITH_KYKL.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
        Me.txt_CAR_ASF_ARITH_KYKL.F4Zoom = False
        Me.txt_CAR_ASF_ARITH_KYKL.F8F4Zoom = False
        Me.txt_CAR_ASF_ARITH_KYKL.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_ARITH_KYKL.Location = New System.Drawing.Point(58, 219)
        Me.txt_CAR_ASF_ARITH_KYKL.MaxLength = 12
        Me.txt_CAR_ASF_ARITH_KYKL.MyBackColor = System.Drawing.Color.White
        Me.txt_CAR_ASF_ARITH_KYKL.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_CAR_ASF_ARITH_KYKL.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_CAR_ASF_ARITH_KYKL.MyForeColor = System.Drawing.Color.Black
        Me.txt_CAR_ASF_ARITH_KYKL.MyMultiLine = False
        Me.txt_CAR_ASF_ARITH_KYKL.MyText = ""
        Me.txt_CAR_ASF_ARITH_KYKL.Name = "txt_CAR_ASF_ARITH_KYKL"
        Me.txt_CAR_ASF_ARITH_KYKL.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_CAR_ASF_ARITH_KYKL.Read_Only = False
        Me.txt_CAR_ASF_ARITH_KYKL.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_CAR_ASF_ARITH_KYKL.Size = New System.Drawing.Size(99, 20)
        Me.txt_CAR_ASF_ARITH_KYKL.TabIndex = 20
        Me.txt_CAR_ASF_ARITH_KYKL.ToolTipText = ""
        '
        'Label66
        '
        Me.Label66.ForeColor = System.Drawing.Color.Black
        Me.Label66.Location = New System.Drawing.Point(2, 42)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(42, 15)
        Me.Label66.TabIndex = 90
        Me.Label66.Text = "Χρήση"
        '
        'Label67
        '
        Me.Label67.ForeColor = System.Drawing.Color.Black
        Me.Label67.Location = New System.Drawing.Point(198, 139)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(89, 16)
        Me.Label67.TabIndex = 92
        Me.Label67.Text = "Έτος 1ης Αδείας"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label68
        '
        Me.Label68.ForeColor = System.Drawing.Color.Black
        Me.Label68.Location = New System.Drawing.Point(125, 66)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(39, 16)
        Me.Label68.TabIndex = 97
        Me.Label68.Text = "Κυβικά"
        '
        'Label69
        '
        Me.Label69.ForeColor = System.Drawing.Color.Black
        Me.Label69.Location = New System.Drawing.Point(2, 91)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(41, 16)
        Me.Label69.TabIndex = 96
        Me.Label69.Text = "Μάρκα "
        '
        'lblMETAV_DIKEO
        '
        Me.lblMETAV_DIKEO.ForeColor = System.Drawing.Color.Black
        Me.lblMETAV_DIKEO.Location = New System.Drawing.Point(263, 251)
        Me.lblMETAV_DIKEO.Name = "lblMETAV_DIKEO"
        Me.lblMETAV_DIKEO.Size = New System.Drawing.Size(54, 16)
        Me.lblMETAV_DIKEO.TabIndex = 114
        Me.lblMETAV_DIKEO.Text = "Δικαίωμα"
        Me.lblMETAV_DIKEO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_CAR_ASF_KEFAL
        '
        Me.txt_CAR_ASF_KEFAL.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_CAR_ASF_KEFAL.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_KEFAL.EnableArrowKeys = True
        Me.txt_CAR_ASF_KEFAL.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_KEFAL.Location = New System.Drawing.Point(238, 218)
        Me.txt_CAR_ASF_KEFAL.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_CAR_ASF_KEFAL.MyDecimalPlaces = 0
        Me.txt_CAR_ASF_KEFAL.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_CAR_ASF_KEFAL.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_CAR_ASF_KEFAL.MyIncrement = CType(1000, Short)
        Me.txt_CAR_ASF_KEFAL.MyMax = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.txt_CAR_ASF_KEFAL.MyMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_CAR_ASF_KEFAL.MyThousandsSeparator = True
        Me.txt_CAR_ASF_KEFAL.MyValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_CAR_ASF_KEFAL.Name = "txt_CAR_ASF_KEFAL"
        Me.txt_CAR_ASF_KEFAL.Read_Only = False
        Me.txt_CAR_ASF_KEFAL.Size = New System.Drawing.Size(81, 20)
        Me.txt_CAR_ASF_KEFAL.TabIndex = 21
        Me.txt_CAR_ASF_KEFAL.ToolTipText = Nothing
        Me.txt_CAR_ASF_KEFAL.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        '
        'lblASF_KEFAL
        '
        Me.lblASF_KEFAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.lblASF_KEFAL.Location = New System.Drawing.Point(159, 220)
        Me.lblASF_KEFAL.Name = "lblASF_KEFAL"
        Me.lblASF_KEFAL.Size = New System.Drawing.Size(87, 16)
        Me.lblASF_KEFAL.TabIndex = 111
        Me.lblASF_KEFAL.Text = "Ασφ. Κεφάλαιο"
        Me.lblASF_KEFAL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label62
        '
        Me.Label62.ForeColor = System.Drawing.Color.Black
        Me.Label62.Location = New System.Drawing.Point(2, 66)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(60, 16)
        Me.Label62.TabIndex = 91
        Me.Label62.Text = "Φορ.Ίπποι"
        '
        'Label65
        '
        Me.Label65.ForeColor = System.Drawing.Color.Black
        Me.Label65.Location = New System.Drawing.Point(238, 66)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(38, 16)
        Me.Label65.TabIndex = 112
        Me.Label65.Text = "Θέσεις"
        '
        'cmb_CAR_ASF_MARKA
        '
        Me.cmb_CAR_ASF_MARKA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CAR_ASF_MARKA.ItemHeight = 13
        Me.cmb_CAR_ASF_MARKA.Location = New System.Drawing.Point(58, 88)
        Me.cmb_CAR_ASF_MARKA.Name = "cmb_CAR_ASF_MARKA"
        Me.cmb_CAR_ASF_MARKA.Size = New System.Drawing.Size(261, 21)
        Me.cmb_CAR_ASF_MARKA.TabIndex = 11
        Me.cmb_CAR_ASF_MARKA.Visible = False
        '
        'txt_CAR_ASF_MARKA
        '
        Me.txt_CAR_ASF_MARKA.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_CAR_ASF_MARKA.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_MARKA.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
        Me.txt_CAR_ASF_MARKA.F4Zoom = False
        Me.txt_CAR_ASF_MARKA.F8F4Zoom = False
        Me.txt_CAR_ASF_MARKA.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_MARKA.Location = New System.Drawing.Point(58, 88)
        Me.txt_CAR_ASF_MARKA.MaxLength = 18
        Me.txt_CAR_ASF_MARKA.MyBackColor = System.Drawing.Color.White
        Me.txt_CAR_ASF_MARKA.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_CAR_ASF_MARKA.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_CAR_ASF_MARKA.MyForeColor = System.Drawing.Color.Black
        Me.txt_CAR_ASF_MARKA.MyMultiLine = False
        Me.txt_CAR_ASF_MARKA.MyText = ""
        Me.txt_CAR_ASF_MARKA.Name = "txt_CAR_ASF_MARKA"
        Me.txt_CAR_ASF_MARKA.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_CAR_ASF_MARKA.Read_Only = False
        Me.txt_CAR_ASF_MARKA.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_CAR_ASF_MARKA.Size = New System.Drawing.Size(261, 20)
        Me.txt_CAR_ASF_MARKA.TabIndex = 9
        Me.txt_CAR_ASF_MARKA.ToolTipText = ""
        '
        'cmb_CAR_ASF_MODEL
        '
        Me.cmb_CAR_ASF_MODEL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CAR_ASF_MODEL.ItemHeight = 13
        Me.cmb_CAR_ASF_MODEL.Location = New System.Drawing.Point(58, 112)
        Me.cmb_CAR_ASF_MODEL.Name = "cmb_CAR_ASF_MODEL"
        Me.cmb_CAR_ASF_MODEL.Size = New System.Drawing.Size(261, 21)
        Me.cmb_CAR_ASF_MODEL.TabIndex = 12
        Me.cmb_CAR_ASF_MODEL.Visible = False
        '
        'txt_CAR_ASF_MODEL
        '
        Me.txt_CAR_ASF_MODEL.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_CAR_ASF_MODEL.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_MODEL.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
        Me.txt_CAR_ASF_MODEL.F4Zoom = False
        Me.txt_CAR_ASF_MODEL.F8F4Zoom = False
        Me.txt_CAR_ASF_MODEL.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_MODEL.Location = New System.Drawing.Point(58, 112)
        Me.txt_CAR_ASF_MODEL.MaxLength = 18
        Me.txt_CAR_ASF_MODEL.MyBackColor = System.Drawing.Color.White
        Me.txt_CAR_ASF_MODEL.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_CAR_ASF_MODEL.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_CAR_ASF_MODEL.MyForeColor = System.Drawing.Color.Black
        Me.txt_CAR_ASF_MODEL.MyMultiLine = False
        Me.txt_CAR_ASF_MODEL.MyText = ""
        Me.txt_CAR_ASF_MODEL.Name = "txt_CAR_ASF_MODEL"
        Me.txt_CAR_ASF_MODEL.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_CAR_ASF_MODEL.Read_Only = False
        Me.txt_CAR_ASF_MODEL.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_CAR_ASF_MODEL.Size = New System.Drawing.Size(261, 20)
        Me.txt_CAR_ASF_MODEL.TabIndex = 10
        Me.txt_CAR_ASF_MODEL.ToolTipText = ""
        '
        'Label59
        '
        Me.Label59.ForeColor = System.Drawing.Color.Black
        Me.Label59.Location = New System.Drawing.Point(2, 115)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(51, 15)
        Me.Label59.TabIndex = 100
        Me.Label59.Text = "Μοντέλο"
        '
        'Label63
        '
        Me.Label63.ForeColor = System.Drawing.Color.Black
        Me.Label63.Location = New System.Drawing.Point(2, 139)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(45, 16)
        Me.Label63.TabIndex = 109
        Me.Label63.Text = "Χρώμα"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label64
        '
        Me.Label64.ForeColor = System.Drawing.Color.Black
        Me.Label64.Location = New System.Drawing.Point(2, 220)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(220, 19)
        Me.Label64.TabIndex = 89
        Me.Label64.Text = "Αριθ.Κυκλ."
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(2, 243)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(243, 19)
        Me.Label19.TabIndex = 118
        Me.Label19.Text = "Αναφέρατε Πλήθος Ζημιών Τελευταίας 5ετίας"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(2, 193)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(71, 19)
        Me.Label22.TabIndex = 122
        Me.Label22.Text = "Ιδιότητα"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmDIARKEIA
        '
        Me.frmDIARKEIA.Controls.Add(Me.rdb_CAR_ASF_EKSAM)
        Me.frmDIARKEIA.Controls.Add(Me.txt_PEL_HMGEN)
        Me.frmDIARKEIA.Controls.Add(Me.rdb_CAR_ASF_ETHS)
        Me.frmDIARKEIA.Controls.Add(Me.txt_PEL_HM_ADEIAS)
        Me.frmDIARKEIA.Controls.Add(Me.txt_CAR_ASF_HM_LHKS)
        Me.frmDIARKEIA.Controls.Add(Me.txt_CAR_ASF_HM_ENARKS)
        Me.frmDIARKEIA.Controls.Add(Me.Label51)
        Me.frmDIARKEIA.Controls.Add(Me.rdb_CAR_ASF_TRIM)
        Me.frmDIARKEIA.Controls.Add(Me.Label57)
        Me.frmDIARKEIA.Controls.Add(Me.cmb_CAR_ASF_BM_BATH)
        Me.frmDIARKEIA.Controls.Add(Me.Label58)
        Me.frmDIARKEIA.Controls.Add(Me.lbl_HMADEIAS)
        Me.frmDIARKEIA.Controls.Add(Me.lbl_HMGENN)
        Me.frmDIARKEIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmDIARKEIA.Location = New System.Drawing.Point(1, 2)
        Me.frmDIARKEIA.Name = "frmDIARKEIA"
        Me.frmDIARKEIA.Size = New System.Drawing.Size(323, 82)
        Me.frmDIARKEIA.TabIndex = 2
        Me.frmDIARKEIA.TabStop = False
        Me.frmDIARKEIA.Text = "Διάρκεια-Ημερομηνίες"
        '
        'rdb_CAR_ASF_EKSAM
        '
        Me.rdb_CAR_ASF_EKSAM.ForeColor = System.Drawing.Color.Black
        Me.rdb_CAR_ASF_EKSAM.Location = New System.Drawing.Point(71, 14)
        Me.rdb_CAR_ASF_EKSAM.Name = "rdb_CAR_ASF_EKSAM"
        Me.rdb_CAR_ASF_EKSAM.Size = New System.Drawing.Size(73, 18)
        Me.rdb_CAR_ASF_EKSAM.TabIndex = 1
        Me.rdb_CAR_ASF_EKSAM.Text = "Εξάμηνο"
        '
        'rdb_CAR_ASF_ETHS
        '
        Me.rdb_CAR_ASF_ETHS.ForeColor = System.Drawing.Color.Black
        Me.rdb_CAR_ASF_ETHS.Location = New System.Drawing.Point(4, 14)
        Me.rdb_CAR_ASF_ETHS.Name = "rdb_CAR_ASF_ETHS"
        Me.rdb_CAR_ASF_ETHS.Size = New System.Drawing.Size(62, 18)
        Me.rdb_CAR_ASF_ETHS.TabIndex = 0
        Me.rdb_CAR_ASF_ETHS.Text = "Ετήσιο"
        '
        'txt_CAR_ASF_HM_LHKS
        '
        Me.txt_CAR_ASF_HM_LHKS.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_CAR_ASF_HM_LHKS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_HM_LHKS.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.NumericOnly
        Me.txt_CAR_ASF_HM_LHKS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_HM_LHKS.Force_Input_Date = False
        Me.txt_CAR_ASF_HM_LHKS.Location = New System.Drawing.Point(232, 34)
        Me.txt_CAR_ASF_HM_LHKS.MaxLength = 10
        Me.txt_CAR_ASF_HM_LHKS.MyBackColor = System.Drawing.Color.White
        Me.txt_CAR_ASF_HM_LHKS.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_CAR_ASF_HM_LHKS.MyForeColor = System.Drawing.Color.Black
        Me.txt_CAR_ASF_HM_LHKS.MyText = "00/00/0000"
        Me.txt_CAR_ASF_HM_LHKS.Name = "txt_CAR_ASF_HM_LHKS"
        Me.txt_CAR_ASF_HM_LHKS.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_CAR_ASF_HM_LHKS.Read_Only = False
        Me.txt_CAR_ASF_HM_LHKS.Size = New System.Drawing.Size(87, 20)
        Me.txt_CAR_ASF_HM_LHKS.TabIndex = 4
        Me.txt_CAR_ASF_HM_LHKS.ToolTipText = ""
        '
        'txt_CAR_ASF_HM_ENARKS
        '
        Me.txt_CAR_ASF_HM_ENARKS.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_CAR_ASF_HM_ENARKS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_HM_ENARKS.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.NumericOnly
        Me.txt_CAR_ASF_HM_ENARKS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_HM_ENARKS.Force_Input_Date = False
        Me.txt_CAR_ASF_HM_ENARKS.Location = New System.Drawing.Point(232, 11)
        Me.txt_CAR_ASF_HM_ENARKS.MaxLength = 10
        Me.txt_CAR_ASF_HM_ENARKS.MyBackColor = System.Drawing.Color.White
        Me.txt_CAR_ASF_HM_ENARKS.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_CAR_ASF_HM_ENARKS.MyForeColor = System.Drawing.Color.Black
        Me.txt_CAR_ASF_HM_ENARKS.MyText = "00/00/0000"
        Me.txt_CAR_ASF_HM_ENARKS.Name = "txt_CAR_ASF_HM_ENARKS"
        Me.txt_CAR_ASF_HM_ENARKS.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_CAR_ASF_HM_ENARKS.Read_Only = False
        Me.txt_CAR_ASF_HM_ENARKS.Size = New System.Drawing.Size(87, 20)
        Me.txt_CAR_ASF_HM_ENARKS.TabIndex = 3
        Me.txt_CAR_ASF_HM_ENARKS.ToolTipText = ""
        '
        'Label51
        '
        Me.Label51.ForeColor = System.Drawing.Color.Black
        Me.Label51.Location = New System.Drawing.Point(147, 36)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(80, 16)
        Me.Label51.TabIndex = 71
        Me.Label51.Text = "Ημ.Λήξης"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label57
        '
        Me.Label57.ForeColor = System.Drawing.Color.Black
        Me.Label57.Location = New System.Drawing.Point(147, 13)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(80, 16)
        Me.Label57.TabIndex = 70
        Me.Label57.Text = "Ημ.Έναρξης"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb_CAR_ASF_BM_BATH
        '
        Me.cmb_CAR_ASF_BM_BATH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CAR_ASF_BM_BATH.ItemHeight = 13
        Me.cmb_CAR_ASF_BM_BATH.Items.AddRange(New Object() {"10"})
        Me.cmb_CAR_ASF_BM_BATH.Location = New System.Drawing.Point(80, 33)
        Me.cmb_CAR_ASF_BM_BATH.Name = "cmb_CAR_ASF_BM_BATH"
        Me.cmb_CAR_ASF_BM_BATH.Size = New System.Drawing.Size(60, 21)
        Me.cmb_CAR_ASF_BM_BATH.TabIndex = 2
        Me.cmb_CAR_ASF_BM_BATH.Visible = False
        '
        'Label58
        '
        Me.Label58.ForeColor = System.Drawing.Color.Black
        Me.Label58.Location = New System.Drawing.Point(3, 35)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(70, 16)
        Me.Label58.TabIndex = 91
        Me.Label58.Text = "Bonus/Malus"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label58.Visible = False
        '
        'txt_CAR_ASF_HM_BM
        '
        Me.txt_CAR_ASF_HM_BM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_CAR_ASF_HM_BM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_HM_BM.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.NumericOnly
        Me.txt_CAR_ASF_HM_BM.Enabled = False
        Me.txt_CAR_ASF_HM_BM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_HM_BM.Force_Input_Date = False
        Me.txt_CAR_ASF_HM_BM.Location = New System.Drawing.Point(168, 9)
        Me.txt_CAR_ASF_HM_BM.MaxLength = 10
        Me.txt_CAR_ASF_HM_BM.MyBackColor = System.Drawing.Color.White
        Me.txt_CAR_ASF_HM_BM.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_CAR_ASF_HM_BM.MyForeColor = System.Drawing.Color.Black
        Me.txt_CAR_ASF_HM_BM.MyText = "00/00/0000"
        Me.txt_CAR_ASF_HM_BM.Name = "txt_CAR_ASF_HM_BM"
        Me.txt_CAR_ASF_HM_BM.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_CAR_ASF_HM_BM.Read_Only = False
        Me.txt_CAR_ASF_HM_BM.Size = New System.Drawing.Size(87, 20)
        Me.txt_CAR_ASF_HM_BM.TabIndex = 92
        Me.txt_CAR_ASF_HM_BM.ToolTipText = ""
        Me.txt_CAR_ASF_HM_BM.Visible = False
        '
        'Label76
        '
        Me.Label76.ForeColor = System.Drawing.Color.Black
        Me.Label76.Location = New System.Drawing.Point(78, 13)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(65, 16)
        Me.Label76.TabIndex = 93
        Me.Label76.Text = "Ημ. Β/Μ"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label76.Visible = False
        '
        'rdb_CAR_ASF_USER_DIARK
        '
        Me.rdb_CAR_ASF_USER_DIARK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.rdb_CAR_ASF_USER_DIARK.Location = New System.Drawing.Point(177, 12)
        Me.rdb_CAR_ASF_USER_DIARK.Name = "rdb_CAR_ASF_USER_DIARK"
        Me.rdb_CAR_ASF_USER_DIARK.Size = New System.Drawing.Size(84, 18)
        Me.rdb_CAR_ASF_USER_DIARK.TabIndex = 3
        Me.rdb_CAR_ASF_USER_DIARK.Text = "Καθορισμός"
        Me.rdb_CAR_ASF_USER_DIARK.Visible = False
        '
        'rdb_CAR_ASF_TRIM
        '
        Me.rdb_CAR_ASF_TRIM.ForeColor = System.Drawing.Color.Black
        Me.rdb_CAR_ASF_TRIM.Location = New System.Drawing.Point(3, 39)
        Me.rdb_CAR_ASF_TRIM.Name = "rdb_CAR_ASF_TRIM"
        Me.rdb_CAR_ASF_TRIM.Size = New System.Drawing.Size(66, 18)
        Me.rdb_CAR_ASF_TRIM.TabIndex = 2
        Me.rdb_CAR_ASF_TRIM.Text = "Τρίμηνο"
        '
        'frm_EPIVAR
        '
        Me.frm_EPIVAR.Controls.Add(Me.lvw_CAR_ASF_EPIVAR)
        Me.frm_EPIVAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frm_EPIVAR.Location = New System.Drawing.Point(374, 28)
        Me.frm_EPIVAR.Name = "frm_EPIVAR"
        Me.frm_EPIVAR.Size = New System.Drawing.Size(372, 372)
        Me.frm_EPIVAR.TabIndex = 11
        Me.frm_EPIVAR.TabStop = False
        Me.frm_EPIVAR.Text = "Επιβαρύνσεις"
        '
        'lvw_CAR_ASF_EPIVAR
        '
        Me.lvw_CAR_ASF_EPIVAR.CheckBoxes = True
        Me.lvw_CAR_ASF_EPIVAR.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader10})
        Me.lvw_CAR_ASF_EPIVAR.FullRowSelect = True
        Me.lvw_CAR_ASF_EPIVAR.GridLines = True
        Me.lvw_CAR_ASF_EPIVAR.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvw_CAR_ASF_EPIVAR.Location = New System.Drawing.Point(3, 14)
        Me.lvw_CAR_ASF_EPIVAR.MultiSelect = False
        Me.lvw_CAR_ASF_EPIVAR.Name = "lvw_CAR_ASF_EPIVAR"
        Me.lvw_CAR_ASF_EPIVAR.Size = New System.Drawing.Size(366, 354)
        Me.lvw_CAR_ASF_EPIVAR.TabIndex = 0
        Me.lvw_CAR_ASF_EPIVAR.UseCompatibleStateImageBehavior = False
        Me.lvw_CAR_ASF_EPIVAR.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Κωδ."
        Me.ColumnHeader1.Width = 49
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Περιγραφή"
        Me.ColumnHeader2.Width = 143
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Ποσοστό %"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 68
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Ποσό"
        Me.ColumnHeader10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader10.Width = 80
        '
        'frm_EKPTOS
        '
        Me.frm_EKPTOS.Controls.Add(Me.lvw_CAR_ASF_EKPTOS)
        Me.frm_EKPTOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frm_EKPTOS.Location = New System.Drawing.Point(2, 28)
        Me.frm_EKPTOS.Name = "frm_EKPTOS"
        Me.frm_EKPTOS.Size = New System.Drawing.Size(372, 372)
        Me.frm_EKPTOS.TabIndex = 10
        Me.frm_EKPTOS.TabStop = False
        Me.frm_EKPTOS.Text = "Εκπτώσεις"
        '
        'lvw_CAR_ASF_EKPTOS
        '
        Me.lvw_CAR_ASF_EKPTOS.CheckBoxes = True
        Me.lvw_CAR_ASF_EKPTOS.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader9})
        Me.lvw_CAR_ASF_EKPTOS.FullRowSelect = True
        Me.lvw_CAR_ASF_EKPTOS.GridLines = True
        Me.lvw_CAR_ASF_EKPTOS.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvw_CAR_ASF_EKPTOS.Location = New System.Drawing.Point(3, 14)
        Me.lvw_CAR_ASF_EKPTOS.MultiSelect = False
        Me.lvw_CAR_ASF_EKPTOS.Name = "lvw_CAR_ASF_EKPTOS"
        Me.lvw_CAR_ASF_EKPTOS.Size = New System.Drawing.Size(366, 354)
        Me.lvw_CAR_ASF_EKPTOS.TabIndex = 0
        Me.lvw_CAR_ASF_EKPTOS.UseCompatibleStateImageBehavior = False
        Me.lvw_CAR_ASF_EKPTOS.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Κωδ."
        Me.ColumnHeader4.Width = 49
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Περιγραφή"
        Me.ColumnHeader5.Width = 141
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Ποσοστό %"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader6.Width = 68
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Ποσό"
        Me.ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader9.Width = 80
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        '
        'C1CommandHolder
        '
        Me.C1CommandHolder.Commands.Add(Me.cmdPRINT)
        Me.C1CommandHolder.Commands.Add(Me.cmdEXIT)
        Me.C1CommandHolder.Commands.Add(Me.cmdOPEN)
        Me.C1CommandHolder.Commands.Add(Me.cmdSAVE)
        Me.C1CommandHolder.Commands.Add(Me.cmdSEND)
        Me.C1CommandHolder.Commands.Add(Me.cmdNEW)
        Me.C1CommandHolder.Commands.Add(Me.cmdC1Ypol)
        Me.C1CommandHolder.Commands.Add(Me.cmdC1AsfKef)
        Me.C1CommandHolder.Commands.Add(Me.cmdC1Anal)
        Me.C1CommandHolder.Commands.Add(Me.C1ContextMenu)
        Me.C1CommandHolder.Owner = Me
        Me.C1CommandHolder.SmoothImages = False
        '
        'cmdPRINT
        '
        Me.cmdPRINT.Image = CType(resources.GetObject("cmdPRINT.Image"), System.Drawing.Image)
        Me.cmdPRINT.Name = "cmdPRINT"
        Me.cmdPRINT.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.cmdPRINT.Text = "Εκτύπωση"
        '
        'cmdEXIT
        '
        Me.cmdEXIT.Image = CType(resources.GetObject("cmdEXIT.Image"), System.Drawing.Image)
        Me.cmdEXIT.Name = "cmdEXIT"
        Me.cmdEXIT.Shortcut = System.Windows.Forms.Shortcut.CtrlE
        Me.cmdEXIT.Text = "Έξοδος"
        '
        'cmdOPEN
        '
        Me.cmdOPEN.Image = CType(resources.GetObject("cmdOPEN.Image"), System.Drawing.Image)
        Me.cmdOPEN.Name = "cmdOPEN"
        Me.cmdOPEN.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.cmdOPEN.Text = "Άνοιγμα"
        Me.cmdOPEN.Visible = False
        '
        'cmdSAVE
        '
        Me.cmdSAVE.Image = CType(resources.GetObject("cmdSAVE.Image"), System.Drawing.Image)
        Me.cmdSAVE.Name = "cmdSAVE"
        Me.cmdSAVE.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.cmdSAVE.Text = "Αποθήκευση"
        Me.cmdSAVE.Visible = False
        '
        'cmdSEND
        '
        Me.cmdSEND.Image = CType(resources.GetObject("cmdSEND.Image"), System.Drawing.Image)
        Me.cmdSEND.Name = "cmdSEND"
        Me.cmdSEND.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.cmdSEND.Text = "Αποστολή"
        Me.cmdSEND.Visible = False
        '
        'cmdNEW
        '
        Me.cmdNEW.Image = CType(resources.GetObject("cmdNEW.Image"), System.Drawing.Image)
        Me.cmdNEW.Name = "cmdNEW"
        Me.cmdNEW.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.cmdNEW.Text = "Νέα"
        '
        'cmdC1Ypol
        '
        Me.cmdC1Ypol.Image = CType(resources.GetObject("cmdC1Ypol.Image"), System.Drawing.Image)
        Me.cmdC1Ypol.Name = "cmdC1Ypol"
        Me.cmdC1Ypol.Shortcut = System.Windows.Forms.Shortcut.CtrlY
        Me.cmdC1Ypol.Text = "Τιμολόγηση!"
        '
        'cmdC1AsfKef
        '
        Me.cmdC1AsfKef.Image = CType(resources.GetObject("cmdC1AsfKef.Image"), System.Drawing.Image)
        Me.cmdC1AsfKef.Name = "cmdC1AsfKef"
        Me.cmdC1AsfKef.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.cmdC1AsfKef.Text = "Αλλαγή Κεφ.Κάλυψης"
        '
        'cmdC1Anal
        '
        Me.cmdC1Anal.Image = CType(resources.GetObject("cmdC1Anal.Image"), System.Drawing.Image)
        Me.cmdC1Anal.Name = "cmdC1Anal"
        Me.cmdC1Anal.Shortcut = System.Windows.Forms.Shortcut.CtrlL
        Me.cmdC1Anal.Text = "Ανάλυση Ασφαλίστρων"
        '
        'C1ContextMenu
        '
        Me.C1ContextMenu.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink2, Me.C1CommandLink3, Me.C1CommandLink5, Me.C1CommandLink6, Me.C1CommandLink14, Me.C1CommandLink15, Me.C1CommandLink7, Me.C1CommandLink13, Me.C1CommandLink1})
        Me.C1ContextMenu.Name = "C1ContextMenu"
        '
        'C1CommandLink2
        '
        Me.C1CommandLink2.Command = Me.cmdNEW
        '
        'C1CommandLink3
        '
        Me.C1CommandLink3.Command = Me.cmdOPEN
        Me.C1CommandLink3.SortOrder = 1
        '
        'C1CommandLink5
        '
        Me.C1CommandLink5.Command = Me.cmdSAVE
        Me.C1CommandLink5.SortOrder = 2
        '
        'C1CommandLink6
        '
        Me.C1CommandLink6.Command = Me.cmdPRINT
        Me.C1CommandLink6.SortOrder = 3
        '
        'C1CommandLink14
        '
        Me.C1CommandLink14.Command = Me.cmdSEND
        Me.C1CommandLink14.SortOrder = 4
        '
        'C1CommandLink15
        '
        Me.C1CommandLink15.Command = Me.cmdEXIT
        Me.C1CommandLink15.SortOrder = 5
        '
        'C1CommandLink7
        '
        Me.C1CommandLink7.Command = Me.cmdC1Ypol
        Me.C1CommandLink7.SortOrder = 6
        '
        'C1CommandLink13
        '
        Me.C1CommandLink13.Command = Me.cmdC1AsfKef
        Me.C1CommandLink13.SortOrder = 7
        '
        'C1CommandLink1
        '
        Me.C1CommandLink1.Command = Me.cmdC1Anal
        Me.C1CommandLink1.SortOrder = 8
        '
        'chk_AUT_CALC
        '
        Me.chk_AUT_CALC.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.chk_AUT_CALC.ForeColor = System.Drawing.Color.Black
        Me.chk_AUT_CALC.Location = New System.Drawing.Point(480, 0)
        Me.chk_AUT_CALC.Name = "chk_AUT_CALC"
        Me.chk_AUT_CALC.Size = New System.Drawing.Size(150, 17)
        Me.chk_AUT_CALC.TabIndex = 124
        Me.chk_AUT_CALC.Text = "Αυτόματος Υπολογισμός"
        Me.chk_AUT_CALC.UseVisualStyleBackColor = False
        Me.chk_AUT_CALC.Visible = False
        '
        'frm_ANAL
        '
        Me.frm_ANAL.BackColor = System.Drawing.SystemColors.Control
        Me.frm_ANAL.Controls.Add(Me.cmdOK)
        Me.frm_ANAL.Controls.Add(Me.lvw_CAR_ASF_ANAL)
        Me.frm_ANAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.frm_ANAL.Location = New System.Drawing.Point(33, 56)
        Me.frm_ANAL.Name = "frm_ANAL"
        Me.frm_ANAL.Size = New System.Drawing.Size(687, 397)
        Me.frm_ANAL.TabIndex = 124
        Me.frm_ANAL.TabStop = False
        Me.frm_ANAL.Text = "Ανάλυση Ασφαλίστρων"
        '
        'cmdOK
        '
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(304, 364)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(79, 25)
        Me.cmdOK.TabIndex = 113
        Me.cmdOK.Text = "OK"
        '
        'lvw_CAR_ASF_ANAL
        '
        Me.lvw_CAR_ASF_ANAL.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader13, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader19, Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader23})
        Me.lvw_CAR_ASF_ANAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lvw_CAR_ASF_ANAL.FullRowSelect = True
        Me.lvw_CAR_ASF_ANAL.GridLines = True
        Me.lvw_CAR_ASF_ANAL.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvw_CAR_ASF_ANAL.Location = New System.Drawing.Point(3, 14)
        Me.lvw_CAR_ASF_ANAL.MultiSelect = False
        Me.lvw_CAR_ASF_ANAL.Name = "lvw_CAR_ASF_ANAL"
        Me.lvw_CAR_ASF_ANAL.Size = New System.Drawing.Size(678, 346)
        Me.lvw_CAR_ASF_ANAL.TabIndex = 112
        Me.lvw_CAR_ASF_ANAL.UseCompatibleStateImageBehavior = False
        Me.lvw_CAR_ASF_ANAL.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Κωδ."
        Me.ColumnHeader11.Width = 52
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Περιγραφή"
        Me.ColumnHeader13.Width = 180
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Κεφάλαιο"
        Me.ColumnHeader15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader15.Width = 85
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Απαλλ."
        Me.ColumnHeader16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader16.Width = 75
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Έκπτ."
        Me.ColumnHeader19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader19.Width = 65
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Επιβάρ."
        Me.ColumnHeader21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader21.Width = 78
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "Καθαρά"
        Me.ColumnHeader22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader22.Width = 70
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "Πακέτο"
        Me.ColumnHeader23.Width = 50
        '
        'FENMEDORStandardToolBar
        '
        Me.FENMEDORStandardToolBar.AccessibleName = "Tool Bar"
        Me.FENMEDORStandardToolBar.CommandHolder = Me.C1CommandHolder
        Me.FENMEDORStandardToolBar.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink12, Me.C1CommandLink4, Me.C1CommandLink8, Me.C1CommandLink9, Me.C1CommandLink10, Me.C1CommandLink11})
        Me.FENMEDORStandardToolBar.Location = New System.Drawing.Point(0, 0)
        Me.FENMEDORStandardToolBar.Movable = False
        Me.FENMEDORStandardToolBar.Name = "FENMEDORStandardToolBar"
        Me.FENMEDORStandardToolBar.Size = New System.Drawing.Size(462, 26)
        Me.FENMEDORStandardToolBar.Text = "FENMEDOR Standard Toolbar"
        Me.FENMEDORStandardToolBar.VisualStyle = CType(3, C1.Win.C1Command.VisualStyle)
        '
        'C1CommandLink12
        '
        Me.C1CommandLink12.ButtonLook = C1.Win.C1Command.ButtonLookFlags.TextAndImage
        Me.C1CommandLink12.Command = Me.cmdNEW
        '
        'C1CommandLink4
        '
        Me.C1CommandLink4.ButtonLook = C1.Win.C1Command.ButtonLookFlags.TextAndImage
        Me.C1CommandLink4.Command = Me.cmdOPEN
        '
        'C1CommandLink8
        '
        Me.C1CommandLink8.ButtonLook = C1.Win.C1Command.ButtonLookFlags.TextAndImage
        Me.C1CommandLink8.Command = Me.cmdSAVE
        '
        'C1CommandLink9
        '
        Me.C1CommandLink9.ButtonLook = C1.Win.C1Command.ButtonLookFlags.TextAndImage
        Me.C1CommandLink9.Command = Me.cmdPRINT
        '
        'C1CommandLink10
        '
        Me.C1CommandLink10.ButtonLook = C1.Win.C1Command.ButtonLookFlags.TextAndImage
        Me.C1CommandLink10.Command = Me.cmdSEND
        '
        'C1CommandLink11
        '
        Me.C1CommandLink11.ButtonLook = C1.Win.C1Command.ButtonLookFlags.TextAndImage
        Me.C1CommandLink11.Command = Me.cmdEXIT
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Red
        Me.lblStatus.Location = New System.Drawing.Point(0, 484)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(752, 18)
        Me.lblStatus.TabIndex = 126
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_TODAYS_DATE
        '
        Me.txt_TODAYS_DATE.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_TODAYS_DATE.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_TODAYS_DATE.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.NumericOnly
        Me.txt_TODAYS_DATE.Enabled = False
        Me.txt_TODAYS_DATE.FocusColor = System.Drawing.Color.Empty
        Me.txt_TODAYS_DATE.Force_Input_Date = False
        Me.txt_TODAYS_DATE.Location = New System.Drawing.Point(662, 2)
        Me.txt_TODAYS_DATE.MaxLength = 10
        Me.txt_TODAYS_DATE.MyBackColor = System.Drawing.Color.White
        Me.txt_TODAYS_DATE.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_TODAYS_DATE.MyForeColor = System.Drawing.Color.Black
        Me.txt_TODAYS_DATE.MyText = "00/00/0000"
        Me.txt_TODAYS_DATE.Name = "txt_TODAYS_DATE"
        Me.txt_TODAYS_DATE.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_TODAYS_DATE.Read_Only = False
        Me.txt_TODAYS_DATE.Size = New System.Drawing.Size(88, 22)
        Me.txt_TODAYS_DATE.TabIndex = 128
        Me.txt_TODAYS_DATE.ToolTipText = ""
        '
        'lblHmeromhnia
        '
        Me.lblHmeromhnia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lblHmeromhnia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.lblHmeromhnia.Location = New System.Drawing.Point(512, 4)
        Me.lblHmeromhnia.Name = "lblHmeromhnia"
        Me.lblHmeromhnia.Size = New System.Drawing.Size(144, 16)
        Me.lblHmeromhnia.TabIndex = 129
        Me.lblHmeromhnia.Text = "Ημερομηνία Πρότασης"
        '
        'lblPROSFID
        '
        Me.lblPROSFID.BackColor = System.Drawing.Color.White
        Me.lblPROSFID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPROSFID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPROSFID.Location = New System.Drawing.Point(267, 53)
        Me.lblPROSFID.Name = "lblPROSFID"
        Me.lblPROSFID.Size = New System.Drawing.Size(58, 20)
        Me.lblPROSFID.TabIndex = 175
        Me.lblPROSFID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPROSFID.Visible = False
        '
        'lblARITHPROSF
        '
        Me.lblARITHPROSF.ForeColor = System.Drawing.Color.Black
        Me.lblARITHPROSF.Location = New System.Drawing.Point(172, 56)
        Me.lblARITHPROSF.Name = "lblARITHPROSF"
        Me.lblARITHPROSF.Size = New System.Drawing.Size(100, 15)
        Me.lblARITHPROSF.TabIndex = 176
        Me.lblARITHPROSF.Text = "Αριθ. Προσφοράς"
        Me.lblARITHPROSF.Visible = False
        '
        'lblPROTID
        '
        Me.lblPROTID.BackColor = System.Drawing.Color.White
        Me.lblPROTID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPROTID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPROTID.Location = New System.Drawing.Point(111, 53)
        Me.lblPROTID.Name = "lblPROTID"
        Me.lblPROTID.Size = New System.Drawing.Size(58, 20)
        Me.lblPROTID.TabIndex = 177
        Me.lblPROTID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPROTID.Visible = False
        '
        'lblARITHPROT
        '
        Me.lblARITHPROT.ForeColor = System.Drawing.Color.Black
        Me.lblARITHPROT.Location = New System.Drawing.Point(20, 56)
        Me.lblARITHPROT.Name = "lblARITHPROT"
        Me.lblARITHPROT.Size = New System.Drawing.Size(88, 15)
        Me.lblARITHPROT.TabIndex = 178
        Me.lblARITHPROT.Text = "Αριθ. Πρότασης"
        Me.lblARITHPROT.Visible = False
        '
        'cmdSAVESYMV
        '
        Me.cmdSAVESYMV.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmdSAVESYMV.Image = CType(resources.GetObject("cmdSAVESYMV.Image"), System.Drawing.Image)
        Me.cmdSAVESYMV.Location = New System.Drawing.Point(388, 4)
        Me.cmdSAVESYMV.Name = "cmdSAVESYMV"
        Me.cmdSAVESYMV.Size = New System.Drawing.Size(253, 23)
        Me.cmdSAVESYMV.TabIndex = 181
        Me.cmdSAVESYMV.Text = "Η Πρόταση έγινε Συμβόλαιο με Αριθμό:"
        Me.cmdSAVESYMV.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.cmdSAVESYMV, "Κάντε 'κλίκ' για Αποθήκευση Αριθμού Συμβολαίου")
        Me.cmdSAVESYMV.UseVisualStyleBackColor = True
        Me.cmdSAVESYMV.Visible = False
        Me.cmdSAVESYMV.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.OfficeXP
        '
        'cmdArrangeKalypseis
        '
        Me.cmdArrangeKalypseis.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmdArrangeKalypseis.Image = CType(resources.GetObject("cmdArrangeKalypseis.Image"), System.Drawing.Image)
        Me.cmdArrangeKalypseis.Location = New System.Drawing.Point(160, 357)
        Me.cmdArrangeKalypseis.Name = "cmdArrangeKalypseis"
        Me.cmdArrangeKalypseis.Size = New System.Drawing.Size(160, 22)
        Me.cmdArrangeKalypseis.TabIndex = 123
        Me.cmdArrangeKalypseis.Text = "Τιμολόγηση!"
        Me.cmdArrangeKalypseis.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.cmdArrangeKalypseis, "H τιμολόγηση είναι ενδεικτική και το ποσό ασφαλίστρων μπορεί να διαφοροποιηθεί κα" & _
                "τά την έκδοση του ασφαλιστηρίου ανάλογα με το ιστορικό ζημιών του οχήματος")
        Me.cmdArrangeKalypseis.UseVisualStyleBackColor = True
        Me.cmdArrangeKalypseis.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.OfficeXP
        '
        'TabMaster
        '
        Me.TabMaster.Controls.Add(Me.tab_CAR_ASF_PEL_OXHM)
        Me.TabMaster.Controls.Add(Me.tab_CAR_ASF_EKPTOS_EPIVAR)
        Me.TabMaster.Controls.Add(Me.tab_CAR_ASF_PEL)
        Me.TabMaster.Location = New System.Drawing.Point(-1, 24)
        Me.TabMaster.Name = "TabMaster"
        Me.TabMaster.Size = New System.Drawing.Size(753, 429)
        Me.TabMaster.TabIndex = 180
        Me.TabMaster.TabsSpacing = 5
        Me.TabMaster.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.TabMaster.VisualStyle = CType(3, C1.Win.C1Command.VisualStyle)
        Me.TabMaster.VisualStyleBase = CType(3, C1.Win.C1Command.VisualStyle)
        '
        'tab_CAR_ASF_PEL_OXHM
        '
        Me.tab_CAR_ASF_PEL_OXHM.CaptionText = "Βασικά Στοιχεία-Καλύψεις [F11]"
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.frmDIARKEIA)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.txt_CAR_ASF_HM_BM)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.cmdAnalytika)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.Label76)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.cmdASFKEF)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.rdb_CAR_ASF_USER_DIARK)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.cmdArrangeKalypseis)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.frmSTOIXEIAOXHM)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.frmKALYPSEIS)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.lblOLIKA)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.lbl_CAR_ASF_OXHM_KATHARA)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.lblPLHTH_KALYPS)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.lblKATHARA)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.lbl_CAR_ASF_OXHM_OLIKA)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.lbl_CAR_ASF_PLHTH_KALYPS)
        Me.tab_CAR_ASF_PEL_OXHM.Location = New System.Drawing.Point(1, 25)
        Me.tab_CAR_ASF_PEL_OXHM.Name = "tab_CAR_ASF_PEL_OXHM"
        Me.tab_CAR_ASF_PEL_OXHM.Size = New System.Drawing.Size(751, 403)
        Me.tab_CAR_ASF_PEL_OXHM.TabIndex = 1
        Me.tab_CAR_ASF_PEL_OXHM.Text = "Βασικά Στοιχεία-Καλύψεις [F11]"
        '
        'cmdAnalytika
        '
        Me.cmdAnalytika.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmdAnalytika.Image = CType(resources.GetObject("cmdAnalytika.Image"), System.Drawing.Image)
        Me.cmdAnalytika.Location = New System.Drawing.Point(310, 380)
        Me.cmdAnalytika.Name = "cmdAnalytika"
        Me.cmdAnalytika.Size = New System.Drawing.Size(10, 22)
        Me.cmdAnalytika.TabIndex = 125
        Me.cmdAnalytika.Text = "Ανάλυση Ασφαλίστρων"
        Me.cmdAnalytika.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAnalytika.UseVisualStyleBackColor = True
        Me.cmdAnalytika.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.OfficeXP
        '
        'cmdASFKEF
        '
        Me.cmdASFKEF.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmdASFKEF.Image = CType(resources.GetObject("cmdASFKEF.Image"), System.Drawing.Image)
        Me.cmdASFKEF.Location = New System.Drawing.Point(310, 355)
        Me.cmdASFKEF.Name = "cmdASFKEF"
        Me.cmdASFKEF.Size = New System.Drawing.Size(10, 22)
        Me.cmdASFKEF.TabIndex = 124
        Me.cmdASFKEF.Text = "Αλλαγή Κεφ.Κάλυψης"
        Me.cmdASFKEF.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdASFKEF.UseVisualStyleBackColor = True
        Me.cmdASFKEF.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.OfficeXP
        '
        'tab_CAR_ASF_EKPTOS_EPIVAR
        '
        Me.tab_CAR_ASF_EKPTOS_EPIVAR.Controls.Add(Me.frm_EPIVAR)
        Me.tab_CAR_ASF_EKPTOS_EPIVAR.Controls.Add(Me.frm_EKPTOS)
        Me.tab_CAR_ASF_EKPTOS_EPIVAR.Location = New System.Drawing.Point(1, 25)
        Me.tab_CAR_ASF_EKPTOS_EPIVAR.Name = "tab_CAR_ASF_EKPTOS_EPIVAR"
        Me.tab_CAR_ASF_EKPTOS_EPIVAR.Size = New System.Drawing.Size(751, 403)
        Me.tab_CAR_ASF_EKPTOS_EPIVAR.TabIndex = 2
        Me.tab_CAR_ASF_EKPTOS_EPIVAR.Text = "Εκπτώσεις-Επιβαρύνσεις [F12]"
        '
        'tab_CAR_ASF_PEL
        '
        Me.tab_CAR_ASF_PEL.Controls.Add(Me.C1ToolBar3)
        Me.tab_CAR_ASF_PEL.Controls.Add(Me.frmSYNERGA)
        Me.tab_CAR_ASF_PEL.Controls.Add(Me.frmPELATHS)
        Me.tab_CAR_ASF_PEL.Controls.Add(Me.cmdSAVESYMV)
        Me.tab_CAR_ASF_PEL.Controls.Add(Me.txtARITHSYMV)
        Me.tab_CAR_ASF_PEL.Location = New System.Drawing.Point(1, 25)
        Me.tab_CAR_ASF_PEL.Name = "tab_CAR_ASF_PEL"
        Me.tab_CAR_ASF_PEL.Size = New System.Drawing.Size(751, 403)
        Me.tab_CAR_ASF_PEL.TabIndex = 0
        Me.tab_CAR_ASF_PEL.Text = "Στοιχεία Πελάτη [F9]"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.White
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(0, 454)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(752, 26)
        Me.Label21.TabIndex = 126
        Me.Label21.Text = "Το ποσό ασφαλίστρων μπορεί να διαφοροποιηθεί κατά την έκδοση του ασφαλιστηρίου α" & _
            "νάλογα με το ιστορικό ζημιών του οχήματος"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frm_PROTASH_NEW
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.C1CommandHolder.SetC1ContextMenu(Me, Me.C1ContextMenu)
        Me.ClientSize = New System.Drawing.Size(753, 502)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.TabMaster)
        Me.Controls.Add(Me.lblHmeromhnia)
        Me.Controls.Add(Me.txt_TODAYS_DATE)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.frm_ANAL)
        Me.Controls.Add(Me.chk_AUT_CALC)
        Me.Controls.Add(Me.FENMEDORStandardToolBar)
        Me.Controls.Add(Me.lblPROTID)
        Me.Controls.Add(Me.lblARITHPROT)
        Me.Controls.Add(Me.lblPROSFID)
        Me.Controls.Add(Me.lblARITHPROSF)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm_PROTASH_NEW"
        Me.Text = "ΑΣΦΑΛΙΣΤΙΚΗ ΠΡΟΤΑΣΗ ΟΧΗΜΑΤΟΣ"
        Me.frmSYNERGA.ResumeLayout(False)
        Me.frmPELATHS.ResumeLayout(False)
        Me.frmPELATHS.PerformLayout()
        Me.frmKALYPSEIS.ResumeLayout(False)
        Me.frmSTOIXEIAOXHM.ResumeLayout(False)
        Me.frmDIARKEIA.ResumeLayout(False)
        Me.frm_EPIVAR.ResumeLayout(False)
        Me.frm_EKPTOS.ResumeLayout(False)
        CType(Me.C1CommandHolder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frm_ANAL.ResumeLayout(False)
        CType(Me.TabMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabMaster.ResumeLayout(False)
        Me.tab_CAR_ASF_PEL_OXHM.ResumeLayout(False)
        Me.tab_CAR_ASF_EKPTOS_EPIVAR.ResumeLayout(False)
        Me.tab_CAR_ASF_PEL.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
