Partial Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.C1ToolBar3 = New C1.Win.C1Command.C1ToolBar()
        Me.frmSYNERGA = New System.Windows.Forms.GroupBox()
        Me.lblPraOnom = New System.Windows.Forms.Label()
        Me.txt_CAR_ASF_PRA_SYNERGA = New PACONTROLS.txtMyString()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cmb_CAR_ASF_PRA_CIF = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.frmODHGOI = New System.Windows.Forms.GroupBox()
        Me.TabControl2 = New C1.Win.C1Command.C1DockingTab()
        Me.TabPage4 = New C1.Win.C1Command.C1DockingTabPage()
        Me.txt_ODHG1_EPON = New PACONTROLS.txtMyString()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txt_ODHG1_HM_ADEIAS = New PACONTROLS.txtMyDate()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txt_ODHG1_HMGEN = New PACONTROLS.txtMyDate()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txt_ODHG1_ONOM = New PACONTROLS.txtMyString()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txt_ODHG1_ARI_DIPLOM = New PACONTROLS.txtMyString()
        Me.txt_ODHG1_PATRON = New PACONTROLS.txtMyString()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txt_ODHG1_CODEPAG = New PACONTROLS.txtMyString()
        Me.cmb_ODHG1_CODE_TEKN = New System.Windows.Forms.ComboBox()
        Me.lbl_EPAGE_ODHG1_PERIGR = New System.Windows.Forms.Label()
        Me.cmb_ODHG1_OIK_KATAST = New System.Windows.Forms.ComboBox()
        Me.cmb_ODHG1_FYLO = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TabPage5 = New C1.Win.C1Command.C1DockingTabPage()
        Me.txt_ODHG2_EPON = New PACONTROLS.txtMyString()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txt_ODHG2_HM_ADEIAS = New PACONTROLS.txtMyDate()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txt_ODHG2_HMGEN = New PACONTROLS.txtMyDate()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_ODHG2_ONOM = New PACONTROLS.txtMyString()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txt_ODHG2_ARI_DIPLOM = New PACONTROLS.txtMyString()
        Me.txt_ODHG2_PATRON = New PACONTROLS.txtMyString()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txt_ODHG2_CODEPAG = New PACONTROLS.txtMyString()
        Me.cmb_ODHG2_CODE_TEKN = New System.Windows.Forms.ComboBox()
        Me.lbl_EPAGE_ODHG2_PERIGR = New System.Windows.Forms.Label()
        Me.cmb_ODHG2_OIK_KATAST = New System.Windows.Forms.ComboBox()
        Me.cmb_ODHG2_FYLO = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TabPage6 = New C1.Win.C1Command.C1DockingTabPage()
        Me.txt_ODHG3_EPON = New PACONTROLS.txtMyString()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txt_ODHG3_HM_ADEIAS = New PACONTROLS.txtMyDate()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txt_ODHG3_HMGEN = New PACONTROLS.txtMyDate()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txt_ODHG3_ONOM = New PACONTROLS.txtMyString()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txt_ODHG3_ARI_DIPLOM = New PACONTROLS.txtMyString()
        Me.txt_ODHG3_PATRON = New PACONTROLS.txtMyString()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txt_ODHG3_CODEPAG = New PACONTROLS.txtMyString()
        Me.cmb_ODHG3_CODE_TEKN = New System.Windows.Forms.ComboBox()
        Me.lbl_EPAGE_ODHG3_PERIGR = New System.Windows.Forms.Label()
        Me.cmb_ODHG3_OIK_KATAST = New System.Windows.Forms.ComboBox()
        Me.cmb_ODHG3_FYLO = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.chk_PEL_ODHG_IDIOS = New System.Windows.Forms.CheckBox()
        Me.frmPELATHS = New System.Windows.Forms.GroupBox()
        Me.cmdSAVEPEL = New C1.Win.C1Input.C1Button()
        Me.txt_PEL_ADT = New PACONTROLS.txtMyString()
        Me.txt_PEL_MOBILE = New PACONTROLS.txtMyString()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmb_PEL_OIK_KATAST = New System.Windows.Forms.ComboBox()
        Me.txt_PEL_FAX = New PACONTROLS.txtMyString()
        Me.txt_PEL_DOY_ONOM = New PACONTROLS.txtMyString()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt_PEL_AFM = New PACONTROLS.txtMyString()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.cmb_PEL_CODE_TEKN = New System.Windows.Forms.ComboBox()
        Me.txt_PEL_PERIOX = New PACONTROLS.txtMyString()
        Me.txt_PEL_ODARI = New PACONTROLS.txtMyString()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt_PEL_ODOS = New PACONTROLS.txtMyString()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt_PEL_PATRON = New PACONTROLS.txtMyString()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_PEL_THLEF = New PACONTROLS.txtMyString()
        Me.txt_PEL_TAXKO = New PACONTROLS.txtMyString()
        Me.txt_PEL_CIF = New PACONTROLS.txtMyString()
        Me.txt_PEL_ONOM = New PACONTROLS.txtMyString()
        Me.txt_PEL_POLIS = New PACONTROLS.txtMyString()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_PEL_ARI_DIPLOM = New PACONTROLS.txtMyString()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_PEL_HM_ADEIAS = New PACONTROLS.txtMyDate()
        Me.txt_PEL_EPON = New PACONTROLS.txtMyString()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_PEL_HMGEN = New PACONTROLS.txtMyDate()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cmb_PEL_FYLO = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lbl_EPAGE_PERIGR = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_PEL_CODEPAG = New PACONTROLS.txtMyString()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtARITHSYMV = New PACONTROLS.txtMyString()
        Me.frmKALYPSEIS = New System.Windows.Forms.GroupBox()
        Me.lvw_CAR_ASF_KALYPS = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader()
        Me.chk_CAR_ASF_PAKET = New System.Windows.Forms.CheckBox()
        Me.cmb_CAR_ASF_PAKET_KEY = New System.Windows.Forms.ComboBox()
        Me.lbl_CAR_ASF_OXHM_KATHARA = New System.Windows.Forms.Label()
        Me.lblKATHARA = New System.Windows.Forms.Label()
        Me.lbl_CAR_ASF_PLHTH_KALYPS = New System.Windows.Forms.Label()
        Me.lbl_CAR_ASF_OXHM_OLIKA = New System.Windows.Forms.Label()
        Me.lblPLHTH_KALYPS = New System.Windows.Forms.Label()
        Me.lblOLIKA = New System.Windows.Forms.Label()
        Me.frmSTOIXEIAOXHM = New System.Windows.Forms.GroupBox()
        Me.cmbMETAV_DIKEO = New System.Windows.Forms.ComboBox()
        Me.txt_CAR_ASF_THESEIS = New PACONTROLS.txtMyString()
        Me.txt_CAR_ASF_COMM_VALUE = New PACONTROLS.txtMyNumber()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.cmb_CAR_ASF_XROMA = New System.Windows.Forms.ComboBox()
        Me.chk_CAR_ASF_ADASM = New System.Windows.Forms.CheckBox()
        Me.txt_CAR_ASF_MODEL = New PACONTROLS.txtMyString()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txt_CAR_ASF_PROTO_ETOS = New PACONTROLS.txtMyString()
        Me.cmb_CAR_ASF_EDRA = New System.Windows.Forms.ComboBox()
        Me.cmb_CAR_ASF_XRH_KEY = New System.Windows.Forms.ComboBox()
        Me.txt_CAR_ASF_KYB = New PACONTROLS.txtMyString()
        Me.txt_CAR_ASF_IPPOI = New PACONTROLS.txtMyString()
        Me.txt_CAR_ASF_ARITH_KYKL = New PACONTROLS.txtMyString()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.txt_CAR_ASF_MARKA = New PACONTROLS.txtMyString()
        Me.lblMETAV_DIKEO = New System.Windows.Forms.Label()
        Me.txt_CAR_ASF_KEFAL = New PACONTROLS.txtMyNumber()
        Me.lblASF_KEFAL = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.frmDIARKEIA = New System.Windows.Forms.GroupBox()
        Me.txt_CAR_ASF_HM_BM = New PACONTROLS.txtMyDate()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.rdb_CAR_ASF_USER_DIARK = New System.Windows.Forms.RadioButton()
        Me.rdb_CAR_ASF_TRIM = New System.Windows.Forms.RadioButton()
        Me.rdb_CAR_ASF_EKSAM = New System.Windows.Forms.RadioButton()
        Me.rdb_CAR_ASF_ETHS = New System.Windows.Forms.RadioButton()
        Me.txt_CAR_ASF_HM_LHKS = New PACONTROLS.txtMyDate()
        Me.txt_CAR_ASF_HM_ENARKS = New PACONTROLS.txtMyDate()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.cmb_CAR_ASF_BM_BATH = New System.Windows.Forms.ComboBox()
        Me.Label58 = New System.Windows.Forms.Label()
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
        Me.chk_AUT_CALC = New System.Windows.Forms.CheckBox()
        Me.frm_ANAL = New System.Windows.Forms.GroupBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.lvw_CAR_ASF_ANAL = New System.Windows.Forms.ListView()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader22 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader23 = New System.Windows.Forms.ColumnHeader()
        Me.IRPStandardToolBar = New C1.Win.C1Command.C1ToolBar()
        Me.C1CommandLink12 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink4 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink8 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink9 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink10 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink11 = New C1.Win.C1Command.C1CommandLink()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.txt_TODAYS_DATE = New PACONTROLS.txtMyDate()
        Me.lblHmeromhnia = New System.Windows.Forms.Label()
        Me.lblPROSFID = New System.Windows.Forms.Label()
        Me.lblARITHPROSF = New System.Windows.Forms.Label()
        Me.lblPROTID = New System.Windows.Forms.Label()
        Me.lblARITHPROT = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSAVESYMV = New C1.Win.C1Input.C1Button()
        Me.TabMaster = New C1.Win.C1Command.C1DockingTab()
        Me.tab_CAR_ASF_PEL = New C1.Win.C1Command.C1DockingTabPage()
        Me.tab_CAR_ASF_PEL_OXHM = New C1.Win.C1Command.C1DockingTabPage()
        Me.cmdAnalytika = New C1.Win.C1Input.C1Button()
        Me.cmdASFKEF = New C1.Win.C1Input.C1Button()
        Me.cmdArrangeKalypseis = New C1.Win.C1Input.C1Button()
        Me.tab_CAR_ASF_EKPTOS_EPIVAR = New C1.Win.C1Command.C1DockingTabPage()
        Me.frmSYNERGA.SuspendLayout()
        Me.frmODHGOI.SuspendLayout()
        CType(Me.TabControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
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
        Me.tab_CAR_ASF_PEL.SuspendLayout()
        Me.tab_CAR_ASF_PEL_OXHM.SuspendLayout()
        Me.tab_CAR_ASF_EKPTOS_EPIVAR.SuspendLayout()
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
        Me.C1ToolBar3.VisualStyle = C1.Win.C1Command.VisualStyle.Custom
        '
        'frmSYNERGA
        '
        Me.frmSYNERGA.Controls.Add(Me.lblPraOnom)
        Me.frmSYNERGA.Controls.Add(Me.txt_CAR_ASF_PRA_SYNERGA)
        Me.frmSYNERGA.Controls.Add(Me.Label37)
        Me.frmSYNERGA.Controls.Add(Me.cmb_CAR_ASF_PRA_CIF)
        Me.frmSYNERGA.Controls.Add(Me.Label33)
        Me.frmSYNERGA.ForeColor = System.Drawing.Color.Maroon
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
        Me.txt_CAR_ASF_PRA_SYNERGA.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NUM_DOT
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
        Me.Label37.ForeColor = System.Drawing.Color.MediumBlue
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
        Me.Label33.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label33.Location = New System.Drawing.Point(8, 16)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(54, 14)
        Me.Label33.TabIndex = 4
        Me.Label33.Text = "Κωδικός"
        '
        'frmODHGOI
        '
        Me.frmODHGOI.Controls.Add(Me.TabControl2)
        Me.frmODHGOI.Controls.Add(Me.chk_PEL_ODHG_IDIOS)
        Me.frmODHGOI.ForeColor = System.Drawing.Color.Maroon
        Me.frmODHGOI.Location = New System.Drawing.Point(403, 67)
        Me.frmODHGOI.Name = "frmODHGOI"
        Me.frmODHGOI.Size = New System.Drawing.Size(340, 336)
        Me.frmODHGOI.TabIndex = 2
        Me.frmODHGOI.TabStop = False
        Me.frmODHGOI.Text = "Οδηγοί"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Location = New System.Drawing.Point(4, 65)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.Size = New System.Drawing.Size(330, 240)
        Me.TabControl2.TabIndex = 2
        Me.TabControl2.TabsSpacing = 5
        Me.TabControl2.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.TabControl2.VisualStyle = C1.Win.C1Command.VisualStyle.Custom
        Me.TabControl2.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.txt_ODHG1_EPON)
        Me.TabPage4.Controls.Add(Me.Label23)
        Me.TabPage4.Controls.Add(Me.txt_ODHG1_HM_ADEIAS)
        Me.TabPage4.Controls.Add(Me.Label29)
        Me.TabPage4.Controls.Add(Me.txt_ODHG1_HMGEN)
        Me.TabPage4.Controls.Add(Me.Label22)
        Me.TabPage4.Controls.Add(Me.Label31)
        Me.TabPage4.Controls.Add(Me.txt_ODHG1_ONOM)
        Me.TabPage4.Controls.Add(Me.Label32)
        Me.TabPage4.Controls.Add(Me.Label21)
        Me.TabPage4.Controls.Add(Me.txt_ODHG1_ARI_DIPLOM)
        Me.TabPage4.Controls.Add(Me.txt_ODHG1_PATRON)
        Me.TabPage4.Controls.Add(Me.Label30)
        Me.TabPage4.Controls.Add(Me.Label26)
        Me.TabPage4.Controls.Add(Me.Label27)
        Me.TabPage4.Controls.Add(Me.txt_ODHG1_CODEPAG)
        Me.TabPage4.Controls.Add(Me.cmb_ODHG1_CODE_TEKN)
        Me.TabPage4.Controls.Add(Me.lbl_EPAGE_ODHG1_PERIGR)
        Me.TabPage4.Controls.Add(Me.cmb_ODHG1_OIK_KATAST)
        Me.TabPage4.Controls.Add(Me.cmb_ODHG1_FYLO)
        Me.TabPage4.Controls.Add(Me.Label24)
        Me.TabPage4.Location = New System.Drawing.Point(1, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(328, 214)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "1ος Οδηγός"
        '
        'txt_ODHG1_EPON
        '
        Me.txt_ODHG1_EPON.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ODHG1_EPON.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ODHG1_EPON.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.ALL
        Me.txt_ODHG1_EPON.F4Zoom = False
        Me.txt_ODHG1_EPON.F8F4Zoom = False
        Me.txt_ODHG1_EPON.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ODHG1_EPON.ForeColor = System.Drawing.Color.Black
        Me.txt_ODHG1_EPON.Location = New System.Drawing.Point(77, 5)
        Me.txt_ODHG1_EPON.MaxLength = 32
        Me.txt_ODHG1_EPON.MyBackColor = System.Drawing.Color.White
        Me.txt_ODHG1_EPON.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_ODHG1_EPON.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ODHG1_EPON.MyForeColor = System.Drawing.Color.Black
        Me.txt_ODHG1_EPON.MyMultiLine = False
        Me.txt_ODHG1_EPON.MyText = ""
        Me.txt_ODHG1_EPON.Name = "txt_ODHG1_EPON"
        Me.txt_ODHG1_EPON.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ODHG1_EPON.Read_Only = False
        Me.txt_ODHG1_EPON.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_ODHG1_EPON.Size = New System.Drawing.Size(242, 20)
        Me.txt_ODHG1_EPON.TabIndex = 0
        Me.txt_ODHG1_EPON.ToolTipText = ""
        '
        'Label23
        '
        Me.Label23.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label23.Location = New System.Drawing.Point(2, 7)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(56, 16)
        Me.Label23.TabIndex = 169
        Me.Label23.Text = "Επίθετο"
        '
        'txt_ODHG1_HM_ADEIAS
        '
        Me.txt_ODHG1_HM_ADEIAS.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ODHG1_HM_ADEIAS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ODHG1_HM_ADEIAS.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.NUM_SLASH
        Me.txt_ODHG1_HM_ADEIAS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ODHG1_HM_ADEIAS.Force_Input_Date = False
        Me.txt_ODHG1_HM_ADEIAS.Location = New System.Drawing.Point(77, 173)
        Me.txt_ODHG1_HM_ADEIAS.MaxLength = 10
        Me.txt_ODHG1_HM_ADEIAS.MyBackColor = System.Drawing.Color.White
        Me.txt_ODHG1_HM_ADEIAS.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ODHG1_HM_ADEIAS.MyForeColor = System.Drawing.Color.Black
        Me.txt_ODHG1_HM_ADEIAS.MyText = "00/00/0000"
        Me.txt_ODHG1_HM_ADEIAS.Name = "txt_ODHG1_HM_ADEIAS"
        Me.txt_ODHG1_HM_ADEIAS.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ODHG1_HM_ADEIAS.Read_Only = False
        Me.txt_ODHG1_HM_ADEIAS.Size = New System.Drawing.Size(88, 20)
        Me.txt_ODHG1_HM_ADEIAS.TabIndex = 8
        Me.txt_ODHG1_HM_ADEIAS.ToolTipText = ""
        '
        'Label29
        '
        Me.Label29.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label29.Location = New System.Drawing.Point(2, 128)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(70, 13)
        Me.Label29.TabIndex = 185
        Me.Label29.Text = "Οικ.Κατάστ."
        '
        'txt_ODHG1_HMGEN
        '
        Me.txt_ODHG1_HMGEN.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ODHG1_HMGEN.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ODHG1_HMGEN.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.NUM_SLASH
        Me.txt_ODHG1_HMGEN.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ODHG1_HMGEN.Force_Input_Date = False
        Me.txt_ODHG1_HMGEN.Location = New System.Drawing.Point(77, 149)
        Me.txt_ODHG1_HMGEN.MaxLength = 10
        Me.txt_ODHG1_HMGEN.MyBackColor = System.Drawing.Color.White
        Me.txt_ODHG1_HMGEN.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ODHG1_HMGEN.MyForeColor = System.Drawing.Color.Black
        Me.txt_ODHG1_HMGEN.MyText = "00/00/0000"
        Me.txt_ODHG1_HMGEN.Name = "txt_ODHG1_HMGEN"
        Me.txt_ODHG1_HMGEN.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ODHG1_HMGEN.Read_Only = False
        Me.txt_ODHG1_HMGEN.Size = New System.Drawing.Size(88, 20)
        Me.txt_ODHG1_HMGEN.TabIndex = 7
        Me.txt_ODHG1_HMGEN.ToolTipText = ""
        '
        'Label22
        '
        Me.Label22.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label22.Location = New System.Drawing.Point(2, 30)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(53, 16)
        Me.Label22.TabIndex = 170
        Me.Label22.Text = "Όνομα"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label31.Location = New System.Drawing.Point(2, 151)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(82, 16)
        Me.Label31.TabIndex = 191
        Me.Label31.Text = "Ημ. Γενν."
        '
        'txt_ODHG1_ONOM
        '
        Me.txt_ODHG1_ONOM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ODHG1_ONOM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ODHG1_ONOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.ALL
        Me.txt_ODHG1_ONOM.F4Zoom = False
        Me.txt_ODHG1_ONOM.F8F4Zoom = False
        Me.txt_ODHG1_ONOM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ODHG1_ONOM.ForeColor = System.Drawing.Color.Black
        Me.txt_ODHG1_ONOM.Location = New System.Drawing.Point(77, 28)
        Me.txt_ODHG1_ONOM.MaxLength = 15
        Me.txt_ODHG1_ONOM.MyBackColor = System.Drawing.Color.White
        Me.txt_ODHG1_ONOM.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ODHG1_ONOM.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ODHG1_ONOM.MyForeColor = System.Drawing.Color.Black
        Me.txt_ODHG1_ONOM.MyMultiLine = False
        Me.txt_ODHG1_ONOM.MyText = ""
        Me.txt_ODHG1_ONOM.Name = "txt_ODHG1_ONOM"
        Me.txt_ODHG1_ONOM.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ODHG1_ONOM.Read_Only = False
        Me.txt_ODHG1_ONOM.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_ODHG1_ONOM.Size = New System.Drawing.Size(242, 20)
        Me.txt_ODHG1_ONOM.TabIndex = 1
        Me.txt_ODHG1_ONOM.ToolTipText = ""
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label32.Location = New System.Drawing.Point(2, 175)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(82, 16)
        Me.Label32.TabIndex = 192
        Me.Label32.Text = "Ημ.Έκδ.Διπλ."
        '
        'Label21
        '
        Me.Label21.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label21.Location = New System.Drawing.Point(2, 53)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(48, 16)
        Me.Label21.TabIndex = 171
        Me.Label21.Text = "Πατρών."
        '
        'txt_ODHG1_ARI_DIPLOM
        '
        Me.txt_ODHG1_ARI_DIPLOM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ODHG1_ARI_DIPLOM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ODHG1_ARI_DIPLOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.ALL
        Me.txt_ODHG1_ARI_DIPLOM.F4Zoom = False
        Me.txt_ODHG1_ARI_DIPLOM.F8F4Zoom = False
        Me.txt_ODHG1_ARI_DIPLOM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ODHG1_ARI_DIPLOM.ForeColor = System.Drawing.Color.Black
        Me.txt_ODHG1_ARI_DIPLOM.Location = New System.Drawing.Point(215, 173)
        Me.txt_ODHG1_ARI_DIPLOM.MaxLength = 10
        Me.txt_ODHG1_ARI_DIPLOM.MyBackColor = System.Drawing.Color.White
        Me.txt_ODHG1_ARI_DIPLOM.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_ODHG1_ARI_DIPLOM.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ODHG1_ARI_DIPLOM.MyForeColor = System.Drawing.Color.Black
        Me.txt_ODHG1_ARI_DIPLOM.MyMultiLine = False
        Me.txt_ODHG1_ARI_DIPLOM.MyText = ""
        Me.txt_ODHG1_ARI_DIPLOM.Name = "txt_ODHG1_ARI_DIPLOM"
        Me.txt_ODHG1_ARI_DIPLOM.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ODHG1_ARI_DIPLOM.Read_Only = False
        Me.txt_ODHG1_ARI_DIPLOM.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_ODHG1_ARI_DIPLOM.Size = New System.Drawing.Size(112, 20)
        Me.txt_ODHG1_ARI_DIPLOM.TabIndex = 9
        Me.txt_ODHG1_ARI_DIPLOM.ToolTipText = ""
        '
        'txt_ODHG1_PATRON
        '
        Me.txt_ODHG1_PATRON.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ODHG1_PATRON.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ODHG1_PATRON.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.ALL
        Me.txt_ODHG1_PATRON.F4Zoom = False
        Me.txt_ODHG1_PATRON.F8F4Zoom = False
        Me.txt_ODHG1_PATRON.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ODHG1_PATRON.ForeColor = System.Drawing.Color.Black
        Me.txt_ODHG1_PATRON.Location = New System.Drawing.Point(77, 51)
        Me.txt_ODHG1_PATRON.MaxLength = 5
        Me.txt_ODHG1_PATRON.MyBackColor = System.Drawing.Color.White
        Me.txt_ODHG1_PATRON.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ODHG1_PATRON.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ODHG1_PATRON.MyForeColor = System.Drawing.Color.Black
        Me.txt_ODHG1_PATRON.MyMultiLine = False
        Me.txt_ODHG1_PATRON.MyText = ""
        Me.txt_ODHG1_PATRON.Name = "txt_ODHG1_PATRON"
        Me.txt_ODHG1_PATRON.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ODHG1_PATRON.Read_Only = False
        Me.txt_ODHG1_PATRON.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_ODHG1_PATRON.Size = New System.Drawing.Size(46, 20)
        Me.txt_ODHG1_PATRON.TabIndex = 2
        Me.txt_ODHG1_PATRON.ToolTipText = ""
        '
        'Label30
        '
        Me.Label30.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label30.Location = New System.Drawing.Point(169, 175)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(47, 16)
        Me.Label30.TabIndex = 188
        Me.Label30.Text = "Αρ.Διπλ."
        '
        'Label26
        '
        Me.Label26.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label26.Location = New System.Drawing.Point(2, 78)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(69, 15)
        Me.Label26.TabIndex = 181
        Me.Label26.Text = "Κωδ. Επαγγ."
        '
        'Label27
        '
        Me.Label27.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label27.Location = New System.Drawing.Point(2, 102)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(38, 16)
        Me.Label27.TabIndex = 186
        Me.Label27.Text = "Τέκνα"
        '
        'txt_ODHG1_CODEPAG
        '
        Me.txt_ODHG1_CODEPAG.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_ODHG1_CODEPAG.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ODHG1_CODEPAG.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NUM_DOT
        Me.txt_ODHG1_CODEPAG.F4Zoom = True
        Me.txt_ODHG1_CODEPAG.F8F4Zoom = False
        Me.txt_ODHG1_CODEPAG.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ODHG1_CODEPAG.ForeColor = System.Drawing.Color.Black
        Me.txt_ODHG1_CODEPAG.Location = New System.Drawing.Point(77, 75)
        Me.txt_ODHG1_CODEPAG.MaxLength = 4
        Me.txt_ODHG1_CODEPAG.MyBackColor = System.Drawing.Color.White
        Me.txt_ODHG1_CODEPAG.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ODHG1_CODEPAG.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ODHG1_CODEPAG.MyForeColor = System.Drawing.Color.Black
        Me.txt_ODHG1_CODEPAG.MyMultiLine = False
        Me.txt_ODHG1_CODEPAG.MyText = ""
        Me.txt_ODHG1_CODEPAG.Name = "txt_ODHG1_CODEPAG"
        Me.txt_ODHG1_CODEPAG.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ODHG1_CODEPAG.Read_Only = False
        Me.txt_ODHG1_CODEPAG.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_ODHG1_CODEPAG.Size = New System.Drawing.Size(68, 20)
        Me.txt_ODHG1_CODEPAG.TabIndex = 4
        Me.txt_ODHG1_CODEPAG.ToolTipText = ""
        '
        'cmb_ODHG1_CODE_TEKN
        '
        Me.cmb_ODHG1_CODE_TEKN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ODHG1_CODE_TEKN.Items.AddRange(New Object() {"0.Χωρίς Διαχωρισμό", "1.Ναι (με παιδιά)", "2.Όχι (χωρίς παιδιά)"})
        Me.cmb_ODHG1_CODE_TEKN.Location = New System.Drawing.Point(77, 100)
        Me.cmb_ODHG1_CODE_TEKN.Name = "cmb_ODHG1_CODE_TEKN"
        Me.cmb_ODHG1_CODE_TEKN.Size = New System.Drawing.Size(154, 21)
        Me.cmb_ODHG1_CODE_TEKN.TabIndex = 5
        '
        'lbl_EPAGE_ODHG1_PERIGR
        '
        Me.lbl_EPAGE_ODHG1_PERIGR.BackColor = System.Drawing.Color.White
        Me.lbl_EPAGE_ODHG1_PERIGR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_EPAGE_ODHG1_PERIGR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_EPAGE_ODHG1_PERIGR.Location = New System.Drawing.Point(173, 75)
        Me.lbl_EPAGE_ODHG1_PERIGR.Name = "lbl_EPAGE_ODHG1_PERIGR"
        Me.lbl_EPAGE_ODHG1_PERIGR.Size = New System.Drawing.Size(153, 20)
        Me.lbl_EPAGE_ODHG1_PERIGR.TabIndex = 180
        Me.lbl_EPAGE_ODHG1_PERIGR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb_ODHG1_OIK_KATAST
        '
        Me.cmb_ODHG1_OIK_KATAST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ODHG1_OIK_KATAST.Items.AddRange(New Object() {"0.Χωρίς Διαχωρισμό", "1.Έγγαμος", "2.Άγαμος", "3.Διαζευγμένος", "4.Χήρος"})
        Me.cmb_ODHG1_OIK_KATAST.Location = New System.Drawing.Point(77, 124)
        Me.cmb_ODHG1_OIK_KATAST.Name = "cmb_ODHG1_OIK_KATAST"
        Me.cmb_ODHG1_OIK_KATAST.Size = New System.Drawing.Size(154, 21)
        Me.cmb_ODHG1_OIK_KATAST.TabIndex = 6
        '
        'cmb_ODHG1_FYLO
        '
        Me.cmb_ODHG1_FYLO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ODHG1_FYLO.Items.AddRange(New Object() {"0.Χωρίς Διαχωρισμό", "1.Άνδρας", "2.Γυναίκα"})
        Me.cmb_ODHG1_FYLO.Location = New System.Drawing.Point(173, 51)
        Me.cmb_ODHG1_FYLO.Name = "cmb_ODHG1_FYLO"
        Me.cmb_ODHG1_FYLO.Size = New System.Drawing.Size(154, 21)
        Me.cmb_ODHG1_FYLO.TabIndex = 3
        '
        'Label24
        '
        Me.Label24.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label24.Location = New System.Drawing.Point(130, 53)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(42, 16)
        Me.Label24.TabIndex = 182
        Me.Label24.Text = "Φύλο"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.txt_ODHG2_EPON)
        Me.TabPage5.Controls.Add(Me.Label44)
        Me.TabPage5.Controls.Add(Me.txt_ODHG2_HM_ADEIAS)
        Me.TabPage5.Controls.Add(Me.Label45)
        Me.TabPage5.Controls.Add(Me.txt_ODHG2_HMGEN)
        Me.TabPage5.Controls.Add(Me.Label43)
        Me.TabPage5.Controls.Add(Me.Label6)
        Me.TabPage5.Controls.Add(Me.txt_ODHG2_ONOM)
        Me.TabPage5.Controls.Add(Me.Label19)
        Me.TabPage5.Controls.Add(Me.Label42)
        Me.TabPage5.Controls.Add(Me.txt_ODHG2_ARI_DIPLOM)
        Me.TabPage5.Controls.Add(Me.txt_ODHG2_PATRON)
        Me.TabPage5.Controls.Add(Me.Label34)
        Me.TabPage5.Controls.Add(Me.Label39)
        Me.TabPage5.Controls.Add(Me.Label35)
        Me.TabPage5.Controls.Add(Me.txt_ODHG2_CODEPAG)
        Me.TabPage5.Controls.Add(Me.cmb_ODHG2_CODE_TEKN)
        Me.TabPage5.Controls.Add(Me.lbl_EPAGE_ODHG2_PERIGR)
        Me.TabPage5.Controls.Add(Me.cmb_ODHG2_OIK_KATAST)
        Me.TabPage5.Controls.Add(Me.cmb_ODHG2_FYLO)
        Me.TabPage5.Controls.Add(Me.Label36)
        Me.TabPage5.Location = New System.Drawing.Point(1, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(328, 214)
        Me.TabPage5.TabIndex = 1
        Me.TabPage5.Text = "2ος Οδηγός"
        '
        'txt_ODHG2_EPON
        '
        Me.txt_ODHG2_EPON.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ODHG2_EPON.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ODHG2_EPON.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.ALL
        Me.txt_ODHG2_EPON.F4Zoom = False
        Me.txt_ODHG2_EPON.F8F4Zoom = False
        Me.txt_ODHG2_EPON.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ODHG2_EPON.Location = New System.Drawing.Point(77, 5)
        Me.txt_ODHG2_EPON.MaxLength = 32
        Me.txt_ODHG2_EPON.MyBackColor = System.Drawing.Color.White
        Me.txt_ODHG2_EPON.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_ODHG2_EPON.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ODHG2_EPON.MyForeColor = System.Drawing.Color.Black
        Me.txt_ODHG2_EPON.MyMultiLine = False
        Me.txt_ODHG2_EPON.MyText = ""
        Me.txt_ODHG2_EPON.Name = "txt_ODHG2_EPON"
        Me.txt_ODHG2_EPON.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ODHG2_EPON.Read_Only = False
        Me.txt_ODHG2_EPON.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_ODHG2_EPON.Size = New System.Drawing.Size(242, 20)
        Me.txt_ODHG2_EPON.TabIndex = 10
        Me.txt_ODHG2_EPON.ToolTipText = ""
        '
        'Label44
        '
        Me.Label44.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label44.Location = New System.Drawing.Point(2, 7)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(56, 16)
        Me.Label44.TabIndex = 196
        Me.Label44.Text = "Επίθετο"
        '
        'txt_ODHG2_HM_ADEIAS
        '
        Me.txt_ODHG2_HM_ADEIAS.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ODHG2_HM_ADEIAS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ODHG2_HM_ADEIAS.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.NUM_SLASH
        Me.txt_ODHG2_HM_ADEIAS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ODHG2_HM_ADEIAS.Force_Input_Date = False
        Me.txt_ODHG2_HM_ADEIAS.Location = New System.Drawing.Point(77, 173)
        Me.txt_ODHG2_HM_ADEIAS.MaxLength = 10
        Me.txt_ODHG2_HM_ADEIAS.MyBackColor = System.Drawing.Color.White
        Me.txt_ODHG2_HM_ADEIAS.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ODHG2_HM_ADEIAS.MyForeColor = System.Drawing.Color.Black
        Me.txt_ODHG2_HM_ADEIAS.MyText = "00/00/0000"
        Me.txt_ODHG2_HM_ADEIAS.Name = "txt_ODHG2_HM_ADEIAS"
        Me.txt_ODHG2_HM_ADEIAS.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ODHG2_HM_ADEIAS.Read_Only = False
        Me.txt_ODHG2_HM_ADEIAS.Size = New System.Drawing.Size(88, 20)
        Me.txt_ODHG2_HM_ADEIAS.TabIndex = 18
        Me.txt_ODHG2_HM_ADEIAS.ToolTipText = ""
        '
        'Label45
        '
        Me.Label45.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label45.Location = New System.Drawing.Point(2, 128)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(70, 13)
        Me.Label45.TabIndex = 206
        Me.Label45.Text = "Οικ.Κατάστ."
        '
        'txt_ODHG2_HMGEN
        '
        Me.txt_ODHG2_HMGEN.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ODHG2_HMGEN.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ODHG2_HMGEN.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.NUM_SLASH
        Me.txt_ODHG2_HMGEN.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ODHG2_HMGEN.Force_Input_Date = False
        Me.txt_ODHG2_HMGEN.Location = New System.Drawing.Point(77, 149)
        Me.txt_ODHG2_HMGEN.MaxLength = 10
        Me.txt_ODHG2_HMGEN.MyBackColor = System.Drawing.Color.White
        Me.txt_ODHG2_HMGEN.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ODHG2_HMGEN.MyForeColor = System.Drawing.Color.Black
        Me.txt_ODHG2_HMGEN.MyText = "00/00/0000"
        Me.txt_ODHG2_HMGEN.Name = "txt_ODHG2_HMGEN"
        Me.txt_ODHG2_HMGEN.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ODHG2_HMGEN.Read_Only = False
        Me.txt_ODHG2_HMGEN.Size = New System.Drawing.Size(88, 20)
        Me.txt_ODHG2_HMGEN.TabIndex = 17
        Me.txt_ODHG2_HMGEN.ToolTipText = ""
        '
        'Label43
        '
        Me.Label43.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label43.Location = New System.Drawing.Point(2, 30)
        Me.Label43.Name = "Label43"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
