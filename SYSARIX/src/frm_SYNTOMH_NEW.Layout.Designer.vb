Imports C1.Win.C1Input

Partial Public Class frm_SYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_SYNTOMH_NEW))
        Me.lblStatus = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lbl_CAR_ASF_OXHM_KATHARA = New System.Windows.Forms.Label
        Me.lblKATHARA = New System.Windows.Forms.Label
        Me.lbl_CAR_ASF_PLHTH_KALYPS = New System.Windows.Forms.Label
        Me.lbl_CAR_ASF_OXHM_OLIKA = New System.Windows.Forms.Label
        Me.lblPLHTH_KALYPS = New System.Windows.Forms.Label
        Me.lblOLIKA = New System.Windows.Forms.Label
        Me.frmDIARKEIA = New System.Windows.Forms.GroupBox
        Me.rdb_CAR_ASF_EKSAM = New System.Windows.Forms.RadioButton
        Me.rdb_CAR_ASF_ETHS = New System.Windows.Forms.RadioButton
        Me.txt_CAR_ASF_HM_ADEIAS = New PACONTROLS.txtMyDate
        Me.txt_CAR_ASF_HM_GENN = New PACONTROLS.txtMyDate
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.txt_CAR_ASF_HM_LHKS = New PACONTROLS.txtMyDate
        Me.txt_CAR_ASF_HM_ENARKS = New PACONTROLS.txtMyDate
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.cmb_CAR_ASF_BM_BATH = New System.Windows.Forms.ComboBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.frmSTOIXEIAOXHM = New System.Windows.Forms.GroupBox
        Me.txt_CAR_ASF_ARITH_KYKL = New PACONTROLS.txtMyString
        Me.cmbMETAV_DIKEO = New System.Windows.Forms.ComboBox
        Me.txt_CAR_ASF_THESEIS = New PACONTROLS.txtMyString
        Me.txt_CAR_ASF_COMM_VALUE = New PACONTROLS.txtMyNumber
        Me.cmb_CAR_ASF_XROMA = New System.Windows.Forms.ComboBox
        Me.chk_CAR_ASF_ADASM = New System.Windows.Forms.CheckBox
        Me.txt_CAR_ASF_MODEL = New PACONTROLS.txtMyString
        Me.txt_CAR_ASF_PROTO_ETOS = New PACONTROLS.txtMyString
        Me.cmb_CAR_ASF_EDRA = New System.Windows.Forms.ComboBox
        Me.cmb_CAR_ASF_XRH_KEY = New System.Windows.Forms.ComboBox
        Me.txt_CAR_ASF_KYB = New PACONTROLS.txtMyString
        Me.txt_CAR_ASF_IPPOI = New PACONTROLS.txtMyString
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.txt_CAR_ASF_MARKA = New PACONTROLS.txtMyString
        Me.lblMETAV_DIKEO = New System.Windows.Forms.Label
        Me.txt_CAR_ASF_KEFAL = New PACONTROLS.txtMyNumber
        Me.lblASF_KEFAL = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.frmKALYPSEIS = New System.Windows.Forms.GroupBox
        Me.lvw_CAR_ASF_KALYPS = New System.Windows.Forms.ListView
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader
        Me.chk_CAR_ASF_PAKET = New System.Windows.Forms.CheckBox
        Me.cmb_CAR_ASF_PAKET_KEY = New System.Windows.Forms.ComboBox
        Me.chk_AUT_CALC = New System.Windows.Forms.CheckBox
        Me.frm_EKPTOS = New System.Windows.Forms.GroupBox
        Me.lvw_CAR_ASF_EKPTOS = New System.Windows.Forms.ListView
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.frm_EPIVAR = New System.Windows.Forms.GroupBox
        Me.lvw_CAR_ASF_EPIVAR = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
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
        Me.C1CommandLink2 = New C1.Win.C1Command.C1CommandLink
        Me.cmdFULLPROTASH = New C1.Win.C1Command.C1Command
        Me.C1CommandLink7 = New C1.Win.C1Command.C1CommandLink
        Me.cmdEXIT = New C1.Win.C1Command.C1Command
        Me.C1CommandLink12 = New C1.Win.C1Command.C1CommandLink
        Me.cmdC1Ypol = New C1.Win.C1Command.C1Command
        Me.C1CommandLink15 = New C1.Win.C1Command.C1CommandLink
        Me.cmdC1AsfKef = New C1.Win.C1Command.C1Command
        Me.C1CommandLink14 = New C1.Win.C1Command.C1CommandLink
        Me.cmdC1Anal = New C1.Win.C1Command.C1Command
        Me.C1CommandDock = New C1.Win.C1Command.C1CommandDock
        Me.txt_TODAYS_DATE = New PACONTROLS.txtMyDate
        Me.FENMEDORStandardToolBar = New C1.Win.C1Command.C1ToolBar
        Me.C1CommandLink4 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink5 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink8 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink29 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink1 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink6 = New C1.Win.C1Command.C1CommandLink
        Me.lblHmeromhnia = New System.Windows.Forms.Label
        Me.lblARITHPROSF = New System.Windows.Forms.Label
        Me.lblPROSFID = New System.Windows.Forms.Label
        Me.lvw_CAR_ASF_ANAL = New System.Windows.Forms.ListView
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader22 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader23 = New System.Windows.Forms.ColumnHeader
        Me.frm_ANAL = New System.Windows.Forms.GroupBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.tabMASTER = New C1.Win.C1Command.C1DockingTab
        Me.tab_CAR_ASF_PEL_OXHM = New C1.Win.C1Command.C1DockingTabPage
        Me.cmdAnalytika = New C1.Win.C1Input.C1Button
        Me.cmdASFKEF = New C1.Win.C1Input.C1Button
        Me.cmdArrangeKalypseis = New C1.Win.C1Input.C1Button
        Me.tab_CAR_ASF_EKPTOS_EPIVAR = New C1.Win.C1Command.C1DockingTabPage
        Me.frmDIARKEIA.SuspendLayout()
        Me.frmSTOIXEIAOXHM.SuspendLayout()
        Me.frmKALYPSEIS.SuspendLayout()
        Me.frm_EKPTOS.SuspendLayout()
        Me.frm_EPIVAR.SuspendLayout()
        CType(Me.C1CommandHolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CommandDock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1CommandDock.SuspendLayout()
        Me.frm_ANAL.SuspendLayout()
        CType(Me.tabMASTER, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMASTER.SuspendLayout()
        Me.tab_CAR_ASF_PEL_OXHM.SuspendLayout()
        Me.tab_CAR_ASF_EKPTOS_EPIVAR.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Red
        Me.lblStatus.Location = New System.Drawing.Point(0, 456)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(788, 16)
        Me.lblStatus.TabIndex = 24
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'lbl_CAR_ASF_OXHM_KATHARA
        '
        Me.lbl_CAR_ASF_OXHM_KATHARA.BackColor = System.Drawing.Color.White
        Me.lbl_CAR_ASF_OXHM_KATHARA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_CAR_ASF_OXHM_KATHARA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_CAR_ASF_OXHM_KATHARA.ForeColor = System.Drawing.Color.Black
        Me.lbl_CAR_ASF_OXHM_KATHARA.Location = New System.Drawing.Point(58, 360)
        Me.lbl_CAR_ASF_OXHM_KATHARA.Name = "lbl_CAR_ASF_OXHM_KATHARA"
        Me.lbl_CAR_ASF_OXHM_KATHARA.Size = New System.Drawing.Size(91, 18)
        Me.lbl_CAR_ASF_OXHM_KATHARA.TabIndex = 112
        Me.lbl_CAR_ASF_OXHM_KATHARA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblKATHARA
        '
        Me.lblKATHARA.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.lblKATHARA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lblKATHARA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.lblKATHARA.Location = New System.Drawing.Point(8, 363)
        Me.lblKATHARA.Name = "lblKATHARA"
        Me.lblKATHARA.Size = New System.Drawing.Size(46, 13)
        Me.lblKATHARA.TabIndex = 113
        Me.lblKATHARA.Text = "Καθαρά"
        Me.lblKATHARA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_CAR_ASF_PLHTH_KALYPS
        '
        Me.lbl_CAR_ASF_PLHTH_KALYPS.BackColor = System.Drawing.Color.White
        Me.lbl_CAR_ASF_PLHTH_KALYPS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_CAR_ASF_PLHTH_KALYPS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_CAR_ASF_PLHTH_KALYPS.ForeColor = System.Drawing.Color.Black
        Me.lbl_CAR_ASF_PLHTH_KALYPS.Location = New System.Drawing.Point(116, 335)
        Me.lbl_CAR_ASF_PLHTH_KALYPS.Name = "lbl_CAR_ASF_PLHTH_KALYPS"
        Me.lbl_CAR_ASF_PLHTH_KALYPS.Size = New System.Drawing.Size(32, 18)
        Me.lbl_CAR_ASF_PLHTH_KALYPS.TabIndex = 107
        Me.lbl_CAR_ASF_PLHTH_KALYPS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_CAR_ASF_OXHM_OLIKA
        '
        Me.lbl_CAR_ASF_OXHM_OLIKA.BackColor = System.Drawing.Color.White
        Me.lbl_CAR_ASF_OXHM_OLIKA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_CAR_ASF_OXHM_OLIKA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_CAR_ASF_OXHM_OLIKA.ForeColor = System.Drawing.Color.Black
        Me.lbl_CAR_ASF_OXHM_OLIKA.Location = New System.Drawing.Point(58, 385)
        Me.lbl_CAR_ASF_OXHM_OLIKA.Name = "lbl_CAR_ASF_OXHM_OLIKA"
        Me.lbl_CAR_ASF_OXHM_OLIKA.Size = New System.Drawing.Size(91, 18)
        Me.lbl_CAR_ASF_OXHM_OLIKA.TabIndex = 108
        Me.lbl_CAR_ASF_OXHM_OLIKA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPLHTH_KALYPS
        '
        Me.lblPLHTH_KALYPS.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.lblPLHTH_KALYPS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lblPLHTH_KALYPS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.lblPLHTH_KALYPS.Location = New System.Drawing.Point(8, 338)
        Me.lblPLHTH_KALYPS.Name = "lblPLHTH_KALYPS"
        Me.lblPLHTH_KALYPS.Size = New System.Drawing.Size(99, 13)
        Me.lblPLHTH_KALYPS.TabIndex = 109
        Me.lblPLHTH_KALYPS.Text = "Πλήθος Καλύψεων"
        Me.lblPLHTH_KALYPS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOLIKA
        '
        Me.lblOLIKA.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.lblOLIKA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lblOLIKA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.lblOLIKA.Location = New System.Drawing.Point(8, 388)
        Me.lblOLIKA.Name = "lblOLIKA"
        Me.lblOLIKA.Size = New System.Drawing.Size(37, 13)
        Me.lblOLIKA.TabIndex = 110
        Me.lblOLIKA.Text = "Ολικά"
        Me.lblOLIKA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmDIARKEIA
        '
        Me.frmDIARKEIA.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.frmDIARKEIA.Controls.Add(Me.rdb_CAR_ASF_EKSAM)
        Me.frmDIARKEIA.Controls.Add(Me.rdb_CAR_ASF_ETHS)
        Me.frmDIARKEIA.Controls.Add(Me.txt_CAR_ASF_HM_ADEIAS)
        Me.frmDIARKEIA.Controls.Add(Me.txt_CAR_ASF_HM_GENN)
        Me.frmDIARKEIA.Controls.Add(Me.Label25)
        Me.frmDIARKEIA.Controls.Add(Me.Label26)
        Me.frmDIARKEIA.Controls.Add(Me.txt_CAR_ASF_HM_LHKS)
        Me.frmDIARKEIA.Controls.Add(Me.txt_CAR_ASF_HM_ENARKS)
        Me.frmDIARKEIA.Controls.Add(Me.Label20)
        Me.frmDIARKEIA.Controls.Add(Me.Label22)
        Me.frmDIARKEIA.Controls.Add(Me.cmb_CAR_ASF_BM_BATH)
        Me.frmDIARKEIA.Controls.Add(Me.Label30)
        Me.frmDIARKEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.frmDIARKEIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmDIARKEIA.Location = New System.Drawing.Point(2, 26)
        Me.frmDIARKEIA.Name = "frmDIARKEIA"
        Me.frmDIARKEIA.Size = New System.Drawing.Size(323, 95)
        Me.frmDIARKEIA.TabIndex = 1
        Me.frmDIARKEIA.TabStop = False
        Me.frmDIARKEIA.Text = "Διάρκεια-Ημερομηνίες"
        '
        'rdb_CAR_ASF_EKSAM
        '
        Me.rdb_CAR_ASF_EKSAM.ForeColor = System.Drawing.Color.Black
        Me.rdb_CAR_ASF_EKSAM.Location = New System.Drawing.Point(71, 17)
        Me.rdb_CAR_ASF_EKSAM.Name = "rdb_CAR_ASF_EKSAM"
        Me.rdb_CAR_ASF_EKSAM.Size = New System.Drawing.Size(66, 16)
        Me.rdb_CAR_ASF_EKSAM.TabIndex = 1
        Me.rdb_CAR_ASF_EKSAM.Text = "Εξάμηνο"
        '
        'rdb_CAR_ASF_ETHS
        '
        Me.rdb_CAR_ASF_ETHS.ForeColor = System.Drawing.Color.Black
        Me.rdb_CAR_ASF_ETHS.Location = New System.Drawing.Point(4, 17)
        Me.rdb_CAR_ASF_ETHS.Name = "rdb_CAR_ASF_ETHS"
        Me.rdb_CAR_ASF_ETHS.Size = New System.Drawing.Size(62, 16)
        Me.rdb_CAR_ASF_ETHS.TabIndex = 0
        Me.rdb_CAR_ASF_ETHS.Text = "Ετήσιο"
        '
        'txt_CAR_ASF_HM_ADEIAS
        '
        Me.txt_CAR_ASF_HM_ADEIAS.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_CAR_ASF_HM_ADEIAS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_HM_ADEIAS.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.Numeric
        Me.txt_CAR_ASF_HM_ADEIAS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_HM_ADEIAS.Force_Input_Date = False
        Me.txt_CAR_ASF_HM_ADEIAS.Location = New System.Drawing.Point(232, 71)
        Me.txt_CAR_ASF_HM_ADEIAS.MaxLength = 10
        Me.txt_CAR_ASF_HM_ADEIAS.MyBackColor = System.Drawing.Color.White
        Me.txt_CAR_ASF_HM_ADEIAS.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_CAR_ASF_HM_ADEIAS.MyForeColor = System.Drawing.Color.Black
        Me.txt_CAR_ASF_HM_ADEIAS.MyText = "00/00/0000"
        Me.txt_CAR_ASF_HM_ADEIAS.Name = "txt_CAR_ASF_HM_ADEIAS"
        Me.txt_CAR_ASF_HM_ADEIAS.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_CAR_ASF_HM_ADEIAS.Read_Only = False
        Me.txt_CAR_ASF_HM_ADEIAS.Size = New System.Drawing.Size(87, 20)
        Me.txt_CAR_ASF_HM_ADEIAS.TabIndex = 6
        Me.txt_CAR_ASF_HM_ADEIAS.ToolTipText = ""
        '
        'txt_CAR_ASF_HM_GENN
        '
        Me.txt_CAR_ASF_HM_GENN.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_CAR_ASF_HM_GENN.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_HM_GENN.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.Numeric
        Me.txt_CAR_ASF_HM_GENN.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_HM_GENN.Force_Input_Date = False
        Me.txt_CAR_ASF_HM_GENN.Location = New System.Drawing.Point(74, 71)
        Me.txt_CAR_ASF_HM_GENN.MaxLength = 10
        Me.txt_CAR_ASF_HM_GENN.MyBackColor = System.Drawing.Color.White
        Me.txt_CAR_ASF_HM_GENN.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_CAR_ASF_HM_GENN.MyForeColor = System.Drawing.Color.Black
        Me.txt_CAR_ASF_HM_GENN.MyText = "00/00/0000"
        Me.txt_CAR_ASF_HM_GENN.Name = "txt_CAR_ASF_HM_GENN"
        Me.txt_CAR_ASF_HM_GENN.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_CAR_ASF_HM_GENN.Read_Only = False
        Me.txt_CAR_ASF_HM_GENN.Size = New System.Drawing.Size(87, 20)
        Me.txt_CAR_ASF_HM_GENN.TabIndex = 5
        Me.txt_CAR_ASF_HM_GENN.ToolTipText = ""
        '
        'Label25
        '
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(4, 73)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(71, 16)
        Me.Label25.TabIndex = 75
        Me.Label25.Text = "Ημ.Γέννησης"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(164, 73)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(69, 16)
        Me.Label26.TabIndex = 76
        Me.Label26.Text = "Ημ.Αδείας"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_CAR_ASF_HM_LHKS
        '
        Me.txt_CAR_ASF_HM_LHKS.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_CAR_ASF_HM_LHKS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_HM_LHKS.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.Numeric
        Me.txt_CAR_ASF_HM_LHKS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_HM_LHKS.Force_Input_Date = False
        Me.txt_CAR_ASF_HM_LHKS.Location = New System.Drawing.Point(232, 42)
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
        Me.txt_CAR_ASF_HM_ENARKS.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.Numeric
        Me.txt_CAR_ASF_HM_ENARKS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_HM_ENARKS.Force_Input_Date = False
        Me.txt_CAR_ASF_HM_ENARKS.Location = New System.Drawing.Point(232, 13)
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
        'Label20
        '
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(164, 44)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(67, 16)
        Me.Label20.TabIndex = 71
        Me.Label20.Text = "Ημ.Λήξης"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(164, 15)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(67, 16)
        Me.Label22.TabIndex = 70
        Me.Label22.Text = "Ημ.Έναρξης"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb_CAR_ASF_BM_BATH
        '
        Me.cmb_CAR_ASF_BM_BATH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CAR_ASF_BM_BATH.ItemHeight = 13
        Me.cmb_CAR_ASF_BM_BATH.Items.AddRange(New Object() {"10"})
        Me.cmb_CAR_ASF_BM_BATH.Location = New System.Drawing.Point(74, 41)
        Me.cmb_CAR_ASF_BM_BATH.Name = "cmb_CAR_ASF_BM_BATH"
        Me.cmb_CAR_ASF_BM_BATH.Size = New System.Drawing.Size(60, 21)
        Me.cmb_CAR_ASF_BM_BATH.TabIndex = 2
        '
        'Label30
        '
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(4, 43)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(70, 16)
        Me.Label30.TabIndex = 91
        Me.Label30.Text = "Bonus/Malus"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmSTOIXEIAOXHM
        '
        Me.frmSTOIXEIAOXHM.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_ARITH_KYKL)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.cmbMETAV_DIKEO)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_THESEIS)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_COMM_VALUE)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.cmb_CAR_ASF_XROMA)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.chk_CAR_ASF_ADASM)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_MODEL)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_PROTO_ETOS)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.cmb_CAR_ASF_EDRA)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.cmb_CAR_ASF_XRH_KEY)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_KYB)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_IPPOI)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label31)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label34)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label39)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_MARKA)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.lblMETAV_DIKEO)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_KEFAL)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.lblASF_KEFAL)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label65)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label63)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label42)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label41)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label36)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label33)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label32)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label38)
        Me.frmSTOIXEIAOXHM.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.frmSTOIXEIAOXHM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmSTOIXEIAOXHM.Location = New System.Drawing.Point(2, 119)
        Me.frmSTOIXEIAOXHM.Name = "frmSTOIXEIAOXHM"
        Me.frmSTOIXEIAOXHM.Size = New System.Drawing.Size(323, 210)
        Me.frmSTOIXEIAOXHM.TabIndex = 2
        Me.frmSTOIXEIAOXHM.TabStop = False
        Me.frmSTOIXEIAOXHM.Text = "Στοιχεία Οχήματος"
        '
        'txt_CAR_ASF_ARITH_KYKL
        '
        Me.txt_CAR_ASF_ARITH_KYKL.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_CAR_ASF_ARITH_KYKL.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_ARITH_KYKL.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AlphaNumeric
        Me.txt_CAR_ASF_ARITH_KYKL.F4Zoom = False
        Me.txt_CAR_ASF_ARITH_KYKL.F8F4Zoom = False
        Me.txt_CAR_ASF_ARITH_KYKL.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_ARITH_KYKL.Location = New System.Drawing.Point(179, 87)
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
        Me.txt_CAR_ASF_ARITH_KYKL.Size = New System.Drawing.Size(140, 20)
        Me.txt_CAR_ASF_ARITH_KYKL.TabIndex = 7
        Me.txt_CAR_ASF_ARITH_KYKL.ToolTipText = ""
        '
        'cmbMETAV_DIKEO
        '
        Me.cmbMETAV_DIKEO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMETAV_DIKEO.ItemHeight = 13
        Me.cmbMETAV_DIKEO.Items.AddRange(New Object() {"1.ΗΠΕΙΡΩΤΙΚΗ", "2.ΠΑΡΑΜΕΘΩΡΙΟΣ"})
        Me.cmbMETAV_DIKEO.Location = New System.Drawing.Point(260, 185)
        Me.cmbMETAV_DIKEO.Name = "cmbMETAV_DIKEO"
        Me.cmbMETAV_DIKEO.Size = New System.Drawing.Size(56, 21)
        Me.cmbMETAV_DIKEO.TabIndex = 13
        '
        'txt_CAR_ASF_THESEIS
        '
        Me.txt_CAR_ASF_THESEIS.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_CAR_ASF_THESEIS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_THESEIS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.Numeric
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
        Me.txt_CAR_ASF_THESEIS.Size = New System.Drawing.Size(39, 20)
        Me.txt_CAR_ASF_THESEIS.TabIndex = 5
        Me.txt_CAR_ASF_THESEIS.ToolTipText = ""
        '
        'txt_CAR_ASF_COMM_VALUE
        '
        Me.txt_CAR_ASF_COMM_VALUE.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_CAR_ASF_COMM_VALUE.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_COMM_VALUE.EnableArrowKeys = True
        Me.txt_CAR_ASF_COMM_VALUE.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_COMM_VALUE.Location = New System.Drawing.Point(51, 86)
        Me.txt_CAR_ASF_COMM_VALUE.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_CAR_ASF_COMM_VALUE.MyDecimalPlaces = 0
        Me.txt_CAR_ASF_COMM_VALUE.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_CAR_ASF_COMM_VALUE.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_CAR_ASF_COMM_VALUE.MyIncrement = CType(1000, Long)
        Me.txt_CAR_ASF_COMM_VALUE.MyMax = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.txt_CAR_ASF_COMM_VALUE.MyMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_CAR_ASF_COMM_VALUE.MyThousandsSeparator = True
        Me.txt_CAR_ASF_COMM_VALUE.MyValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_CAR_ASF_COMM_VALUE.Name = "txt_CAR_ASF_COMM_VALUE"
        Me.txt_CAR_ASF_COMM_VALUE.Read_Only = False
        Me.txt_CAR_ASF_COMM_VALUE.Size = New System.Drawing.Size(72, 20)
        Me.txt_CAR_ASF_COMM_VALUE.TabIndex = 6
        Me.txt_CAR_ASF_COMM_VALUE.ToolTipText = Nothing
        Me.txt_CAR_ASF_COMM_VALUE.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        '
        'cmb_CAR_ASF_XROMA
        '
        Me.cmb_CAR_ASF_XROMA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CAR_ASF_XROMA.ItemHeight = 13
        Me.cmb_CAR_ASF_XROMA.Items.AddRange(New Object() {"1.ΗΠΕΙΡΩΤΙΚΗ", "2.ΠΑΡΑΜΕΘΩΡΙΟΣ"})
        Me.cmb_CAR_ASF_XROMA.Location = New System.Drawing.Point(51, 158)
        Me.cmb_CAR_ASF_XROMA.Name = "cmb_CAR_ASF_XROMA"
        Me.cmb_CAR_ASF_XROMA.Size = New System.Drawing.Size(145, 21)
        Me.cmb_CAR_ASF_XROMA.TabIndex = 10
        '
        'chk_CAR_ASF_ADASM
        '
        Me.chk_CAR_ASF_ADASM.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_CAR_ASF_ADASM.ForeColor = System.Drawing.Color.Black
        Me.chk_CAR_ASF_ADASM.Location = New System.Drawing.Point(199, 161)
        Me.chk_CAR_ASF_ADASM.Name = "chk_CAR_ASF_ADASM"
        Me.chk_CAR_ASF_ADASM.Size = New System.Drawing.Size(118, 16)
        Me.chk_CAR_ASF_ADASM.TabIndex = 11
        Me.chk_CAR_ASF_ADASM.Text = "Αδασμολόγητο"
        '
        'txt_CAR_ASF_MODEL
        '
        Me.txt_CAR_ASF_MODEL.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_CAR_ASF_MODEL.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_MODEL.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AlphaNumeric
        Me.txt_CAR_ASF_MODEL.F4Zoom = False
        Me.txt_CAR_ASF_MODEL.F8F4Zoom = False
        Me.txt_CAR_ASF_MODEL.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_MODEL.Location = New System.Drawing.Point(51, 136)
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
        Me.txt_CAR_ASF_MODEL.Size = New System.Drawing.Size(268, 20)
        Me.txt_CAR_ASF_MODEL.TabIndex = 9
        Me.txt_CAR_ASF_MODEL.ToolTipText = ""
        '
        'txt_CAR_ASF_PROTO_ETOS
        '
        Me.txt_CAR_ASF_PROTO_ETOS.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_CAR_ASF_PROTO_ETOS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_PROTO_ETOS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.Numeric
        Me.txt_CAR_ASF_PROTO_ETOS.F4Zoom = False
        Me.txt_CAR_ASF_PROTO_ETOS.F8F4Zoom = False
        Me.txt_CAR_ASF_PROTO_ETOS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_PROTO_ETOS.Location = New System.Drawing.Point(253, 16)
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
        Me.txt_CAR_ASF_PROTO_ETOS.Size = New System.Drawing.Size(66, 20)
        Me.txt_CAR_ASF_PROTO_ETOS.TabIndex = 1
        Me.txt_CAR_ASF_PROTO_ETOS.ToolTipText = ""
        '
        'cmb_CAR_ASF_EDRA
        '
        Me.cmb_CAR_ASF_EDRA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CAR_ASF_EDRA.ItemHeight = 13
        Me.cmb_CAR_ASF_EDRA.Items.AddRange(New Object() {"1.ΗΠΕΙΡΩΤΙΚΗ", "2.ΠΑΡΑΜΕΘΩΡΙΟΣ"})
        Me.cmb_CAR_ASF_EDRA.Location = New System.Drawing.Point(51, 16)
        Me.cmb_CAR_ASF_EDRA.Name = "cmb_CAR_ASF_EDRA"
        Me.cmb_CAR_ASF_EDRA.Size = New System.Drawing.Size(142, 21)
        Me.cmb_CAR_ASF_EDRA.TabIndex = 0
        '
        'cmb_CAR_ASF_XRH_KEY
        '
        Me.cmb_CAR_ASF_XRH_KEY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CAR_ASF_XRH_KEY.ItemHeight = 13
        Me.cmb_CAR_ASF_XRH_KEY.Items.AddRange(New Object() {"1.ΙΔΙΩΤΙΚΑ ΕΠΙΒΑΤΙΚΑ", "2.ΕΠΙΒΑΤΙΚΑ ΦΟΡΤΗΓΑ", "3.ΤΑΞΙ"})
        Me.cmb_CAR_ASF_XRH_KEY.Location = New System.Drawing.Point(51, 40)
        Me.cmb_CAR_ASF_XRH_KEY.Name = "cmb_CAR_ASF_XRH_KEY"
        Me.cmb_CAR_ASF_XRH_KEY.Size = New System.Drawing.Size(268, 21)
        Me.cmb_CAR_ASF_XRH_KEY.TabIndex = 2
        '
        'txt_CAR_ASF_KYB
        '
        Me.txt_CAR_ASF_KYB.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_CAR_ASF_KYB.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_KYB.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.Numeric
        Me.txt_CAR_ASF_KYB.F4Zoom = False
        Me.txt_CAR_ASF_KYB.F8F4Zoom = False
        Me.txt_CAR_ASF_KYB.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_KYB.Location = New System.Drawing.Point(179, 64)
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
        Me.txt_CAR_ASF_KYB.Size = New System.Drawing.Size(56, 20)
        Me.txt_CAR_ASF_KYB.TabIndex = 4
        Me.txt_CAR_ASF_KYB.ToolTipText = ""
        '
        'txt_CAR_ASF_IPPOI
        '
        Me.txt_CAR_ASF_IPPOI.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_CAR_ASF_IPPOI.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_IPPOI.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.Numeric
        Me.txt_CAR_ASF_IPPOI.F4Zoom = False
        Me.txt_CAR_ASF_IPPOI.F8F4Zoom = False
        Me.txt_CAR_ASF_IPPOI.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_IPPOI.Location = New System.Drawing.Point(51, 64)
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
        Me.txt_CAR_ASF_IPPOI.Size = New System.Drawing.Size(72, 20)
        Me.txt_CAR_ASF_IPPOI.TabIndex = 3
        Me.txt_CAR_ASF_IPPOI.ToolTipText = ""
        '
        'Label31
        '
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(125, 88)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(64, 16)
        Me.Label31.TabIndex = 89
        Me.Label31.Text = "Αριθ.Κυκλ."
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(194, 19)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(57, 16)
        Me.Label34.TabIndex = 92
        Me.Label34.Text = "Έτος Κατ."
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(125, 66)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(41, 16)
        Me.Label39.TabIndex = 97
        Me.Label39.Text = "Κυβικά"
        '
        'txt_CAR_ASF_MARKA
        '
        Me.txt_CAR_ASF_MARKA.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_CAR_ASF_MARKA.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_MARKA.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AlphaNumeric
        Me.txt_CAR_ASF_MARKA.F4Zoom = False
        Me.txt_CAR_ASF_MARKA.F8F4Zoom = False
        Me.txt_CAR_ASF_MARKA.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_MARKA.Location = New System.Drawing.Point(51, 112)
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
        Me.txt_CAR_ASF_MARKA.Size = New System.Drawing.Size(268, 20)
        Me.txt_CAR_ASF_MARKA.TabIndex = 8
        Me.txt_CAR_ASF_MARKA.ToolTipText = ""
        '
        'lblMETAV_DIKEO
        '
        Me.lblMETAV_DIKEO.ForeColor = System.Drawing.Color.Black
        Me.lblMETAV_DIKEO.Location = New System.Drawing.Point(200, 187)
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
        Me.txt_CAR_ASF_KEFAL.Location = New System.Drawing.Point(87, 186)
        Me.txt_CAR_ASF_KEFAL.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_CAR_ASF_KEFAL.MyDecimalPlaces = 0
        Me.txt_CAR_ASF_KEFAL.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_CAR_ASF_KEFAL.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_CAR_ASF_KEFAL.MyIncrement = CType(1000, Long)
        Me.txt_CAR_ASF_KEFAL.MyMax = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.txt_CAR_ASF_KEFAL.MyMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_CAR_ASF_KEFAL.MyThousandsSeparator = True
        Me.txt_CAR_ASF_KEFAL.MyValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_CAR_ASF_KEFAL.Name = "txt_CAR_ASF_KEFAL"
        Me.txt_CAR_ASF_KEFAL.Read_Only = False
        Me.txt_CAR_ASF_KEFAL.Size = New System.Drawing.Size(110, 20)
        Me.txt_CAR_ASF_KEFAL.TabIndex = 12
        Me.txt_CAR_ASF_KEFAL.ToolTipText = Nothing
        Me.txt_CAR_ASF_KEFAL.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        '
        'lblASF_KEFAL
        '
        Me.lblASF_KEFAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.lblASF_KEFAL.Location = New System.Drawing.Point(2, 187)
        Me.lblASF_KEFAL.Name = "lblASF_KEFAL"
        Me.lblASF_KEFAL.Size = New System.Drawing.Size(87, 16)
        Me.lblASF_KEFAL.TabIndex = 111
        Me.lblASF_KEFAL.Text = "Ασφ. Κεφάλαιο"
        Me.lblASF_KEFAL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label65
        '
        Me.Label65.ForeColor = System.Drawing.Color.Black
        Me.Label65.Location = New System.Drawing.Point(240, 66)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(46, 16)
        Me.Label65.TabIndex = 112
        Me.Label65.Text = "Θέσεις"
        '
        'Label63
        '
        Me.Label63.ForeColor = System.Drawing.Color.Black
        Me.Label63.Location = New System.Drawing.Point(2, 160)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(51, 16)
        Me.Label63.TabIndex = 109
        Me.Label63.Text = "Χρώμα"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label42
        '
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(2, 139)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(51, 15)
        Me.Label42.TabIndex = 100
        Me.Label42.Text = "Μοντέλο"
        '
        'Label41
        '
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(2, 20)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(51, 14)
        Me.Label41.TabIndex = 99
        Me.Label41.Text = "Έδρα"
        '
        'Label36
        '
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(2, 88)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(51, 16)
        Me.Label36.TabIndex = 94
        Me.Label36.Text = "Αξία"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(2, 66)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(51, 16)
        Me.Label33.TabIndex = 91
        Me.Label33.Text = "Ίπποι"
        '
        'Label32
        '
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(2, 42)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(51, 15)
        Me.Label32.TabIndex = 90
        Me.Label32.Text = "Χρήση"
        '
        'Label38
        '
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(2, 115)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(51, 16)
        Me.Label38.TabIndex = 96
        Me.Label38.Text = "Μάρκα "
        '
        'frmKALYPSEIS
        '
        Me.frmKALYPSEIS.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.frmKALYPSEIS.Controls.Add(Me.lvw_CAR_ASF_KALYPS)
        Me.frmKALYPSEIS.Controls.Add(Me.chk_CAR_ASF_PAKET)
        Me.frmKALYPSEIS.Controls.Add(Me.cmb_CAR_ASF_PAKET_KEY)
        Me.frmKALYPSEIS.Controls.Add(Me.chk_AUT_CALC)
        Me.frmKALYPSEIS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.frmKALYPSEIS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmKALYPSEIS.Location = New System.Drawing.Point(325, -2)
        Me.frmKALYPSEIS.Name = "frmKALYPSEIS"
        Me.frmKALYPSEIS.Size = New System.Drawing.Size(424, 406)
        Me.frmKALYPSEIS.TabIndex = 5
        Me.frmKALYPSEIS.TabStop = False
        Me.frmKALYPSEIS.Text = "Καλύψεις"
        '
        'lvw_CAR_ASF_KALYPS
        '
        Me.lvw_CAR_ASF_KALYPS.CheckBoxes = True
        Me.lvw_CAR_ASF_KALYPS.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader12, Me.ColumnHeader17, Me.ColumnHeader20})
        Me.lvw_CAR_ASF_KALYPS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvw_CAR_ASF_KALYPS.FullRowSelect = True
        Me.lvw_CAR_ASF_KALYPS.GridLines = True
        Me.lvw_CAR_ASF_KALYPS.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvw_CAR_ASF_KALYPS.Location = New System.Drawing.Point(5, 34)
        Me.lvw_CAR_ASF_KALYPS.MultiSelect = False
        Me.lvw_CAR_ASF_KALYPS.Name = "lvw_CAR_ASF_KALYPS"
        Me.lvw_CAR_ASF_KALYPS.Size = New System.Drawing.Size(413, 365)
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
        Me.ColumnHeader8.Width = 145
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Κεφάλαιο"
        Me.ColumnHeader12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader12.Width = 78
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Καθαρά"
        Me.ColumnHeader17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader17.Width = 65
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Πακέτο"
        Me.ColumnHeader20.Width = 50
        '
        'chk_CAR_ASF_PAKET
        '
        Me.chk_CAR_ASF_PAKET.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.chk_CAR_ASF_PAKET.Location = New System.Drawing.Point(72, 13)
        Me.chk_CAR_ASF_PAKET.Name = "chk_CAR_ASF_PAKET"
        Me.chk_CAR_ASF_PAKET.Size = New System.Drawing.Size(115, 17)
        Me.chk_CAR_ASF_PAKET.TabIndex = 0
        Me.chk_CAR_ASF_PAKET.Text = "Επιλογή Πακέτου"
        '
        'cmb_CAR_ASF_PAKET_KEY
        '
        Me.cmb_CAR_ASF_PAKET_KEY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CAR_ASF_PAKET_KEY.Items.AddRange(New Object() {"1.ΠΑΚΕΤΟ 510"})
        Me.cmb_CAR_ASF_PAKET_KEY.Location = New System.Drawing.Point(195, 11)
        Me.cmb_CAR_ASF_PAKET_KEY.Name = "cmb_CAR_ASF_PAKET_KEY"
        Me.cmb_CAR_ASF_PAKET_KEY.Size = New System.Drawing.Size(179, 21)
        Me.cmb_CAR_ASF_PAKET_KEY.TabIndex = 1
        '
        'chk_AUT_CALC
        '
        Me.chk_AUT_CALC.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.chk_AUT_CALC.ForeColor = System.Drawing.Color.Black
        Me.chk_AUT_CALC.Location = New System.Drawing.Point(276, 0)
        Me.chk_AUT_CALC.Name = "chk_AUT_CALC"
        Me.chk_AUT_CALC.Size = New System.Drawing.Size(150, 24)
        Me.chk_AUT_CALC.TabIndex = 4
        Me.chk_AUT_CALC.Text = "Αυτόματος Υπολογισμός"
        Me.chk_AUT_CALC.UseVisualStyleBackColor = False
        Me.chk_AUT_CALC.Visible = False
        '
        'frm_EKPTOS
        '
        Me.frm_EKPTOS.Controls.Add(Me.lvw_CAR_ASF_EKPTOS)
        Me.frm_EKPTOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frm_EKPTOS.Location = New System.Drawing.Point(4, 23)
        Me.frm_EKPTOS.Name = "frm_EKPTOS"
        Me.frm_EKPTOS.Size = New System.Drawing.Size(371, 381)
        Me.frm_EKPTOS.TabIndex = 7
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
        Me.lvw_CAR_ASF_EKPTOS.Size = New System.Drawing.Size(365, 362)
        Me.lvw_CAR_ASF_EKPTOS.TabIndex = 0
        Me.lvw_CAR_ASF_EKPTOS.UseCompatibleStateImageBehavior = False
        Me.lvw_CAR_ASF_EKPTOS.View = System.Windows.Forms.View.Details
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
        Me.frm_EPIVAR.Controls.Add(Me.lvw_CAR_ASF_EPIVAR)
        Me.frm_EPIVAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frm_EPIVAR.Location = New System.Drawing.Point(377, 23)
        Me.frm_EPIVAR.Name = "frm_EPIVAR"
        Me.frm_EPIVAR.Size = New System.Drawing.Size(371, 381)
        Me.frm_EPIVAR.TabIndex = 8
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
        Me.lvw_CAR_ASF_EPIVAR.Size = New System.Drawing.Size(365, 362)
        Me.lvw_CAR_ASF_EPIVAR.TabIndex = 0
        Me.lvw_CAR_ASF_EPIVAR.UseCompatibleStateImageBehavior = False
        Me.lvw_CAR_ASF_EPIVAR.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Κωδ."
        Me.ColumnHeader1.Width = 61
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Περιγραφή"
        Me.ColumnHeader2.Width = 139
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
        'C1CommandHolder
        '
        Me.C1CommandHolder.Commands.Add(Me.C1ContextMenu)
        Me.C1CommandHolder.Commands.Add(Me.cmdFULLPROTASH)
        Me.C1CommandHolder.Commands.Add(Me.cmdPRINT)
        Me.C1CommandHolder.Commands.Add(Me.cmdEXIT)
        Me.C1CommandHolder.Commands.Add(Me.cmdNEW)
        Me.C1CommandHolder.Commands.Add(Me.cmdOPEN)
        Me.C1CommandHolder.Commands.Add(Me.cmdSAVE)
        Me.C1CommandHolder.Commands.Add(Me.cmdC1Ypol)
        Me.C1CommandHolder.Commands.Add(Me.cmdC1AsfKef)
        Me.C1CommandHolder.Commands.Add(Me.cmdC1Anal)
        Me.C1CommandHolder.Owner = Me
        Me.C1CommandHolder.SmoothImages = False
        Me.C1CommandHolder.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Silver
        '
        'C1ContextMenu
        '
        Me.C1ContextMenu.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink9, Me.C1CommandLink10, Me.C1CommandLink11, Me.C1CommandLink3, Me.C1CommandLink2, Me.C1CommandLink7, Me.C1CommandLink12, Me.C1CommandLink15, Me.C1CommandLink14})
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
        Me.C1CommandLink10.SortOrder = 1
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
        Me.C1CommandLink11.SortOrder = 2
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
        Me.C1CommandLink3.SortOrder = 3
        '
        'cmdPRINT
        '
        Me.cmdPRINT.Image = CType(resources.GetObject("cmdPRINT.Image"), System.Drawing.Image)
        Me.cmdPRINT.Name = "cmdPRINT"
        Me.cmdPRINT.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.cmdPRINT.Text = "Εκτύπωση"
        '
        'C1CommandLink2
        '
        Me.C1CommandLink2.Command = Me.cmdFULLPROTASH
        Me.C1CommandLink2.SortOrder = 4
        '
        'cmdFULLPROTASH
        '
        Me.cmdFULLPROTASH.Image = CType(resources.GetObject("cmdFULLPROTASH.Image"), System.Drawing.Image)
        Me.cmdFULLPROTASH.Name = "cmdFULLPROTASH"
        Me.cmdFULLPROTASH.Shortcut = System.Windows.Forms.Shortcut.CtrlM
        Me.cmdFULLPROTASH.Text = "Πλήρης Πρόταση"
        '
        'C1CommandLink7
        '
        Me.C1CommandLink7.Command = Me.cmdEXIT
        Me.C1CommandLink7.SortOrder = 5
        '
        'cmdEXIT
        '
        Me.cmdEXIT.Image = CType(resources.GetObject("cmdEXIT.Image"), System.Drawing.Image)
        Me.cmdEXIT.Name = "cmdEXIT"
        Me.cmdEXIT.Shortcut = System.Windows.Forms.Shortcut.CtrlE
        Me.cmdEXIT.Text = "Έξοδος"
        '
        'C1CommandLink12
        '
        Me.C1CommandLink12.Command = Me.cmdC1Ypol
        Me.C1CommandLink12.SortOrder = 6
        '
        'cmdC1Ypol
        '
        Me.cmdC1Ypol.Image = CType(resources.GetObject("cmdC1Ypol.Image"), System.Drawing.Image)
        Me.cmdC1Ypol.Name = "cmdC1Ypol"
        Me.cmdC1Ypol.Shortcut = System.Windows.Forms.Shortcut.CtrlY
        Me.cmdC1Ypol.Text = "Τιμολόγηση!"
        '
        'C1CommandLink15
        '
        Me.C1CommandLink15.Command = Me.cmdC1AsfKef
        Me.C1CommandLink15.SortOrder = 7
        '
        'cmdC1AsfKef
        '
        Me.cmdC1AsfKef.Image = CType(resources.GetObject("cmdC1AsfKef.Image"), System.Drawing.Image)
        Me.cmdC1AsfKef.Name = "cmdC1AsfKef"
        Me.cmdC1AsfKef.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.cmdC1AsfKef.Text = "Αλλαγή Κεφ.Κάλυψης"
        '
        'C1CommandLink14
        '
        Me.C1CommandLink14.Command = Me.cmdC1Anal
        Me.C1CommandLink14.SortOrder = 8
        '
        'cmdC1Anal
        '
        Me.cmdC1Anal.Image = CType(resources.GetObject("cmdC1Anal.Image"), System.Drawing.Image)
        Me.cmdC1Anal.Name = "cmdC1Anal"
        Me.cmdC1Anal.Shortcut = System.Windows.Forms.Shortcut.CtrlL
        Me.cmdC1Anal.Text = "Ανάλυση Ασφαλίστρων"
        '
        'C1CommandDock
        '
        Me.C1CommandDock.BackColor = System.Drawing.SystemColors.Control
        Me.C1CommandDock.Controls.Add(Me.txt_TODAYS_DATE)
        Me.C1CommandDock.Controls.Add(Me.FENMEDORStandardToolBar)
        Me.C1CommandDock.Id = 1
        Me.C1CommandDock.Location = New System.Drawing.Point(0, 0)
        Me.C1CommandDock.Name = "C1CommandDock"
        Me.C1CommandDock.Size = New System.Drawing.Size(753, 27)
        '
        'txt_TODAYS_DATE
        '
        Me.txt_TODAYS_DATE.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_TODAYS_DATE.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_TODAYS_DATE.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.Numeric
        Me.txt_TODAYS_DATE.Enabled = False
        Me.txt_TODAYS_DATE.FocusColor = System.Drawing.Color.Empty
        Me.txt_TODAYS_DATE.Force_Input_Date = False
        Me.txt_TODAYS_DATE.Location = New System.Drawing.Point(662, 0)
        Me.txt_TODAYS_DATE.MaxLength = 10
        Me.txt_TODAYS_DATE.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_TODAYS_DATE.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_TODAYS_DATE.MyForeColor = System.Drawing.Color.Black
        Me.txt_TODAYS_DATE.MyText = "00/00/0000"
        Me.txt_TODAYS_DATE.Name = "txt_TODAYS_DATE"
        Me.txt_TODAYS_DATE.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_TODAYS_DATE.Read_Only = False
        Me.txt_TODAYS_DATE.Size = New System.Drawing.Size(88, 24)
        Me.txt_TODAYS_DATE.TabIndex = 6
        Me.txt_TODAYS_DATE.ToolTipText = ""
        '
        'FENMEDORStandardToolBar
        '
        Me.FENMEDORStandardToolBar.AccessibleName = "Tool Bar"
        Me.FENMEDORStandardToolBar.CommandHolder = Me.C1CommandHolder
        Me.FENMEDORStandardToolBar.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink4, Me.C1CommandLink5, Me.C1CommandLink8, Me.C1CommandLink29, Me.C1CommandLink1, Me.C1CommandLink6})
        Me.FENMEDORStandardToolBar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.FENMEDORStandardToolBar.Location = New System.Drawing.Point(0, 0)
        Me.FENMEDORStandardToolBar.Movable = False
        Me.FENMEDORStandardToolBar.Name = "FENMEDORStandardToolBar"
        Me.FENMEDORStandardToolBar.Size = New System.Drawing.Size(496, 24)
        Me.FENMEDORStandardToolBar.Text = "FENMEDOR Standard Toolbar"
        Me.FENMEDORStandardToolBar.VisualStyle = C1.Win.C1Command.VisualStyle.Custom
        '
        'C1CommandLink4
        '
        Me.C1CommandLink4.ButtonLook = C1.Win.C1Command.ButtonLookFlags.Text Or C1.Win.C1Command.ButtonLookFlags.Image
        Me.C1CommandLink4.Command = Me.cmdNEW
        '
        'C1CommandLink5
        '
        Me.C1CommandLink5.ButtonLook = C1.Win.C1Command.ButtonLookFlags.Text Or C1.Win.C1Command.ButtonLookFlags.Image
        Me.C1CommandLink5.Command = Me.cmdOPEN
        '
        'C1CommandLink8
        '
        Me.C1CommandLink8.ButtonLook = C1.Win.C1Command.ButtonLookFlags.Text Or C1.Win.C1Command.ButtonLookFlags.Image
        Me.C1CommandLink8.Command = Me.cmdSAVE
        '
        'C1CommandLink29
        '
        Me.C1CommandLink29.ButtonLook = C1.Win.C1Command.ButtonLookFlags.Text Or C1.Win.C1Command.ButtonLookFlags.Image
        Me.C1CommandLink29.Command = Me.cmdPRINT
        '
        'C1CommandLink1
        '
        Me.C1CommandLink1.ButtonLook = C1.Win.C1Command.ButtonLookFlags.Text Or C1.Win.C1Command.ButtonLookFlags.Image
        Me.C1CommandLink1.Command = Me.cmdFULLPROTASH
        '
        'C1CommandLink6
        '
        Me.C1CommandLink6.ButtonLook = C1.Win.C1Command.ButtonLookFlags.Text Or C1.Win.C1Command.ButtonLookFlags.Image
        Me.C1CommandLink6.Command = Me.cmdEXIT
        '
        'lblHmeromhnia
        '
        Me.lblHmeromhnia.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lblHmeromhnia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.lblHmeromhnia.Location = New System.Drawing.Point(500, 1)
        Me.lblHmeromhnia.Name = "lblHmeromhnia"
        Me.lblHmeromhnia.Size = New System.Drawing.Size(153, 16)
        Me.lblHmeromhnia.TabIndex = 8
        Me.lblHmeromhnia.Text = "Ημερομηνία Προσφοράς"
        Me.lblHmeromhnia.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblARITHPROSF
        '
        Me.lblARITHPROSF.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.lblARITHPROSF.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lblARITHPROSF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.lblARITHPROSF.Location = New System.Drawing.Point(11, 55)
        Me.lblARITHPROSF.Name = "lblARITHPROSF"
        Me.lblARITHPROSF.Size = New System.Drawing.Size(111, 19)
        Me.lblARITHPROSF.TabIndex = 115
        Me.lblARITHPROSF.Text = "Αριθμός Προσφοράς"
        Me.lblARITHPROSF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPROSFID
        '
        Me.lblPROSFID.BackColor = System.Drawing.Color.White
        Me.lblPROSFID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPROSFID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lblPROSFID.ForeColor = System.Drawing.Color.Black
        Me.lblPROSFID.Location = New System.Drawing.Point(120, 55)
        Me.lblPROSFID.Name = "lblPROSFID"
        Me.lblPROSFID.Size = New System.Drawing.Size(91, 18)
        Me.lblPROSFID.TabIndex = 116
        Me.lblPROSFID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'frm_ANAL
        '
        Me.frm_ANAL.BackColor = System.Drawing.SystemColors.Control
        Me.frm_ANAL.Controls.Add(Me.cmdOK)
        Me.frm_ANAL.Controls.Add(Me.lvw_CAR_ASF_ANAL)
        Me.frm_ANAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frm_ANAL.Location = New System.Drawing.Point(51, 27)
        Me.frm_ANAL.Name = "frm_ANAL"
        Me.frm_ANAL.Size = New System.Drawing.Size(687, 397)
        Me.frm_ANAL.TabIndex = 113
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
        'tabMASTER
        '
        Me.tabMASTER.Controls.Add(Me.tab_CAR_ASF_PEL_OXHM)
        Me.tabMASTER.Controls.Add(Me.tab_CAR_ASF_EKPTOS_EPIVAR)
        Me.tabMASTER.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.tabMASTER.Location = New System.Drawing.Point(0, 24)
        Me.tabMASTER.Name = "tabMASTER"
        Me.tabMASTER.Size = New System.Drawing.Size(757, 431)
        Me.tabMASTER.TabIndex = 118
        Me.tabMASTER.TabsSpacing = 5
        Me.tabMASTER.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2003
        Me.tabMASTER.VisualStyle = C1.Win.C1Command.VisualStyle.Custom
        Me.tabMASTER.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Silver
        '
        'tab_CAR_ASF_PEL_OXHM
        '
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.cmdAnalytika)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.cmdASFKEF)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.cmdArrangeKalypseis)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.frmKALYPSEIS)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.frmDIARKEIA)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.lbl_CAR_ASF_OXHM_KATHARA)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.frmSTOIXEIAOXHM)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.lblKATHARA)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.lblPLHTH_KALYPS)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.lblOLIKA)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.lbl_CAR_ASF_PLHTH_KALYPS)
        Me.tab_CAR_ASF_PEL_OXHM.Controls.Add(Me.lbl_CAR_ASF_OXHM_OLIKA)
        Me.tab_CAR_ASF_PEL_OXHM.Location = New System.Drawing.Point(1, 25)
        Me.tab_CAR_ASF_PEL_OXHM.Name = "tab_CAR_ASF_PEL_OXHM"
        Me.tab_CAR_ASF_PEL_OXHM.Size = New System.Drawing.Size(755, 405)
        Me.tab_CAR_ASF_PEL_OXHM.TabIndex = 0
        Me.tab_CAR_ASF_PEL_OXHM.Text = "Βασικά Στοιχεία-Καλύψεις [F11]"
        '
        'cmdAnalytika
        '
        Me.cmdAnalytika.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmdAnalytika.Image = CType(resources.GetObject("cmdAnalytika.Image"), System.Drawing.Image)
        Me.cmdAnalytika.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAnalytika.Location = New System.Drawing.Point(155, 383)
        Me.cmdAnalytika.Name = "cmdAnalytika"
        Me.cmdAnalytika.Size = New System.Drawing.Size(166, 23)
        Me.cmdAnalytika.TabIndex = 116
        Me.cmdAnalytika.Text = "Ανάλυση Ασφαλίστρων"
        Me.cmdAnalytika.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAnalytika.UseVisualStyleBackColor = True
        Me.cmdAnalytika.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'cmdASFKEF
        '
        Me.cmdASFKEF.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmdASFKEF.Image = CType(resources.GetObject("cmdASFKEF.Image"), System.Drawing.Image)
        Me.cmdASFKEF.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdASFKEF.Location = New System.Drawing.Point(155, 358)
        Me.cmdASFKEF.Name = "cmdASFKEF"
        Me.cmdASFKEF.Size = New System.Drawing.Size(166, 23)
        Me.cmdASFKEF.TabIndex = 115
        Me.cmdASFKEF.Text = "Αλλαγή Κεφ.Κάλυψης"
        Me.cmdASFKEF.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdASFKEF.UseVisualStyleBackColor = True
        Me.cmdASFKEF.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'cmdArrangeKalypseis
        '
        Me.cmdArrangeKalypseis.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmdArrangeKalypseis.Image = CType(resources.GetObject("cmdArrangeKalypseis.Image"), System.Drawing.Image)
        Me.cmdArrangeKalypseis.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdArrangeKalypseis.Location = New System.Drawing.Point(155, 333)
        Me.cmdArrangeKalypseis.Name = "cmdArrangeKalypseis"
        Me.cmdArrangeKalypseis.Size = New System.Drawing.Size(166, 23)
        Me.cmdArrangeKalypseis.TabIndex = 114
        Me.cmdArrangeKalypseis.Text = "Τιμολόγηση!"
        Me.cmdArrangeKalypseis.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdArrangeKalypseis.UseVisualStyleBackColor = True
        Me.cmdArrangeKalypseis.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
        '
        'tab_CAR_ASF_EKPTOS_EPIVAR
        '
        Me.tab_CAR_ASF_EKPTOS_EPIVAR.Controls.Add(Me.frm_EKPTOS)
        Me.tab_CAR_ASF_EKPTOS_EPIVAR.Controls.Add(Me.frm_EPIVAR)
        Me.tab_CAR_ASF_EKPTOS_EPIVAR.Location = New System.Drawing.Point(1, 25)
        Me.tab_CAR_ASF_EKPTOS_EPIVAR.Name = "tab_CAR_ASF_EKPTOS_EPIVAR"
        Me.tab_CAR_ASF_EKPTOS_EPIVAR.Size = New System.Drawing.Size(755, 405)
        Me.tab_CAR_ASF_EKPTOS_EPIVAR.TabIndex = 1
        Me.tab_CAR_ASF_EKPTOS_EPIVAR.Text = "Εκπτώσεις-Επιβαρύνσεις [F12]"
        '
        'frm_SYNTOMH_NEW
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.C1CommandHolder.SetC1ContextMenu(Me, Me.C1ContextMenu)
        Me.ClientSize = New System.Drawing.Size(753, 472)
        Me.Controls.Add(Me.lblHmeromhnia)
        Me.Controls.Add(Me.lblPROSFID)
        Me.Controls.Add(Me.lblARITHPROSF)
        Me.Controls.Add(Me.tabMASTER)
        Me.Controls.Add(Me.C1CommandDock)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.frm_ANAL)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ForeColor = System.Drawing.SystemColors.Control
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frm_SYNTOMH_NEW"
        Me.Text = "ΣΥΝΤΟΜΗ ΤΙΜΟΛΟΓΗΣΗ ΑΣΦΑΛΙΣΤΙΚΗΣ ΠΡΟΤΑΣΗΣ ΟΧΗΜΑΤΟΣ"
        Me.frmDIARKEIA.ResumeLayout(False)
        Me.frmSTOIXEIAOXHM.ResumeLayout(False)
        Me.frmKALYPSEIS.ResumeLayout(False)
        Me.frm_EKPTOS.ResumeLayout(False)
        Me.frm_EPIVAR.ResumeLayout(False)
        CType(Me.C1CommandHolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CommandDock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1CommandDock.ResumeLayout(False)
        Me.frm_ANAL.ResumeLayout(False)
        CType(Me.tabMASTER, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMASTER.ResumeLayout(False)
        Me.tab_CAR_ASF_PEL_OXHM.ResumeLayout(False)
        Me.tab_CAR_ASF_EKPTOS_EPIVAR.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
