Partial Public Class frm_PYRSYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_PYRSYNTOMH_NEW))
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
        Me.cmb_PYR_ASF_PLASTO = New System.Windows.Forms.ComboBox
        Me.txt_PYR_ASF_HM_AGOR = New PACONTROLS.txtMyDate
        Me.cmdArrangeKalypseis = New C1.Win.C1Input.C1Button
        Me.frmDEMCOADDKAL = New System.Windows.Forms.GroupBox
        Me.chklst_BRIVELIA_ADDKALYPS = New System.Windows.Forms.CheckedListBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.lbl_PYR_ASF_ZONES = New System.Windows.Forms.Label
        Me.cmb_PYR_ASF_ZONES = New System.Windows.Forms.ComboBox
        Me.txt_PYR_ASF_SQM = New PACONTROLS.txtMyString
        Me.txt_PYR_ASF_ETOS_KATAS = New PACONTROLS.txtMyString
        Me.lbl_PYR_ASF_PLHTH_KALYPS = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.txt_PYR_ASF_KEFAL = New PACONTROLS.txtMyNumber
        Me.lbl_PYR_ASF_KEFAL = New System.Windows.Forms.Label
        Me.txt_PYR_ASF_PER_COMM_VALUE = New PACONTROLS.txtMyNumber
        Me.Label84 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmb_PYR_ASF_KATHG_KIN = New System.Windows.Forms.ComboBox
        Me.txt_PYR_ASF_COMM_VALUE = New PACONTROLS.txtMyNumber
        Me.Label34 = New System.Windows.Forms.Label
        Me.lbl_PYR_ASF_OXHM_OLIKA = New System.Windows.Forms.Label
        Me.lbl_PYR_ASF_OXHM_KATHARA = New System.Windows.Forms.Label
        Me.lblOLIKA = New System.Windows.Forms.Label
        Me.lblKATH = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.cmb_PYR_ASF_EIDKATAS = New System.Windows.Forms.ComboBox
        Me.lblEIDKATAS = New System.Windows.Forms.Label
        Me.cmb_PYR_ASF_PIOTKATAS = New System.Windows.Forms.ComboBox
        Me.Label41 = New System.Windows.Forms.Label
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
        Me.txt_PYR_ASF_ODOS = New PACONTROLS.txtMyString
        Me.Label72 = New System.Windows.Forms.Label
        Me.txt_PYR_ASF_ODOARI = New PACONTROLS.txtMyString
        Me.Label51 = New System.Windows.Forms.Label
        Me.txt_PYR_ASF_TAXKO = New PACONTROLS.txtMyString
        Me.txt_PYR_ASF_PERIOX = New PACONTROLS.txtMyString
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.txt_PYR_ASF_OROF = New PACONTROLS.txtMyNumber
        Me.txt_PYR_ASF_PLITH_OROF = New PACONTROLS.txtMyNumber
        Me.Label80 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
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
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1CommandDock = New C1.Win.C1Command.C1CommandDock
        Me.IRPStandardToolBar = New C1.Win.C1Command.C1ToolBar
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
        Me.frmDIARKEIA.SuspendLayout()
        Me.frmKATSYMBAS.SuspendLayout()
        Me.frmDEMCOADDKAL.SuspendLayout()
        Me.frmKALYPSEIS.SuspendLayout()
        Me.frm_EKPTOS.SuspendLayout()
        Me.frm_EPIVAR.SuspendLayout()
        Me.frmSTOIXEIAASFAL.SuspendLayout()
        Me.frmSTOIXEIAODOY.SuspendLayout()
        Me.frmPELATHS.SuspendLayout()
        Me.frmSYNERGA.SuspendLayout()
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
        Me.frmDIARKEIA.Location = New System.Drawing.Point(2, 1)
        Me.frmDIARKEIA.Name = "frmDIARKEIA"
        Me.frmDIARKEIA.Size = New System.Drawing.Size(320, 63)
        Me.frmDIARKEIA.TabIndex = 0
        Me.frmDIARKEIA.TabStop = False
        Me.frmDIARKEIA.Text = "Διάρκεια-Ημερομηνίες"
        '
        'cmb_PYR_ASF_DIARK
        '
        Me.cmb_PYR_ASF_DIARK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PYR_ASF_DIARK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_PYR_ASF_DIARK.ItemHeight = 13
        Me.cmb_PYR_ASF_DIARK.Items.AddRange(New Object() {"03=Τρίμηνο", "06=Εξάμηνο", "12=Ετήσιο"})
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
        Me.txt_PYR_ASF_HM_LHKS.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.All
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
        Me.txt_PYR_ASF_HM_ENARKS.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.All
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
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.MyIncrement = 1
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.MyMax = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.MyMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.MyThousandsSeparator = False
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.MyValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.Name = "txt_PYR_ASF_PRA_BAS_DIKEO"
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.Read_Only = False
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.Size = New System.Drawing.Size(49, 21)
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.TabIndex = 1
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.ToolTipText = Nothing
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        '
        'frmKATSYMBAS
        '
        Me.frmKATSYMBAS.Controls.Add(Me.cmb_PYR_ASF_PLASTO)
        Me.frmKATSYMBAS.Controls.Add(Me.txt_PYR_ASF_HM_AGOR)
        Me.frmKATSYMBAS.Controls.Add(Me.cmdArrangeKalypseis)
        Me.frmKATSYMBAS.Controls.Add(Me.frmDEMCOADDKAL)
        Me.frmKATSYMBAS.Controls.Add(Me.cmb_PYR_ASF_KATHG_KIN)
        Me.frmKATSYMBAS.Controls.Add(Me.txt_PYR_ASF_COMM_VALUE)
        Me.frmKATSYMBAS.Controls.Add(Me.Label34)
        Me.frmKATSYMBAS.Controls.Add(Me.lbl_PYR_ASF_OXHM_OLIKA)
        Me.frmKATSYMBAS.Controls.Add(Me.lbl_PYR_ASF_OXHM_KATHARA)
        Me.frmKATSYMBAS.Controls.Add(Me.lblOLIKA)
        Me.frmKATSYMBAS.Controls.Add(Me.lblKATH)
        Me.frmKATSYMBAS.Controls.Add(Me.Label3)
        Me.frmKATSYMBAS.Controls.Add(Me.Label4)
        Me.frmKATSYMBAS.Controls.Add(Me.Label45)
        Me.frmKATSYMBAS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmKATSYMBAS.Location = New System.Drawing.Point(1, 64)
        Me.frmKATSYMBAS.Name = "frmKATSYMBAS"
        Me.frmKATSYMBAS.Size = New System.Drawing.Size(320, 323)
        Me.frmKATSYMBAS.TabIndex = 1
        Me.frmKATSYMBAS.TabStop = False
        Me.frmKATSYMBAS.Text = "Στοιχεία Ασφαλιζομένου Αντικειμένου"
        '
        'cmb_PYR_ASF_PLASTO
        '
        Me.cmb_PYR_ASF_PLASTO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PYR_ASF_PLASTO.ItemHeight = 13
        Me.cmb_PYR_ASF_PLASTO.Items.AddRange(New Object() {"1.Άνδρας", "2.Γυναίκα"})
        Me.cmb_PYR_ASF_PLASTO.Location = New System.Drawing.Point(103, 66)
        Me.cmb_PYR_ASF_PLASTO.Name = "cmb_PYR_ASF_PLASTO"
        Me.cmb_PYR_ASF_PLASTO.Size = New System.Drawing.Size(90, 21)
        Me.cmb_PYR_ASF_PLASTO.TabIndex = 2
        '
        'txt_PYR_ASF_HM_AGOR
        '
        Me.txt_PYR_ASF_HM_AGOR.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PYR_ASF_HM_AGOR.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_HM_AGOR.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.All
        Me.txt_PYR_ASF_HM_AGOR.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_HM_AGOR.Force_Input_Date = False
        Me.txt_PYR_ASF_HM_AGOR.Location = New System.Drawing.Point(103, 41)
        Me.txt_PYR_ASF_HM_AGOR.MaxLength = 10
        Me.txt_PYR_ASF_HM_AGOR.MyBackColor = System.Drawing.Color.White
        Me.txt_PYR_ASF_HM_AGOR.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_HM_AGOR.MyForeColor = System.Drawing.Color.Black
        Me.txt_PYR_ASF_HM_AGOR.MyText = "00/00/0000"
        Me.txt_PYR_ASF_HM_AGOR.Name = "txt_PYR_ASF_HM_AGOR"
        Me.txt_PYR_ASF_HM_AGOR.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PYR_ASF_HM_AGOR.Read_Only = False
        Me.txt_PYR_ASF_HM_AGOR.Size = New System.Drawing.Size(90, 20)
        Me.txt_PYR_ASF_HM_AGOR.TabIndex = 1
        Me.txt_PYR_ASF_HM_AGOR.ToolTipText = ""
        '
        'cmdArrangeKalypseis
        '
        Me.cmdArrangeKalypseis.FlatAppearance.BorderColor = System.Drawing.Color.Purple
        Me.cmdArrangeKalypseis.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmdArrangeKalypseis.Image = CType(resources.GetObject("cmdArrangeKalypseis.Image"), System.Drawing.Image)
        Me.cmdArrangeKalypseis.Location = New System.Drawing.Point(145, 289)
        Me.cmdArrangeKalypseis.Name = "cmdArrangeKalypseis"
        Me.cmdArrangeKalypseis.Size = New System.Drawing.Size(166, 23)
        Me.cmdArrangeKalypseis.TabIndex = 9
        Me.cmdArrangeKalypseis.Text = "Τιμολόγηση!"
        Me.cmdArrangeKalypseis.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdArrangeKalypseis.UseVisualStyleBackColor = True
        Me.cmdArrangeKalypseis.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2003
        '
        'frmDEMCOADDKAL
        '
        Me.frmDEMCOADDKAL.Controls.Add(Me.chklst_BRIVELIA_ADDKALYPS)
        Me.frmDEMCOADDKAL.Controls.Add(Me.Label52)
        Me.frmDEMCOADDKAL.Controls.Add(Me.lbl_PYR_ASF_ZONES)
        Me.frmDEMCOADDKAL.Controls.Add(Me.cmb_PYR_ASF_ZONES)
        Me.frmDEMCOADDKAL.Controls.Add(Me.txt_PYR_ASF_SQM)
        Me.frmDEMCOADDKAL.Controls.Add(Me.txt_PYR_ASF_ETOS_KATAS)
        Me.frmDEMCOADDKAL.Controls.Add(Me.lbl_PYR_ASF_PLHTH_KALYPS)
        Me.frmDEMCOADDKAL.Controls.Add(Me.Label39)
        Me.frmDEMCOADDKAL.Controls.Add(Me.txt_PYR_ASF_KEFAL)
        Me.frmDEMCOADDKAL.Controls.Add(Me.lbl_PYR_ASF_KEFAL)
        Me.frmDEMCOADDKAL.Controls.Add(Me.txt_PYR_ASF_PER_COMM_VALUE)
        Me.frmDEMCOADDKAL.Controls.Add(Me.Label84)
        Me.frmDEMCOADDKAL.Controls.Add(Me.Label1)
        Me.frmDEMCOADDKAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmDEMCOADDKAL.Location = New System.Drawing.Point(104, 163)
        Me.frmDEMCOADDKAL.Name = "frmDEMCOADDKAL"
        Me.frmDEMCOADDKAL.Size = New System.Drawing.Size(78, 63)
        Me.frmDEMCOADDKAL.TabIndex = 8
        Me.frmDEMCOADDKAL.TabStop = False
        Me.frmDEMCOADDKAL.Text = "Συμπληρωματικές Καλύψεις"
        Me.frmDEMCOADDKAL.Visible = False
        '
        'chklst_BRIVELIA_ADDKALYPS
        '
        Me.chklst_BRIVELIA_ADDKALYPS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.chklst_BRIVELIA_ADDKALYPS.Items.AddRange(New Object() {"Καιρικών Φαινομένων", "Κλοπής", "Αστικής Ευθύνης", "Σεισμού-Έκρηξης Ηφαιστείου", "Παροχών Στεγαστικού Δανείου", "Ποιοτικής Αλλοίωσης Εμπορευμάτων και Α΄Υλών", "Βραχυκυκλώματος Πάγιου Εξοπλισμού", "Διάρρηξης Χρηματοκιβωτίου"})
        Me.chklst_BRIVELIA_ADDKALYPS.Location = New System.Drawing.Point(8, 11)
        Me.chklst_BRIVELIA_ADDKALYPS.Name = "chklst_BRIVELIA_ADDKALYPS"
        Me.chklst_BRIVELIA_ADDKALYPS.Size = New System.Drawing.Size(115, 52)
        Me.chklst_BRIVELIA_ADDKALYPS.TabIndex = 6
        '
        'Label52
        '
        Me.Label52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label52.Location = New System.Drawing.Point(53, 71)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(99, 13)
        Me.Label52.TabIndex = 116
        Me.Label52.Text = "Πλήθος Καλύψεων"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_PYR_ASF_ZONES
        '
        Me.lbl_PYR_ASF_ZONES.ForeColor = System.Drawing.Color.MediumBlue
        Me.lbl_PYR_ASF_ZONES.Location = New System.Drawing.Point(26, 99)
        Me.lbl_PYR_ASF_ZONES.Name = "lbl_PYR_ASF_ZONES"
        Me.lbl_PYR_ASF_ZONES.Size = New System.Drawing.Size(95, 16)
        Me.lbl_PYR_ASF_ZONES.TabIndex = 131
        Me.lbl_PYR_ASF_ZONES.Text = "Ζώνη Σεισμού"
        '
        'cmb_PYR_ASF_ZONES
        '
        Me.cmb_PYR_ASF_ZONES.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PYR_ASF_ZONES.Items.AddRange(New Object() {"ΟΔΟΣ", "ΠΛΑΤΕΙΑ", "ΣΤΟΑ", "ΧΩΡΙΟ", "ΠΑΡΟΔΟΣ"})
        Me.cmb_PYR_ASF_ZONES.Location = New System.Drawing.Point(112, 109)
        Me.cmb_PYR_ASF_ZONES.Name = "cmb_PYR_ASF_ZONES"
        Me.cmb_PYR_ASF_ZONES.Size = New System.Drawing.Size(74, 21)
        Me.cmb_PYR_ASF_ZONES.TabIndex = 5
        '
        'txt_PYR_ASF_SQM
        '
        Me.txt_PYR_ASF_SQM.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_SQM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_SQM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.OnlyNumeric
        Me.txt_PYR_ASF_SQM.F4Zoom = False
        Me.txt_PYR_ASF_SQM.F8F4Zoom = False
        Me.txt_PYR_ASF_SQM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_SQM.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_SQM.Location = New System.Drawing.Point(215, 34)
        Me.txt_PYR_ASF_SQM.MaxLength = 4
        Me.txt_PYR_ASF_SQM.MyBackColor = System.Drawing.Color.White
        Me.txt_PYR_ASF_SQM.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_PYR_ASF_SQM.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_SQM.MyForeColor = System.Drawing.Color.Black
        Me.txt_PYR_ASF_SQM.MyMultiLine = False
        Me.txt_PYR_ASF_SQM.MyText = ""
        Me.txt_PYR_ASF_SQM.Name = "txt_PYR_ASF_SQM"
        Me.txt_PYR_ASF_SQM.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PYR_ASF_SQM.Read_Only = False
        Me.txt_PYR_ASF_SQM.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PYR_ASF_SQM.Size = New System.Drawing.Size(48, 20)
        Me.txt_PYR_ASF_SQM.TabIndex = 4
        Me.txt_PYR_ASF_SQM.ToolTipText = ""
        '
        'txt_PYR_ASF_ETOS_KATAS
        '
        Me.txt_PYR_ASF_ETOS_KATAS.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_ETOS_KATAS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_ETOS_KATAS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.OnlyNumeric
        Me.txt_PYR_ASF_ETOS_KATAS.F4Zoom = False
        Me.txt_PYR_ASF_ETOS_KATAS.F8F4Zoom = False
        Me.txt_PYR_ASF_ETOS_KATAS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_ETOS_KATAS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_ETOS_KATAS.Location = New System.Drawing.Point(199, 62)
        Me.txt_PYR_ASF_ETOS_KATAS.MaxLength = 4
        Me.txt_PYR_ASF_ETOS_KATAS.MyBackColor = System.Drawing.Color.White
        Me.txt_PYR_ASF_ETOS_KATAS.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_PYR_ASF_ETOS_KATAS.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_ETOS_KATAS.MyForeColor = System.Drawing.Color.Black
        Me.txt_PYR_ASF_ETOS_KATAS.MyMultiLine = False
        Me.txt_PYR_ASF_ETOS_KATAS.MyText = ""
        Me.txt_PYR_ASF_ETOS_KATAS.Name = "txt_PYR_ASF_ETOS_KATAS"
        Me.txt_PYR_ASF_ETOS_KATAS.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PYR_ASF_ETOS_KATAS.Read_Only = False
        Me.txt_PYR_ASF_ETOS_KATAS.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PYR_ASF_ETOS_KATAS.Size = New System.Drawing.Size(45, 20)
        Me.txt_PYR_ASF_ETOS_KATAS.TabIndex = 3
        Me.txt_PYR_ASF_ETOS_KATAS.ToolTipText = ""
        '
        'lbl_PYR_ASF_PLHTH_KALYPS
        '
        Me.lbl_PYR_ASF_PLHTH_KALYPS.BackColor = System.Drawing.Color.White
        Me.lbl_PYR_ASF_PLHTH_KALYPS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PYR_ASF_PLHTH_KALYPS.ForeColor = System.Drawing.Color.Blue
        Me.lbl_PYR_ASF_PLHTH_KALYPS.Location = New System.Drawing.Point(150, 70)
        Me.lbl_PYR_ASF_PLHTH_KALYPS.Name = "lbl_PYR_ASF_PLHTH_KALYPS"
        Me.lbl_PYR_ASF_PLHTH_KALYPS.Size = New System.Drawing.Size(32, 18)
        Me.lbl_PYR_ASF_PLHTH_KALYPS.TabIndex = 114
        Me.lbl_PYR_ASF_PLHTH_KALYPS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label39.Location = New System.Drawing.Point(124, 37)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(91, 14)
        Me.Label39.TabIndex = 97
        Me.Label39.Text = "Επιφάνεια σε m2"
        '
        'txt_PYR_ASF_KEFAL
        '
        Me.txt_PYR_ASF_KEFAL.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_KEFAL.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_KEFAL.EnableArrowKeys = True
        Me.txt_PYR_ASF_KEFAL.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_KEFAL.Location = New System.Drawing.Point(143, 90)
        Me.txt_PYR_ASF_KEFAL.MyBackColor = System.Drawing.Color.White
        Me.txt_PYR_ASF_KEFAL.MyDecimalPlaces = 0
        Me.txt_PYR_ASF_KEFAL.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_KEFAL.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_PYR_ASF_KEFAL.MyIncrement = 1000
        Me.txt_PYR_ASF_KEFAL.MyMax = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.txt_PYR_ASF_KEFAL.MyMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_PYR_ASF_KEFAL.MyThousandsSeparator = True
        Me.txt_PYR_ASF_KEFAL.MyValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_PYR_ASF_KEFAL.Name = "txt_PYR_ASF_KEFAL"
        Me.txt_PYR_ASF_KEFAL.Read_Only = False
        Me.txt_PYR_ASF_KEFAL.Size = New System.Drawing.Size(46, 20)
        Me.txt_PYR_ASF_KEFAL.TabIndex = 8
        Me.txt_PYR_ASF_KEFAL.ToolTipText = Nothing
        Me.txt_PYR_ASF_KEFAL.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        '
        'lbl_PYR_ASF_KEFAL
        '
        Me.lbl_PYR_ASF_KEFAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_PYR_ASF_KEFAL.Location = New System.Drawing.Point(102, 98)
        Me.lbl_PYR_ASF_KEFAL.Name = "lbl_PYR_ASF_KEFAL"
        Me.lbl_PYR_ASF_KEFAL.Size = New System.Drawing.Size(42, 14)
        Me.lbl_PYR_ASF_KEFAL.TabIndex = 129
        Me.lbl_PYR_ASF_KEFAL.Text = "Ασφ. Κεφάλαιο"
        Me.lbl_PYR_ASF_KEFAL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_PYR_ASF_PER_COMM_VALUE
        '
        Me.txt_PYR_ASF_PER_COMM_VALUE.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_PER_COMM_VALUE.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_PER_COMM_VALUE.EnableArrowKeys = True
        Me.txt_PYR_ASF_PER_COMM_VALUE.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_PER_COMM_VALUE.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_PER_COMM_VALUE.Location = New System.Drawing.Point(122, 43)
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyDecimalPlaces = 0
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyIncrement = 1000
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyMax = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyThousandsSeparator = True
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyValue = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.txt_PYR_ASF_PER_COMM_VALUE.Name = "txt_PYR_ASF_PER_COMM_VALUE"
        Me.txt_PYR_ASF_PER_COMM_VALUE.Read_Only = False
        Me.txt_PYR_ASF_PER_COMM_VALUE.Size = New System.Drawing.Size(66, 21)
        Me.txt_PYR_ASF_PER_COMM_VALUE.TabIndex = 7
        Me.txt_PYR_ASF_PER_COMM_VALUE.ToolTipText = Nothing
        Me.txt_PYR_ASF_PER_COMM_VALUE.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        '
        'Label84
        '
        Me.Label84.ForeColor = System.Drawing.Color.Black
        Me.Label84.Location = New System.Drawing.Point(100, 64)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(104, 17)
        Me.Label84.TabIndex = 120
        Me.Label84.Text = "Έτος Κατασκευής"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Location = New System.Drawing.Point(117, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 20)
        Me.Label1.TabIndex = 127
        Me.Label1.Text = "Περιεχομένου"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb_PYR_ASF_KATHG_KIN
        '
        Me.cmb_PYR_ASF_KATHG_KIN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PYR_ASF_KATHG_KIN.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_PYR_ASF_KATHG_KIN.ItemHeight = 13
        Me.cmb_PYR_ASF_KATHG_KIN.Items.AddRange(New Object() {"1.ΗΠΕΙΡΩΤΙΚΗ", "2.ΠΑΡΑΜΕΘΩΡΙΟΣ"})
        Me.cmb_PYR_ASF_KATHG_KIN.Location = New System.Drawing.Point(103, 16)
        Me.cmb_PYR_ASF_KATHG_KIN.MaxDropDownItems = 20
        Me.cmb_PYR_ASF_KATHG_KIN.Name = "cmb_PYR_ASF_KATHG_KIN"
        Me.cmb_PYR_ASF_KATHG_KIN.Size = New System.Drawing.Size(213, 21)
        Me.cmb_PYR_ASF_KATHG_KIN.TabIndex = 0
        '
        'txt_PYR_ASF_COMM_VALUE
        '
        Me.txt_PYR_ASF_COMM_VALUE.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_COMM_VALUE.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_COMM_VALUE.EnableArrowKeys = True
        Me.txt_PYR_ASF_COMM_VALUE.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_COMM_VALUE.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_COMM_VALUE.Location = New System.Drawing.Point(103, 98)
        Me.txt_PYR_ASF_COMM_VALUE.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_PYR_ASF_COMM_VALUE.MyDecimalPlaces = 0
        Me.txt_PYR_ASF_COMM_VALUE.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_COMM_VALUE.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_PYR_ASF_COMM_VALUE.MyIncrement = 1000
        Me.txt_PYR_ASF_COMM_VALUE.MyMax = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.txt_PYR_ASF_COMM_VALUE.MyMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_PYR_ASF_COMM_VALUE.MyThousandsSeparator = True
        Me.txt_PYR_ASF_COMM_VALUE.MyValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.txt_PYR_ASF_COMM_VALUE.Name = "txt_PYR_ASF_COMM_VALUE"
        Me.txt_PYR_ASF_COMM_VALUE.Read_Only = False
        Me.txt_PYR_ASF_COMM_VALUE.Size = New System.Drawing.Size(89, 21)
        Me.txt_PYR_ASF_COMM_VALUE.TabIndex = 6
        Me.txt_PYR_ASF_COMM_VALUE.ToolTipText = Nothing
        Me.txt_PYR_ASF_COMM_VALUE.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.White
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(5, 94)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(312, 27)
        Me.Label34.TabIndex = 132
        Me.Label34.Text = "Ασφ. Κεφάλαιο"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_PYR_ASF_OXHM_OLIKA
        '
        Me.lbl_PYR_ASF_OXHM_OLIKA.BackColor = System.Drawing.Color.White
        Me.lbl_PYR_ASF_OXHM_OLIKA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PYR_ASF_OXHM_OLIKA.ForeColor = System.Drawing.Color.Blue
        Me.lbl_PYR_ASF_OXHM_OLIKA.Location = New System.Drawing.Point(52, 301)
        Me.lbl_PYR_ASF_OXHM_OLIKA.Name = "lbl_PYR_ASF_OXHM_OLIKA"
        Me.lbl_PYR_ASF_OXHM_OLIKA.Size = New System.Drawing.Size(87, 17)
        Me.lbl_PYR_ASF_OXHM_OLIKA.TabIndex = 115
        Me.lbl_PYR_ASF_OXHM_OLIKA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_PYR_ASF_OXHM_KATHARA
        '
        Me.lbl_PYR_ASF_OXHM_KATHARA.BackColor = System.Drawing.Color.White
        Me.lbl_PYR_ASF_OXHM_KATHARA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PYR_ASF_OXHM_KATHARA.ForeColor = System.Drawing.Color.Blue
        Me.lbl_PYR_ASF_OXHM_KATHARA.Location = New System.Drawing.Point(52, 282)
        Me.lbl_PYR_ASF_OXHM_KATHARA.Name = "lbl_PYR_ASF_OXHM_KATHARA"
        Me.lbl_PYR_ASF_OXHM_KATHARA.Size = New System.Drawing.Size(87, 17)
        Me.lbl_PYR_ASF_OXHM_KATHARA.TabIndex = 118
        Me.lbl_PYR_ASF_OXHM_KATHARA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOLIKA
        '
        Me.lblOLIKA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.lblOLIKA.Location = New System.Drawing.Point(5, 303)
        Me.lblOLIKA.Name = "lblOLIKA"
        Me.lblOLIKA.Size = New System.Drawing.Size(47, 13)
        Me.lblOLIKA.TabIndex = 117
        Me.lblOLIKA.Text = "Ολικά"
        Me.lblOLIKA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKATH
        '
        Me.lblKATH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.lblKATH.Location = New System.Drawing.Point(5, 285)
        Me.lblKATH.Name = "lblKATH"
        Me.lblKATH.Size = New System.Drawing.Size(51, 13)
        Me.lblKATH.TabIndex = 119
        Me.lblKATH.Text = "Καθαρά"
        Me.lblKATH.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(4, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 16)
        Me.Label3.TabIndex = 133
        Me.Label3.Text = "Επάγγελμα"
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(4, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 16)
        Me.Label4.TabIndex = 135
        Me.Label4.Text = "Ημ. Γεννήσεως"
        '
        'Label45
        '
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(4, 68)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(108, 16)
        Me.Label45.TabIndex = 138
        Me.Label45.Text = "Φύλο"
        '
        'cmb_PYR_ASF_EIDKATAS
        '
        Me.cmb_PYR_ASF_EIDKATAS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PYR_ASF_EIDKATAS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_PYR_ASF_EIDKATAS.ItemHeight = 13
        Me.cmb_PYR_ASF_EIDKATAS.Items.AddRange(New Object() {"1.ΙΔΙΩΤΙΚΑ ΕΠΙΒΑΤΙΚΑ", "2.ΕΠΙΒΑΤΙΚΑ ΦΟΡΤΗΓΑ", "3.ΤΑΞΙ"})
        Me.cmb_PYR_ASF_EIDKATAS.Location = New System.Drawing.Point(524, 106)
        Me.cmb_PYR_ASF_EIDKATAS.MaxDropDownItems = 15
        Me.cmb_PYR_ASF_EIDKATAS.Name = "cmb_PYR_ASF_EIDKATAS"
        Me.cmb_PYR_ASF_EIDKATAS.Size = New System.Drawing.Size(212, 21)
        Me.cmb_PYR_ASF_EIDKATAS.TabIndex = 13
        '
        'lblEIDKATAS
        '
        Me.lblEIDKATAS.ForeColor = System.Drawing.Color.Black
        Me.lblEIDKATAS.Location = New System.Drawing.Point(396, 107)
        Me.lblEIDKATAS.Name = "lblEIDKATAS"
        Me.lblEIDKATAS.Size = New System.Drawing.Size(179, 17)
        Me.lblEIDKATAS.TabIndex = 90
        Me.lblEIDKATAS.Text = "Ταμείο Κύριας Ασφάλισης"
        '
        'cmb_PYR_ASF_PIOTKATAS
        '
        Me.cmb_PYR_ASF_PIOTKATAS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PYR_ASF_PIOTKATAS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_PYR_ASF_PIOTKATAS.ItemHeight = 13
        Me.cmb_PYR_ASF_PIOTKATAS.Items.AddRange(New Object() {"Ίδιος", "Τέκνο", "Σύζυγος"})
        Me.cmb_PYR_ASF_PIOTKATAS.Location = New System.Drawing.Point(524, 127)
        Me.cmb_PYR_ASF_PIOTKATAS.MaxDropDownItems = 15
        Me.cmb_PYR_ASF_PIOTKATAS.Name = "cmb_PYR_ASF_PIOTKATAS"
        Me.cmb_PYR_ASF_PIOTKATAS.Size = New System.Drawing.Size(212, 21)
        Me.cmb_PYR_ASF_PIOTKATAS.TabIndex = 14
        Me.cmb_PYR_ASF_PIOTKATAS.Visible = False
        '
        'Label41
        '
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(396, 131)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(127, 16)
        Me.Label41.TabIndex = 99
        Me.Label41.Text = "Σχέση Με Κύριο Ασφ."
        Me.Label41.Visible = False
        '
        'frmKALYPSEIS
        '
        Me.frmKALYPSEIS.Controls.Add(Me.lvw_PYR_ASF_KALYPS)
        Me.frmKALYPSEIS.Controls.Add(Me.cmb_PYR_ASF_PAKETO)
        Me.frmKALYPSEIS.Controls.Add(Me.chk_PYR_ASF_PAKETO)
        Me.frmKALYPSEIS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmKALYPSEIS.Location = New System.Drawing.Point(322, 1)
        Me.frmKALYPSEIS.Name = "frmKALYPSEIS"
        Me.frmKALYPSEIS.Size = New System.Drawing.Size(423, 386)
        Me.frmKALYPSEIS.TabIndex = 5
        Me.frmKALYPSEIS.TabStop = False
        Me.frmKALYPSEIS.Text = "Καλύψεις"
        '
        'lvw_PYR_ASF_KALYPS
        '
        Me.lvw_PYR_ASF_KALYPS.CheckBoxes = True
        Me.lvw_PYR_ASF_KALYPS.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader11, Me.ColumnHeader34, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader20, Me.ColumnHeader35})
        Me.lvw_PYR_ASF_KALYPS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lvw_PYR_ASF_KALYPS.FullRowSelect = True
        Me.lvw_PYR_ASF_KALYPS.GridLines = True
        Me.lvw_PYR_ASF_KALYPS.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvw_PYR_ASF_KALYPS.Location = New System.Drawing.Point(4, 40)
        Me.lvw_PYR_ASF_KALYPS.MultiSelect = False
        Me.lvw_PYR_ASF_KALYPS.Name = "lvw_PYR_ASF_KALYPS"
        Me.lvw_PYR_ASF_KALYPS.Size = New System.Drawing.Size(409, 330)
        Me.lvw_PYR_ASF_KALYPS.TabIndex = 2
        Me.lvw_PYR_ASF_KALYPS.UseCompatibleStateImageBehavior = False
        Me.lvw_PYR_ASF_KALYPS.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Κωδ."
        Me.ColumnHeader7.Width = 52
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Περιγραφή"
        Me.ColumnHeader8.Width = 145
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Τιμόλ."
        Me.ColumnHeader11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader11.Width = 0
        '
        'ColumnHeader34
        '
        Me.ColumnHeader34.Text = "Α.Κ."
        Me.ColumnHeader34.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader34.Width = 0
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Κεφάλαιο"
        Me.ColumnHeader12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader12.Width = 82
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Απαλλ."
        Me.ColumnHeader13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader13.Width = 0
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Ασφάλ."
        Me.ColumnHeader14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader14.Width = 0
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Έκπτ."
        Me.ColumnHeader15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader15.Width = 0
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Επιβάρ."
        Me.ColumnHeader16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader16.Width = 0
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Καθαρά"
        Me.ColumnHeader17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader17.Width = 70
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Πακ."
        Me.ColumnHeader20.Width = 43
        '
        'ColumnHeader35
        '
        Me.ColumnHeader35.Text = "Ο.Σ."
        Me.ColumnHeader35.Width = 0
        '
        'cmb_PYR_ASF_PAKETO
        '
        Me.cmb_PYR_ASF_PAKETO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PYR_ASF_PAKETO.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_PYR_ASF_PAKETO.Items.AddRange(New Object() {"1.ΠΑΚΕΤΟ 510"})
        Me.cmb_PYR_ASF_PAKETO.Location = New System.Drawing.Point(4, 14)
        Me.cmb_PYR_ASF_PAKETO.MaxDropDownItems = 15
        Me.cmb_PYR_ASF_PAKETO.Name = "cmb_PYR_ASF_PAKETO"
        Me.cmb_PYR_ASF_PAKETO.Size = New System.Drawing.Size(409, 21)
        Me.cmb_PYR_ASF_PAKETO.TabIndex = 1
        '
        'chk_PYR_ASF_PAKETO
        '
        Me.chk_PYR_ASF_PAKETO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.chk_PYR_ASF_PAKETO.Location = New System.Drawing.Point(80, 8)
        Me.chk_PYR_ASF_PAKETO.Name = "chk_PYR_ASF_PAKETO"
        Me.chk_PYR_ASF_PAKETO.Size = New System.Drawing.Size(112, 17)
        Me.chk_PYR_ASF_PAKETO.TabIndex = 0
        Me.chk_PYR_ASF_PAKETO.Text = "Επιλογή Πακέτου"
        '
        'rchtxt_PYR_ASF_YPOORIA
        '
        Me.rchtxt_PYR_ASF_YPOORIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.rchtxt_PYR_ASF_YPOORIA.Location = New System.Drawing.Point(8, 363)
        Me.rchtxt_PYR_ASF_YPOORIA.Name = "rchtxt_PYR_ASF_YPOORIA"
        Me.rchtxt_PYR_ASF_YPOORIA.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.rchtxt_PYR_ASF_YPOORIA.Size = New System.Drawing.Size(138, 12)
        Me.rchtxt_PYR_ASF_YPOORIA.TabIndex = 120
        Me.rchtxt_PYR_ASF_YPOORIA.Text = ""
        Me.rchtxt_PYR_ASF_YPOORIA.Visible = False
        '
        'rchtxt_PYR_ASFAL_APALLAG
        '
        Me.rchtxt_PYR_ASFAL_APALLAG.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.rchtxt_PYR_ASFAL_APALLAG.ForeColor = System.Drawing.Color.Black
        Me.rchtxt_PYR_ASFAL_APALLAG.Location = New System.Drawing.Point(152, 363)
        Me.rchtxt_PYR_ASFAL_APALLAG.Name = "rchtxt_PYR_ASFAL_APALLAG"
        Me.rchtxt_PYR_ASFAL_APALLAG.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.rchtxt_PYR_ASFAL_APALLAG.Size = New System.Drawing.Size(138, 12)
        Me.rchtxt_PYR_ASFAL_APALLAG.TabIndex = 121
        Me.rchtxt_PYR_ASFAL_APALLAG.Text = ""
        Me.rchtxt_PYR_ASFAL_APALLAG.Visible = False
        '
        'cmdAnalytika
        '
        Me.cmdAnalytika.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdAnalytika.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAnalytika.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmdAnalytika.Location = New System.Drawing.Point(286, 356)
        Me.cmdAnalytika.Name = "cmdAnalytika"
        Me.cmdAnalytika.Size = New System.Drawing.Size(156, 22)
        Me.cmdAnalytika.TabIndex = 4
        Me.cmdAnalytika.Text = "Ανάλυση Ασφαλίστρων"
        '
        'cmdASFKEF
        '
        Me.cmdASFKEF.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdASFKEF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdASFKEF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmdASFKEF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdASFKEF.Image = CType(resources.GetObject("cmdASFKEF.Image"), System.Drawing.Image)
        Me.cmdASFKEF.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdASFKEF.Location = New System.Drawing.Point(286, 332)
        Me.cmdASFKEF.Name = "cmdASFKEF"
        Me.cmdASFKEF.Size = New System.Drawing.Size(156, 22)
        Me.cmdASFKEF.TabIndex = 3
        Me.cmdASFKEF.Text = "Αλλαγή Κεφ.Κάλυψης"
        Me.cmdASFKEF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frm_EKPTOS
        '
        Me.frm_EKPTOS.Controls.Add(Me.lvw_PYR_ASF_EKPTOS)
        Me.frm_EKPTOS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.frm_EKPTOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frm_EKPTOS.Location = New System.Drawing.Point(3, 6)
        Me.frm_EKPTOS.Name = "frm_EKPTOS"
        Me.frm_EKPTOS.Size = New System.Drawing.Size(371, 380)
        Me.frm_EKPTOS.TabIndex = 0
        Me.frm_EKPTOS.TabStop = False
        Me.frm_EKPTOS.Text = "Εκπτώσεις"
        '
        'lvw_PYR_ASF_EKPTOS
        '
        Me.lvw_PYR_ASF_EKPTOS.BackColor = System.Drawing.SystemColors.Window
        Me.lvw_PYR_ASF_EKPTOS.CheckBoxes = True
        Me.lvw_PYR_ASF_EKPTOS.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader9})
        Me.lvw_PYR_ASF_EKPTOS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lvw_PYR_ASF_EKPTOS.FullRowSelect = True
        Me.lvw_PYR_ASF_EKPTOS.GridLines = True
        Me.lvw_PYR_ASF_EKPTOS.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvw_PYR_ASF_EKPTOS.Location = New System.Drawing.Point(3, 16)
        Me.lvw_PYR_ASF_EKPTOS.MultiSelect = False
        Me.lvw_PYR_ASF_EKPTOS.Name = "lvw_PYR_ASF_EKPTOS"
        Me.lvw_PYR_ASF_EKPTOS.Size = New System.Drawing.Size(364, 348)
        Me.lvw_PYR_ASF_EKPTOS.TabIndex = 0
        Me.lvw_PYR_ASF_EKPTOS.UseCompatibleStateImageBehavior = False
        Me.lvw_PYR_ASF_EKPTOS.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Κωδ."
        Me.ColumnHeader4.Width = 46
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Περιγραφή"
        Me.ColumnHeader5.Width = 154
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
        'frm_EPIVAR
        '
        Me.frm_EPIVAR.Controls.Add(Me.lvw_PYR_ASF_EPIVAR)
        Me.frm_EPIVAR.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.frm_EPIVAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frm_EPIVAR.Location = New System.Drawing.Point(375, 6)
        Me.frm_EPIVAR.Name = "frm_EPIVAR"
        Me.frm_EPIVAR.Size = New System.Drawing.Size(371, 380)
        Me.frm_EPIVAR.TabIndex = 7
        Me.frm_EPIVAR.TabStop = False
        Me.frm_EPIVAR.Text = "Επιβαρύνσεις"
        '
        'lvw_PYR_ASF_EPIVAR
        '
        Me.lvw_PYR_ASF_EPIVAR.CheckBoxes = True
        Me.lvw_PYR_ASF_EPIVAR.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader10})
        Me.lvw_PYR_ASF_EPIVAR.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lvw_PYR_ASF_EPIVAR.FullRowSelect = True
        Me.lvw_PYR_ASF_EPIVAR.GridLines = True
        Me.lvw_PYR_ASF_EPIVAR.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvw_PYR_ASF_EPIVAR.Location = New System.Drawing.Point(2, 16)
        Me.lvw_PYR_ASF_EPIVAR.MultiSelect = False
        Me.lvw_PYR_ASF_EPIVAR.Name = "lvw_PYR_ASF_EPIVAR"
        Me.lvw_PYR_ASF_EPIVAR.Size = New System.Drawing.Size(364, 348)
        Me.lvw_PYR_ASF_EPIVAR.TabIndex = 0
        Me.lvw_PYR_ASF_EPIVAR.UseCompatibleStateImageBehavior = False
        Me.lvw_PYR_ASF_EPIVAR.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Κωδ."
        Me.ColumnHeader1.Width = 46
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Περιγραφή"
        Me.ColumnHeader2.Width = 154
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
        'frmSTOIXEIAASFAL
        '
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.chk_ASF_IDIOS)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.txt_ASF_ADT)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.txt_ASF_DOY_ONOM)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.Label8)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.txt_ASF_AFM)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.txt_ASF_PERIOX)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.cmb_PYR_ASF_EIDKATAS)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.txt_ASF_ODARI)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.lblEIDKATAS)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.txt_ASF_ODOS)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.cmb_PYR_ASF_PIOTKATAS)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.txt_ASF_THLEF)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.Label41)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.txt_ASF_TAXKO)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.txt_ASF_ONOM)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.txt_ASF_POLIS)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.Label15)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.txt_ASF_EPON)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.Label21)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.Label24)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.Label29)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.Label30)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.Label31)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.Label35)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.Label42)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.Label43)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.Label44)
        Me.frmSTOIXEIAASFAL.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.frmSTOIXEIAASFAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmSTOIXEIAASFAL.Location = New System.Drawing.Point(2, 229)
        Me.frmSTOIXEIAASFAL.Name = "frmSTOIXEIAASFAL"
        Me.frmSTOIXEIAASFAL.Size = New System.Drawing.Size(744, 161)
        Me.frmSTOIXEIAASFAL.TabIndex = 5
        Me.frmSTOIXEIAASFAL.TabStop = False
        Me.frmSTOIXEIAASFAL.Text = "Στοιχεία Ασφαλιζομένου"
        '
        'chk_ASF_IDIOS
        '
        Me.chk_ASF_IDIOS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.chk_ASF_IDIOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.chk_ASF_IDIOS.Location = New System.Drawing.Point(163, 0)
        Me.chk_ASF_IDIOS.Name = "chk_ASF_IDIOS"
        Me.chk_ASF_IDIOS.Size = New System.Drawing.Size(168, 16)
        Me.chk_ASF_IDIOS.TabIndex = 0
        Me.chk_ASF_IDIOS.Text = "Ίδια με του Συμβαλλομένου"
        '
        'txt_ASF_ADT
        '
        Me.txt_ASF_ADT.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ASF_ADT.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ASF_ADT.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllNoSpecial
        Me.txt_ASF_ADT.F4Zoom = False
        Me.txt_ASF_ADT.F8F4Zoom = False
        Me.txt_ASF_ADT.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ASF_ADT.ForeColor = System.Drawing.Color.Black
        Me.txt_ASF_ADT.Location = New System.Drawing.Point(50, 127)
        Me.txt_ASF_ADT.MaxLength = 12
        Me.txt_ASF_ADT.MyBackColor = System.Drawing.Color.White
        Me.txt_ASF_ADT.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ASF_ADT.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ASF_ADT.MyForeColor = System.Drawing.Color.Black
        Me.txt_ASF_ADT.MyMultiLine = False
        Me.txt_ASF_ADT.MyText = ""
        Me.txt_ASF_ADT.Name = "txt_ASF_ADT"
        Me.txt_ASF_ADT.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ASF_ADT.Read_Only = False
        Me.txt_ASF_ADT.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_ASF_ADT.Size = New System.Drawing.Size(97, 20)
        Me.txt_ASF_ADT.TabIndex = 11
        Me.txt_ASF_ADT.ToolTipText = ""
        '
        'txt_ASF_DOY_ONOM
        '
        Me.txt_ASF_DOY_ONOM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ASF_DOY_ONOM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ASF_DOY_ONOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllNoSpecial
        Me.txt_ASF_DOY_ONOM.F4Zoom = False
        Me.txt_ASF_DOY_ONOM.F8F4Zoom = False
        Me.txt_ASF_DOY_ONOM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ASF_DOY_ONOM.ForeColor = System.Drawing.Color.White
        Me.txt_ASF_DOY_ONOM.Location = New System.Drawing.Point(211, 106)
        Me.txt_ASF_DOY_ONOM.MaxLength = 20
        Me.txt_ASF_DOY_ONOM.MyBackColor = System.Drawing.Color.White
        Me.txt_ASF_DOY_ONOM.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ASF_DOY_ONOM.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ASF_DOY_ONOM.MyForeColor = System.Drawing.Color.Black
        Me.txt_ASF_DOY_ONOM.MyMultiLine = False
        Me.txt_ASF_DOY_ONOM.MyText = ""
        Me.txt_ASF_DOY_ONOM.Name = "txt_ASF_DOY_ONOM"
        Me.txt_ASF_DOY_ONOM.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ASF_DOY_ONOM.Read_Only = False
        Me.txt_ASF_DOY_ONOM.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_ASF_DOY_ONOM.Size = New System.Drawing.Size(183, 20)
        Me.txt_ASF_DOY_ONOM.TabIndex = 10
        Me.txt_ASF_DOY_ONOM.ToolTipText = ""
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label8.Location = New System.Drawing.Point(156, 108)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 16)
        Me.Label8.TabIndex = 170
        Me.Label8.Text = "ΔΟΥ"
        '
        'txt_ASF_AFM
        '
        Me.txt_ASF_AFM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ASF_AFM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ASF_AFM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.OnlyNumeric
        Me.txt_ASF_AFM.F4Zoom = False
        Me.txt_ASF_AFM.F8F4Zoom = False
        Me.txt_ASF_AFM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ASF_AFM.Location = New System.Drawing.Point(50, 106)
        Me.txt_ASF_AFM.MaxLength = 9
        Me.txt_ASF_AFM.MyBackColor = System.Drawing.Color.White
        Me.txt_ASF_AFM.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_ASF_AFM.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ASF_AFM.MyForeColor = System.Drawing.Color.Black
        Me.txt_ASF_AFM.MyMultiLine = False
        Me.txt_ASF_AFM.MyText = ""
        Me.txt_ASF_AFM.Name = "txt_ASF_AFM"
        Me.txt_ASF_AFM.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ASF_AFM.Read_Only = False
        Me.txt_ASF_AFM.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_ASF_AFM.Size = New System.Drawing.Size(97, 20)
        Me.txt_ASF_AFM.TabIndex = 9
        Me.txt_ASF_AFM.ToolTipText = ""
        '
        'txt_ASF_PERIOX
        '
        Me.txt_ASF_PERIOX.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ASF_PERIOX.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ASF_PERIOX.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllNoSpecial
        Me.txt_ASF_PERIOX.F4Zoom = False
        Me.txt_ASF_PERIOX.F8F4Zoom = False
        Me.txt_ASF_PERIOX.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ASF_PERIOX.ForeColor = System.Drawing.Color.Black
        Me.txt_ASF_PERIOX.Location = New System.Drawing.Point(50, 84)
        Me.txt_ASF_PERIOX.MaxLength = 25
        Me.txt_ASF_PERIOX.MyBackColor = System.Drawing.Color.White
        Me.txt_ASF_PERIOX.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ASF_PERIOX.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ASF_PERIOX.MyForeColor = System.Drawing.Color.Black
        Me.txt_ASF_PERIOX.MyMultiLine = False
        Me.txt_ASF_PERIOX.MyText = ""
        Me.txt_ASF_PERIOX.Name = "txt_ASF_PERIOX"
        Me.txt_ASF_PERIOX.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ASF_PERIOX.Read_Only = False
        Me.txt_ASF_PERIOX.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_ASF_PERIOX.Size = New System.Drawing.Size(344, 20)
        Me.txt_ASF_PERIOX.TabIndex = 8
        Me.txt_ASF_PERIOX.ToolTipText = ""
        '
        'txt_ASF_ODARI
        '
        Me.txt_ASF_ODARI.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ASF_ODARI.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ASF_ODARI.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllNoSpecial
        Me.txt_ASF_ODARI.F4Zoom = False
        Me.txt_ASF_ODARI.F8F4Zoom = False
        Me.txt_ASF_ODARI.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ASF_ODARI.ForeColor = System.Drawing.Color.Black
        Me.txt_ASF_ODARI.Location = New System.Drawing.Point(269, 40)
        Me.txt_ASF_ODARI.MaxLength = 4
        Me.txt_ASF_ODARI.MyBackColor = System.Drawing.Color.White
        Me.txt_ASF_ODARI.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_ASF_ODARI.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ASF_ODARI.MyForeColor = System.Drawing.Color.Black
        Me.txt_ASF_ODARI.MyMultiLine = False
        Me.txt_ASF_ODARI.MyText = ""
        Me.txt_ASF_ODARI.Name = "txt_ASF_ODARI"
        Me.txt_ASF_ODARI.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ASF_ODARI.Read_Only = False
        Me.txt_ASF_ODARI.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_ASF_ODARI.Size = New System.Drawing.Size(65, 20)
        Me.txt_ASF_ODARI.TabIndex = 5
        Me.txt_ASF_ODARI.ToolTipText = ""
        '
        'txt_ASF_ODOS
        '
        Me.txt_ASF_ODOS.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ASF_ODOS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ASF_ODOS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllNoSpecial
        Me.txt_ASF_ODOS.F4Zoom = False
        Me.txt_ASF_ODOS.F8F4Zoom = False
        Me.txt_ASF_ODOS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ASF_ODOS.ForeColor = System.Drawing.Color.Black
        Me.txt_ASF_ODOS.Location = New System.Drawing.Point(50, 40)
        Me.txt_ASF_ODOS.MaxLength = 30
        Me.txt_ASF_ODOS.MyBackColor = System.Drawing.Color.White
        Me.txt_ASF_ODOS.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ASF_ODOS.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ASF_ODOS.MyForeColor = System.Drawing.Color.Black
        Me.txt_ASF_ODOS.MyMultiLine = False
        Me.txt_ASF_ODOS.MyText = ""
        Me.txt_ASF_ODOS.Name = "txt_ASF_ODOS"
        Me.txt_ASF_ODOS.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ASF_ODOS.Read_Only = False
        Me.txt_ASF_ODOS.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_ASF_ODOS.Size = New System.Drawing.Size(180, 20)
        Me.txt_ASF_ODOS.TabIndex = 4
        Me.txt_ASF_ODOS.ToolTipText = ""
        '
        'txt_ASF_THLEF
        '
        Me.txt_ASF_THLEF.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ASF_THLEF.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ASF_THLEF.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllNoSpecial
        Me.txt_ASF_THLEF.F4Zoom = False
        Me.txt_ASF_THLEF.F8F4Zoom = False
        Me.txt_ASF_THLEF.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ASF_THLEF.ForeColor = System.Drawing.Color.Black
        Me.txt_ASF_THLEF.Location = New System.Drawing.Point(211, 127)
        Me.txt_ASF_THLEF.MaxLength = 25
        Me.txt_ASF_THLEF.MyBackColor = System.Drawing.Color.White
        Me.txt_ASF_THLEF.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_ASF_THLEF.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ASF_THLEF.MyForeColor = System.Drawing.Color.Black
        Me.txt_ASF_THLEF.MyMultiLine = False
        Me.txt_ASF_THLEF.MyText = ""
        Me.txt_ASF_THLEF.Name = "txt_ASF_THLEF"
        Me.txt_ASF_THLEF.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ASF_THLEF.Read_Only = False
        Me.txt_ASF_THLEF.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_ASF_THLEF.Size = New System.Drawing.Size(183, 20)
        Me.txt_ASF_THLEF.TabIndex = 12
        Me.txt_ASF_THLEF.ToolTipText = ""
        '
        'txt_ASF_TAXKO
        '
        Me.txt_ASF_TAXKO.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ASF_TAXKO.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ASF_TAXKO.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.OnlyNumeric
        Me.txt_ASF_TAXKO.F4Zoom = False
        Me.txt_ASF_TAXKO.F8F4Zoom = False
        Me.txt_ASF_TAXKO.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ASF_TAXKO.ForeColor = System.Drawing.Color.Black
        Me.txt_ASF_TAXKO.Location = New System.Drawing.Point(269, 62)
        Me.txt_ASF_TAXKO.MaxLength = 5
        Me.txt_ASF_TAXKO.MyBackColor = System.Drawing.Color.White
        Me.txt_ASF_TAXKO.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_ASF_TAXKO.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ASF_TAXKO.MyForeColor = System.Drawing.Color.Black
        Me.txt_ASF_TAXKO.MyMultiLine = False
        Me.txt_ASF_TAXKO.MyText = ""
        Me.txt_ASF_TAXKO.Name = "txt_ASF_TAXKO"
        Me.txt_ASF_TAXKO.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ASF_TAXKO.Read_Only = False
        Me.txt_ASF_TAXKO.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_ASF_TAXKO.Size = New System.Drawing.Size(65, 20)
        Me.txt_ASF_TAXKO.TabIndex = 7
        Me.txt_ASF_TAXKO.ToolTipText = ""
        '
        'txt_ASF_ONOM
        '
        Me.txt_ASF_ONOM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ASF_ONOM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ASF_ONOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllNoSpecial
        Me.txt_ASF_ONOM.F4Zoom = False
        Me.txt_ASF_ONOM.F8F4Zoom = False
        Me.txt_ASF_ONOM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ASF_ONOM.ForeColor = System.Drawing.Color.Black
        Me.txt_ASF_ONOM.Location = New System.Drawing.Point(269, 18)
        Me.txt_ASF_ONOM.MaxLength = 15
        Me.txt_ASF_ONOM.MyBackColor = System.Drawing.Color.White
        Me.txt_ASF_ONOM.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ASF_ONOM.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ASF_ONOM.MyForeColor = System.Drawing.Color.Black
        Me.txt_ASF_ONOM.MyMultiLine = False
        Me.txt_ASF_ONOM.MyText = ""
        Me.txt_ASF_ONOM.Name = "txt_ASF_ONOM"
        Me.txt_ASF_ONOM.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ASF_ONOM.Read_Only = False
        Me.txt_ASF_ONOM.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_ASF_ONOM.Size = New System.Drawing.Size(125, 20)
        Me.txt_ASF_ONOM.TabIndex = 2
        Me.txt_ASF_ONOM.ToolTipText = ""
        '
        'txt_ASF_POLIS
        '
        Me.txt_ASF_POLIS.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ASF_POLIS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ASF_POLIS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllNoSpecial
        Me.txt_ASF_POLIS.F4Zoom = False
        Me.txt_ASF_POLIS.F8F4Zoom = False
        Me.txt_ASF_POLIS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ASF_POLIS.ForeColor = System.Drawing.Color.Black
        Me.txt_ASF_POLIS.Location = New System.Drawing.Point(50, 62)
        Me.txt_ASF_POLIS.MaxLength = 20
        Me.txt_ASF_POLIS.MyBackColor = System.Drawing.Color.White
        Me.txt_ASF_POLIS.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ASF_POLIS.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ASF_POLIS.MyForeColor = System.Drawing.Color.Black
        Me.txt_ASF_POLIS.MyMultiLine = False
        Me.txt_ASF_POLIS.MyText = ""
        Me.txt_ASF_POLIS.Name = "txt_ASF_POLIS"
        Me.txt_ASF_POLIS.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ASF_POLIS.Read_Only = False
        Me.txt_ASF_POLIS.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_ASF_POLIS.Size = New System.Drawing.Size(180, 20)
        Me.txt_ASF_POLIS.TabIndex = 6
        Me.txt_ASF_POLIS.ToolTipText = ""
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label15.Location = New System.Drawing.Point(2, 64)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(33, 16)
        Me.Label15.TabIndex = 158
        Me.Label15.Text = "Πόλη"
        '
        'txt_ASF_EPON
        '
        Me.txt_ASF_EPON.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ASF_EPON.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ASF_EPON.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllNoSpecial
        Me.txt_ASF_EPON.F4Zoom = False
        Me.txt_ASF_EPON.F8F4Zoom = False
        Me.txt_ASF_EPON.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ASF_EPON.ForeColor = System.Drawing.Color.Black
        Me.txt_ASF_EPON.Location = New System.Drawing.Point(50, 18)
        Me.txt_ASF_EPON.MaxLength = 32
        Me.txt_ASF_EPON.MyBackColor = System.Drawing.Color.White
        Me.txt_ASF_EPON.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ASF_EPON.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ASF_EPON.MyForeColor = System.Drawing.Color.Black
        Me.txt_ASF_EPON.MyMultiLine = False
        Me.txt_ASF_EPON.MyText = ""
        Me.txt_ASF_EPON.Name = "txt_ASF_EPON"
        Me.txt_ASF_EPON.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ASF_EPON.Read_Only = False
        Me.txt_ASF_EPON.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_ASF_EPON.Size = New System.Drawing.Size(180, 20)
        Me.txt_ASF_EPON.TabIndex = 1
        Me.txt_ASF_EPON.ToolTipText = ""
        '
        'Label21
        '
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label21.Location = New System.Drawing.Point(152, 129)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(60, 16)
        Me.Label21.TabIndex = 160
        Me.Label21.Text = "Τηλέφωνο"
        '
        'Label24
        '
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label24.Location = New System.Drawing.Point(229, 42)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(49, 16)
        Me.Label24.TabIndex = 167
        Me.Label24.Text = "Αριθμ."
        '
        'Label29
        '
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label29.Location = New System.Drawing.Point(2, 42)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(32, 16)
        Me.Label29.TabIndex = 166
        Me.Label29.Text = "Οδός"
        '
        'Label30
        '
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label30.Location = New System.Drawing.Point(229, 20)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(44, 16)
        Me.Label30.TabIndex = 157
        Me.Label30.Text = "Όνομα"
        '
        'Label31
        '
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label31.Location = New System.Drawing.Point(229, 64)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(26, 16)
        Me.Label31.TabIndex = 154
        Me.Label31.Text = "Τ.Κ"
        '
        'Label35
        '
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label35.Location = New System.Drawing.Point(2, 129)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(36, 16)
        Me.Label35.TabIndex = 173
        Me.Label35.Text = "Α.Δ.Τ."
        '
        'Label42
        '
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label42.Location = New System.Drawing.Point(2, 20)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(56, 16)
        Me.Label42.TabIndex = 150
        Me.Label42.Text = "Επίθετο"
        '
        'Label43
        '
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label43.Location = New System.Drawing.Point(2, 86)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(46, 16)
        Me.Label43.TabIndex = 168
        Me.Label43.Text = "Περιοχή"
        '
        'Label44
        '
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label44.Location = New System.Drawing.Point(2, 108)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(40, 16)
        Me.Label44.TabIndex = 169
        Me.Label44.Text = "Α.Φ.Μ."
        '
        'frmSTOIXEIAODOY
        '
        Me.frmSTOIXEIAODOY.Controls.Add(Me.txt_PYR_ASF_ODOS)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.Label72)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.txt_PYR_ASF_ODOARI)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.Label51)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.txt_PYR_ASF_TAXKO)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.txt_PYR_ASF_PERIOX)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.Label73)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.Label49)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.txt_PYR_ASF_OROF)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.txt_PYR_ASF_PLITH_OROF)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.Label80)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.Label81)
        Me.frmSTOIXEIAODOY.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.frmSTOIXEIAODOY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmSTOIXEIAODOY.Location = New System.Drawing.Point(410, 0)
        Me.frmSTOIXEIAODOY.Name = "frmSTOIXEIAODOY"
        Me.frmSTOIXEIAODOY.Size = New System.Drawing.Size(100, 35)
        Me.frmSTOIXEIAODOY.TabIndex = 1
        Me.frmSTOIXEIAODOY.TabStop = False
        Me.frmSTOIXEIAODOY.Text = "Λοιπά Στοιχεία Ασφαλιζομένου"
        Me.frmSTOIXEIAODOY.Visible = False
        '
        'txt_PYR_ASF_ODOS
        '
        Me.txt_PYR_ASF_ODOS.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PYR_ASF_ODOS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_ODOS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllNoSpecial
        Me.txt_PYR_ASF_ODOS.F4Zoom = False
        Me.txt_PYR_ASF_ODOS.F8F4Zoom = False
        Me.txt_PYR_ASF_ODOS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_ODOS.Location = New System.Drawing.Point(46, 22)
        Me.txt_PYR_ASF_ODOS.MaxLength = 25
        Me.txt_PYR_ASF_ODOS.MyBackColor = System.Drawing.Color.White
        Me.txt_PYR_ASF_ODOS.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_PYR_ASF_ODOS.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_ODOS.MyForeColor = System.Drawing.Color.Black
        Me.txt_PYR_ASF_ODOS.MyMultiLine = False
        Me.txt_PYR_ASF_ODOS.MyText = ""
        Me.txt_PYR_ASF_ODOS.Name = "txt_PYR_ASF_ODOS"
        Me.txt_PYR_ASF_ODOS.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PYR_ASF_ODOS.Read_Only = False
        Me.txt_PYR_ASF_ODOS.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PYR_ASF_ODOS.Size = New System.Drawing.Size(216, 20)
        Me.txt_PYR_ASF_ODOS.TabIndex = 0
        Me.txt_PYR_ASF_ODOS.ToolTipText = ""
        '
        'Label72
        '
        Me.Label72.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label72.Location = New System.Drawing.Point(262, 24)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(30, 16)
        Me.Label72.TabIndex = 10
        Me.Label72.Text = "Αριθ."
        '
        'txt_PYR_ASF_ODOARI
        '
        Me.txt_PYR_ASF_ODOARI.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_ODOARI.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_ODOARI.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllNoSpecial
        Me.txt_PYR_ASF_ODOARI.F4Zoom = False
        Me.txt_PYR_ASF_ODOARI.F8F4Zoom = False
        Me.txt_PYR_ASF_ODOARI.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_ODOARI.Location = New System.Drawing.Point(293, 22)
        Me.txt_PYR_ASF_ODOARI.MaxLength = 7
        Me.txt_PYR_ASF_ODOARI.MyBackColor = System.Drawing.Color.White
        Me.txt_PYR_ASF_ODOARI.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_PYR_ASF_ODOARI.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_ODOARI.MyForeColor = System.Drawing.Color.Black
        Me.txt_PYR_ASF_ODOARI.MyMultiLine = False
        Me.txt_PYR_ASF_ODOARI.MyText = ""
        Me.txt_PYR_ASF_ODOARI.Name = "txt_PYR_ASF_ODOARI"
        Me.txt_PYR_ASF_ODOARI.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PYR_ASF_ODOARI.Read_Only = False
        Me.txt_PYR_ASF_ODOARI.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PYR_ASF_ODOARI.Size = New System.Drawing.Size(50, 20)
        Me.txt_PYR_ASF_ODOARI.TabIndex = 1
        Me.txt_PYR_ASF_ODOARI.ToolTipText = ""
        '
        'Label51
        '
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label51.Location = New System.Drawing.Point(8, 47)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(32, 16)
        Me.Label51.TabIndex = 11
        Me.Label51.Text = "Τ.Κ."
        '
        'txt_PYR_ASF_TAXKO
        '
        Me.txt_PYR_ASF_TAXKO.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PYR_ASF_TAXKO.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_TAXKO.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.OnlyNumeric
        Me.txt_PYR_ASF_TAXKO.F4Zoom = False
        Me.txt_PYR_ASF_TAXKO.F8F4Zoom = False
        Me.txt_PYR_ASF_TAXKO.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_TAXKO.Location = New System.Drawing.Point(46, 45)
        Me.txt_PYR_ASF_TAXKO.MaxLength = 5
        Me.txt_PYR_ASF_TAXKO.MyBackColor = System.Drawing.Color.White
        Me.txt_PYR_ASF_TAXKO.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_PYR_ASF_TAXKO.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_TAXKO.MyForeColor = System.Drawing.Color.Black
        Me.txt_PYR_ASF_TAXKO.MyMultiLine = False
        Me.txt_PYR_ASF_TAXKO.MyText = ""
        Me.txt_PYR_ASF_TAXKO.Name = "txt_PYR_ASF_TAXKO"
        Me.txt_PYR_ASF_TAXKO.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PYR_ASF_TAXKO.Read_Only = False
        Me.txt_PYR_ASF_TAXKO.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PYR_ASF_TAXKO.Size = New System.Drawing.Size(56, 20)
        Me.txt_PYR_ASF_TAXKO.TabIndex = 2
        Me.txt_PYR_ASF_TAXKO.ToolTipText = ""
        '
        'txt_PYR_ASF_PERIOX
        '
        Me.txt_PYR_ASF_PERIOX.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PYR_ASF_PERIOX.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_PERIOX.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllNoSpecial
        Me.txt_PYR_ASF_PERIOX.F4Zoom = False
        Me.txt_PYR_ASF_PERIOX.F8F4Zoom = False
        Me.txt_PYR_ASF_PERIOX.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_PERIOX.Location = New System.Drawing.Point(159, 45)
        Me.txt_PYR_ASF_PERIOX.MaxLength = 25
        Me.txt_PYR_ASF_PERIOX.MyBackColor = System.Drawing.Color.White
        Me.txt_PYR_ASF_PERIOX.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_PYR_ASF_PERIOX.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_PERIOX.MyForeColor = System.Drawing.Color.Black
        Me.txt_PYR_ASF_PERIOX.MyMultiLine = False
        Me.txt_PYR_ASF_PERIOX.MyText = ""
        Me.txt_PYR_ASF_PERIOX.Name = "txt_PYR_ASF_PERIOX"
        Me.txt_PYR_ASF_PERIOX.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PYR_ASF_PERIOX.Read_Only = False
        Me.txt_PYR_ASF_PERIOX.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PYR_ASF_PERIOX.Size = New System.Drawing.Size(184, 20)
        Me.txt_PYR_ASF_PERIOX.TabIndex = 3
        Me.txt_PYR_ASF_PERIOX.ToolTipText = ""
        '
        'Label73
        '
        Me.Label73.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label73.Location = New System.Drawing.Point(8, 24)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(35, 16)
        Me.Label73.TabIndex = 9
        Me.Label73.Text = "Οδός"
        '
        'Label49
        '
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label49.Location = New System.Drawing.Point(110, 47)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(51, 16)
        Me.Label49.TabIndex = 15
        Me.Label49.Text = "Περιοχή"
        '
        'txt_PYR_ASF_OROF
        '
        Me.txt_PYR_ASF_OROF.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_OROF.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_OROF.EnableArrowKeys = True
        Me.txt_PYR_ASF_OROF.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_OROF.Location = New System.Drawing.Point(54, 70)
        Me.txt_PYR_ASF_OROF.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_PYR_ASF_OROF.MyDecimalPlaces = 0
        Me.txt_PYR_ASF_OROF.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_OROF.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_PYR_ASF_OROF.MyIncrement = 1
        Me.txt_PYR_ASF_OROF.MyMax = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txt_PYR_ASF_OROF.MyMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_PYR_ASF_OROF.MyThousandsSeparator = True
        Me.txt_PYR_ASF_OROF.MyValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_PYR_ASF_OROF.Name = "txt_PYR_ASF_OROF"
        Me.txt_PYR_ASF_OROF.Read_Only = False
        Me.txt_PYR_ASF_OROF.Size = New System.Drawing.Size(48, 22)
        Me.txt_PYR_ASF_OROF.TabIndex = 4
        Me.txt_PYR_ASF_OROF.ToolTipText = Nothing
        Me.txt_PYR_ASF_OROF.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        '
        'txt_PYR_ASF_PLITH_OROF
        '
        Me.txt_PYR_ASF_PLITH_OROF.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_PLITH_OROF.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_PLITH_OROF.EnableArrowKeys = True
        Me.txt_PYR_ASF_PLITH_OROF.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_PLITH_OROF.Location = New System.Drawing.Point(254, 70)
        Me.txt_PYR_ASF_PLITH_OROF.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_PYR_ASF_PLITH_OROF.MyDecimalPlaces = 0
        Me.txt_PYR_ASF_PLITH_OROF.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_PLITH_OROF.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_PYR_ASF_PLITH_OROF.MyIncrement = 1
        Me.txt_PYR_ASF_PLITH_OROF.MyMax = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txt_PYR_ASF_PLITH_OROF.MyMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_PYR_ASF_PLITH_OROF.MyThousandsSeparator = True
        Me.txt_PYR_ASF_PLITH_OROF.MyValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_PYR_ASF_PLITH_OROF.Name = "txt_PYR_ASF_PLITH_OROF"
        Me.txt_PYR_ASF_PLITH_OROF.Read_Only = False
        Me.txt_PYR_ASF_PLITH_OROF.Size = New System.Drawing.Size(48, 22)
        Me.txt_PYR_ASF_PLITH_OROF.TabIndex = 5
        Me.txt_PYR_ASF_PLITH_OROF.ToolTipText = Nothing
        Me.txt_PYR_ASF_PLITH_OROF.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        '
        'Label80
        '
        Me.Label80.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label80.Location = New System.Drawing.Point(8, 73)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(48, 16)
        Me.Label80.TabIndex = 123
        Me.Label80.Text = "Όροφος"
        '
        'Label81
        '
        Me.Label81.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label81.Location = New System.Drawing.Point(110, 74)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(152, 15)
        Me.Label81.TabIndex = 125
        Me.Label81.Text = "Πλήθος Ορόφων Οικοδομής"
        '
        'frmPELATHS
        '
        Me.frmPELATHS.Controls.Add(Me.cmdSAVEPEL)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_ADT)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_DOY_ONOM)
        Me.frmPELATHS.Controls.Add(Me.Label16)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_AFM)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_PERIOX)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_ODARI)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_ODOS)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_THLEF)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_TAXKO)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_CIF)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_ONOM)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_POLIS)
        Me.frmPELATHS.Controls.Add(Me.Label7)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_EPON)
        Me.frmPELATHS.Controls.Add(Me.Label11)
        Me.frmPELATHS.Controls.Add(Me.Label5)
        Me.frmPELATHS.Controls.Add(Me.Label12)
        Me.frmPELATHS.Controls.Add(Me.Label6)
        Me.frmPELATHS.Controls.Add(Me.Label17)
        Me.frmPELATHS.Controls.Add(Me.Label23)
        Me.frmPELATHS.Controls.Add(Me.Label26)
        Me.frmPELATHS.Controls.Add(Me.Label9)
        Me.frmPELATHS.Controls.Add(Me.Label2)
        Me.frmPELATHS.Controls.Add(Me.Label10)
        Me.frmPELATHS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.frmPELATHS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmPELATHS.Location = New System.Drawing.Point(2, 54)
        Me.frmPELATHS.Name = "frmPELATHS"
        Me.frmPELATHS.Size = New System.Drawing.Size(744, 173)
        Me.frmPELATHS.TabIndex = 4
        Me.frmPELATHS.TabStop = False
        Me.frmPELATHS.Text = "Στοιχεία Πελάτη - Συμβαλλομένου"
        '
        'cmdSAVEPEL
        '
        Me.cmdSAVEPEL.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmdSAVEPEL.Image = CType(resources.GetObject("cmdSAVEPEL.Image"), System.Drawing.Image)
        Me.cmdSAVEPEL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSAVEPEL.Location = New System.Drawing.Point(232, 14)
        Me.cmdSAVEPEL.Name = "cmdSAVEPEL"
        Me.cmdSAVEPEL.Size = New System.Drawing.Size(162, 22)
        Me.cmdSAVEPEL.TabIndex = 175
        Me.cmdSAVEPEL.Text = "Αποθήκευση Πελάτη"
        Me.cmdSAVEPEL.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdSAVEPEL.UseVisualStyleBackColor = True
        Me.cmdSAVEPEL.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2003
        '
        'txt_PEL_ADT
        '
        Me.txt_PEL_ADT.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_ADT.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_ADT.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllNoSpecial
        Me.txt_PEL_ADT.F4Zoom = False
        Me.txt_PEL_ADT.F8F4Zoom = False
        Me.txt_PEL_ADT.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_ADT.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_ADT.Location = New System.Drawing.Point(50, 151)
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
        Me.txt_PEL_ADT.Size = New System.Drawing.Size(97, 20)
        Me.txt_PEL_ADT.TabIndex = 11
        Me.txt_PEL_ADT.ToolTipText = ""
        '
        'txt_PEL_DOY_ONOM
        '
        Me.txt_PEL_DOY_ONOM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_DOY_ONOM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_DOY_ONOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllNoSpecial
        Me.txt_PEL_DOY_ONOM.F4Zoom = False
        Me.txt_PEL_DOY_ONOM.F8F4Zoom = False
        Me.txt_PEL_DOY_ONOM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_DOY_ONOM.ForeColor = System.Drawing.Color.White
        Me.txt_PEL_DOY_ONOM.Location = New System.Drawing.Point(211, 129)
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
        Me.txt_PEL_DOY_ONOM.Size = New System.Drawing.Size(183, 20)
        Me.txt_PEL_DOY_ONOM.TabIndex = 10
        Me.txt_PEL_DOY_ONOM.ToolTipText = ""
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label16.Location = New System.Drawing.Point(156, 131)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 16)
        Me.Label16.TabIndex = 170
        Me.Label16.Text = "ΔΟΥ"
        '
        'txt_PEL_AFM
        '
        Me.txt_PEL_AFM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_AFM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_AFM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.OnlyNumeric
        Me.txt_PEL_AFM.F4Zoom = False
        Me.txt_PEL_AFM.F8F4Zoom = False
        Me.txt_PEL_AFM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_AFM.Location = New System.Drawing.Point(50, 129)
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
        Me.txt_PEL_AFM.Size = New System.Drawing.Size(97, 20)
        Me.txt_PEL_AFM.TabIndex = 9
        Me.txt_PEL_AFM.ToolTipText = ""
        '
        'txt_PEL_PERIOX
        '
        Me.txt_PEL_PERIOX.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_PERIOX.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_PERIOX.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllNoSpecial
        Me.txt_PEL_PERIOX.F4Zoom = False
        Me.txt_PEL_PERIOX.F8F4Zoom = False
        Me.txt_PEL_PERIOX.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_PERIOX.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_PERIOX.Location = New System.Drawing.Point(50, 107)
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
        Me.txt_PEL_PERIOX.Size = New System.Drawing.Size(344, 20)
        Me.txt_PEL_PERIOX.TabIndex = 8
        Me.txt_PEL_PERIOX.ToolTipText = ""
        '
        'txt_PEL_ODARI
        '
        Me.txt_PEL_ODARI.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_ODARI.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_ODARI.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllNoSpecial
        Me.txt_PEL_ODARI.F4Zoom = False
        Me.txt_PEL_ODARI.F8F4Zoom = False
        Me.txt_PEL_ODARI.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_ODARI.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_ODARI.Location = New System.Drawing.Point(269, 62)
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
        'txt_PEL_ODOS
        '
        Me.txt_PEL_ODOS.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_ODOS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_ODOS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllNoSpecial
        Me.txt_PEL_ODOS.F4Zoom = False
        Me.txt_PEL_ODOS.F8F4Zoom = False
        Me.txt_PEL_ODOS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_ODOS.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_ODOS.Location = New System.Drawing.Point(50, 62)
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
        Me.txt_PEL_ODOS.Size = New System.Drawing.Size(180, 20)
        Me.txt_PEL_ODOS.TabIndex = 4
        Me.txt_PEL_ODOS.ToolTipText = ""
        '
        'txt_PEL_THLEF
        '
        Me.txt_PEL_THLEF.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_THLEF.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_THLEF.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllNoSpecial
        Me.txt_PEL_THLEF.F4Zoom = False
        Me.txt_PEL_THLEF.F8F4Zoom = False
        Me.txt_PEL_THLEF.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_THLEF.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_THLEF.Location = New System.Drawing.Point(211, 151)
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
        Me.txt_PEL_THLEF.Size = New System.Drawing.Size(183, 20)
        Me.txt_PEL_THLEF.TabIndex = 12
        Me.txt_PEL_THLEF.ToolTipText = ""
        '
        'txt_PEL_TAXKO
        '
        Me.txt_PEL_TAXKO.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_TAXKO.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_TAXKO.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.OnlyNumeric
        Me.txt_PEL_TAXKO.F4Zoom = False
        Me.txt_PEL_TAXKO.F8F4Zoom = False
        Me.txt_PEL_TAXKO.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_TAXKO.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_TAXKO.Location = New System.Drawing.Point(269, 85)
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
        Me.txt_PEL_CIF.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.OnlyNumeric
        Me.txt_PEL_CIF.F4Zoom = True
        Me.txt_PEL_CIF.F8F4Zoom = False
        Me.txt_PEL_CIF.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_CIF.Location = New System.Drawing.Point(50, 19)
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
        Me.txt_PEL_ONOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllNoSpecial
        Me.txt_PEL_ONOM.F4Zoom = False
        Me.txt_PEL_ONOM.F8F4Zoom = False
        Me.txt_PEL_ONOM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_ONOM.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_ONOM.Location = New System.Drawing.Point(269, 40)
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
        Me.txt_PEL_ONOM.Size = New System.Drawing.Size(125, 20)
        Me.txt_PEL_ONOM.TabIndex = 2
        Me.txt_PEL_ONOM.ToolTipText = ""
        '
        'txt_PEL_POLIS
        '
        Me.txt_PEL_POLIS.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_POLIS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_POLIS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllNoSpecial
        Me.txt_PEL_POLIS.F4Zoom = False
        Me.txt_PEL_POLIS.F8F4Zoom = False
        Me.txt_PEL_POLIS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_POLIS.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_POLIS.Location = New System.Drawing.Point(50, 85)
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
        Me.txt_PEL_POLIS.Size = New System.Drawing.Size(180, 20)
        Me.txt_PEL_POLIS.TabIndex = 6
        Me.txt_PEL_POLIS.ToolTipText = ""
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label7.Location = New System.Drawing.Point(2, 87)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 16)
        Me.Label7.TabIndex = 158
        Me.Label7.Text = "Πόλη"
        '
        'txt_PEL_EPON
        '
        Me.txt_PEL_EPON.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_EPON.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_EPON.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllNoSpecial
        Me.txt_PEL_EPON.F4Zoom = False
        Me.txt_PEL_EPON.F8F4Zoom = False
        Me.txt_PEL_EPON.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_EPON.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_EPON.Location = New System.Drawing.Point(50, 40)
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
        Me.txt_PEL_EPON.Size = New System.Drawing.Size(180, 20)
        Me.txt_PEL_EPON.TabIndex = 1
        Me.txt_PEL_EPON.ToolTipText = ""
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label11.Location = New System.Drawing.Point(152, 153)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 16)
        Me.Label11.TabIndex = 160
        Me.Label11.Text = "Τηλέφωνο"
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label5.Location = New System.Drawing.Point(229, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 16)
        Me.Label5.TabIndex = 167
        Me.Label5.Text = "Αριθμ."
        '
        'Label12
        '
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label12.Location = New System.Drawing.Point(2, 64)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 16)
        Me.Label12.TabIndex = 166
        Me.Label12.Text = "Οδός"
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label6.Location = New System.Drawing.Point(229, 42)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 16)
        Me.Label6.TabIndex = 157
        Me.Label6.Text = "Όνομα"
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label17.Location = New System.Drawing.Point(229, 87)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(26, 16)
        Me.Label17.TabIndex = 154
        Me.Label17.Text = "Τ.Κ"
        '
        'Label23
        '
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label23.Location = New System.Drawing.Point(2, 22)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(59, 14)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "Κωδικός"
        '
        'Label26
        '
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label26.Location = New System.Drawing.Point(2, 153)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(36, 16)
        Me.Label26.TabIndex = 173
        Me.Label26.Text = "Α.Δ.Τ."
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label9.Location = New System.Drawing.Point(2, 42)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 16)
        Me.Label9.TabIndex = 150
        Me.Label9.Text = "Επίθετο"
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label2.Location = New System.Drawing.Point(2, 109)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 16)
        Me.Label2.TabIndex = 168
        Me.Label2.Text = "Περιοχή"
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label10.Location = New System.Drawing.Point(2, 131)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 16)
        Me.Label10.TabIndex = 169
        Me.Label10.Text = "Α.Φ.Μ."
        '
        'frmSYNERGA
        '
        Me.frmSYNERGA.Controls.Add(Me.lblPraOnom)
        Me.frmSYNERGA.Controls.Add(Me.txt_CAR_ASF_PRA_SYNERGA)
        Me.frmSYNERGA.Controls.Add(Me.Label37)
        Me.frmSYNERGA.Controls.Add(Me.cmb_CAR_ASF_PRA_CIF)
        Me.frmSYNERGA.Controls.Add(Me.Label33)
        Me.frmSYNERGA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.frmSYNERGA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmSYNERGA.Location = New System.Drawing.Point(2, 14)
        Me.frmSYNERGA.Name = "frmSYNERGA"
        Me.frmSYNERGA.Size = New System.Drawing.Size(744, 40)
        Me.frmSYNERGA.TabIndex = 3
        Me.frmSYNERGA.TabStop = False
        Me.frmSYNERGA.Text = "Στοιχεία Συνεργάτη"
        '
        'lblPraOnom
        '
        Me.lblPraOnom.BackColor = System.Drawing.Color.White
        Me.lblPraOnom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPraOnom.Enabled = False
        Me.lblPraOnom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPraOnom.Location = New System.Drawing.Point(145, 13)
        Me.lblPraOnom.Name = "lblPraOnom"
        Me.lblPraOnom.Size = New System.Drawing.Size(155, 20)
        Me.lblPraOnom.TabIndex = 14
        Me.lblPraOnom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_CAR_ASF_PRA_SYNERGA
        '
        Me.txt_CAR_ASF_PRA_SYNERGA.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_CAR_ASF_PRA_SYNERGA.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_PRA_SYNERGA.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.OnlyNumeric
        Me.txt_CAR_ASF_PRA_SYNERGA.F4Zoom = False
        Me.txt_CAR_ASF_PRA_SYNERGA.F8F4Zoom = False
        Me.txt_CAR_ASF_PRA_SYNERGA.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_PRA_SYNERGA.ForeColor = System.Drawing.Color.Black
        Me.txt_CAR_ASF_PRA_SYNERGA.Location = New System.Drawing.Point(328, 13)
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
        Me.txt_CAR_ASF_PRA_SYNERGA.Size = New System.Drawing.Size(66, 20)
        Me.txt_CAR_ASF_PRA_SYNERGA.TabIndex = 1
        Me.txt_CAR_ASF_PRA_SYNERGA.ToolTipText = ""
        '
        'Label37
        '
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label37.Location = New System.Drawing.Point(299, 17)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(28, 14)
        Me.Label37.TabIndex = 12
        Me.Label37.Text = "Συν."
        '
        'cmb_CAR_ASF_PRA_CIF
        '
        Me.cmb_CAR_ASF_PRA_CIF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CAR_ASF_PRA_CIF.Items.AddRange(New Object() {"0.Χωρίς Διαχωρισμό", "1.Άνδρας", "2.Γυναίκα"})
        Me.cmb_CAR_ASF_PRA_CIF.Location = New System.Drawing.Point(53, 13)
        Me.cmb_CAR_ASF_PRA_CIF.Name = "cmb_CAR_ASF_PRA_CIF"
        Me.cmb_CAR_ASF_PRA_CIF.Size = New System.Drawing.Size(90, 21)
        Me.cmb_CAR_ASF_PRA_CIF.TabIndex = 0
        '
        'Label33
        '
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label33.Location = New System.Drawing.Point(2, 16)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(54, 14)
        Me.Label33.TabIndex = 4
        Me.Label33.Text = "Κωδικός"
        '
        'C1CommandDock
        '
        Me.C1CommandDock.AutoSize = False
        Me.C1CommandDock.BackColor = System.Drawing.SystemColors.Control
        Me.C1CommandDock.Controls.Add(Me.IRPStandardToolBar)
        Me.C1CommandDock.Dock = System.Windows.Forms.DockStyle.None
        Me.C1CommandDock.Id = 1
        Me.C1CommandDock.Location = New System.Drawing.Point(0, 0)
        Me.C1CommandDock.Name = "C1CommandDock"
        Me.C1CommandDock.Size = New System.Drawing.Size(396, 29)
        '
        'IRPStandardToolBar
        '
        Me.IRPStandardToolBar.AccessibleName = "Tool Bar"
        Me.IRPStandardToolBar.CommandHolder = Me.C1CommandHolder
        Me.IRPStandardToolBar.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink4, Me.C1CommandLink5, Me.C1CommandLink8, Me.C1CommandLink29, Me.C1CommandLink6})
        Me.IRPStandardToolBar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.IRPStandardToolBar.Location = New System.Drawing.Point(0, 0)
        Me.IRPStandardToolBar.Movable = False
        Me.IRPStandardToolBar.Name = "IRPStandardToolBar"
        Me.IRPStandardToolBar.Size = New System.Drawing.Size(379, 26)
        Me.IRPStandardToolBar.Text = "IRP Standard Toolbar"
        '
        'C1CommandHolder
        '
        Me.C1CommandHolder.Commands.Add(Me.C1ContextMenu)
        Me.C1CommandHolder.Commands.Add(Me.cmdNEW)
        Me.C1CommandHolder.Commands.Add(Me.cmdOPEN)
        Me.C1CommandHolder.Commands.Add(Me.cmdSAVE)
        Me.C1CommandHolder.Commands.Add(Me.cmdPRINT)
        Me.C1CommandHolder.Commands.Add(Me.cmdFULLPROTASH)
        Me.C1CommandHolder.Commands.Add(Me.cmdEXIT)
        Me.C1CommandHolder.Commands.Add(Me.cmdC1Ypol)
        Me.C1CommandHolder.Commands.Add(Me.cmdC1AsfKef)
        Me.C1CommandHolder.Owner = Me
        Me.C1CommandHolder.SmoothImages = False
        Me.C1CommandHolder.VisualStyle = C1.Win.C1Command.VisualStyle.Office2003
        '
        'C1ContextMenu
        '
        Me.C1ContextMenu.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink9, Me.C1CommandLink10, Me.C1CommandLink11, Me.C1CommandLink3, Me.C1CommandLink12, Me.C1CommandLink7})
        Me.C1ContextMenu.Name = "C1ContextMenu"
        '
        'C1CommandLink9
        '
        Me.C1CommandLink9.Command = Me.cmdNEW
        '
        'cmdNEW
        '
        Me.cmdNEW.Image = CType(resources.GetObject("cmdNEW.Image"), System.Drawing.Image)
        Me.cmdNEW.Name = "cmdNEW"
        Me.cmdNEW.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.cmdNEW.Text = "Νέα"
        '
        'C1CommandLink10
        '
        Me.C1CommandLink10.Command = Me.cmdOPEN
        '
        'cmdOPEN
        '
        Me.cmdOPEN.Image = CType(resources.GetObject("cmdOPEN.Image"), System.Drawing.Image)
        Me.cmdOPEN.Name = "cmdOPEN"
        Me.cmdOPEN.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.cmdOPEN.Text = "Άνοιγμα"
        '
        'C1CommandLink11
        '
        Me.C1CommandLink11.Command = Me.cmdSAVE
        '
        'cmdSAVE
        '
        Me.cmdSAVE.Image = CType(resources.GetObject("cmdSAVE.Image"), System.Drawing.Image)
        Me.cmdSAVE.Name = "cmdSAVE"
        Me.cmdSAVE.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.cmdSAVE.Text = "Αποθήκευση"
        '
        'C1CommandLink3
        '
        Me.C1CommandLink3.Command = Me.cmdPRINT
        '
        'cmdPRINT
        '
        Me.cmdPRINT.Image = CType(resources.GetObject("cmdPRINT.Image"), System.Drawing.Image)
        Me.cmdPRINT.Name = "cmdPRINT"
        Me.cmdPRINT.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.cmdPRINT.Text = "Εκτύπωση"
        '
        'C1CommandLink12
        '
        Me.C1CommandLink12.Command = Me.cmdC1Ypol
        '
        'cmdC1Ypol
        '
        Me.cmdC1Ypol.Image = CType(resources.GetObject("cmdC1Ypol.Image"), System.Drawing.Image)
        Me.cmdC1Ypol.Name = "cmdC1Ypol"
        Me.cmdC1Ypol.Shortcut = System.Windows.Forms.Shortcut.CtrlY
        Me.cmdC1Ypol.Text = "Τιμολόγηση!"
        '
        'C1CommandLink7
        '
        Me.C1CommandLink7.Command = Me.cmdEXIT
        '
        'cmdEXIT
        '
        Me.cmdEXIT.Image = CType(resources.GetObject("cmdEXIT.Image"), System.Drawing.Image)
        Me.cmdEXIT.Name = "cmdEXIT"
        Me.cmdEXIT.Shortcut = System.Windows.Forms.Shortcut.CtrlE
        Me.cmdEXIT.Text = "Έξοδος"
        '
        'cmdFULLPROTASH
        '
        Me.cmdFULLPROTASH.Image = CType(resources.GetObject("cmdFULLPROTASH.Image"), System.Drawing.Image)
        Me.cmdFULLPROTASH.Name = "cmdFULLPROTASH"
        Me.cmdFULLPROTASH.Shortcut = System.Windows.Forms.Shortcut.CtrlM
        Me.cmdFULLPROTASH.Text = "Πλήρης Προσφορά"
        '
        'cmdC1AsfKef
        '
        Me.cmdC1AsfKef.Image = CType(resources.GetObject("cmdC1AsfKef.Image"), System.Drawing.Image)
        Me.cmdC1AsfKef.Name = "cmdC1AsfKef"
        Me.cmdC1AsfKef.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.cmdC1AsfKef.Text = "Αλλαγή Κεφ.Κάλυψης"
        '
        'C1CommandLink4
        '
        Me.C1CommandLink4.ButtonLook = C1.Win.C1Command.ButtonLookFlags.TextAndImage
        Me.C1CommandLink4.Command = Me.cmdNEW
        '
        'C1CommandLink5
        '
        Me.C1CommandLink5.ButtonLook = C1.Win.C1Command.ButtonLookFlags.TextAndImage
        Me.C1CommandLink5.Command = Me.cmdOPEN
        Me.C1CommandLink5.SortOrder = 1
        '
        'C1CommandLink8
        '
        Me.C1CommandLink8.ButtonLook = C1.Win.C1Command.ButtonLookFlags.TextAndImage
        Me.C1CommandLink8.Command = Me.cmdSAVE
        Me.C1CommandLink8.SortOrder = 2
        '
        'C1CommandLink29
        '
        Me.C1CommandLink29.ButtonLook = C1.Win.C1Command.ButtonLookFlags.TextAndImage
        Me.C1CommandLink29.Command = Me.cmdPRINT
        Me.C1CommandLink29.SortOrder = 3
        '
        'C1CommandLink6
        '
        Me.C1CommandLink6.ButtonLook = C1.Win.C1Command.ButtonLookFlags.TextAndImage
        Me.C1CommandLink6.Command = Me.cmdEXIT
        Me.C1CommandLink6.SortOrder = 4
        '
        'lblPROTID
        '
        Me.lblPROTID.BackColor = System.Drawing.Color.White
        Me.lblPROTID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPROTID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lblPROTID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPROTID.Location = New System.Drawing.Point(13, 32)
        Me.lblPROTID.Name = "lblPROTID"
        Me.lblPROTID.Size = New System.Drawing.Size(58, 20)
        Me.lblPROTID.TabIndex = 181
        Me.lblPROTID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labelPROTID
        '
        Me.labelPROTID.BackColor = System.Drawing.SystemColors.Control
        Me.labelPROTID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.labelPROTID.ForeColor = System.Drawing.Color.MediumBlue
        Me.labelPROTID.Location = New System.Drawing.Point(30, 12)
        Me.labelPROTID.Name = "labelPROTID"
        Me.labelPROTID.Size = New System.Drawing.Size(88, 20)
        Me.labelPROTID.TabIndex = 182
        Me.labelPROTID.Text = "Αριθ. Πρότασης"
        Me.labelPROTID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHmeromhnia
        '
        Me.lblHmeromhnia.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lblHmeromhnia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.lblHmeromhnia.Location = New System.Drawing.Point(508, 2)
        Me.lblHmeromhnia.Name = "lblHmeromhnia"
        Me.lblHmeromhnia.Size = New System.Drawing.Size(146, 20)
        Me.lblHmeromhnia.TabIndex = 2
        Me.lblHmeromhnia.Text = "Ημερομηνία Προσφοράς"
        Me.lblHmeromhnia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_TODAYS_DATE
        '
        Me.txt_TODAYS_DATE.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_TODAYS_DATE.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_TODAYS_DATE.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.All
        Me.txt_TODAYS_DATE.Enabled = False
        Me.txt_TODAYS_DATE.FocusColor = System.Drawing.Color.Empty
        Me.txt_TODAYS_DATE.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_TODAYS_DATE.Force_Input_Date = False
        Me.txt_TODAYS_DATE.Location = New System.Drawing.Point(660, 2)
        Me.txt_TODAYS_DATE.MaxLength = 10
        Me.txt_TODAYS_DATE.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_TODAYS_DATE.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_TODAYS_DATE.MyForeColor = System.Drawing.Color.Black
        Me.txt_TODAYS_DATE.MyText = "00/00/0000"
        Me.txt_TODAYS_DATE.Name = "txt_TODAYS_DATE"
        Me.txt_TODAYS_DATE.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_TODAYS_DATE.Read_Only = False
        Me.txt_TODAYS_DATE.Size = New System.Drawing.Size(89, 20)
        Me.txt_TODAYS_DATE.TabIndex = 132
        Me.txt_TODAYS_DATE.ToolTipText = ""
        '
        'frm_ANAL
        '
        Me.frm_ANAL.BackColor = System.Drawing.SystemColors.Control
        Me.frm_ANAL.Controls.Add(Me.lvw_PYR_ASF_ANAL)
        Me.frm_ANAL.Controls.Add(Me.cmdOK)
        Me.frm_ANAL.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.frm_ANAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frm_ANAL.Location = New System.Drawing.Point(33, 48)
        Me.frm_ANAL.Name = "frm_ANAL"
        Me.frm_ANAL.Size = New System.Drawing.Size(687, 399)
        Me.frm_ANAL.TabIndex = 121
        Me.frm_ANAL.TabStop = False
        Me.frm_ANAL.Text = "Ανάλυση Ασφαλίστρων"
        '
        'lvw_PYR_ASF_ANAL
        '
        Me.lvw_PYR_ASF_ANAL.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader25, Me.ColumnHeader26, Me.ColumnHeader27, Me.ColumnHeader28, Me.ColumnHeader29, Me.ColumnHeader30})
        Me.lvw_PYR_ASF_ANAL.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lvw_PYR_ASF_ANAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lvw_PYR_ASF_ANAL.FullRowSelect = True
        Me.lvw_PYR_ASF_ANAL.GridLines = True
        Me.lvw_PYR_ASF_ANAL.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvw_PYR_ASF_ANAL.Location = New System.Drawing.Point(3, 14)
        Me.lvw_PYR_ASF_ANAL.MultiSelect = False
        Me.lvw_PYR_ASF_ANAL.Name = "lvw_PYR_ASF_ANAL"
        Me.lvw_PYR_ASF_ANAL.Size = New System.Drawing.Size(678, 346)
        Me.lvw_PYR_ASF_ANAL.TabIndex = 112
        Me.lvw_PYR_ASF_ANAL.UseCompatibleStateImageBehavior = False
        Me.lvw_PYR_ASF_ANAL.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Κωδ."
        Me.ColumnHeader18.Width = 52
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Περιγραφή"
        Me.ColumnHeader19.Width = 180
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = "Κεφάλαιο"
        Me.ColumnHeader25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader25.Width = 85
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "Απαλλ."
        Me.ColumnHeader26.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader26.Width = 75
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Text = "Έκπτ."
        Me.ColumnHeader27.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader27.Width = 65
        '
        'ColumnHeader28
        '
        Me.ColumnHeader28.Text = "Επιβάρ."
        Me.ColumnHeader28.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader28.Width = 78
        '
        'ColumnHeader29
        '
        Me.ColumnHeader29.Text = "Καθαρά"
        Me.ColumnHeader29.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader29.Width = 70
        '
        'ColumnHeader30
        '
        Me.ColumnHeader30.Text = "Πακέτο"
        Me.ColumnHeader30.Width = 50
        '
        'cmdOK
        '
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(304, 361)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(79, 23)
        Me.cmdOK.TabIndex = 113
        Me.cmdOK.Text = "OK"
        '
        'lblPROSFID
        '
        Me.lblPROSFID.BackColor = System.Drawing.Color.White
        Me.lblPROSFID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPROSFID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lblPROSFID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPROSFID.Location = New System.Drawing.Point(377, 3)
        Me.lblPROSFID.Name = "lblPROSFID"
        Me.lblPROSFID.Size = New System.Drawing.Size(58, 20)
        Me.lblPROSFID.TabIndex = 179
        Me.lblPROSFID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labelPROSFID
        '
        Me.labelPROSFID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.labelPROSFID.ForeColor = System.Drawing.Color.MediumBlue
        Me.labelPROSFID.Location = New System.Drawing.Point(377, 3)
        Me.labelPROSFID.Name = "labelPROSFID"
        Me.labelPROSFID.Size = New System.Drawing.Size(98, 20)
        Me.labelPROSFID.TabIndex = 180
        Me.labelPROSFID.Text = "Αριθ. Προσφοράς"
        Me.labelPROSFID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabMASTER
        '
        Me.tabMASTER.Controls.Add(Me.tab_PYR_ASF_BAS)
        Me.tabMASTER.Controls.Add(Me.tab_PYR_ASF_EKP_EPI)
        Me.tabMASTER.Controls.Add(Me.tab_PYR_ASF_LOIPA)
        Me.tabMASTER.Location = New System.Drawing.Point(1, 29)
        Me.tabMASTER.Name = "tabMASTER"
        Me.tabMASTER.SelectedTabBold = True
        Me.tabMASTER.Size = New System.Drawing.Size(749, 415)
        Me.tabMASTER.TabIndex = 184
        Me.tabMASTER.TabSizeMode = C1.Win.C1Command.TabSizeModeEnum.FillToEnd
        Me.tabMASTER.TabsSpacing = 5
        Me.tabMASTER.TabStyle = C1.Win.C1Command.TabStyleEnum.Sloping
        Me.tabMASTER.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2003
        '
        'tab_PYR_ASF_BAS
        '
        Me.tab_PYR_ASF_BAS.Controls.Add(Me.frmKALYPSEIS)
        Me.tab_PYR_ASF_BAS.Controls.Add(Me.frmKATSYMBAS)
        Me.tab_PYR_ASF_BAS.Controls.Add(Me.rchtxt_PYR_ASFAL_APALLAG)
        Me.tab_PYR_ASF_BAS.Controls.Add(Me.frmDIARKEIA)
        Me.tab_PYR_ASF_BAS.Controls.Add(Me.cmdAnalytika)
        Me.tab_PYR_ASF_BAS.Controls.Add(Me.cmdASFKEF)
        Me.tab_PYR_ASF_BAS.Controls.Add(Me.rchtxt_PYR_ASF_YPOORIA)
        Me.tab_PYR_ASF_BAS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.tab_PYR_ASF_BAS.Location = New System.Drawing.Point(1, 24)
        Me.tab_PYR_ASF_BAS.Name = "tab_PYR_ASF_BAS"
        Me.tab_PYR_ASF_BAS.Size = New System.Drawing.Size(747, 390)
        Me.tab_PYR_ASF_BAS.TabIndex = 0
        Me.tab_PYR_ASF_BAS.Text = "Βασικά Στοιχεία - Καλύψεις [F11]"
        '
        'tab_PYR_ASF_EKP_EPI
        '
        Me.tab_PYR_ASF_EKP_EPI.Controls.Add(Me.frm_EPIVAR)
        Me.tab_PYR_ASF_EKP_EPI.Controls.Add(Me.frm_EKPTOS)
        Me.tab_PYR_ASF_EKP_EPI.Location = New System.Drawing.Point(1, 24)
        Me.tab_PYR_ASF_EKP_EPI.Name = "tab_PYR_ASF_EKP_EPI"
        Me.tab_PYR_ASF_EKP_EPI.Size = New System.Drawing.Size(747, 390)
        Me.tab_PYR_ASF_EKP_EPI.TabIndex = 1
        Me.tab_PYR_ASF_EKP_EPI.Text = "Εκπτώσεις-Επιβαρύνσεις [F12]"
        '
        'tab_PYR_ASF_LOIPA
        '
        Me.tab_PYR_ASF_LOIPA.Controls.Add(Me.frmSTOIXEIAASFAL)
        Me.tab_PYR_ASF_LOIPA.Controls.Add(Me.frmSTOIXEIAODOY)
        Me.tab_PYR_ASF_LOIPA.Controls.Add(Me.frmSYNERGA)
        Me.tab_PYR_ASF_LOIPA.Controls.Add(Me.frmPELATHS)
        Me.tab_PYR_ASF_LOIPA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.tab_PYR_ASF_LOIPA.Location = New System.Drawing.Point(1, 24)
        Me.tab_PYR_ASF_LOIPA.Name = "tab_PYR_ASF_LOIPA"
        Me.tab_PYR_ASF_LOIPA.Size = New System.Drawing.Size(747, 390)
        Me.tab_PYR_ASF_LOIPA.TabIndex = 2
        Me.tab_PYR_ASF_LOIPA.Text = "Λοιπά Στοιχεία Προσφοράς [F7]"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lblPROTID)
        Me.GroupBox5.Controls.Add(Me.labelPROTID)
        Me.GroupBox5.Location = New System.Drawing.Point(424, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(65, 15)
        Me.GroupBox5.TabIndex = 186
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Disabled"
        Me.GroupBox5.Visible = False
        '
        'frm_PYRSYNTOMH_NEW
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.C1CommandHolder.SetC1ContextMenu(Me, Me.C1ContextMenu)
        Me.ClientSize = New System.Drawing.Size(753, 465)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.tabMASTER)
        Me.Controls.Add(Me.C1CommandDock)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lblHmeromhnia)
        Me.Controls.Add(Me.txt_TODAYS_DATE)
        Me.Controls.Add(Me.frm_ANAL)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm_PYRSYNTOMH_NEW"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "ΤΙΜΟΛΟΓΗΣΗ ΑΣΦΑΛΙΣΤΙΚΗΣ ΠΡΟΣΦΟΡΑΣ "
        Me.frmDIARKEIA.ResumeLayout(False)
        Me.frmKATSYMBAS.ResumeLayout(False)
        Me.frmDEMCOADDKAL.ResumeLayout(False)
        Me.frmKALYPSEIS.ResumeLayout(False)
        Me.frm_EKPTOS.ResumeLayout(False)
        Me.frm_EPIVAR.ResumeLayout(False)
        Me.frmSTOIXEIAASFAL.ResumeLayout(False)
        Me.frmSTOIXEIAODOY.ResumeLayout(False)
        Me.frmPELATHS.ResumeLayout(False)
        Me.frmSYNERGA.ResumeLayout(False)
        CType(Me.C1CommandDock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1CommandDock.ResumeLayout(False)
        CType(Me.C1CommandHolder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frm_ANAL.ResumeLayout(False)
        CType(Me.tabMASTER, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMASTER.ResumeLayout(False)
        Me.tab_PYR_ASF_BAS.ResumeLayout(False)
        Me.tab_PYR_ASF_EKP_EPI.ResumeLayout(False)
        Me.tab_PYR_ASF_LOIPA.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
