Partial Class frm_SKAFSYNTOMH_NEW
    Inherits System.Windows.Forms.Form

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_SKAFSYNTOMH_NEW))
        Me.lblStatus = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.frmDIARKEIA = New System.Windows.Forms.GroupBox
        Me.cmb_PYR_ASF_DIARK = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txt_PYR_ASF_HM_LHKS = New PACONTROLS.txtMyDate
        Me.txt_PYR_ASF_HM_ENARKS = New PACONTROLS.txtMyDate
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.lbl_PYR_ASF_PRA_BAS_DIKEO = New System.Windows.Forms.Label
        Me.txt_PYR_ASF_PRA_BAS_DIKEO = New PACONTROLS.txtMyNumber
        Me.frmKATSYMBAS = New System.Windows.Forms.GroupBox
        Me.txt_PYR_ASF_IPPOI = New PACONTROLS.txtMyNumber
        Me.Label56 = New System.Windows.Forms.Label
        Me.frmAKSIES = New System.Windows.Forms.GroupBox
        Me.txt_PYR_ASF_MAIN_ENG_AKSIA = New PACONTROLS.txtMyNumber
        Me.txt_PYR_ASF_TRAIL_AKSIA = New PACONTROLS.txtMyNumber
        Me.txt_PYR_ASF_COMM_VALUE = New PACONTROLS.txtMyNumber
        Me.txt_PYR_ASF_PRANT_AKSIA = New PACONTROLS.txtMyNumber
        Me.txt_PYR_ASF_LEMB_AKSIA = New PACONTROLS.txtMyNumber
        Me.txt_PYR_ASF_EKSOPL_AKSIA = New PACONTROLS.txtMyNumber
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.txt_PYR_ASF_SYS4 = New PACONTROLS.txtMyNumber
        Me.txt_PYR_ASF_SYS3 = New PACONTROLS.txtMyNumber
        Me.txt_PYR_ASF_SYS2 = New PACONTROLS.txtMyNumber
        Me.txt_PYR_ASF_SYS1 = New PACONTROLS.txtMyNumber
        Me.txt_PYR_ASF_PLITH_OROF = New PACONTROLS.txtMyNumber
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.cmdArrangeKalypseis = New C1.Win.C1Input.C1Button
        Me.cmb_PYR_ASF_KATHG_KIN = New System.Windows.Forms.ComboBox
        Me.txt_PYR_ASF_ETOS_KATAS = New PACONTROLS.txtMyString
        Me.txt_PYR_ASF_SQM = New PACONTROLS.txtMyString
        Me.txt_PYR_ASF_KEFAL = New PACONTROLS.txtMyNumber
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.cmb_PYR_ASF_EIDKATAS = New System.Windows.Forms.ComboBox
        Me.lblEIDKATAS = New System.Windows.Forms.Label
        Me.lbl_PYR_ASF_OXHM_OLIKA = New System.Windows.Forms.Label
        Me.lbl_PYR_ASF_OXHM_KATHARA = New System.Windows.Forms.Label
        Me.lbl_PYR_ASF_PLHTH_KALYPS = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.lblOLIKA = New System.Windows.Forms.Label
        Me.lblKATH = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.frmKALYPSEIS = New System.Windows.Forms.GroupBox
        Me.lvw_PYR_ASF_KALYPS = New System.Windows.Forms.ListView
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader34 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader35 = New System.Windows.Forms.ColumnHeader
        Me.cmb_PYR_ASF_PAKETO = New System.Windows.Forms.ComboBox
        Me.chk_PYR_ASF_PAKETO = New System.Windows.Forms.CheckBox
        Me.rchtxt_PYR_ASF_YPOORIA = New System.Windows.Forms.RichTextBox
        Me.rchtxt_PYR_ASFAL_APALLAG = New System.Windows.Forms.RichTextBox
        Me.cmdAnalytika = New System.Windows.Forms.Button
        Me.cmdASFKEF = New System.Windows.Forms.Button
        Me.frm_EKPTOS = New System.Windows.Forms.GroupBox
        Me.lvw_PYR_ASF_EKPTOS = New System.Windows.Forms.ListView
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.frm_EPIVAR = New System.Windows.Forms.GroupBox
        Me.lvw_PYR_ASF_EPIVAR = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.frmSTOIXEIAASFAL = New System.Windows.Forms.GroupBox
        Me.chk_ASF_IDIOS = New System.Windows.Forms.CheckBox
        Me.txt_ASF_ADT = New PACONTROLS.txtMyString
        Me.txt_ASF_DOY_ONOM = New PACONTROLS.txtMyString
        Me.Label8 = New System.Windows.Forms.Label
        Me.txt_ASF_AFM = New PACONTROLS.txtMyString
        Me.txt_ASF_PERIOX = New PACONTROLS.txtMyString
        Me.txt_ASF_ODARI = New PACONTROLS.txtMyString
        Me.txt_ASF_ODOS = New PACONTROLS.txtMyString
        Me.txt_ASF_THLEF = New PACONTROLS.txtMyString
        Me.txt_ASF_TAXKO = New PACONTROLS.txtMyString
        Me.txt_ASF_ONOM = New PACONTROLS.txtMyString
        Me.txt_ASF_POLIS = New PACONTROLS.txtMyString
        Me.Label15 = New System.Windows.Forms.Label
        Me.txt_ASF_EPON = New PACONTROLS.txtMyString
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.frmSTOIXEIAODOY = New System.Windows.Forms.GroupBox
        Me.txt_PYR_ASF_PER_COMM_VALUE = New PACONTROLS.txtMyNumber
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_PYR_ASF_BUILDER = New PACONTROLS.txtMyString
        Me.Label48 = New System.Windows.Forms.Label
        Me.cmb_PYR_ASF_ZONES = New System.Windows.Forms.ComboBox
        Me.cmb_PYR_ASF_PIOTKATAS = New System.Windows.Forms.ComboBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txt_PYR_ASF_ODOS = New PACONTROLS.txtMyString
        Me.txt_PYR_ASF_ODOARI = New PACONTROLS.txtMyString
        Me.Label51 = New System.Windows.Forms.Label
        Me.txt_PYR_ASF_TAXKO = New PACONTROLS.txtMyString
        Me.txt_PYR_ASF_PERIOX = New PACONTROLS.txtMyString
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.txt_PYR_ASF_OROF = New PACONTROLS.txtMyNumber
        Me.Label80 = New System.Windows.Forms.Label
        Me.chk_AUT_YPOL = New System.Windows.Forms.CheckBox
        Me.chk_NO_ETH = New System.Windows.Forms.CheckBox
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.frmPELATHS = New System.Windows.Forms.GroupBox
        Me.cmdSAVEPEL = New C1.Win.C1Input.C1Button
        Me.txt_PEL_ADT = New PACONTROLS.txtMyString
        Me.txt_PEL_DOY_ONOM = New PACONTROLS.txtMyString
        Me.Label16 = New System.Windows.Forms.Label
        Me.txt_PEL_AFM = New PACONTROLS.txtMyString
        Me.txt_PEL_PERIOX = New PACONTROLS.txtMyString
        Me.txt_PEL_ODARI = New PACONTROLS.txtMyString
        Me.txt_PEL_ODOS = New PACONTROLS.txtMyString
        Me.txt_PEL_THLEF = New PACONTROLS.txtMyString
        Me.txt_PEL_TAXKO = New PACONTROLS.txtMyString
        Me.txt_PEL_CIF = New PACONTROLS.txtMyString
        Me.txt_PEL_ONOM = New PACONTROLS.txtMyString
        Me.txt_PEL_POLIS = New PACONTROLS.txtMyString
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt_PEL_EPON = New PACONTROLS.txtMyString
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.frmSYNERGA = New System.Windows.Forms.GroupBox
        Me.lblPraOnom = New System.Windows.Forms.Label
        Me.txt_CAR_ASF_PRA_SYNERGA = New PACONTROLS.txtMyString
        Me.Label37 = New System.Windows.Forms.Label
        Me.cmb_CAR_ASF_PRA_CIF = New System.Windows.Forms.ComboBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.frmBOITHXWR = New System.Windows.Forms.GroupBox
        Me.C1BoithXorGrid = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1CommandDock = New C1.Win.C1Command.C1CommandDock
        Me.FENMEDORStandardToolBar = New C1.Win.C1Command.C1ToolBar
        Me.C1CommandHolder = New C1.Win.C1Command.C1CommandHolder
        Me.C1ContextMenu = New C1.Win.C1Command.C1ContextMenu
        Me.C1CommandLink9 = New C1.Win.C1Command.C1CommandLink
        Me.cmdNEW = New C1.Win.C1Command.C1Command
        Me.C1CommandLink10 = New C1.Win.C1Command.C1CommandLink
        Me.cmdOPEN = New C1.Win.C1Command.C1Command
        Me.C1CommandLink11 = New C1.Win.C1Command.C1CommandLink
        Me.cmdSAVE = New C1.Win.C1Command.C1Command
        Me.C1CommandLink3 = New C1.Win.C1Command.C1CommandLink
        Me.cmdPRINT = New C1.Win.C1Command.C1Command
        Me.C1CommandLink12 = New C1.Win.C1Command.C1CommandLink
        Me.cmdC1Ypol = New C1.Win.C1Command.C1Command
        Me.C1CommandLink7 = New C1.Win.C1Command.C1CommandLink
        Me.cmdEXIT = New C1.Win.C1Command.C1Command
        Me.cmdFULLPROTASH = New C1.Win.C1Command.C1Command
        Me.cmdC1AsfKef = New C1.Win.C1Command.C1Command
        Me.C1CommandLink4 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink5 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink8 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink29 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink6 = New C1.Win.C1Command.C1CommandLink
        Me.lblPROTID = New System.Windows.Forms.Label
        Me.labelPROTID = New System.Windows.Forms.Label
        Me.lblHmeromhnia = New System.Windows.Forms.Label
        Me.txt_TODAYS_DATE = New PACONTROLS.txtMyDate
        Me.frm_ANAL = New System.Windows.Forms.GroupBox
        Me.lvw_PYR_ASF_ANAL = New System.Windows.Forms.ListView
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader25 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader26 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader27 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader28 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader29 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader30 = New System.Windows.Forms.ColumnHeader
        Me.cmdOK = New System.Windows.Forms.Button
        Me.lblPROSFID = New System.Windows.Forms.Label
        Me.labelPROSFID = New System.Windows.Forms.Label
        Me.tabMASTER = New C1.Win.C1Command.C1DockingTab
        Me.tab_PYR_ASF_BAS = New C1.Win.C1Command.C1DockingTabPage
        Me.tab_PYR_ASF_EKP_EPI = New C1.Win.C1Command.C1DockingTabPage
        Me.tab_PYR_ASF_LOIPA = New C1.Win.C1Command.C1DockingTabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.cmb_ETH_ADEIAS = New System.Windows.Forms.ComboBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.frmDIARKEIA.SuspendLayout()
        Me.frmKATSYMBAS.SuspendLayout()
        Me.frmAKSIES.SuspendLayout()
        Me.frmKALYPSEIS.SuspendLayout()
        Me.frm_EKPTOS.SuspendLayout()
        Me.frm_EPIVAR.SuspendLayout()
        Me.frmSTOIXEIAASFAL.SuspendLayout()
        Me.frmSTOIXEIAODOY.SuspendLayout()
        Me.frmPELATHS.SuspendLayout()
        Me.frmSYNERGA.SuspendLayout()
        Me.frmBOITHXWR.SuspendLayout()
        CType(Me.C1BoithXorGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CommandDock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1CommandDock.SuspendLayout()
        CType(Me.C1CommandHolder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frm_ANAL.SuspendLayout()
        CType(Me.tabMASTER, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMASTER.SuspendLayout()
        Me.tab_PYR_ASF_BAS.SuspendLayout()
        Me.tab_PYR_ASF_EKP_EPI.SuspendLayout()
        Me.tab_PYR_ASF_LOIPA.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Red
        Me.lblStatus.Location = New System.Drawing.Point(0, 445)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(753, 20)
        Me.lblStatus.TabIndex = 24
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Magenta
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        '
        'frmDIARKEIA
        '
        Me.frmDIARKEIA.Controls.Add(Me.cmb_PYR_ASF_DIARK)
        Me.frmDIARKEIA.Controls.Add(Me.Label13)
        Me.frmDIARKEIA.Controls.Add(Me.txt_PYR_ASF_HM_LHKS)
        Me.frmDIARKEIA.Controls.Add(Me.txt_PYR_ASF_HM_ENARKS)
        Me.frmDIARKEIA.Controls.Add(Me.Label20)
        Me.frmDIARKEIA.Controls.Add(Me.Label22)
        Me.frmDIARKEIA.Controls.Add(Me.lbl_PYR_ASF_PRA_BAS_DIKEO)
        Me.frmDIARKEIA.Controls.Add(Me.txt_PYR_ASF_PRA_BAS_DIKEO)
        Me.frmDIARKEIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmDIARKEIA.Location = New System.Drawing.Point(0, 1)
        Me.frmDIARKEIA.Name = "frmDIARKEIA"
        Me.frmDIARKEIA.Size = New System.Drawing.Size(322, 63)
        Me.frmDIARKEIA.TabIndex = 0
        Me.frmDIARKEIA.TabStop = False
        Me.frmDIARKEIA.Text = "Διάρκεια-Ημερομηνίες"
        '
        'cmb_PYR_ASF_DIARK
        '
        Me.cmb_PYR_ASF_DIARK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PYR_ASF_DIARK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_PYR_ASF_DIARK.ItemHeight = 13
        Me.cmb_PYR_ASF_DIARK.Items.AddRange(New Object() {"06=Εξάμηνο", "12=Ετήσιο"})
        Me.cmb_PYR_ASF_DIARK.Location = New System.Drawing.Point(52, 16)
        Me.cmb_PYR_ASF_DIARK.Name = "cmb_PYR_ASF_DIARK"
        Me.cmb_PYR_ASF_DIARK.Size = New System.Drawing.Size(108, 21)
        Me.cmb_PYR_ASF_DIARK.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label13.Location = New System.Drawing.Point(5, 18)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(69, 16)
        Me.Label13.TabIndex = 95
        Me.Label13.Text = "Διάρκεια"
        '
        'txt_PYR_ASF_HM_LHKS
        '
        Me.txt_PYR_ASF_HM_LHKS.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PYR_ASF_HM_LHKS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_HM_LHKS.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.Numbers_only
        Me.txt_PYR_ASF_HM_LHKS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_HM_LHKS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_HM_LHKS.Force_Input_Date = False
        Me.txt_PYR_ASF_HM_LHKS.Location = New System.Drawing.Point(230, 39)
        Me.txt_PYR_ASF_HM_LHKS.MaxLength = 10
        Me.txt_PYR_ASF_HM_LHKS.MyBackColor = System.Drawing.Color.White
        Me.txt_PYR_ASF_HM_LHKS.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_HM_LHKS.MyForeColor = System.Drawing.Color.Black
        Me.txt_PYR_ASF_HM_LHKS.MyText = "00/00/0000"
        Me.txt_PYR_ASF_HM_LHKS.Name = "txt_PYR_ASF_HM_LHKS"
        Me.txt_PYR_ASF_HM_LHKS.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PYR_ASF_HM_LHKS.Read_Only = False
        Me.txt_PYR_ASF_HM_LHKS.Size = New System.Drawing.Size(87, 20)
        Me.txt_PYR_ASF_HM_LHKS.TabIndex = 2
        Me.txt_PYR_ASF_HM_LHKS.ToolTipText = ""
        '
        'txt_PYR_ASF_HM_ENARKS
        '
        Me.txt_PYR_ASF_HM_ENARKS.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PYR_ASF_HM_ENARKS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_HM_ENARKS.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.Numbers_only
        Me.txt_PYR_ASF_HM_ENARKS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_HM_ENARKS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_HM_ENARKS.Force_Input_Date = False
        Me.txt_PYR_ASF_HM_ENARKS.Location = New System.Drawing.Point(230, 16)
        Me.txt_PYR_ASF_HM_ENARKS.MaxLength = 10
        Me.txt_PYR_ASF_HM_ENARKS.MyBackColor = System.Drawing.Color.White
        Me.txt_PYR_ASF_HM_ENARKS.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_HM_ENARKS.MyForeColor = System.Drawing.Color.Black
        Me.txt_PYR_ASF_HM_ENARKS.MyText = "00/00/0000"
        Me.txt_PYR_ASF_HM_ENARKS.Name = "txt_PYR_ASF_HM_ENARKS"
        Me.txt_PYR_ASF_HM_ENARKS.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PYR_ASF_HM_ENARKS.Read_Only = False
        Me.txt_PYR_ASF_HM_ENARKS.Size = New System.Drawing.Size(86, 20)
        Me.txt_PYR_ASF_HM_ENARKS.TabIndex = 1
        Me.txt_PYR_ASF_HM_ENARKS.ToolTipText = ""
        '
        'Label20
        '
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label20.Location = New System.Drawing.Point(162, 41)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(67, 16)
        Me.Label20.TabIndex = 71
        Me.Label20.Text = "Ημ.Λήξης"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label22.Location = New System.Drawing.Point(162, 18)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(67, 16)
        Me.Label22.TabIndex = 70
        Me.Label22.Text = "Ημ.Έναρξης"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_PYR_ASF_PRA_BAS_DIKEO
        '
        Me.lbl_PYR_ASF_PRA_BAS_DIKEO.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lbl_PYR_ASF_PRA_BAS_DIKEO.Location = New System.Drawing.Point(5, 43)
        Me.lbl_PYR_ASF_PRA_BAS_DIKEO.Name = "lbl_PYR_ASF_PRA_BAS_DIKEO"
        Me.lbl_PYR_ASF_PRA_BAS_DIKEO.Size = New System.Drawing.Size(66, 14)
        Me.lbl_PYR_ASF_PRA_BAS_DIKEO.TabIndex = 70
        Me.lbl_PYR_ASF_PRA_BAS_DIKEO.Text = "Δικαίωμα %"
        '
        'txt_PYR_ASF_PRA_BAS_DIKEO
        '
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.EnableArrowKeys = True
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.Location = New System.Drawing.Point(111, 39)
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.MyDecimalPlaces = 0
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.MyIncrement = CType(1, Long)
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.MyMax = CType(99, Long)
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.MyMin = CType(0, Long)
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.MyThousandsSeparator = False
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.MyValue = CType(0, Long)
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.Name = "txt_PYR_ASF_PRA_BAS_DIKEO"
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.Read_Only = False
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.Size = New System.Drawing.Size(49, 21)
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.TabIndex = 1
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.ToolTipText = Nothing
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        '
        'frmKATSYMBAS
        '
        Me.frmKATSYMBAS.Controls.Add(Me.cmb_ETH_ADEIAS)
        Me.frmKATSYMBAS.Controls.Add(Me.txt_PYR_ASF_IPPOI)
        Me.frmKATSYMBAS.Controls.Add(Me.Label56)
        Me.frmKATSYMBAS.Controls.Add(Me.frmAKSIES)
        Me.frmKATSYMBAS.Controls.Add(Me.txt_PYR_ASF_SYS4)
        Me.frmKATSYMBAS.Controls.Add(Me.txt_PYR_ASF_SYS3)
        Me.frmKATSYMBAS.Controls.Add(Me.txt_PYR_ASF_SYS2)
        Me.frmKATSYMBAS.Controls.Add(Me.txt_PYR_ASF_SYS1)
        Me.frmKATSYMBAS.Controls.Add(Me.txt_PYR_ASF_PLITH_OROF)
        Me.frmKATSYMBAS.Controls.Add(Me.Label65)
        Me.frmKATSYMBAS.Controls.Add(Me.Label47)
        Me.frmKATSYMBAS.Controls.Add(Me.Label46)
        Me.frmKATSYMBAS.Controls.Add(Me.Label32)
        Me.frmKATSYMBAS.Controls.Add(Me.Label45)
        Me.frmKATSYMBAS.Controls.Add(Me.cmdArrangeKalypseis)
        Me.frmKATSYMBAS.Controls.Add(Me.cmb_PYR_ASF_KATHG_KIN)
        Me.frmKATSYMBAS.Controls.Add(Me.txt_PYR_ASF_ETOS_KATAS)
        Me.frmKATSYMBAS.Controls.Add(Me.txt_PYR_ASF_SQM)
        Me.frmKATSYMBAS.Controls.Add(Me.txt_PYR_ASF_KEFAL)
        Me.frmKATSYMBAS.Controls.Add(Me.Label39)
        Me.frmKATSYMBAS.Controls.Add(Me.Label84)
        Me.frmKATSYMBAS.Controls.Add(Me.cmb_PYR_ASF_EIDKATAS)
        Me.frmKATSYMBAS.Controls.Add(Me.lblEIDKATAS)
        Me.frmKATSYMBAS.Controls.Add(Me.lbl_PYR_ASF_OXHM_OLIKA)
        Me.frmKATSYMBAS.Controls.Add(Me.lbl_PYR_ASF_OXHM_KATHARA)
        Me.frmKATSYMBAS.Controls.Add(Me.lbl_PYR_ASF_PLHTH_KALYPS)
        Me.frmKATSYMBAS.Controls.Add(Me.Label52)
        Me.frmKATSYMBAS.Controls.Add(Me.lblOLIKA)
        Me.frmKATSYMBAS.Controls.Add(Me.lblKATH)
        Me.frmKATSYMBAS.Controls.Add(Me.Label3)
        Me.frmKATSYMBAS.Controls.Add(Me.Label57)
        Me.frmKATSYMBAS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmKATSYMBAS.Location = New System.Drawing.Point(0, 64)
        Me.frmKATSYMBAS.Name = "frmKATSYMBAS"
        Me.frmKATSYMBAS.Size = New System.Drawing.Size(322, 323)
        Me.frmKATSYMBAS.TabIndex = 0
        Me.frmKATSYMBAS.TabStop = False
        Me.frmKATSYMBAS.Text = "Στοιχεία Ασφαλιζομένου Αντικειμένου"
        '
        'txt_PYR_ASF_IPPOI
        '
        Me.txt_PYR_ASF_IPPOI.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_IPPOI.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_IPPOI.EnableArrowKeys = True
        Me.txt_PYR_ASF_IPPOI.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_IPPOI.Location = New System.Drawing.Point(254, 58)
        Me.txt_PYR_ASF_IPPOI.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_PYR_ASF_IPPOI.MyDecimalPlaces = 0
        Me.txt_PYR_ASF_IPPOI.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_IPPOI.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_PYR_ASF_IPPOI.MyIncrement = CType(1, Long)
        Me.txt_PYR_ASF_IPPOI.MyMax = CType(999, Long)
        Me.txt_PYR_ASF_IPPOI.MyMin = CType(0, Long)
        Me.txt_PYR_ASF_IPPOI.MyThousandsSeparator = True
        Me.txt_PYR_ASF_IPPOI.MyValue = CType(0, Long)
        Me.txt_PYR_ASF_IPPOI.Name = "txt_PYR_ASF_IPPOI"
        Me.txt_PYR_ASF_IPPOI.Read_Only = False
        Me.txt_PYR_ASF_IPPOI.Size = New System.Drawing.Size(63, 22)
        Me.txt_PYR_ASF_IPPOI.TabIndex = 2
        Me.txt_PYR_ASF_IPPOI.ToolTipText = Nothing
        Me.txt_PYR_ASF_IPPOI.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        '
        'Label56
        '
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label56.Location = New System.Drawing.Point(5, 60)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(246, 17)
        Me.Label56.TabIndex = 152
        Me.Label56.Text = "Ισχύς σε Ίππους (Κυρίων και Βοηθ.Μηχανών)"
        '
        'frmAKSIES
        '
        Me.frmAKSIES.Controls.Add(Me.txt_PYR_ASF_MAIN_ENG_AKSIA)
        Me.frmAKSIES.Controls.Add(Me.txt_PYR_ASF_TRAIL_AKSIA)
        Me.frmAKSIES.Controls.Add(Me.txt_PYR_ASF_COMM_VALUE)
        Me.frmAKSIES.Controls.Add(Me.txt_PYR_ASF_PRANT_AKSIA)
        Me.frmAKSIES.Controls.Add(Me.txt_PYR_ASF_LEMB_AKSIA)
        Me.frmAKSIES.Controls.Add(Me.txt_PYR_ASF_EKSOPL_AKSIA)
        Me.frmAKSIES.Controls.Add(Me.Label55)
        Me.frmAKSIES.Controls.Add(Me.Label54)
        Me.frmAKSIES.Controls.Add(Me.Label53)
        Me.frmAKSIES.Controls.Add(Me.Label50)
        Me.frmAKSIES.Controls.Add(Me.Label36)
        Me.frmAKSIES.Controls.Add(Me.Label34)
        Me.frmAKSIES.Location = New System.Drawing.Point(1, 193)
        Me.frmAKSIES.Name = "frmAKSIES"
        Me.frmAKSIES.Size = New System.Drawing.Size(321, 85)
        Me.frmAKSIES.TabIndex = 9
        Me.frmAKSIES.TabStop = False
        Me.frmAKSIES.Text = "Ασφαλιζόμενες Αξίες"
        '
        'txt_PYR_ASF_MAIN_ENG_AKSIA
        '
        Me.txt_PYR_ASF_MAIN_ENG_AKSIA.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_MAIN_ENG_AKSIA.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_MAIN_ENG_AKSIA.EnableArrowKeys = True
        Me.txt_PYR_ASF_MAIN_ENG_AKSIA.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_MAIN_ENG_AKSIA.Location = New System.Drawing.Point(80, 37)
        Me.txt_PYR_ASF_MAIN_ENG_AKSIA.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_PYR_ASF_MAIN_ENG_AKSIA.MyDecimalPlaces = 0
        Me.txt_PYR_ASF_MAIN_ENG_AKSIA.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_MAIN_ENG_AKSIA.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_PYR_ASF_MAIN_ENG_AKSIA.MyIncrement = CType(1000, Long)
        Me.txt_PYR_ASF_MAIN_ENG_AKSIA.MyMax = CType(9999999, Long)
        Me.txt_PYR_ASF_MAIN_ENG_AKSIA.MyMin = CType(0, Long)
        Me.txt_PYR_ASF_MAIN_ENG_AKSIA.MyThousandsSeparator = True
        Me.txt_PYR_ASF_MAIN_ENG_AKSIA.MyValue = CType(0, Long)
        Me.txt_PYR_ASF_MAIN_ENG_AKSIA.Name = "txt_PYR_ASF_MAIN_ENG_AKSIA"
        Me.txt_PYR_ASF_MAIN_ENG_AKSIA.Read_Only = False
        Me.txt_PYR_ASF_MAIN_ENG_AKSIA.Size = New System.Drawing.Size(74, 22)
        Me.txt_PYR_ASF_MAIN_ENG_AKSIA.TabIndex = 1
        Me.txt_PYR_ASF_MAIN_ENG_AKSIA.ToolTipText = Nothing
        Me.txt_PYR_ASF_MAIN_ENG_AKSIA.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        '
        'txt_PYR_ASF_TRAIL_AKSIA
        '
        Me.txt_PYR_ASF_TRAIL_AKSIA.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_TRAIL_AKSIA.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_TRAIL_AKSIA.EnableArrowKeys = True
        Me.txt_PYR_ASF_TRAIL_AKSIA.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_TRAIL_AKSIA.Location = New System.Drawing.Point(80, 59)
        Me.txt_PYR_ASF_TRAIL_AKSIA.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_PYR_ASF_TRAIL_AKSIA.MyDecimalPlaces = 0
        Me.txt_PYR_ASF_TRAIL_AKSIA.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_TRAIL_AKSIA.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_PYR_ASF_TRAIL_AKSIA.MyIncrement = CType(1000, Long)
        Me.txt_PYR_ASF_TRAIL_AKSIA.MyMax = CType(9999999, Long)
        Me.txt_PYR_ASF_TRAIL_AKSIA.MyMin = CType(0, Long)
        Me.txt_PYR_ASF_TRAIL_AKSIA.MyThousandsSeparator = True
        Me.txt_PYR_ASF_TRAIL_AKSIA.MyValue = CType(0, Long)
        Me.txt_PYR_ASF_TRAIL_AKSIA.Name = "txt_PYR_ASF_TRAIL_AKSIA"
        Me.txt_PYR_ASF_TRAIL_AKSIA.Read_Only = False
        Me.txt_PYR_ASF_TRAIL_AKSIA.Size = New System.Drawing.Size(74, 22)
        Me.txt_PYR_ASF_TRAIL_AKSIA.TabIndex = 2
        Me.txt_PYR_ASF_TRAIL_AKSIA.ToolTipText = Nothing
        Me.txt_PYR_ASF_TRAIL_AKSIA.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        '
        'txt_PYR_ASF_COMM_VALUE
        '
        Me.txt_PYR_ASF_COMM_VALUE.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_COMM_VALUE.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_COMM_VALUE.EnableArrowKeys = True
        Me.txt_PYR_ASF_COMM_VALUE.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_COMM_VALUE.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_COMM_VALUE.Location = New System.Drawing.Point(80, 16)
        Me.txt_PYR_ASF_COMM_VALUE.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_PYR_ASF_COMM_VALUE.MyDecimalPlaces = 0
        Me.txt_PYR_ASF_COMM_VALUE.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_COMM_VALUE.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_PYR_ASF_COMM_VALUE.MyIncrement = CType(1000, Long)
        Me.txt_PYR_ASF_COMM_VALUE.MyMax = CType(9999999, Long)
        Me.txt_PYR_ASF_COMM_VALUE.MyMin = CType(0, Long)
        Me.txt_PYR_ASF_COMM_VALUE.MyThousandsSeparator = True
        Me.txt_PYR_ASF_COMM_VALUE.MyValue = CType(0, Long)
        Me.txt_PYR_ASF_COMM_VALUE.Name = "txt_PYR_ASF_COMM_VALUE"
        Me.txt_PYR_ASF_COMM_VALUE.Read_Only = False
        Me.txt_PYR_ASF_COMM_VALUE.Size = New System.Drawing.Size(74, 21)
        Me.txt_PYR_ASF_COMM_VALUE.TabIndex = 0
        Me.txt_PYR_ASF_COMM_VALUE.ToolTipText = Nothing
        Me.txt_PYR_ASF_COMM_VALUE.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        '
        'txt_PYR_ASF_PRANT_AKSIA
        '
        Me.txt_PYR_ASF_PRANT_AKSIA.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_PRANT_AKSIA.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_PRANT_AKSIA.EnableArrowKeys = True
        Me.txt_PYR_ASF_PRANT_AKSIA.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_PRANT_AKSIA.Location = New System.Drawing.Point(254, 37)
        Me.txt_PYR_ASF_PRANT_AKSIA.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_PYR_ASF_PRANT_AKSIA.MyDecimalPlaces = 0
        Me.txt_PYR_ASF_PRANT_AKSIA.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_PRANT_AKSIA.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_PYR_ASF_PRANT_AKSIA.MyIncrement = CType(1000, Long)
        Me.txt_PYR_ASF_PRANT_AKSIA.MyMax = CType(9999999, Long)
        Me.txt_PYR_ASF_PRANT_AKSIA.MyMin = CType(0, Long)
        Me.txt_PYR_ASF_PRANT_AKSIA.MyThousandsSeparator = True
        Me.txt_PYR_ASF_PRANT_AKSIA.MyValue = CType(0, Long)
        Me.txt_PYR_ASF_PRANT_AKSIA.Name = "txt_PYR_ASF_PRANT_AKSIA"
        Me.txt_PYR_ASF_PRANT_AKSIA.Read_Only = False
        Me.txt_PYR_ASF_PRANT_AKSIA.Size = New System.Drawing.Size(65, 22)
        Me.txt_PYR_ASF_PRANT_AKSIA.TabIndex = 4
        Me.txt_PYR_ASF_PRANT_AKSIA.ToolTipText = Nothing
        Me.txt_PYR_ASF_PRANT_AKSIA.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        '
        'txt_PYR_ASF_LEMB_AKSIA
        '
        Me.txt_PYR_ASF_LEMB_AKSIA.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_LEMB_AKSIA.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_LEMB_AKSIA.EnableArrowKeys = True
        Me.txt_PYR_ASF_LEMB_AKSIA.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_LEMB_AKSIA.Location = New System.Drawing.Point(254, 59)
        Me.txt_PYR_ASF_LEMB_AKSIA.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_PYR_ASF_LEMB_AKSIA.MyDecimalPlaces = 0
        Me.txt_PYR_ASF_LEMB_AKSIA.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_LEMB_AKSIA.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_PYR_ASF_LEMB_AKSIA.MyIncrement = CType(1000, Long)
        Me.txt_PYR_ASF_LEMB_AKSIA.MyMax = CType(9999999, Long)
        Me.txt_PYR_ASF_LEMB_AKSIA.MyMin = CType(0, Long)
        Me.txt_PYR_ASF_LEMB_AKSIA.MyThousandsSeparator = True
        Me.txt_PYR_ASF_LEMB_AKSIA.MyValue = CType(0, Long)
        Me.txt_PYR_ASF_LEMB_AKSIA.Name = "txt_PYR_ASF_LEMB_AKSIA"
        Me.txt_PYR_ASF_LEMB_AKSIA.Read_Only = False
        Me.txt_PYR_ASF_LEMB_AKSIA.Size = New System.Drawing.Size(64, 22)
        Me.txt_PYR_ASF_LEMB_AKSIA.TabIndex = 5
        Me.txt_PYR_ASF_LEMB_AKSIA.ToolTipText = Nothing
        Me.txt_PYR_ASF_LEMB_AKSIA.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        '
        'txt_PYR_ASF_EKSOPL_AKSIA
        '
        Me.txt_PYR_ASF_EKSOPL_AKSIA.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_EKSOPL_AKSIA.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_EKSOPL_AKSIA.EnableArrowKeys = True
        Me.txt_PYR_ASF_EKSOPL_AKSIA.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_EKSOPL_AKSIA.Location = New System.Drawing.Point(254, SKAFKLADOS)
        Me.txt_PYR_ASF_EKSOPL_AKSIA.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_PYR_ASF_EKSOPL_AKSIA.MyDecimalPlaces = 0
        Me.txt_PYR_ASF_EKSOPL_AKSIA.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_EKSOPL_AKSIA.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_PYR_ASF_EKSOPL_AKSIA.MyIncrement = CType(1000, Long)
        Me.txt_PYR_ASF_EKSOPL_AKSIA.MyMax = CType(9999999, Long)
        Me.txt_PYR_ASF_EKSOPL_AKSIA.MyMin = CType(0, Long)
        Me.txt_PYR_ASF_EKSOPL_AKSIA.MyThousandsSeparator = True
        Me.txt_PYR_ASF_EKSOPL_AKSIA.MyValue = CType(0, Long)
        Me.txt_PYR_ASF_EKSOPL_AKSIA.Name = "txt_PYR_ASF_EKSOPL_AKSIA"
        Me.txt_PYR_ASF_EKSOPL_AKSIA.Read_Only = False
        Me.txt_PYR_ASF_EKSOPL_AKSIA.Size = New System.Drawing.Size(64, 22)
        Me.txt_PYR_ASF_EKSOPL_AKSIA.TabIndex = 3
        Me.txt_PYR_ASF_EKSOPL_AKSIA.ToolTipText = Nothing
        Me.txt_PYR_ASF_EKSOPL_AKSIA.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        '
        'Label55
        '
        Me.Label55.ForeColor = System.Drawing.Color.Black
        Me.Label55.Location = New System.Drawing.Point(5, 62)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(89, SKAFKLADOS)
        Me.Label55.TabIndex = 155
        Me.Label55.Text = "Τρέιλερ"
        '
        'Label54
        '
        Me.Label54.ForeColor = System.Drawing.Color.Black
        Me.Label54.Location = New System.Drawing.Point(156, 40)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(89, SKAFKLADOS)
        Me.Label54.TabIndex = 154
        Me.Label54.Text = "Πρ.Αντικειμένων"
        '
        'Label53
        '
        Me.Label53.ForeColor = System.Drawing.Color.Black
        Me.Label53.Location = New System.Drawing.Point(156, 18)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(89, SKAFKLADOS)
        Me.Label53.TabIndex = 153
        Me.Label53.Text = "Εξοπλισμού"
        '
        'Label50
        '
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Location = New System.Drawing.Point(156, 61)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(105, 16)
        Me.Label50.TabIndex = 152
        Me.Label50.Text = "Βοηθ.Μηχ./Λέμβων"
        '
        'Label36
        '
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(5, 41)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(89, SKAFKLADOS)
        Me.Label36.TabIndex = 151
        Me.Label36.Text = "Κυρ.Μηχανών"
        '
        'Label34
        '
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(5, 19)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(89, SKAFKLADOS)
        Me.Label34.TabIndex = 150
        Me.Label34.Text = "Σκάφους"
        '
        'txt_PYR_ASF_SYS4
        '
        Me.txt_PYR_ASF_SYS4.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_SYS4.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_SYS4.EnableArrowKeys = True
        Me.txt_PYR_ASF_SYS4.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_SYS4.Location = New System.Drawing.Point(254, 80)
        Me.txt_PYR_ASF_SYS4.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_PYR_ASF_SYS4.MyDecimalPlaces = 2
        Me.txt_PYR_ASF_SYS4.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_SYS4.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_PYR_ASF_SYS4.MyIncrement = CType(1, Long)
        Me.txt_PYR_ASF_SYS4.MyMax = New Decimal(New Integer() {99999, 0, 0, 131072})
        Me.txt_PYR_ASF_SYS4.MyMin = CType(0, Long)
        Me.txt_PYR_ASF_SYS4.MyThousandsSeparator = False
        Me.txt_PYR_ASF_SYS4.MyValue = CType(0, Long)
        Me.txt_PYR_ASF_SYS4.Name = "txt_PYR_ASF_SYS4"
        Me.txt_PYR_ASF_SYS4.Read_Only = False
        Me.txt_PYR_ASF_SYS4.Size = New System.Drawing.Size(63, 21)
        Me.txt_PYR_ASF_SYS4.TabIndex = 4
        Me.txt_PYR_ASF_SYS4.ToolTipText = Nothing
        Me.txt_PYR_ASF_SYS4.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        '
        'txt_PYR_ASF_SYS3
        '
        Me.txt_PYR_ASF_SYS3.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_SYS3.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_SYS3.EnableArrowKeys = True
        Me.txt_PYR_ASF_SYS3.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_SYS3.Location = New System.Drawing.Point(82, 124)
        Me.txt_PYR_ASF_SYS3.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_PYR_ASF_SYS3.MyDecimalPlaces = 2
        Me.txt_PYR_ASF_SYS3.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_SYS3.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_PYR_ASF_SYS3.MyIncrement = CType(1, Long)
        Me.txt_PYR_ASF_SYS3.MyMax = New Decimal(New Integer() {99999, 0, 0, 131072})
        Me.txt_PYR_ASF_SYS3.MyMin = CType(0, Long)
        Me.txt_PYR_ASF_SYS3.MyThousandsSeparator = False
        Me.txt_PYR_ASF_SYS3.MyValue = CType(0, Long)
        Me.txt_PYR_ASF_SYS3.Name = "txt_PYR_ASF_SYS3"
        Me.txt_PYR_ASF_SYS3.Read_Only = False
        Me.txt_PYR_ASF_SYS3.Size = New System.Drawing.Size(68, 21)
        Me.txt_PYR_ASF_SYS3.TabIndex = 7
        Me.txt_PYR_ASF_SYS3.ToolTipText = Nothing
        Me.txt_PYR_ASF_SYS3.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.txt_PYR_ASF_SYS3.Visible = False
        '
        'txt_PYR_ASF_SYS2
        '
        Me.txt_PYR_ASF_SYS2.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_SYS2.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_SYS2.EnableArrowKeys = True
        Me.txt_PYR_ASF_SYS2.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_SYS2.Location = New System.Drawing.Point(254, 124)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
End Class
