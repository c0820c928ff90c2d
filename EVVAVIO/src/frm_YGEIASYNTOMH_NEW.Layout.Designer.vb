Partial Class frm_YGEIASYNTOMH_NEW
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_YGEIASYNTOMH_NEW))
        Me.lblStatus = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.frmDIARKEIA1_YGEIA = New System.Windows.Forms.GroupBox
        Me.cmdArrangeKalypseis = New C1.Win.C1Input.C1Button
        Me.lblKATH = New System.Windows.Forms.Label
        Me.lbl_PYR_ASF_OXHM_KATHARA = New System.Windows.Forms.Label
        Me.cmb_PYR_ASF_DIARK = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txt_PYR_ASF_HM_LHKS = New PACONTROLS.txtMyDate
        Me.txt_PYR_ASF_HM_ENARKS = New PACONTROLS.txtMyDate
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.lbl_PYR_ASF_OLIKA_ETHS = New System.Windows.Forms.Label
        Me.lblOLIKA = New System.Windows.Forms.Label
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
        Me.cmdHLP = New C1.Win.C1Command.C1Command
        Me.C1CommandLink4 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink5 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink8 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink29 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink6 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink1 = New C1.Win.C1Command.C1CommandLink
        Me.lblPROTID = New System.Windows.Forms.Label
        Me.labelPROTID = New System.Windows.Forms.Label
        Me.lblHmeromhnia = New System.Windows.Forms.Label
        Me.txt_TODAYS_DATE = New PACONTROLS.txtMyDate
        Me.lblPROSFID = New System.Windows.Forms.Label
        Me.labelPROSFID = New System.Windows.Forms.Label
        Me.tabMASTER = New C1.Win.C1Command.C1DockingTab
        Me.tab_PYR_ASF_ASF1 = New C1.Win.C1Command.C1DockingTabPage
        Me.Frm_YGEIA_ASF1 = New CYDALIO.frm_YGEIA_ASF
        Me.tab_PYR_ASF_ASF2 = New C1.Win.C1Command.C1DockingTabPage
        Me.Frm_YGEIA_ASF2 = New CYDALIO.frm_YGEIA_ASF
        Me.tab_PYR_ASF_ASF3 = New C1.Win.C1Command.C1DockingTabPage
        Me.Frm_YGEIA_ASF3 = New CYDALIO.frm_YGEIA_ASF
        Me.tab_PYR_ASF_ASF4 = New C1.Win.C1Command.C1DockingTabPage
        Me.Frm_YGEIA_ASF4 = New CYDALIO.frm_YGEIA_ASF
        Me.tab_PYR_ASF_ASF5 = New C1.Win.C1Command.C1DockingTabPage
        Me.Frm_YGEIA_ASF5 = New CYDALIO.frm_YGEIA_ASF
        Me.tab_PYR_ASF_LOIPA = New C1.Win.C1Command.C1DockingTabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.frmGENSYN1_YGEIA = New System.Windows.Forms.GroupBox
        Me.lbl_PYR_ASF_OLIKA_TRIM = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.lbl_PYR_ASF_OLIKA_MHN = New System.Windows.Forms.Label
        Me.lbl_PYR_ASF_OLIKA_EKSAM = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.frmDIARKEIA1_YGEIA.SuspendLayout()
        Me.frmPELATHS.SuspendLayout()
        Me.frmSYNERGA.SuspendLayout()
        CType(Me.C1CommandDock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1CommandDock.SuspendLayout()
        CType(Me.C1CommandHolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabMASTER, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMASTER.SuspendLayout()
        Me.tab_PYR_ASF_ASF1.SuspendLayout()
        Me.tab_PYR_ASF_ASF2.SuspendLayout()
        Me.tab_PYR_ASF_ASF3.SuspendLayout()
        Me.tab_PYR_ASF_ASF4.SuspendLayout()
        Me.tab_PYR_ASF_ASF5.SuspendLayout()
        Me.tab_PYR_ASF_LOIPA.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.frmGENSYN1_YGEIA.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Red
        Me.lblStatus.Location = New System.Drawing.Point(1, 646)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(755, 20)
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
        'frmDIARKEIA1_YGEIA
        '
        Me.frmDIARKEIA1_YGEIA.Controls.Add(Me.cmdArrangeKalypseis)
        Me.frmDIARKEIA1_YGEIA.Controls.Add(Me.lblKATH)
        Me.frmDIARKEIA1_YGEIA.Controls.Add(Me.lbl_PYR_ASF_OXHM_KATHARA)
        Me.frmDIARKEIA1_YGEIA.Controls.Add(Me.cmb_PYR_ASF_DIARK)
        Me.frmDIARKEIA1_YGEIA.Controls.Add(Me.Label13)
        Me.frmDIARKEIA1_YGEIA.Controls.Add(Me.txt_PYR_ASF_HM_LHKS)
        Me.frmDIARKEIA1_YGEIA.Controls.Add(Me.txt_PYR_ASF_HM_ENARKS)
        Me.frmDIARKEIA1_YGEIA.Controls.Add(Me.Label20)
        Me.frmDIARKEIA1_YGEIA.Controls.Add(Me.Label22)
        Me.frmDIARKEIA1_YGEIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmDIARKEIA1_YGEIA.Location = New System.Drawing.Point(-1, 28)
        Me.frmDIARKEIA1_YGEIA.Name = "frmDIARKEIA1_YGEIA"
        Me.frmDIARKEIA1_YGEIA.Size = New System.Drawing.Size(754, 41)
        Me.frmDIARKEIA1_YGEIA.TabIndex = 6
        Me.frmDIARKEIA1_YGEIA.TabStop = False
        Me.frmDIARKEIA1_YGEIA.Text = "Διάρκεια-Ημερομηνίες"
        '
        'cmdArrangeKalypseis
        '
        Me.cmdArrangeKalypseis.FlatAppearance.BorderColor = System.Drawing.Color.Purple
        Me.cmdArrangeKalypseis.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmdArrangeKalypseis.Image = CType(resources.GetObject("cmdArrangeKalypseis.Image"), System.Drawing.Image)
        Me.cmdArrangeKalypseis.Location = New System.Drawing.Point(511, 9)
        Me.cmdArrangeKalypseis.Name = "cmdArrangeKalypseis"
        Me.cmdArrangeKalypseis.Size = New System.Drawing.Size(194, 29)
        Me.cmdArrangeKalypseis.TabIndex = 120
        Me.cmdArrangeKalypseis.Text = "Τιμολόγηση!"
        Me.cmdArrangeKalypseis.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdArrangeKalypseis.UseVisualStyleBackColor = True
        Me.cmdArrangeKalypseis.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'lblKATH
        '
        Me.lblKATH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.lblKATH.Location = New System.Drawing.Point(509, 17)
        Me.lblKATH.Name = "lblKATH"
        Me.lblKATH.Size = New System.Drawing.Size(51, 13)
        Me.lblKATH.TabIndex = 119
        Me.lblKATH.Text = "Καθαρά"
        Me.lblKATH.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblKATH.Visible = False
        '
        'lbl_PYR_ASF_OXHM_KATHARA
        '
        Me.lbl_PYR_ASF_OXHM_KATHARA.BackColor = System.Drawing.Color.White
        Me.lbl_PYR_ASF_OXHM_KATHARA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PYR_ASF_OXHM_KATHARA.ForeColor = System.Drawing.Color.Blue
        Me.lbl_PYR_ASF_OXHM_KATHARA.Location = New System.Drawing.Point(554, 15)
        Me.lbl_PYR_ASF_OXHM_KATHARA.Name = "lbl_PYR_ASF_OXHM_KATHARA"
        Me.lbl_PYR_ASF_OXHM_KATHARA.Size = New System.Drawing.Size(87, 17)
        Me.lbl_PYR_ASF_OXHM_KATHARA.TabIndex = 118
        Me.lbl_PYR_ASF_OXHM_KATHARA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_PYR_ASF_OXHM_KATHARA.Visible = False
        '
        'cmb_PYR_ASF_DIARK
        '
        Me.cmb_PYR_ASF_DIARK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PYR_ASF_DIARK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_PYR_ASF_DIARK.ItemHeight = 13
        Me.cmb_PYR_ASF_DIARK.Items.AddRange(New Object() {"12=Ετήσια"})
        Me.cmb_PYR_ASF_DIARK.Location = New System.Drawing.Point(52, 17)
        Me.cmb_PYR_ASF_DIARK.Name = "cmb_PYR_ASF_DIARK"
        Me.cmb_PYR_ASF_DIARK.Size = New System.Drawing.Size(108, 21)
        Me.cmb_PYR_ASF_DIARK.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label13.Location = New System.Drawing.Point(3, 18)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(69, 16)
        Me.Label13.TabIndex = 95
        Me.Label13.Text = "Διάρκεια"
        '
        'txt_PYR_ASF_HM_LHKS
        '
        Me.txt_PYR_ASF_HM_LHKS.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PYR_ASF_HM_LHKS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_HM_LHKS.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.NumbersOnly
        Me.txt_PYR_ASF_HM_LHKS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_HM_LHKS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_HM_LHKS.Force_Input_Date = False
        Me.txt_PYR_ASF_HM_LHKS.Location = New System.Drawing.Point(375, 17)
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
        Me.txt_PYR_ASF_HM_ENARKS.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.NumbersOnly
        Me.txt_PYR_ASF_HM_ENARKS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_HM_ENARKS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_HM_ENARKS.Force_Input_Date = False
        Me.txt_PYR_ASF_HM_ENARKS.Location = New System.Drawing.Point(230, 17)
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
        Me.Label20.Location = New System.Drawing.Point(321, 18)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(67, 16)
        Me.Label20.TabIndex = 71
        Me.Label20.Text = "Ημ.Λήξης"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label22.Location = New System.Drawing.Point(162, 17)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(67, 16)
        Me.Label22.TabIndex = 70
        Me.Label22.Text = "Ημ.Έναρξης"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_PYR_ASF_OLIKA_ETHS
        '
        Me.lbl_PYR_ASF_OLIKA_ETHS.BackColor = System.Drawing.Color.White
        Me.lbl_PYR_ASF_OLIKA_ETHS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_PYR_ASF_OLIKA_ETHS.ForeColor = System.Drawing.Color.Blue
        Me.lbl_PYR_ASF_OLIKA_ETHS.Location = New System.Drawing.Point(67, 49)
        Me.lbl_PYR_ASF_OLIKA_ETHS.Name = "lbl_PYR_ASF_OLIKA_ETHS"
        Me.lbl_PYR_ASF_OLIKA_ETHS.Size = New System.Drawing.Size(104, 21)
        Me.lbl_PYR_ASF_OLIKA_ETHS.TabIndex = 115
        Me.lbl_PYR_ASF_OLIKA_ETHS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOLIKA
        '
        Me.lblOLIKA.BackColor = System.Drawing.Color.White
        Me.lblOLIKA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOLIKA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.lblOLIKA.Location = New System.Drawing.Point(67, 15)
        Me.lblOLIKA.Name = "lblOLIKA"
        Me.lblOLIKA.Size = New System.Drawing.Size(104, 22)
        Me.lblOLIKA.TabIndex = 117
        Me.lblOLIKA.Text = "Ολικά Ασφάλιστρα"
        Me.lblOLIKA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.frmPELATHS.Location = New System.Drawing.Point(2, 40)
        Me.frmPELATHS.Name = "frmPELATHS"
        Me.frmPELATHS.Size = New System.Drawing.Size(749, 509)
        Me.frmPELATHS.TabIndex = 4
        Me.frmPELATHS.TabStop = False
        Me.frmPELATHS.Text = "Στοιχεία Λήπτη της Ασφάλισης"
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
        Me.cmdSAVEPEL.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'txt_PEL_ADT
        '
        Me.txt_PEL_ADT.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_ADT.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_ADT.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllCharacters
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
        Me.txt_PEL_ADT.TabIndex = YGIAKLADOS
        Me.txt_PEL_ADT.ToolTipText = ""
        '
        'txt_PEL_DOY_ONOM
        '
        Me.txt_PEL_DOY_ONOM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_DOY_ONOM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_DOY_ONOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllCharacters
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
        Me.txt_PEL_AFM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NumbersOnly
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
        Me.txt_PEL_PERIOX.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllCharacters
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
        Me.txt_PEL_ODARI.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllCharacters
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
        Me.txt_PEL_ODOS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllCharacters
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
        Me.txt_PEL_THLEF.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllCharacters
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
        Me.txt_PEL_TAXKO.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NumbersOnly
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
        Me.txt_PEL_CIF.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NumbersOnly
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
        Me.txt_PEL_ONOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllCharacters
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
        Me.txt_PEL_POLIS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllCharacters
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
        Me.txt_PEL_EPON.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllCharacters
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
        Me.Label9.Text = "Επώνυμο"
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
        Me.frmSYNERGA.Location = New System.Drawing.Point(2, 1)
        Me.frmSYNERGA.Name = "frmSYNERGA"
        Me.frmSYNERGA.Size = New System.Drawing.Size(748, 40)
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
        Me.txt_CAR_ASF_PRA_SYNERGA.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NumbersOnly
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
        Me.C1CommandDock.Size = New System.Drawing.Size(525, 29)
        '
        'IRPStandardToolBar
        '
        Me.IRPStandardToolBar.AccessibleName = "Tool Bar"
        Me.IRPStandardToolBar.CommandHolder = Me.C1CommandHolder
        Me.IRPStandardToolBar.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink4, Me.C1CommandLink5, Me.C1CommandLink8, Me.C1CommandLink29, Me.C1CommandLink6, Me.C1CommandLink1})
        Me.IRPStandardToolBar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.IRPStandardToolBar.Location = New System.Drawing.Point(0, 0)
        Me.IRPStandardToolBar.Movable = False
        Me.IRPStandardToolBar.Name = "IRPStandardToolBar"
        Me.IRPStandardToolBar.Size = New System.Drawing.Size(518, 26)
        Me.IRPStandardToolBar.Text = "IRP Standard Toolbar"
        Me.IRPStandardToolBar.VisualStyle = C1.Win.C1Command.VisualStyle.Office2003Blue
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
        Me.C1CommandHolder.Commands.Add(Me.cmdHLP)
        Me.C1CommandHolder.Owner = Me
        Me.C1CommandHolder.SmoothImages = False
        Me.C1CommandHolder.VisualStyle = C1.Win.C1Command.VisualStyle.Office2003Blue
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
        'cmdHLP
        '
        Me.cmdHLP.Image = CType(resources.GetObject("cmdHLP.Image"), System.Drawing.Image)
        Me.cmdHLP.Name = "cmdHLP"
        Me.cmdHLP.Text = "Οδηγίες Τιμολόγησης"
        '
        'C1CommandLink4
        '
        Me.C1CommandLink4.ButtonLook = CType((C1.Win.C1Command.ButtonLookFlags.Text Or C1.Win.C1Command.ButtonLookFlags.Image), C1.Win.C1Command.ButtonLookFlags)
        Me.C1CommandLink4.Command = Me.cmdNEW
        '
        'C1CommandLink5
        '
        Me.C1CommandLink5.ButtonLook = CType((C1.Win.C1Command.ButtonLookFlags.Text Or C1.Win.C1Command.ButtonLookFlags.Image), C1.Win.C1Command.ButtonLookFlags)
        Me.C1CommandLink5.Command = Me.cmdOPEN
        Me.C1CommandLink5.SortOrder = 1
        '
        'C1CommandLink8
        '
        Me.C1CommandLink8.ButtonLook = CType((C1.Win.C1Command.ButtonLookFlags.Text Or C1.Win.C1Command.ButtonLookFlags.Image), C1.Win.C1Command.ButtonLookFlags)
        Me.C1CommandLink8.Command = Me.cmdSAVE
        Me.C1CommandLink8.SortOrder = 2
        '
        'C1CommandLink29
        '
        Me.C1CommandLink29.ButtonLook = CType((C1.Win.C1Command.ButtonLookFlags.Text Or C1.Win.C1Command.ButtonLookFlags.Image), C1.Win.C1Command.ButtonLookFlags)
        Me.C1CommandLink29.Command = Me.cmdPRINT
        Me.C1CommandLink29.SortOrder = 3
        '
        'C1CommandLink6
        '
        Me.C1CommandLink6.ButtonLook = CType((C1.Win.C1Command.ButtonLookFlags.Text Or C1.Win.C1Command.ButtonLookFlags.Image), C1.Win.C1Command.ButtonLookFlags)
        Me.C1CommandLink6.Command = Me.cmdEXIT
        Me.C1CommandLink6.SortOrder = 4
        '
        'C1CommandLink1
        '
        Me.C1CommandLink1.ButtonLook = CType((C1.Win.C1Command.ButtonLookFlags.Text Or C1.Win.C1Command.ButtonLookFlags.Image), C1.Win.C1Command.ButtonLookFlags)
        Me.C1CommandLink1.Command = Me.cmdHLP
        Me.C1CommandLink1.SortOrder = 5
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
        Me.lblHmeromhnia.Location = New System.Drawing.Point(535, 2)
        Me.lblHmeromhnia.Name = "lblHmeromhnia"
        Me.lblHmeromhnia.Size = New System.Drawing.Size(141, 20)
        Me.lblHmeromhnia.TabIndex = 2
        Me.lblHmeromhnia.Text = "Ημ/νία Προσφοράς"
        Me.lblHmeromhnia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_TODAYS_DATE
        '
        Me.txt_TODAYS_DATE.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_TODAYS_DATE.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_TODAYS_DATE.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.NumbersOnly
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
        Me.tabMASTER.Controls.Add(Me.tab_PYR_ASF_ASF1)
        Me.tabMASTER.Controls.Add(Me.tab_PYR_ASF_ASF2)
        Me.tabMASTER.Controls.Add(Me.tab_PYR_ASF_ASF3)
        Me.tabMASTER.Controls.Add(Me.tab_PYR_ASF_ASF4)
        Me.tabMASTER.Controls.Add(Me.tab_PYR_ASF_ASF5)
        Me.tabMASTER.Controls.Add(Me.tab_PYR_ASF_LOIPA)
        Me.tabMASTER.Location = New System.Drawing.Point(1, 71)
        Me.tabMASTER.Name = "tabMASTER"
        Me.tabMASTER.SelectedTabBold = True
        Me.tabMASTER.Size = New System.Drawing.Size(754, 574)
        Me.tabMASTER.TabIndex = 184
        Me.tabMASTER.TabSizeMode = C1.Win.C1Command.TabSizeModeEnum.Normal
        Me.tabMASTER.TabsSpacing = 5
        Me.tabMASTER.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.tabMASTER.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2003Blue
        '
        'tab_PYR_ASF_ASF1
        '
        Me.tab_PYR_ASF_ASF1.Controls.Add(Me.Frm_YGEIA_ASF1)
        Me.tab_PYR_ASF_ASF1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.tab_PYR_ASF_ASF1.Location = New System.Drawing.Point(1, 24)
        Me.tab_PYR_ASF_ASF1.Name = "tab_PYR_ASF_ASF1"
        Me.tab_PYR_ASF_ASF1.Size = New System.Drawing.Size(752, 549)
        Me.tab_PYR_ASF_ASF1.TabIndex = 0
        Me.tab_PYR_ASF_ASF1.Text = "1oς Ασφαλιζόμενος - Συμβαλλόμενος"
        '
        'Frm_YGEIA_ASF1
        '
        Me.Frm_YGEIA_ASF1.Location = New System.Drawing.Point(0, 0)
        Me.Frm_YGEIA_ASF1.Name = "Frm_YGEIA_ASF1"
        Me.Frm_YGEIA_ASF1.Size = New System.Drawing.Size(753, 549)
        Me.Frm_YGEIA_ASF1.TabIndex = 0
        Me.Frm_YGEIA_ASF1.UsrDiarkeia = CType(12, Short)
        Me.Frm_YGEIA_ASF1.UsrDikeo = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Frm_YGEIA_ASF1.UsrHmEnarks = "20090101"
        Me.Frm_YGEIA_ASF1.UsrHmLhks = "20091231"
        Me.Frm_YGEIA_ASF1.UsrKefalAPA = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Frm_YGEIA_ASF1.UsrPlanCodeAPA = CType(1, Short)
        '
        'tab_PYR_ASF_ASF2
        '
        Me.tab_PYR_ASF_ASF2.Controls.Add(Me.Frm_YGEIA_ASF2)
        Me.tab_PYR_ASF_ASF2.Location = New System.Drawing.Point(1, 24)
        Me.tab_PYR_ASF_ASF2.Name = "tab_PYR_ASF_ASF2"
        Me.tab_PYR_ASF_ASF2.Size = New System.Drawing.Size(752, 549)
        Me.tab_PYR_ASF_ASF2.TabIndex = 1
        Me.tab_PYR_ASF_ASF2.Text = "2oς Ασφαλιζόμενος"
        '
        'Frm_YGEIA_ASF2
        '
        Me.Frm_YGEIA_ASF2.Location = New System.Drawing.Point(0, 0)
        Me.Frm_YGEIA_ASF2.Name = "Frm_YGEIA_ASF2"
        Me.Frm_YGEIA_ASF2.Size = New System.Drawing.Size(753, 549)
        Me.Frm_YGEIA_ASF2.TabIndex = 0
        Me.Frm_YGEIA_ASF2.UsrDiarkeia = CType(12, Short)
        Me.Frm_YGEIA_ASF2.UsrDikeo = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Frm_YGEIA_ASF2.UsrHmEnarks = "20090101"
        Me.Frm_YGEIA_ASF2.UsrHmLhks = "20091231"
        Me.Frm_YGEIA_ASF2.UsrKefalAPA = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Frm_YGEIA_ASF2.UsrPlanCodeAPA = CType(1, Short)
        '
        'tab_PYR_ASF_ASF3
        '
        Me.tab_PYR_ASF_ASF3.Controls.Add(Me.Frm_YGEIA_ASF3)
        Me.tab_PYR_ASF_ASF3.Location = New System.Drawing.Point(1, 24)
        Me.tab_PYR_ASF_ASF3.Name = "tab_PYR_ASF_ASF3"
        Me.tab_PYR_ASF_ASF3.Size = New System.Drawing.Size(752, 549)
        Me.tab_PYR_ASF_ASF3.TabIndex = 3
        Me.tab_PYR_ASF_ASF3.Text = "3oς Ασφαλιζόμενος"
        '
        'Frm_YGEIA_ASF3
        '
        Me.Frm_YGEIA_ASF3.Location = New System.Drawing.Point(0, 0)
        Me.Frm_YGEIA_ASF3.Name = "Frm_YGEIA_ASF3"
        Me.Frm_YGEIA_ASF3.Size = New System.Drawing.Size(753, 549)
        Me.Frm_YGEIA_ASF3.TabIndex = 1
        Me.Frm_YGEIA_ASF3.UsrDiarkeia = CType(12, Short)
        Me.Frm_YGEIA_ASF3.UsrDikeo = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Frm_YGEIA_ASF3.UsrHmEnarks = "20090101"
        Me.Frm_YGEIA_ASF3.UsrHmLhks = "20091231"
        Me.Frm_YGEIA_ASF3.UsrKefalAPA = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Frm_YGEIA_ASF3.UsrPlanCodeAPA = CType(1, Short)
        '
        'tab_PYR_ASF_ASF4
        '
        Me.tab_PYR_ASF_ASF4.Controls.Add(Me.Frm_YGEIA_ASF4)
        Me.tab_PYR_ASF_ASF4.Location = New System.Drawing.Point(1, 24)
        Me.tab_PYR_ASF_ASF4.Name = "tab_PYR_ASF_ASF4"
        Me.tab_PYR_ASF_ASF4.Size = New System.Drawing.Size(752, 549)
        Me.tab_PYR_ASF_ASF4.TabIndex = 4
        Me.tab_PYR_ASF_ASF4.Text = "4oς Ασφαλιζόμενος"
        '
        'Frm_YGEIA_ASF4
        '
        Me.Frm_YGEIA_ASF4.Location = New System.Drawing.Point(0, 0)
        Me.Frm_YGEIA_ASF4.Name = "Frm_YGEIA_ASF4"
        Me.Frm_YGEIA_ASF4.Size = New System.Drawing.Size(753, 549)
        Me.Frm_YGEIA_ASF4.TabIndex = 2
        Me.Frm_YGEIA_ASF4.UsrDiarkeia = CType(12, Short)
        Me.Frm_YGEIA_ASF4.UsrDikeo = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Frm_YGEIA_ASF4.UsrHmEnarks = "20090101"
        Me.Frm_YGEIA_ASF4.UsrHmLhks = "20091231"
        Me.Frm_YGEIA_ASF4.UsrKefalAPA = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Frm_YGEIA_ASF4.UsrPlanCodeAPA = CType(1, Short)
        '
        'tab_PYR_ASF_ASF5
        '
        Me.tab_PYR_ASF_ASF5.Controls.Add(Me.Frm_YGEIA_ASF5)
        Me.tab_PYR_ASF_ASF5.Location = New System.Drawing.Point(1, 24)
        Me.tab_PYR_ASF_ASF5.Name = "tab_PYR_ASF_ASF5"
        Me.tab_PYR_ASF_ASF5.Size = New System.Drawing.Size(752, 549)
        Me.tab_PYR_ASF_ASF5.TabIndex = 5
        Me.tab_PYR_ASF_ASF5.Text = "5oς Ασφαλιζόμενος"
        '
        'Frm_YGEIA_ASF5
        '
        Me.Frm_YGEIA_ASF5.Location = New System.Drawing.Point(0, 0)
        Me.Frm_YGEIA_ASF5.Name = "Frm_YGEIA_ASF5"
        Me.Frm_YGEIA_ASF5.Size = New System.Drawing.Size(753, 550)
        Me.Frm_YGEIA_ASF5.TabIndex = 2
        Me.Frm_YGEIA_ASF5.UsrDiarkeia = CType(12, Short)
        Me.Frm_YGEIA_ASF5.UsrDikeo = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Frm_YGEIA_ASF5.UsrHmEnarks = "20090101"
        Me.Frm_YGEIA_ASF5.UsrHmLhks = "20091231"
        Me.Frm_YGEIA_ASF5.UsrKefalAPA = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Frm_YGEIA_ASF5.UsrPlanCodeAPA = CType(1, Short)
        '
        'tab_PYR_ASF_LOIPA
        '
        Me.tab_PYR_ASF_LOIPA.Controls.Add(Me.frmSYNERGA)
        Me.tab_PYR_ASF_LOIPA.Controls.Add(Me.frmPELATHS)
        Me.tab_PYR_ASF_LOIPA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.tab_PYR_ASF_LOIPA.Location = New System.Drawing.Point(1, 24)
        Me.tab_PYR_ASF_LOIPA.Name = "tab_PYR_ASF_LOIPA"
        Me.tab_PYR_ASF_LOIPA.Size = New System.Drawing.Size(752, 549)
        Me.tab_PYR_ASF_LOIPA.TabIndex = 2
        Me.tab_PYR_ASF_LOIPA.Text = "Λοιπά Στοιχεία Προσφοράς"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lblPROTID)
        Me.GroupBox5.Controls.Add(Me.labelPROTID)
        Me.GroupBox5.Location = New System.Drawing.Point(856, 4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(65, 15)
        Me.GroupBox5.TabIndex = 186
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Disabled"
        Me.GroupBox5.Visible = False
        '
        'frmGENSYN1_YGEIA
        '
        Me.frmGENSYN1_YGEIA.Controls.Add(Me.lbl_PYR_ASF_OLIKA_TRIM)
        Me.frmGENSYN1_YGEIA.Controls.Add(Me.Label4)
        Me.frmGENSYN1_YGEIA.Controls.Add(Me.Label21)
        Me.frmGENSYN1_YGEIA.Controls.Add(Me.lbl_PYR_ASF_OLIKA_MHN)
        Me.frmGENSYN1_YGEIA.Controls.Add(Me.lbl_PYR_ASF_OLIKA_EKSAM)
        Me.frmGENSYN1_YGEIA.Controls.Add(Me.lbl_PYR_ASF_OLIKA_ETHS)
        Me.frmGENSYN1_YGEIA.Controls.Add(Me.lblOLIKA)
        Me.frmGENSYN1_YGEIA.Controls.Add(Me.Label1)
        Me.frmGENSYN1_YGEIA.Controls.Add(Me.Label8)
        Me.frmGENSYN1_YGEIA.Controls.Add(Me.Label15)
        Me.frmGENSYN1_YGEIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmGENSYN1_YGEIA.Location = New System.Drawing.Point(760, 122)
        Me.frmGENSYN1_YGEIA.Name = "frmGENSYN1_YGEIA"
        Me.frmGENSYN1_YGEIA.Size = New System.Drawing.Size(177, 289)
        Me.frmGENSYN1_YGEIA.TabIndex = 188
        Me.frmGENSYN1_YGEIA.TabStop = False
        Me.frmGENSYN1_YGEIA.Text = "Σύνολo Συμβολαίου"
        '
        'lbl_PYR_ASF_OLIKA_TRIM
        '
        Me.lbl_PYR_ASF_OLIKA_TRIM.BackColor = System.Drawing.Color.White
        Me.lbl_PYR_ASF_OLIKA_TRIM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_PYR_ASF_OLIKA_TRIM.ForeColor = System.Drawing.Color.Blue
        Me.lbl_PYR_ASF_OLIKA_TRIM.Location = New System.Drawing.Point(67, 103)
        Me.lbl_PYR_ASF_OLIKA_TRIM.Name = "lbl_PYR_ASF_OLIKA_TRIM"
        Me.lbl_PYR_ASF_OLIKA_TRIM.Size = New System.Drawing.Size(104, 21)
        Me.lbl_PYR_ASF_OLIKA_TRIM.TabIndex = 124
        Me.lbl_PYR_ASF_OLIKA_TRIM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(4, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(94, 16)
        Me.Label4.TabIndex = 125
        Me.Label4.Text = "Τριμηνιαία"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(4, 154)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(171, 16)
        Me.Label21.TabIndex = 123
        Me.Label21.Text = "(μόνο μέσω Πιστωτικής Κάρτας)"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label21.Visible = False
        '
        'lbl_PYR_ASF_OLIKA_MHN
        '
        Me.lbl_PYR_ASF_OLIKA_MHN.BackColor = System.Drawing.Color.White
        Me.lbl_PYR_ASF_OLIKA_MHN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_PYR_ASF_OLIKA_MHN.ForeColor = System.Drawing.Color.Blue
        Me.lbl_PYR_ASF_OLIKA_MHN.Location = New System.Drawing.Point(68, 130)
        Me.lbl_PYR_ASF_OLIKA_MHN.Name = "lbl_PYR_ASF_OLIKA_MHN"
        Me.lbl_PYR_ASF_OLIKA_MHN.Size = New System.Drawing.Size(104, 21)
        Me.lbl_PYR_ASF_OLIKA_MHN.TabIndex = 120
        Me.lbl_PYR_ASF_OLIKA_MHN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_PYR_ASF_OLIKA_MHN.Visible = False
        '
        'lbl_PYR_ASF_OLIKA_EKSAM
        '
        Me.lbl_PYR_ASF_OLIKA_EKSAM.BackColor = System.Drawing.Color.White
        Me.lbl_PYR_ASF_OLIKA_EKSAM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_PYR_ASF_OLIKA_EKSAM.ForeColor = System.Drawing.Color.Blue
        Me.lbl_PYR_ASF_OLIKA_EKSAM.Location = New System.Drawing.Point(67, 76)
        Me.lbl_PYR_ASF_OLIKA_EKSAM.Name = "lbl_PYR_ASF_OLIKA_EKSAM"
        Me.lbl_PYR_ASF_OLIKA_EKSAM.Size = New System.Drawing.Size(104, 21)
        Me.lbl_PYR_ASF_OLIKA_EKSAM.TabIndex = 119
        Me.lbl_PYR_ASF_OLIKA_EKSAM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(4, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 16)
        Me.Label1.TabIndex = 118
        Me.Label1.Text = "Ετήσια"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(4, 78)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 16)
        Me.Label8.TabIndex = 121
        Me.Label8.Text = "Εξαμηνιαία"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(4, 132)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(94, 16)
        Me.Label15.TabIndex = 122
        Me.Label15.Text = "Μηνιαία"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Visible = False
        '
        'frm_YGEIASYNTOMH_NEW
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.C1CommandHolder.SetC1ContextMenu(Me, Me.C1ContextMenu)
        Me.ClientSize = New System.Drawing.Size(936, 666)
        Me.Controls.Add(Me.frmGENSYN1_YGEIA)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.tabMASTER)
        Me.Controls.Add(Me.C1CommandDock)
        Me.Controls.Add(Me.frmDIARKEIA1_YGEIA)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.txt_TODAYS_DATE)
        Me.Controls.Add(Me.lblHmeromhnia)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm_YGEIASYNTOMH_NEW"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "ΤΙΜΟΛΟΓΗΣΗ ΑΣΦΑΛΙΣΤΙΚΗΣ ΠΡΟΣΦΟΡΑΣ "
        Me.frmDIARKEIA1_YGEIA.ResumeLayout(False)
        Me.frmPELATHS.ResumeLayout(False)
        Me.frmSYNERGA.ResumeLayout(False)
        CType(Me.C1CommandDock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1CommandDock.ResumeLayout(False)
        CType(Me.C1CommandHolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabMASTER, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMASTER.ResumeLayout(False)
        Me.tab_PYR_ASF_ASF1.ResumeLayout(False)
        Me.tab_PYR_ASF_ASF2.ResumeLayout(False)
        Me.tab_PYR_ASF_ASF3.ResumeLayout(False)
        Me.tab_PYR_ASF_ASF4.ResumeLayout(False)
        Me.tab_PYR_ASF_ASF5.ResumeLayout(False)
        Me.tab_PYR_ASF_LOIPA.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.frmGENSYN1_YGEIA.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
