Partial Class frm_YGEIA_ASF
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_YGEIA_ASF))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.frmDIARKEIA1_YGEIA = New System.Windows.Forms.GroupBox
        Me.txt_ASF_EPONOM1 = New PACONTROLS.txtMyString
        Me.Label50 = New System.Windows.Forms.Label
        Me.cmdArrangeKalypseis = New C1.Win.C1Input.C1Button
        Me.lbl_PYR_ASF_OXHM_OLIKA = New System.Windows.Forms.Label
        Me.lbl_PYR_ASF_OXHM_KATHARA = New System.Windows.Forms.Label
        Me.lblOLIKA = New System.Windows.Forms.Label
        Me.lblKATH = New System.Windows.Forms.Label
        Me.frmKATSYMBAS1_YGEIA = New System.Windows.Forms.GroupBox
        Me.cmb_PYR_ASF_PLASTO1_YGEIA = New System.Windows.Forms.ComboBox
        Me.txt_PYR_ASF_HM_AGOR1_YGEIA = New PACONTROLS.txtMyDate
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.cmb_PYR_ASF_KATHG_KIN1_YGEIA = New System.Windows.Forms.ComboBox
        Me.cmb_PYR_ASF_EIDKATAS = New System.Windows.Forms.ComboBox
        Me.lblEIDKATAS = New System.Windows.Forms.Label
        Me.cmb_PYR_ASF_PIOTKATAS = New System.Windows.Forms.ComboBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.frmNOSOKOM1_YGEIA = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.chk_APA1_YGEIA = New System.Windows.Forms.CheckBox
        Me.lbl_APA_SYM_KEF = New System.Windows.Forms.Label
        Me.cmdNOSOKOM1_CLEAR = New C1.Win.C1Input.C1Button
        Me.cmbAPALL1_YGEIA = New System.Windows.Forms.ComboBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.cmbTHESH1_YGEIA = New System.Windows.Forms.ComboBox
        Me.cmbNOSOKOM1_YGEIA = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.rchtxt_PYR_ASF_YPOORIA = New System.Windows.Forms.RichTextBox
        Me.rchtxt_PYR_ASFAL_APALLAG = New System.Windows.Forms.RichTextBox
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
        Me.frmSYNERGA = New System.Windows.Forms.GroupBox
        Me.lblPraOnom = New System.Windows.Forms.Label
        Me.txt_CAR_ASF_PRA_SYNERGA = New PACONTROLS.txtMyString
        Me.Label37 = New System.Windows.Forms.Label
        Me.cmb_CAR_ASF_PRA_CIF = New System.Windows.Forms.ComboBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdEKSONOSOKOM1_CLEAR = New C1.Win.C1Input.C1Button
        Me.cmdSOVARES1_CLEAR = New C1.Win.C1Input.C1Button
        Me.cmdPROS1_CLEAR = New C1.Win.C1Input.C1Button
        Me.cmdAPOLEIS1_CLEAR = New C1.Win.C1Input.C1Button
        Me.tabMASTER = New C1.Win.C1Command.C1DockingTab
        Me.tab_PYR_ASF_BAS = New C1.Win.C1Command.C1DockingTabPage
        Me.frmKATAV1_YGEIA_DED = New System.Windows.Forms.GroupBox
        Me.txt_KATAVEFMOA1_YGEIA_DED_KEF = New PACONTROLS.txtMyNumber
        Me.txt_KATAVEFASTH1_YGEIA_DED_KEF = New PACONTROLS.txtMyNumber
        Me.cmb_KATAV_YGEIA_DED_ETH = New System.Windows.Forms.ComboBox
        Me.chk_KATAVEFMOA1_YGEIA_DED = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.chk_KATAVEFASTH1_YGEIA_DED = New System.Windows.Forms.CheckBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.frmSOVARES1_YGEIA = New System.Windows.Forms.GroupBox
        Me.cmbSOVKEFAL1_YGEIA = New System.Windows.Forms.ComboBox
        Me.cmbSOVARES1_YGEIA = New System.Windows.Forms.ComboBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.frmEPIDOM1_YGEIA = New System.Windows.Forms.GroupBox
        Me.chk_EPIDOMXEIR1_YGEIA = New System.Windows.Forms.CheckBox
        Me.cmbEPIDOMXEIRKEFAL1_YGEIA = New System.Windows.Forms.ComboBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.chk_EPIDOMNOS1_YGEIA = New System.Windows.Forms.CheckBox
        Me.cmbEPIDOMNOSKEFAL1_YGEIA = New System.Windows.Forms.ComboBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.frmEKSONOSOKOM1 = New System.Windows.Forms.GroupBox
        Me.cmbEKSONOSOKOM1_YGEIA = New System.Windows.Forms.ComboBox
        Me.frmPROS1_YGEIA = New System.Windows.Forms.GroupBox
        Me.cmb_PROSAPOLEIS1_YGEIA = New System.Windows.Forms.ComboBox
        Me.cmbPROSKEFAL1_YGEIA = New System.Windows.Forms.ComboBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.cmbPROS1_YGEIA = New System.Windows.Forms.ComboBox
        Me.cmb_KATHG1_YGEIA = New System.Windows.Forms.ComboBox
        Me.cmb_PROSAPOLEISKEFAL1_YGEIA = New System.Windows.Forms.ComboBox
        Me.chk_PROSAPOLZWH1_YGEIA = New System.Windows.Forms.CheckBox
        Me.cmb_PROSAPOLZWHKEFAL1_YGEIA = New System.Windows.Forms.ComboBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.frmKATAV1_YGEIA = New System.Windows.Forms.GroupBox
        Me.chk_KATAVPERMOA1_YGEIA = New System.Windows.Forms.CheckBox
        Me.cmb_KATAVPERMOAKEFAL1_YGEIA = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.chk_KATAVEFMOA1_YGEIA = New System.Windows.Forms.CheckBox
        Me.cmb_KATAVEFMOAKEFAL1_YGEIA = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.chk_KATAVPERASTH1_YGEIA = New System.Windows.Forms.CheckBox
        Me.cmb_KATAVPERASTHKEFAL1_YGEIA = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.chk_KATAVEFASTH1_YGEIA = New System.Windows.Forms.CheckBox
        Me.cmb_KATAVEFASTHKEFAL1_YGEIA = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.tab_PYR_ASF_EKP_EPI = New C1.Win.C1Command.C1DockingTabPage
        Me.tab_PYR_ASF_LOIPA = New C1.Win.C1Command.C1DockingTabPage
        Me.cmbKATAVKEF = New System.Windows.Forms.ComboBox
        Me.frmDIARKEIA1_YGEIA.SuspendLayout()
        Me.frmKATSYMBAS1_YGEIA.SuspendLayout()
        Me.frmNOSOKOM1_YGEIA.SuspendLayout()
        Me.frm_EKPTOS.SuspendLayout()
        Me.frm_EPIVAR.SuspendLayout()
        Me.frmSTOIXEIAASFAL.SuspendLayout()
        Me.frmSYNERGA.SuspendLayout()
        CType(Me.tabMASTER, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMASTER.SuspendLayout()
        Me.tab_PYR_ASF_BAS.SuspendLayout()
        Me.frmKATAV1_YGEIA_DED.SuspendLayout()
        Me.frmSOVARES1_YGEIA.SuspendLayout()
        Me.frmEPIDOM1_YGEIA.SuspendLayout()
        Me.frmEKSONOSOKOM1.SuspendLayout()
        Me.frmPROS1_YGEIA.SuspendLayout()
        Me.frmKATAV1_YGEIA.SuspendLayout()
        Me.tab_PYR_ASF_EKP_EPI.SuspendLayout()
        Me.tab_PYR_ASF_LOIPA.SuspendLayout()
        Me.SuspendLayout()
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
        Me.frmDIARKEIA1_YGEIA.Controls.Add(Me.txt_ASF_EPONOM1)
        Me.frmDIARKEIA1_YGEIA.Controls.Add(Me.Label50)
        Me.frmDIARKEIA1_YGEIA.Controls.Add(Me.cmdArrangeKalypseis)
        Me.frmDIARKEIA1_YGEIA.Controls.Add(Me.lbl_PYR_ASF_OXHM_OLIKA)
        Me.frmDIARKEIA1_YGEIA.Controls.Add(Me.lbl_PYR_ASF_OXHM_KATHARA)
        Me.frmDIARKEIA1_YGEIA.Controls.Add(Me.lblOLIKA)
        Me.frmDIARKEIA1_YGEIA.Controls.Add(Me.lblKATH)
        Me.frmDIARKEIA1_YGEIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmDIARKEIA1_YGEIA.Location = New System.Drawing.Point(424, 1)
        Me.frmDIARKEIA1_YGEIA.Name = "frmDIARKEIA1_YGEIA"
        Me.frmDIARKEIA1_YGEIA.Size = New System.Drawing.Size(322, 290)
        Me.frmDIARKEIA1_YGEIA.TabIndex = 8
        Me.frmDIARKEIA1_YGEIA.TabStop = False
        Me.frmDIARKEIA1_YGEIA.Text = "Λοιπά Στοιχεία"
        '
        'txt_ASF_EPONOM1
        '
        Me.txt_ASF_EPONOM1.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ASF_EPONOM1.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ASF_EPONOM1.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllKeys
        Me.txt_ASF_EPONOM1.F4Zoom = False
        Me.txt_ASF_EPONOM1.F8F4Zoom = False
        Me.txt_ASF_EPONOM1.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ASF_EPONOM1.ForeColor = System.Drawing.Color.Black
        Me.txt_ASF_EPONOM1.Location = New System.Drawing.Point(5, 40)
        Me.txt_ASF_EPONOM1.MaxLength = 32
        Me.txt_ASF_EPONOM1.MyBackColor = System.Drawing.Color.White
        Me.txt_ASF_EPONOM1.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ASF_EPONOM1.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ASF_EPONOM1.MyForeColor = System.Drawing.Color.Black
        Me.txt_ASF_EPONOM1.MyMultiLine = False
        Me.txt_ASF_EPONOM1.MyText = ""
        Me.txt_ASF_EPONOM1.Name = "txt_ASF_EPONOM1"
        Me.txt_ASF_EPONOM1.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ASF_EPONOM1.Read_Only = False
        Me.txt_ASF_EPONOM1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_ASF_EPONOM1.Size = New System.Drawing.Size(312, 20)
        Me.txt_ASF_EPONOM1.TabIndex = 3
        Me.txt_ASF_EPONOM1.ToolTipText = ""
        '
        'Label50
        '
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label50.Location = New System.Drawing.Point(5, 21)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(191, 18)
        Me.Label50.TabIndex = 160
        Me.Label50.Text = "Ονοματεπώνυμο Ασφαλιζόμενου :"
        '
        'cmdArrangeKalypseis
        '
        Me.cmdArrangeKalypseis.FlatAppearance.BorderColor = System.Drawing.Color.Purple
        Me.cmdArrangeKalypseis.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmdArrangeKalypseis.Image = CType(resources.GetObject("cmdArrangeKalypseis.Image"), System.Drawing.Image)
        Me.cmdArrangeKalypseis.Location = New System.Drawing.Point(175, 77)
        Me.cmdArrangeKalypseis.Name = "cmdArrangeKalypseis"
        Me.cmdArrangeKalypseis.Size = New System.Drawing.Size(134, 23)
        Me.cmdArrangeKalypseis.TabIndex = 4
        Me.cmdArrangeKalypseis.Text = "Τιμολόγηση!"
        Me.cmdArrangeKalypseis.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdArrangeKalypseis.UseVisualStyleBackColor = True
        Me.cmdArrangeKalypseis.Visible = False
        Me.cmdArrangeKalypseis.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'lbl_PYR_ASF_OXHM_OLIKA
        '
        Me.lbl_PYR_ASF_OXHM_OLIKA.BackColor = System.Drawing.Color.White
        Me.lbl_PYR_ASF_OXHM_OLIKA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PYR_ASF_OXHM_OLIKA.ForeColor = System.Drawing.Color.Blue
        Me.lbl_PYR_ASF_OXHM_OLIKA.Location = New System.Drawing.Point(73, 92)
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
        Me.lbl_PYR_ASF_OXHM_KATHARA.Location = New System.Drawing.Point(73, 71)
        Me.lbl_PYR_ASF_OXHM_KATHARA.Name = "lbl_PYR_ASF_OXHM_KATHARA"
        Me.lbl_PYR_ASF_OXHM_KATHARA.Size = New System.Drawing.Size(87, 17)
        Me.lbl_PYR_ASF_OXHM_KATHARA.TabIndex = 118
        Me.lbl_PYR_ASF_OXHM_KATHARA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOLIKA
        '
        Me.lblOLIKA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.lblOLIKA.Location = New System.Drawing.Point(5, 94)
        Me.lblOLIKA.Name = "lblOLIKA"
        Me.lblOLIKA.Size = New System.Drawing.Size(47, 13)
        Me.lblOLIKA.TabIndex = 117
        Me.lblOLIKA.Text = "Ολικά"
        Me.lblOLIKA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKATH
        '
        Me.lblKATH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.lblKATH.Location = New System.Drawing.Point(5, 74)
        Me.lblKATH.Name = "lblKATH"
        Me.lblKATH.Size = New System.Drawing.Size(51, 13)
        Me.lblKATH.TabIndex = 119
        Me.lblKATH.Text = "Καθαρά"
        Me.lblKATH.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmKATSYMBAS1_YGEIA
        '
        Me.frmKATSYMBAS1_YGEIA.Controls.Add(Me.cmb_PYR_ASF_PLASTO1_YGEIA)
        Me.frmKATSYMBAS1_YGEIA.Controls.Add(Me.txt_PYR_ASF_HM_AGOR1_YGEIA)
        Me.frmKATSYMBAS1_YGEIA.Controls.Add(Me.Label4)
        Me.frmKATSYMBAS1_YGEIA.Controls.Add(Me.Label45)
        Me.frmKATSYMBAS1_YGEIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmKATSYMBAS1_YGEIA.Location = New System.Drawing.Point(1, 1)
        Me.frmKATSYMBAS1_YGEIA.Name = "frmKATSYMBAS1_YGEIA"
        Me.frmKATSYMBAS1_YGEIA.Size = New System.Drawing.Size(423, 41)
        Me.frmKATSYMBAS1_YGEIA.TabIndex = 0
        Me.frmKATSYMBAS1_YGEIA.TabStop = False
        Me.frmKATSYMBAS1_YGEIA.Text = "Στοιχεία Ασφαλιζόμενου"
        '
        'cmb_PYR_ASF_PLASTO1_YGEIA
        '
        Me.cmb_PYR_ASF_PLASTO1_YGEIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PYR_ASF_PLASTO1_YGEIA.ItemHeight = 13
        Me.cmb_PYR_ASF_PLASTO1_YGEIA.Items.AddRange(New Object() {"1.Άνδρας", "2.Γυναίκα"})
        Me.cmb_PYR_ASF_PLASTO1_YGEIA.Location = New System.Drawing.Point(329, 16)
        Me.cmb_PYR_ASF_PLASTO1_YGEIA.Name = "cmb_PYR_ASF_PLASTO1_YGEIA"
        Me.cmb_PYR_ASF_PLASTO1_YGEIA.Size = New System.Drawing.Size(85, 21)
        Me.cmb_PYR_ASF_PLASTO1_YGEIA.TabIndex = 2
        '
        'txt_PYR_ASF_HM_AGOR1_YGEIA
        '
        Me.txt_PYR_ASF_HM_AGOR1_YGEIA.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PYR_ASF_HM_AGOR1_YGEIA.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_HM_AGOR1_YGEIA.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.OnlyNumbers
        Me.txt_PYR_ASF_HM_AGOR1_YGEIA.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_HM_AGOR1_YGEIA.Force_Input_Date = False
        Me.txt_PYR_ASF_HM_AGOR1_YGEIA.Location = New System.Drawing.Point(83, 16)
        Me.txt_PYR_ASF_HM_AGOR1_YGEIA.MaxLength = 10
        Me.txt_PYR_ASF_HM_AGOR1_YGEIA.MyBackColor = System.Drawing.Color.White
        Me.txt_PYR_ASF_HM_AGOR1_YGEIA.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_HM_AGOR1_YGEIA.MyForeColor = System.Drawing.Color.Black
        Me.txt_PYR_ASF_HM_AGOR1_YGEIA.MyText = "00/00/0000"
        Me.txt_PYR_ASF_HM_AGOR1_YGEIA.Name = "txt_PYR_ASF_HM_AGOR1_YGEIA"
        Me.txt_PYR_ASF_HM_AGOR1_YGEIA.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PYR_ASF_HM_AGOR1_YGEIA.Read_Only = False
        Me.txt_PYR_ASF_HM_AGOR1_YGEIA.Size = New System.Drawing.Size(90, 20)
        Me.txt_PYR_ASF_HM_AGOR1_YGEIA.TabIndex = 1
        Me.txt_PYR_ASF_HM_AGOR1_YGEIA.ToolTipText = ""
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(4, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 16)
        Me.Label4.TabIndex = 135
        Me.Label4.Text = "Ημ. Γεννήσεως"
        '
        'Label45
        '
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(261, 18)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(108, 16)
        Me.Label45.TabIndex = 138
        Me.Label45.Text = "Φύλο"
        '
        'cmb_PYR_ASF_KATHG_KIN1_YGEIA
        '
        Me.cmb_PYR_ASF_KATHG_KIN1_YGEIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PYR_ASF_KATHG_KIN1_YGEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_PYR_ASF_KATHG_KIN1_YGEIA.ItemHeight = 13
        Me.cmb_PYR_ASF_KATHG_KIN1_YGEIA.Location = New System.Drawing.Point(7, 16)
        Me.cmb_PYR_ASF_KATHG_KIN1_YGEIA.MaxDropDownItems = 20
        Me.cmb_PYR_ASF_KATHG_KIN1_YGEIA.Name = "cmb_PYR_ASF_KATHG_KIN1_YGEIA"
        Me.cmb_PYR_ASF_KATHG_KIN1_YGEIA.Size = New System.Drawing.Size(216, 21)
        Me.cmb_PYR_ASF_KATHG_KIN1_YGEIA.TabIndex = 0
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
        'frmNOSOKOM1_YGEIA
        '
        Me.frmNOSOKOM1_YGEIA.Controls.Add(Me.Label9)
        Me.frmNOSOKOM1_YGEIA.Controls.Add(Me.chk_APA1_YGEIA)
        Me.frmNOSOKOM1_YGEIA.Controls.Add(Me.lbl_APA_SYM_KEF)
        Me.frmNOSOKOM1_YGEIA.Controls.Add(Me.cmdNOSOKOM1_CLEAR)
        Me.frmNOSOKOM1_YGEIA.Controls.Add(Me.cmbAPALL1_YGEIA)
        Me.frmNOSOKOM1_YGEIA.Controls.Add(Me.Label32)
        Me.frmNOSOKOM1_YGEIA.Controls.Add(Me.cmbTHESH1_YGEIA)
        Me.frmNOSOKOM1_YGEIA.Controls.Add(Me.cmbNOSOKOM1_YGEIA)
        Me.frmNOSOKOM1_YGEIA.Controls.Add(Me.Label1)
        Me.frmNOSOKOM1_YGEIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmNOSOKOM1_YGEIA.Location = New System.Drawing.Point(1, 41)
        Me.frmNOSOKOM1_YGEIA.Name = "frmNOSOKOM1_YGEIA"
        Me.frmNOSOKOM1_YGEIA.Size = New System.Drawing.Size(423, 88)
        Me.frmNOSOKOM1_YGEIA.TabIndex = 1
        Me.frmNOSOKOM1_YGEIA.TabStop = False
        Me.frmNOSOKOM1_YGEIA.Text = "Νοσοκομειακές Καλύψεις"
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label9.Location = New System.Drawing.Point(261, 63)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 16)
        Me.Label9.TabIndex = 162
        Me.Label9.Text = "Κεφάλαιο"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Visible = False
        '
        'chk_APA1_YGEIA
        '
        Me.chk_APA1_YGEIA.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_APA1_YGEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.chk_APA1_YGEIA.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.chk_APA1_YGEIA.Location = New System.Drawing.Point(7, 61)
        Me.chk_APA1_YGEIA.Name = "chk_APA1_YGEIA"
        Me.chk_APA1_YGEIA.Size = New System.Drawing.Size(242, 18)
        Me.chk_APA1_YGEIA.TabIndex = 161
        Me.chk_APA1_YGEIA.Text = "Απαλλαγή Πληρωμής Ασφαλίστρων"
        '
        'lbl_APA_SYM_KEF
        '
        Me.lbl_APA_SYM_KEF.BackColor = System.Drawing.Color.White
        Me.lbl_APA_SYM_KEF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_APA_SYM_KEF.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lbl_APA_SYM_KEF.Location = New System.Drawing.Point(329, 62)
        Me.lbl_APA_SYM_KEF.Name = "lbl_APA_SYM_KEF"
        Me.lbl_APA_SYM_KEF.Size = New System.Drawing.Size(85, 21)
        Me.lbl_APA_SYM_KEF.TabIndex = 157
        Me.lbl_APA_SYM_KEF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_APA_SYM_KEF.Visible = False
        '
        'cmdNOSOKOM1_CLEAR
        '
        Me.cmdNOSOKOM1_CLEAR.FlatAppearance.BorderColor = System.Drawing.Color.Purple
        Me.cmdNOSOKOM1_CLEAR.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmdNOSOKOM1_CLEAR.Image = CType(resources.GetObject("cmdNOSOKOM1_CLEAR.Image"), System.Drawing.Image)
        Me.cmdNOSOKOM1_CLEAR.Location = New System.Drawing.Point(227, 14)
        Me.cmdNOSOKOM1_CLEAR.Name = "cmdNOSOKOM1_CLEAR"
        Me.cmdNOSOKOM1_CLEAR.Size = New System.Drawing.Size(24, 21)
        Me.cmdNOSOKOM1_CLEAR.TabIndex = 161
        Me.cmdNOSOKOM1_CLEAR.TabStop = False
        Me.cmdNOSOKOM1_CLEAR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.cmdNOSOKOM1_CLEAR, "Καθαρισμός!")
        Me.cmdNOSOKOM1_CLEAR.UseVisualStyleBackColor = True
        Me.cmdNOSOKOM1_CLEAR.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'cmbAPALL1_YGEIA
        '
        Me.cmbAPALL1_YGEIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAPALL1_YGEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmbAPALL1_YGEIA.Location = New System.Drawing.Point(329, 38)
        Me.cmbAPALL1_YGEIA.MaxDropDownItems = 15
        Me.cmbAPALL1_YGEIA.Name = "cmbAPALL1_YGEIA"
        Me.cmbAPALL1_YGEIA.Size = New System.Drawing.Size(85, 21)
        Me.cmbAPALL1_YGEIA.TabIndex = 2
        '
        'Label32
        '
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label32.Location = New System.Drawing.Point(262, 39)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(67, 16)
        Me.Label32.TabIndex = 144
        Me.Label32.Text = "Εκπιπτόμενο"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbTHESH1_YGEIA
        '
        Me.cmbTHESH1_YGEIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTHESH1_YGEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmbTHESH1_YGEIA.Location = New System.Drawing.Point(329, 15)
        Me.cmbTHESH1_YGEIA.MaxDropDownItems = 15
        Me.cmbTHESH1_YGEIA.Name = "cmbTHESH1_YGEIA"
        Me.cmbTHESH1_YGEIA.Size = New System.Drawing.Size(85, 21)
        Me.cmbTHESH1_YGEIA.TabIndex = 1
        '
        'cmbNOSOKOM1_YGEIA
        '
        Me.cmbNOSOKOM1_YGEIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNOSOKOM1_YGEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmbNOSOKOM1_YGEIA.Location = New System.Drawing.Point(7, 15)
        Me.cmbNOSOKOM1_YGEIA.MaxDropDownItems = 15
        Me.cmbNOSOKOM1_YGEIA.Name = "cmbNOSOKOM1_YGEIA"
        Me.cmbNOSOKOM1_YGEIA.Size = New System.Drawing.Size(216, 21)
        Me.cmbNOSOKOM1_YGEIA.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Location = New System.Drawing.Point(262, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 16)
        Me.Label1.TabIndex = 143
        Me.Label1.Text = "Θέση"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'frm_EKPTOS
        '
        Me.frm_EKPTOS.Controls.Add(Me.lvw_PYR_ASF_EKPTOS)
        Me.frm_EKPTOS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.frm_EKPTOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frm_EKPTOS.Location = New System.Drawing.Point(3, 6)
        Me.frm_EKPTOS.Name = "frm_EKPTOS"
        Me.frm_EKPTOS.Size = New System.Drawing.Size(371, 514)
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
        Me.lvw_PYR_ASF_EKPTOS.Size = New System.Drawing.Size(364, 493)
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
        Me.frm_EPIVAR.Size = New System.Drawing.Size(371, 514)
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
        Me.lvw_PYR_ASF_EPIVAR.Size = New System.Drawing.Size(364, 493)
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
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.txt_ASF_ADT)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.txt_ASF_DOY_ONOM)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.Label8)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.txt_ASF_AFM)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.txt_ASF_PERIOX)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.cmb_PYR_ASF_EIDKATAS)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.txt_ASF_ODARI)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.lblEIDKATAS)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.txt_ASF_ODOS)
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
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.cmb_PYR_ASF_PIOTKATAS)
        Me.frmSTOIXEIAASFAL.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.frmSTOIXEIAASFAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmSTOIXEIAASFAL.Location = New System.Drawing.Point(2, 229)
        Me.frmSTOIXEIAASFAL.Name = "frmSTOIXEIAASFAL"
        Me.frmSTOIXEIAASFAL.Size = New System.Drawing.Size(744, 161)
        Me.frmSTOIXEIAASFAL.TabIndex = 5
        Me.frmSTOIXEIAASFAL.TabStop = False
        Me.frmSTOIXEIAASFAL.Text = "Στοιχεία Ασφαλιζομένου"
        '
        'txt_ASF_ADT
        '
        Me.txt_ASF_ADT.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ASF_ADT.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ASF_ADT.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllKeys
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
        Me.txt_ASF_ADT.TabIndex = YGIAKLADOS
        Me.txt_ASF_ADT.ToolTipText = ""
        '
        'txt_ASF_DOY_ONOM
        '
        Me.txt_ASF_DOY_ONOM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ASF_DOY_ONOM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ASF_DOY_ONOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllKeys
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
        Me.txt_ASF_AFM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.OnlyNumbers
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
        Me.txt_ASF_PERIOX.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllKeys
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
        Me.txt_ASF_ODARI.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllKeys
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
        Me.txt_ASF_ODOS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllKeys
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
        Me.txt_ASF_THLEF.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllKeys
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
        Me.txt_ASF_TAXKO.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.OnlyNumbers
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
        Me.txt_ASF_ONOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllKeys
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
        Me.txt_ASF_POLIS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllKeys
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
        Me.txt_ASF_EPON.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllKeys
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
        Me.Label21.Size = New System.Drawing.Size(MaxEthKatavolwvDed, 16)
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
        Me.txt_CAR_ASF_PRA_SYNERGA.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.OnlyNumbers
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
        'cmdEKSONOSOKOM1_CLEAR
        '
        Me.cmdEKSONOSOKOM1_CLEAR.FlatAppearance.BorderColor = System.Drawing.Color.Purple
        Me.cmdEKSONOSOKOM1_CLEAR.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmdEKSONOSOKOM1_CLEAR.Image = CType(resources.GetObject("cmdEKSONOSOKOM1_CLEAR.Image"), System.Drawing.Image)
        Me.cmdEKSONOSOKOM1_CLEAR.Location = New System.Drawing.Point(390, 16)
        Me.cmdEKSONOSOKOM1_CLEAR.Name = "cmdEKSONOSOKOM1_CLEAR"
        Me.cmdEKSONOSOKOM1_CLEAR.Size = New System.Drawing.Size(24, 21)
        Me.cmdEKSONOSOKOM1_CLEAR.TabIndex = 162
        Me.cmdEKSONOSOKOM1_CLEAR.TabStop = False
        Me.cmdEKSONOSOKOM1_CLEAR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.cmdEKSONOSOKOM1_CLEAR, "Καθαρισμός!")
        Me.cmdEKSONOSOKOM1_CLEAR.UseVisualStyleBackColor = True
        Me.cmdEKSONOSOKOM1_CLEAR.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'cmdSOVARES1_CLEAR
        '
        Me.cmdSOVARES1_CLEAR.FlatAppearance.BorderColor = System.Drawing.Color.Purple
        Me.cmdSOVARES1_CLEAR.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmdSOVARES1_CLEAR.Image = CType(resources.GetObject("cmdSOVARES1_CLEAR.Image"), System.Drawing.Image)
        Me.cmdSOVARES1_CLEAR.Location = New System.Drawing.Point(201, 20)
        Me.cmdSOVARES1_CLEAR.Name = "cmdSOVARES1_CLEAR"
        Me.cmdSOVARES1_CLEAR.Size = New System.Drawing.Size(24, 21)
        Me.cmdSOVARES1_CLEAR.TabIndex = 163
        Me.cmdSOVARES1_CLEAR.TabStop = False
        Me.cmdSOVARES1_CLEAR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.cmdSOVARES1_CLEAR, "Καθαρισμός!")
        Me.cmdSOVARES1_CLEAR.UseVisualStyleBackColor = True
        Me.cmdSOVARES1_CLEAR.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'cmdPROS1_CLEAR
        '
        Me.cmdPROS1_CLEAR.FlatAppearance.BorderColor = System.Drawing.Color.Purple
        Me.cmdPROS1_CLEAR.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmdPROS1_CLEAR.Image = CType(resources.GetObject("cmdPROS1_CLEAR.Image"), System.Drawing.Image)
        Me.cmdPROS1_CLEAR.Location = New System.Drawing.Point(226, 47)
        Me.cmdPROS1_CLEAR.Name = "cmdPROS1_CLEAR"
        Me.cmdPROS1_CLEAR.Size = New System.Drawing.Size(24, 21)
        Me.cmdPROS1_CLEAR.TabIndex = 164
        Me.cmdPROS1_CLEAR.TabStop = False
        Me.cmdPROS1_CLEAR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.cmdPROS1_CLEAR, "Καθαρισμός!")
        Me.cmdPROS1_CLEAR.UseVisualStyleBackColor = True
        Me.cmdPROS1_CLEAR.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'cmdAPOLEIS1_CLEAR
        '
        Me.cmdAPOLEIS1_CLEAR.FlatAppearance.BorderColor = System.Drawing.Color.Purple
        Me.cmdAPOLEIS1_CLEAR.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmdAPOLEIS1_CLEAR.Image = CType(resources.GetObject("cmdAPOLEIS1_CLEAR.Image"), System.Drawing.Image)
        Me.cmdAPOLEIS1_CLEAR.Location = New System.Drawing.Point(607, 113)
        Me.cmdAPOLEIS1_CLEAR.Name = "cmdAPOLEIS1_CLEAR"
        Me.cmdAPOLEIS1_CLEAR.Size = New System.Drawing.Size(24, 21)
        Me.cmdAPOLEIS1_CLEAR.TabIndex = 165
        Me.cmdAPOLEIS1_CLEAR.TabStop = False
        Me.cmdAPOLEIS1_CLEAR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.cmdAPOLEIS1_CLEAR, "Καθαρισμός!")
        Me.cmdAPOLEIS1_CLEAR.UseVisualStyleBackColor = True
        Me.cmdAPOLEIS1_CLEAR.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'tabMASTER
        '
        Me.tabMASTER.Controls.Add(Me.tab_PYR_ASF_BAS)
        Me.tabMASTER.Controls.Add(Me.tab_PYR_ASF_EKP_EPI)
        Me.tabMASTER.Controls.Add(Me.tab_PYR_ASF_LOIPA)
        Me.tabMASTER.Location = New System.Drawing.Point(1, 1)
        Me.tabMASTER.Name = "tabMASTER"
        Me.tabMASTER.SelectedTabBold = True
        Me.tabMASTER.Size = New System.Drawing.Size(749, 547)
        Me.tabMASTER.TabIndex = 184
        Me.tabMASTER.TabSizeMode = C1.Win.C1Command.TabSizeModeEnum.Fit
        Me.tabMASTER.TabsSpacing = 5
        Me.tabMASTER.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2003
        Me.tabMASTER.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'tab_PYR_ASF_BAS
        '
        Me.tab_PYR_ASF_BAS.Controls.Add(Me.frmKATSYMBAS1_YGEIA)
        Me.tab_PYR_ASF_BAS.Controls.Add(Me.frmKATAV1_YGEIA_DED)
        Me.tab_PYR_ASF_BAS.Controls.Add(Me.frmSOVARES1_YGEIA)
        Me.tab_PYR_ASF_BAS.Controls.Add(Me.frmEPIDOM1_YGEIA)
        Me.tab_PYR_ASF_BAS.Controls.Add(Me.frmDIARKEIA1_YGEIA)
        Me.tab_PYR_ASF_BAS.Controls.Add(Me.frmNOSOKOM1_YGEIA)
        Me.tab_PYR_ASF_BAS.Controls.Add(Me.frmEKSONOSOKOM1)
        Me.tab_PYR_ASF_BAS.Controls.Add(Me.frmPROS1_YGEIA)
        Me.tab_PYR_ASF_BAS.Controls.Add(Me.rchtxt_PYR_ASFAL_APALLAG)
        Me.tab_PYR_ASF_BAS.Controls.Add(Me.rchtxt_PYR_ASF_YPOORIA)
        Me.tab_PYR_ASF_BAS.Controls.Add(Me.frmKATAV1_YGEIA)
        Me.tab_PYR_ASF_BAS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.tab_PYR_ASF_BAS.Location = New System.Drawing.Point(1, 24)
        Me.tab_PYR_ASF_BAS.Name = "tab_PYR_ASF_BAS"
        Me.tab_PYR_ASF_BAS.Size = New System.Drawing.Size(747, 522)
        Me.tab_PYR_ASF_BAS.TabIndex = 0
        Me.tab_PYR_ASF_BAS.Text = "Βασικά Στοιχεία - Καλύψεις "
        '
        'frmKATAV1_YGEIA_DED
        '
        Me.frmKATAV1_YGEIA_DED.Controls.Add(Me.txt_KATAVEFMOA1_YGEIA_DED_KEF)
        Me.frmKATAV1_YGEIA_DED.Controls.Add(Me.txt_KATAVEFASTH1_YGEIA_DED_KEF)
        Me.frmKATAV1_YGEIA_DED.Controls.Add(Me.cmb_KATAV_YGEIA_DED_ETH)
        Me.frmKATAV1_YGEIA_DED.Controls.Add(Me.chk_KATAVEFMOA1_YGEIA_DED)
        Me.frmKATAV1_YGEIA_DED.Controls.Add(Me.Label11)
        Me.frmKATAV1_YGEIA_DED.Controls.Add(Me.Label3)
        Me.frmKATAV1_YGEIA_DED.Controls.Add(Me.chk_KATAVEFASTH1_YGEIA_DED)
        Me.frmKATAV1_YGEIA_DED.Controls.Add(Me.Label16)
        Me.frmKATAV1_YGEIA_DED.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmKATAV1_YGEIA_DED.Location = New System.Drawing.Point(0, 468)
        Me.frmKATAV1_YGEIA_DED.Name = "frmKATAV1_YGEIA_DED"
        Me.frmKATAV1_YGEIA_DED.Size = New System.Drawing.Size(711, 84)
        Me.frmKATAV1_YGEIA_DED.TabIndex = 7
        Me.frmKATAV1_YGEIA_DED.TabStop = False
        Me.frmKATAV1_YGEIA_DED.Text = "Καταβολές Μειούμενων  Κεφαλαίων"
        '
        'txt_KATAVEFMOA1_YGEIA_DED_KEF
        '
        Me.txt_KATAVEFMOA1_YGEIA_DED_KEF.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_KATAVEFMOA1_YGEIA_DED_KEF.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_KATAVEFMOA1_YGEIA_DED_KEF.EnableArrowKeys = True
        Me.txt_KATAVEFMOA1_YGEIA_DED_KEF.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_KATAVEFMOA1_YGEIA_DED_KEF.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_KATAVEFMOA1_YGEIA_DED_KEF.Location = New System.Drawing.Point(329, 56)
        Me.txt_KATAVEFMOA1_YGEIA_DED_KEF.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_KATAVEFMOA1_YGEIA_DED_KEF.MyDecimalPlaces = 0
        Me.txt_KATAVEFMOA1_YGEIA_DED_KEF.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_KATAVEFMOA1_YGEIA_DED_KEF.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_KATAVEFMOA1_YGEIA_DED_KEF.MyIncrement = 1000
        Me.txt_KATAVEFMOA1_YGEIA_DED_KEF.MyMax = New Decimal(New Integer() {300000, 0, 0, 0})
        Me.txt_KATAVEFMOA1_YGEIA_DED_KEF.MyMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_KATAVEFMOA1_YGEIA_DED_KEF.MyThousandsSeparator = True
        Me.txt_KATAVEFMOA1_YGEIA_DED_KEF.MyValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_KATAVEFMOA1_YGEIA_DED_KEF.Name = "txt_KATAVEFMOA1_YGEIA_DED_KEF"
        Me.txt_KATAVEFMOA1_YGEIA_DED_KEF.Read_Only = False
        Me.txt_KATAVEFMOA1_YGEIA_DED_KEF.Size = New System.Drawing.Size(85, 21)
        Me.txt_KATAVEFMOA1_YGEIA_DED_KEF.TabIndex = 3
        Me.txt_KATAVEFMOA1_YGEIA_DED_KEF.ToolTipText = Nothing
        Me.txt_KATAVEFMOA1_YGEIA_DED_KEF.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        '
        'txt_KATAVEFASTH1_YGEIA_DED_KEF
        '
        Me.txt_KATAVEFASTH1_YGEIA_DED_KEF.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_KATAVEFASTH1_YGEIA_DED_KEF.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_KATAVEFASTH1_YGEIA_DED_KEF.EnableArrowKeys = True
        Me.txt_KATAVEFASTH1_YGEIA_DED_KEF.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_KATAVEFASTH1_YGEIA_DED_KEF.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_KATAVEFASTH1_YGEIA_DED_KEF.Location = New System.Drawing.Point(329, 26)
        Me.txt_KATAVEFASTH1_YGEIA_DED_KEF.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_KATAVEFASTH1_YGEIA_DED_KEF.MyDecimalPlaces = 0
        Me.txt_KATAVEFASTH1_YGEIA_DED_KEF.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_KATAVEFASTH1_YGEIA_DED_KEF.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_KATAVEFASTH1_YGEIA_DED_KEF.MyIncrement = 1000
        Me.txt_KATAVEFASTH1_YGEIA_DED_KEF.MyMax = New Decimal(New Integer() {300000, 0, 0, 0})
        Me.txt_KATAVEFASTH1_YGEIA_DED_KEF.MyMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_KATAVEFASTH1_YGEIA_DED_KEF.MyThousandsSeparator = True
        Me.txt_KATAVEFASTH1_YGEIA_DED_KEF.MyValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_KATAVEFASTH1_YGEIA_DED_KEF.Name = "txt_KATAVEFASTH1_YGEIA_DED_KEF"
        Me.txt_KATAVEFASTH1_YGEIA_DED_KEF.Read_Only = False
        Me.txt_KATAVEFASTH1_YGEIA_DED_KEF.Size = New System.Drawing.Size(85, 21)
        Me.txt_KATAVEFASTH1_YGEIA_DED_KEF.TabIndex = 1
        Me.txt_KATAVEFASTH1_YGEIA_DED_KEF.ToolTipText = Nothing
        Me.txt_KATAVEFASTH1_YGEIA_DED_KEF.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        '
        'cmb_KATAV_YGEIA_DED_ETH
        '
        Me.cmb_KATAV_YGEIA_DED_ETH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_KATAV_YGEIA_DED_ETH.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_KATAV_YGEIA_DED_ETH.Location = New System.Drawing.Point(520, 41)
        Me.cmb_KATAV_YGEIA_DED_ETH.MaxDropDownItems = 15
        Me.cmb_KATAV_YGEIA_DED_ETH.Name = "cmb_KATAV_YGEIA_DED_ETH"
        Me.cmb_KATAV_YGEIA_DED_ETH.Size = New System.Drawing.Size(52, 21)
        Me.cmb_KATAV_YGEIA_DED_ETH.TabIndex = 4
        '
        'chk_KATAVEFMOA1_YGEIA_DED
        '
        Me.chk_KATAVEFMOA1_YGEIA_DED.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_KATAVEFMOA1_YGEIA_DED.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.chk_KATAVEFMOA1_YGEIA_DED.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.chk_KATAVEFMOA1_YGEIA_DED.Location = New System.Drawing.Point(4, 59)
        Me.chk_KATAVEFMOA1_YGEIA_DED.Name = "chk_KATAVEFMOA1_YGEIA_DED"
        Me.chk_KATAVEFMOA1_YGEIA_DED.Size = New System.Drawing.Size(287, 18)
        Me.chk_KATAVEFMOA1_YGEIA_DED.TabIndex = 2
        Me.chk_KATAVEFMOA1_YGEIA_DED.Text = "Μόνιμη Ολική Ανικανότητα από Ασθένεια ή Ατύχημα"
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label11.Location = New System.Drawing.Point(296, 57)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(38, 18)
        Me.Label11.TabIndex = 153
        Me.Label11.Text = "Ποσό"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label3.Location = New System.Drawing.Point(413, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 18)
        Me.Label3.TabIndex = 155
        Me.Label3.Text = "Διάρκεια σε Έτη:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk_KATAVEFASTH1_YGEIA_DED
        '
        Me.chk_KATAVEFASTH1_YGEIA_DED.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_KATAVEFASTH1_YGEIA_DED.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.chk_KATAVEFASTH1_YGEIA_DED.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.chk_KATAVEFASTH1_YGEIA_DED.Location = New System.Drawing.Point(4, 28)
        Me.chk_KATAVEFASTH1_YGEIA_DED.Name = "chk_KATAVEFASTH1_YGEIA_DED"
        Me.chk_KATAVEFASTH1_YGEIA_DED.Size = New System.Drawing.Size(287, 18)
        Me.chk_KATAVEFASTH1_YGEIA_DED.TabIndex = 0
        Me.chk_KATAVEFASTH1_YGEIA_DED.Text = "Απώλεια Ζωής από Ασθένεια ή Ατύχημα"
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label16.Location = New System.Drawing.Point(296, 26)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(38, 18)
        Me.Label16.TabIndex = 146
        Me.Label16.Text = "Ποσό"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmSOVARES1_YGEIA
        '
        Me.frmSOVARES1_YGEIA.Controls.Add(Me.cmdSOVARES1_CLEAR)
        Me.frmSOVARES1_YGEIA.Controls.Add(Me.cmbSOVKEFAL1_YGEIA)
        Me.frmSOVARES1_YGEIA.Controls.Add(Me.cmbSOVARES1_YGEIA)
        Me.frmSOVARES1_YGEIA.Controls.Add(Me.Label39)
        Me.frmSOVARES1_YGEIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmSOVARES1_YGEIA.Location = New System.Drawing.Point(0, 174)
        Me.frmSOVARES1_YGEIA.Name = "frmSOVARES1_YGEIA"
        Me.frmSOVARES1_YGEIA.Size = New System.Drawing.Size(423, 48)
        Me.frmSOVARES1_YGEIA.TabIndex = 3
        Me.frmSOVARES1_YGEIA.TabStop = False
        Me.frmSOVARES1_YGEIA.Text = "Σοβαρές Ασθένειες"
        '
        'cmbSOVKEFAL1_YGEIA
        '
        Me.cmbSOVKEFAL1_YGEIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSOVKEFAL1_YGEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmbSOVKEFAL1_YGEIA.Location = New System.Drawing.Point(329, 20)
        Me.cmbSOVKEFAL1_YGEIA.MaxDropDownItems = 15
        Me.cmbSOVKEFAL1_YGEIA.Name = "cmbSOVKEFAL1_YGEIA"
        Me.cmbSOVKEFAL1_YGEIA.Size = New System.Drawing.Size(85, 21)
        Me.cmbSOVKEFAL1_YGEIA.TabIndex = 1
        '
        'cmbSOVARES1_YGEIA
        '
        Me.cmbSOVARES1_YGEIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSOVARES1_YGEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmbSOVARES1_YGEIA.Location = New System.Drawing.Point(7, 20)
        Me.cmbSOVARES1_YGEIA.MaxDropDownItems = 15
        Me.cmbSOVARES1_YGEIA.Name = "cmbSOVARES1_YGEIA"
        Me.cmbSOVARES1_YGEIA.Size = New System.Drawing.Size(192, 21)
        Me.cmbSOVARES1_YGEIA.TabIndex = 0
        '
        'Label39
        '
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label39.Location = New System.Drawing.Point(224, 21)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(114, 18)
        Me.Label39.TabIndex = 143
        Me.Label39.Text = "Ασφαλιζόμενο Ποσό"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmEPIDOM1_YGEIA
        '
        Me.frmEPIDOM1_YGEIA.Controls.Add(Me.chk_EPIDOMXEIR1_YGEIA)
        Me.frmEPIDOM1_YGEIA.Controls.Add(Me.cmbEPIDOMXEIRKEFAL1_YGEIA)
        Me.frmEPIDOM1_YGEIA.Controls.Add(Me.Label46)
        Me.frmEPIDOM1_YGEIA.Controls.Add(Me.chk_EPIDOMNOS1_YGEIA)
        Me.frmEPIDOM1_YGEIA.Controls.Add(Me.cmbEPIDOMNOSKEFAL1_YGEIA)
        Me.frmEPIDOM1_YGEIA.Controls.Add(Me.Label36)
        Me.frmEPIDOM1_YGEIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmEPIDOM1_YGEIA.Location = New System.Drawing.Point(0, 226)
        Me.frmEPIDOM1_YGEIA.Name = "frmEPIDOM1_YGEIA"
        Me.frmEPIDOM1_YGEIA.Size = New System.Drawing.Size(423, 65)
        Me.frmEPIDOM1_YGEIA.TabIndex = 4
        Me.frmEPIDOM1_YGEIA.TabStop = False
        Me.frmEPIDOM1_YGEIA.Text = "Επιδοματικές Καλύψεις"
        '
        'chk_EPIDOMXEIR1_YGEIA
        '
        Me.chk_EPIDOMXEIR1_YGEIA.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_EPIDOMXEIR1_YGEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.chk_EPIDOMXEIR1_YGEIA.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.chk_EPIDOMXEIR1_YGEIA.Location = New System.Drawing.Point(4, 41)
        Me.chk_EPIDOMXEIR1_YGEIA.Name = "chk_EPIDOMXEIR1_YGEIA"
        Me.chk_EPIDOMXEIR1_YGEIA.Size = New System.Drawing.Size(141, 18)
        Me.chk_EPIDOMXEIR1_YGEIA.TabIndex = 2
        Me.chk_EPIDOMXEIR1_YGEIA.Text = "Χειρουργικό Επίδομα"
        '
        'cmbEPIDOMXEIRKEFAL1_YGEIA
        '
        Me.cmbEPIDOMXEIRKEFAL1_YGEIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEPIDOMXEIRKEFAL1_YGEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmbEPIDOMXEIRKEFAL1_YGEIA.Location = New System.Drawing.Point(329, 40)
        Me.cmbEPIDOMXEIRKEFAL1_YGEIA.MaxDropDownItems = 15
        Me.cmbEPIDOMXEIRKEFAL1_YGEIA.Name = "cmbEPIDOMXEIRKEFAL1_YGEIA"
        Me.cmbEPIDOMXEIRKEFAL1_YGEIA.Size = New System.Drawing.Size(85, 21)
        Me.cmbEPIDOMXEIRKEFAL1_YGEIA.TabIndex = 3
        '
        'Label46
        '
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label46.Location = New System.Drawing.Point(224, 41)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(114, 18)
        Me.Label46.TabIndex = 146
        Me.Label46.Text = "Ασφαλιζόμενο Ποσό"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk_EPIDOMNOS1_YGEIA
        '
        Me.chk_EPIDOMNOS1_YGEIA.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_EPIDOMNOS1_YGEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.chk_EPIDOMNOS1_YGEIA.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.chk_EPIDOMNOS1_YGEIA.Location = New System.Drawing.Point(4, 18)
        Me.chk_EPIDOMNOS1_YGEIA.Name = "chk_EPIDOMNOS1_YGEIA"
        Me.chk_EPIDOMNOS1_YGEIA.Size = New System.Drawing.Size(141, 18)
        Me.chk_EPIDOMNOS1_YGEIA.TabIndex = 0
        Me.chk_EPIDOMNOS1_YGEIA.Text = "Νοσοκομειακό Επίδομα"
        '
        'cmbEPIDOMNOSKEFAL1_YGEIA
        '
        Me.cmbEPIDOMNOSKEFAL1_YGEIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEPIDOMNOSKEFAL1_YGEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmbEPIDOMNOSKEFAL1_YGEIA.Location = New System.Drawing.Point(329, 14)
        Me.cmbEPIDOMNOSKEFAL1_YGEIA.MaxDropDownItems = 15
        Me.cmbEPIDOMNOSKEFAL1_YGEIA.Name = "cmbEPIDOMNOSKEFAL1_YGEIA"
        Me.cmbEPIDOMNOSKEFAL1_YGEIA.Size = New System.Drawing.Size(85, 21)
        Me.cmbEPIDOMNOSKEFAL1_YGEIA.TabIndex = 1
        '
        'Label36
        '
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label36.Location = New System.Drawing.Point(163, 15)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(175, 18)
        Me.Label36.TabIndex = 143
        Me.Label36.Text = "Ασφαλιζόμενο Ποσό (Ημερησίως)"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmEKSONOSOKOM1
        '
        Me.frmEKSONOSOKOM1.Controls.Add(Me.cmdEKSONOSOKOM1_CLEAR)
        Me.frmEKSONOSOKOM1.Controls.Add(Me.cmbEKSONOSOKOM1_YGEIA)
        Me.frmEKSONOSOKOM1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmEKSONOSOKOM1.Location = New System.Drawing.Point(0, 130)
        Me.frmEKSONOSOKOM1.Name = "frmEKSONOSOKOM1"
        Me.frmEKSONOSOKOM1.Size = New System.Drawing.Size(423, 42)
        Me.frmEKSONOSOKOM1.TabIndex = 2
        Me.frmEKSONOSOKOM1.TabStop = False
        Me.frmEKSONOSOKOM1.Text = "Έξωνοσοκομειακές Καλύψεις"
        '
        'cmbEKSONOSOKOM1_YGEIA
        '
        Me.cmbEKSONOSOKOM1_YGEIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEKSONOSOKOM1_YGEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmbEKSONOSOKOM1_YGEIA.Location = New System.Drawing.Point(7, 16)
        Me.cmbEKSONOSOKOM1_YGEIA.MaxDropDownItems = 15
        Me.cmbEKSONOSOKOM1_YGEIA.Name = "cmbEKSONOSOKOM1_YGEIA"
        Me.cmbEKSONOSOKOM1_YGEIA.Size = New System.Drawing.Size(380, 21)
        Me.cmbEKSONOSOKOM1_YGEIA.TabIndex = 0
        '
        'frmPROS1_YGEIA
        '
        Me.frmPROS1_YGEIA.Controls.Add(Me.cmdAPOLEIS1_CLEAR)
        Me.frmPROS1_YGEIA.Controls.Add(Me.cmdPROS1_CLEAR)
        Me.frmPROS1_YGEIA.Controls.Add(Me.cmb_PROSAPOLEIS1_YGEIA)
        Me.frmPROS1_YGEIA.Controls.Add(Me.cmbPROSKEFAL1_YGEIA)
        Me.frmPROS1_YGEIA.Controls.Add(Me.Label34)
        Me.frmPROS1_YGEIA.Controls.Add(Me.cmbPROS1_YGEIA)
        Me.frmPROS1_YGEIA.Controls.Add(Me.cmb_KATHG1_YGEIA)
        Me.frmPROS1_YGEIA.Controls.Add(Me.cmb_PROSAPOLEISKEFAL1_YGEIA)
        Me.frmPROS1_YGEIA.Controls.Add(Me.chk_PROSAPOLZWH1_YGEIA)
        Me.frmPROS1_YGEIA.Controls.Add(Me.cmb_PROSAPOLZWHKEFAL1_YGEIA)
        Me.frmPROS1_YGEIA.Controls.Add(Me.cmb_PYR_ASF_KATHG_KIN1_YGEIA)
        Me.frmPROS1_YGEIA.Controls.Add(Me.Label48)
        Me.frmPROS1_YGEIA.Controls.Add(Me.Label49)
        Me.frmPROS1_YGEIA.Controls.Add(Me.Label47)
        Me.frmPROS1_YGEIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmPROS1_YGEIA.Location = New System.Drawing.Point(0, 294)
        Me.frmPROS1_YGEIA.Name = "frmPROS1_YGEIA"
        Me.frmPROS1_YGEIA.Size = New System.Drawing.Size(747, 140)
        Me.frmPROS1_YGEIA.TabIndex = 5
        Me.frmPROS1_YGEIA.TabStop = False
        Me.frmPROS1_YGEIA.Text = "Καλύψεις Ατυχημάτων"
        '
        'cmb_PROSAPOLEIS1_YGEIA
        '
        Me.cmb_PROSAPOLEIS1_YGEIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PROSAPOLEIS1_YGEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_PROSAPOLEIS1_YGEIA.Location = New System.Drawing.Point(7, 113)
        Me.cmb_PROSAPOLEIS1_YGEIA.MaxDropDownItems = 15
        Me.cmb_PROSAPOLEIS1_YGEIA.Name = "cmb_PROSAPOLEIS1_YGEIA"
        Me.cmb_PROSAPOLEIS1_YGEIA.Size = New System.Drawing.Size(406, 21)
        Me.cmb_PROSAPOLEIS1_YGEIA.TabIndex = 6
        '
        'cmbPROSKEFAL1_YGEIA
        '
        Me.cmbPROSKEFAL1_YGEIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPROSKEFAL1_YGEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmbPROSKEFAL1_YGEIA.Location = New System.Drawing.Point(329, 47)
        Me.cmbPROSKEFAL1_YGEIA.MaxDropDownItems = 15
        Me.cmbPROSKEFAL1_YGEIA.Name = "cmbPROSKEFAL1_YGEIA"
        Me.cmbPROSKEFAL1_YGEIA.Size = New System.Drawing.Size(85, 21)
        Me.cmbPROSKEFAL1_YGEIA.TabIndex = 3
        Me.cmbPROSKEFAL1_YGEIA.Visible = False
        '
        'Label34
        '
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label34.Location = New System.Drawing.Point(268, 48)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(114, 18)
        Me.Label34.TabIndex = 152
        Me.Label34.Text = "Ασφ. Ποσό"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label34.Visible = False
        '
        'cmbPROS1_YGEIA
        '
        Me.cmbPROS1_YGEIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPROS1_YGEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmbPROS1_YGEIA.Location = New System.Drawing.Point(7, 47)
        Me.cmbPROS1_YGEIA.MaxDropDownItems = 15
        Me.cmbPROS1_YGEIA.Name = "cmbPROS1_YGEIA"
        Me.cmbPROS1_YGEIA.Size = New System.Drawing.Size(216, 21)
        Me.cmbPROS1_YGEIA.TabIndex = 2
        '
        'cmb_KATHG1_YGEIA
        '
        Me.cmb_KATHG1_YGEIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_KATHG1_YGEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_KATHG1_YGEIA.ItemHeight = 13
        Me.cmb_KATHG1_YGEIA.Location = New System.Drawing.Point(329, 15)
        Me.cmb_KATHG1_YGEIA.MaxDropDownItems = 20
        Me.cmb_KATHG1_YGEIA.Name = "cmb_KATHG1_YGEIA"
        Me.cmb_KATHG1_YGEIA.Size = New System.Drawing.Size(85, 21)
        Me.cmb_KATHG1_YGEIA.TabIndex = 1
        '
        'cmb_PROSAPOLEISKEFAL1_YGEIA
        '
        Me.cmb_PROSAPOLEISKEFAL1_YGEIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PROSAPOLEISKEFAL1_YGEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_PROSAPOLEISKEFAL1_YGEIA.Location = New System.Drawing.Point(520, 113)
        Me.cmb_PROSAPOLEISKEFAL1_YGEIA.MaxDropDownItems = 15
        Me.cmb_PROSAPOLEISKEFAL1_YGEIA.Name = "cmb_PROSAPOLEISKEFAL1_YGEIA"
        Me.cmb_PROSAPOLEISKEFAL1_YGEIA.Size = New System.Drawing.Size(85, 21)
        Me.cmb_PROSAPOLEISKEFAL1_YGEIA.TabIndex = 7
        '
        'chk_PROSAPOLZWH1_YGEIA
        '
        Me.chk_PROSAPOLZWH1_YGEIA.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_PROSAPOLZWH1_YGEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.chk_PROSAPOLZWH1_YGEIA.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.chk_PROSAPOLZWH1_YGEIA.Location = New System.Drawing.Point(4, 84)
        Me.chk_PROSAPOLZWH1_YGEIA.Name = "chk_PROSAPOLZWH1_YGEIA"
        Me.chk_PROSAPOLZWH1_YGEIA.Size = New System.Drawing.Size(257, 18)
        Me.chk_PROSAPOLZWH1_YGEIA.TabIndex = 4
        Me.chk_PROSAPOLZWH1_YGEIA.Text = "Απώλεια Ζωής και ΜΟΑ ή ΜΜΑ από Ατύχημα"
        '
        'cmb_PROSAPOLZWHKEFAL1_YGEIA
        '
        Me.cmb_PROSAPOLZWHKEFAL1_YGEIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PROSAPOLZWHKEFAL1_YGEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_PROSAPOLZWHKEFAL1_YGEIA.Location = New System.Drawing.Point(329, 83)
        Me.cmb_PROSAPOLZWHKEFAL1_YGEIA.MaxDropDownItems = 15
        Me.cmb_PROSAPOLZWHKEFAL1_YGEIA.Name = "cmb_PROSAPOLZWHKEFAL1_YGEIA"
        Me.cmb_PROSAPOLZWHKEFAL1_YGEIA.Size = New System.Drawing.Size(85, 21)
        Me.cmb_PROSAPOLZWHKEFAL1_YGEIA.TabIndex = 5
        '
        'Label48
        '
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label48.Location = New System.Drawing.Point(413, 113)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(104, 18)
        Me.Label48.TabIndex = 143
        Me.Label48.Text = " Ημερησίως Ευρώ :"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label49.Location = New System.Drawing.Point(246, 17)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(97, 18)
        Me.Label49.TabIndex = 149
        Me.Label49.Text = "Κατηγορία Επίκ."
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label47
        '
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label47.Location = New System.Drawing.Point(296, 84)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(38, 18)
        Me.Label47.TabIndex = 146
        Me.Label47.Text = "Ποσό"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmKATAV1_YGEIA
        '
        Me.frmKATAV1_YGEIA.Controls.Add(Me.chk_KATAVPERMOA1_YGEIA)
        Me.frmKATAV1_YGEIA.Controls.Add(Me.cmb_KATAVPERMOAKEFAL1_YGEIA)
        Me.frmKATAV1_YGEIA.Controls.Add(Me.Label5)
        Me.frmKATAV1_YGEIA.Controls.Add(Me.chk_KATAVEFMOA1_YGEIA)
        Me.frmKATAV1_YGEIA.Controls.Add(Me.cmb_KATAVEFMOAKEFAL1_YGEIA)
        Me.frmKATAV1_YGEIA.Controls.Add(Me.Label7)
        Me.frmKATAV1_YGEIA.Controls.Add(Me.chk_KATAVPERASTH1_YGEIA)
        Me.frmKATAV1_YGEIA.Controls.Add(Me.cmb_KATAVPERASTHKEFAL1_YGEIA)
        Me.frmKATAV1_YGEIA.Controls.Add(Me.Label2)
        Me.frmKATAV1_YGEIA.Controls.Add(Me.chk_KATAVEFASTH1_YGEIA)
        Me.frmKATAV1_YGEIA.Controls.Add(Me.cmb_KATAVEFASTHKEFAL1_YGEIA)
        Me.frmKATAV1_YGEIA.Controls.Add(Me.Label6)
        Me.frmKATAV1_YGEIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmKATAV1_YGEIA.Location = New System.Drawing.Point(0, 437)
        Me.frmKATAV1_YGEIA.Name = "frmKATAV1_YGEIA"
        Me.frmKATAV1_YGEIA.Size = New System.Drawing.Size(747, 84)
        Me.frmKATAV1_YGEIA.TabIndex = 6
        Me.frmKATAV1_YGEIA.TabStop = False
        Me.frmKATAV1_YGEIA.Text = "Καταβολές Κεφαλαίων"
        '
        'chk_KATAVPERMOA1_YGEIA
        '
        Me.chk_KATAVPERMOA1_YGEIA.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_KATAVPERMOA1_YGEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.chk_KATAVPERMOA1_YGEIA.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.chk_KATAVPERMOA1_YGEIA.Location = New System.Drawing.Point(449, 42)
        Me.chk_KATAVPERMOA1_YGEIA.Name = "chk_KATAVPERMOA1_YGEIA"
        Me.chk_KATAVPERMOA1_YGEIA.Size = New System.Drawing.Size(182, 18)
        Me.chk_KATAVPERMOA1_YGEIA.TabIndex = 6
        Me.chk_KATAVPERMOA1_YGEIA.Text = "Περιοδική Καταβολή Λόγω ΜΟΑ"
        Me.chk_KATAVPERMOA1_YGEIA.Visible = False
        '
        'cmb_KATAVPERMOAKEFAL1_YGEIA
        '
        Me.cmb_KATAVPERMOAKEFAL1_YGEIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_KATAVPERMOAKEFAL1_YGEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_KATAVPERMOAKEFAL1_YGEIA.Location = New System.Drawing.Point(644, 44)
        Me.cmb_KATAVPERMOAKEFAL1_YGEIA.MaxDropDownItems = 15
        Me.cmb_KATAVPERMOAKEFAL1_YGEIA.Name = "cmb_KATAVPERMOAKEFAL1_YGEIA"
        Me.cmb_KATAVPERMOAKEFAL1_YGEIA.Size = New System.Drawing.Size(85, 21)
        Me.cmb_KATAVPERMOAKEFAL1_YGEIA.TabIndex = 7
        Me.cmb_KATAVPERMOAKEFAL1_YGEIA.Visible = False
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label5.Location = New System.Drawing.Point(604, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 18)
        Me.Label5.TabIndex = 156
        Me.Label5.Text = "Ποσό"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Visible = False
        '
        'chk_KATAVEFMOA1_YGEIA
        '
        Me.chk_KATAVEFMOA1_YGEIA.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_KATAVEFMOA1_YGEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.chk_KATAVEFMOA1_YGEIA.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.chk_KATAVEFMOA1_YGEIA.Location = New System.Drawing.Point(4, 59)
        Me.chk_KATAVEFMOA1_YGEIA.Name = "chk_KATAVEFMOA1_YGEIA"
        Me.chk_KATAVEFMOA1_YGEIA.Size = New System.Drawing.Size(287, 18)
        Me.chk_KATAVEFMOA1_YGEIA.TabIndex = 4
        Me.chk_KATAVEFMOA1_YGEIA.Text = "Μόνιμη Ολική Ανικανότητα από Ασθένεια ή Ατύχημα"
        '
        'cmb_KATAVEFMOAKEFAL1_YGEIA
        '
        Me.cmb_KATAVEFMOAKEFAL1_YGEIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_KATAVEFMOAKEFAL1_YGEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_KATAVEFMOAKEFAL1_YGEIA.Location = New System.Drawing.Point(329, 56)
        Me.cmb_KATAVEFMOAKEFAL1_YGEIA.MaxDropDownItems = 15
        Me.cmb_KATAVEFMOAKEFAL1_YGEIA.Name = "cmb_KATAVEFMOAKEFAL1_YGEIA"
        Me.cmb_KATAVEFMOAKEFAL1_YGEIA.Size = New System.Drawing.Size(85, 21)
        Me.cmb_KATAVEFMOAKEFAL1_YGEIA.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label7.Location = New System.Drawing.Point(296, 57)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 18)
        Me.Label7.TabIndex = 153
        Me.Label7.Text = "Ποσό"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk_KATAVPERASTH1_YGEIA
        '
        Me.chk_KATAVPERASTH1_YGEIA.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_KATAVPERASTH1_YGEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.chk_KATAVPERASTH1_YGEIA.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.chk_KATAVPERASTH1_YGEIA.Location = New System.Drawing.Point(449, 17)
        Me.chk_KATAVPERASTH1_YGEIA.Name = "chk_KATAVPERASTH1_YGEIA"
        Me.chk_KATAVPERASTH1_YGEIA.Size = New System.Drawing.Size(135, 18)
        Me.chk_KATAVPERASTH1_YGEIA.TabIndex = 2
        Me.chk_KATAVPERASTH1_YGEIA.Text = "Περιοδική Καταβολή Λόγω Ασθένειας ή Ατυχήματος"
        Me.chk_KATAVPERASTH1_YGEIA.Visible = False
        '
        'cmb_KATAVPERASTHKEFAL1_YGEIA
        '
        Me.cmb_KATAVPERASTHKEFAL1_YGEIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_KATAVPERASTHKEFAL1_YGEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_KATAVPERASTHKEFAL1_YGEIA.Location = New System.Drawing.Point(626, 15)
        Me.cmb_KATAVPERASTHKEFAL1_YGEIA.MaxDropDownItems = 15
        Me.cmb_KATAVPERASTHKEFAL1_YGEIA.Name = "cmb_KATAVPERASTHKEFAL1_YGEIA"
        Me.cmb_KATAVPERASTHKEFAL1_YGEIA.Size = New System.Drawing.Size(85, 21)
        Me.cmb_KATAVPERASTHKEFAL1_YGEIA.TabIndex = 3
        Me.cmb_KATAVPERASTHKEFAL1_YGEIA.Visible = False
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label2.Location = New System.Drawing.Point(582, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 18)
        Me.Label2.TabIndex = 149
        Me.Label2.Text = "Ποσό"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Visible = False
        '
        'chk_KATAVEFASTH1_YGEIA
        '
        Me.chk_KATAVEFASTH1_YGEIA.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_KATAVEFASTH1_YGEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.chk_KATAVEFASTH1_YGEIA.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.chk_KATAVEFASTH1_YGEIA.Location = New System.Drawing.Point(4, 28)
        Me.chk_KATAVEFASTH1_YGEIA.Name = "chk_KATAVEFASTH1_YGEIA"
        Me.chk_KATAVEFASTH1_YGEIA.Size = New System.Drawing.Size(287, 18)
        Me.chk_KATAVEFASTH1_YGEIA.TabIndex = 0
        Me.chk_KATAVEFASTH1_YGEIA.Text = "Απώλεια Ζωής από Ασθένεια ή Ατύχημα"
        '
        'cmb_KATAVEFASTHKEFAL1_YGEIA
        '
        Me.cmb_KATAVEFASTHKEFAL1_YGEIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_KATAVEFASTHKEFAL1_YGEIA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_KATAVEFASTHKEFAL1_YGEIA.Location = New System.Drawing.Point(329, 25)
        Me.cmb_KATAVEFASTHKEFAL1_YGEIA.MaxDropDownItems = 15
        Me.cmb_KATAVEFASTHKEFAL1_YGEIA.Name = "cmb_KATAVEFASTHKEFAL1_YGEIA"
        Me.cmb_KATAVEFASTHKEFAL1_YGEIA.Size = New System.Drawing.Size(85, 21)
        Me.cmb_KATAVEFASTHKEFAL1_YGEIA.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label6.Location = New System.Drawing.Point(296, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 18)
        Me.Label6.TabIndex = 146
        Me.Label6.Text = "Ποσό"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tab_PYR_ASF_EKP_EPI
        '
        Me.tab_PYR_ASF_EKP_EPI.Controls.Add(Me.frm_EPIVAR)
        Me.tab_PYR_ASF_EKP_EPI.Controls.Add(Me.frm_EKPTOS)
        Me.tab_PYR_ASF_EKP_EPI.Location = New System.Drawing.Point(1, 24)
        Me.tab_PYR_ASF_EKP_EPI.Name = "tab_PYR_ASF_EKP_EPI"
        Me.tab_PYR_ASF_EKP_EPI.Size = New System.Drawing.Size(747, 522)
        Me.tab_PYR_ASF_EKP_EPI.TabIndex = 1
        Me.tab_PYR_ASF_EKP_EPI.TabVisible = False
        Me.tab_PYR_ASF_EKP_EPI.Text = "Εκπτώσεις-Επιβαρύνσεις [F12]"
        '
        'tab_PYR_ASF_LOIPA
        '
        Me.tab_PYR_ASF_LOIPA.Controls.Add(Me.frmSTOIXEIAASFAL)
        Me.tab_PYR_ASF_LOIPA.Controls.Add(Me.frmSYNERGA)
        Me.tab_PYR_ASF_LOIPA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.tab_PYR_ASF_LOIPA.Location = New System.Drawing.Point(1, 24)
        Me.tab_PYR_ASF_LOIPA.Name = "tab_PYR_ASF_LOIPA"
        Me.tab_PYR_ASF_LOIPA.Size = New System.Drawing.Size(747, 522)
        Me.tab_PYR_ASF_LOIPA.TabIndex = 2
        Me.tab_PYR_ASF_LOIPA.TabVisible = False
        Me.tab_PYR_ASF_LOIPA.Text = "Λοιπά Στοιχεία Προσφοράς [F7]"
        '
        'cmbKATAVKEF
        '
        Me.cmbKATAVKEF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKATAVKEF.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmbKATAVKEF.Items.AddRange(New Object() {"1.Καταβολές Σταθερών Κεφαλαίων", "2.Καταβολές Μειούμενων Κεφαλαίων"})
        Me.cmbKATAVKEF.Location = New System.Drawing.Point(9, 461)
        Me.cmbKATAVKEF.MaxDropDownItems = 15
        Me.cmbKATAVKEF.Name = "cmbKATAVKEF"
        Me.cmbKATAVKEF.Size = New System.Drawing.Size(265, 21)
        Me.cmbKATAVKEF.TabIndex = 185
        '
        'frm_YGEIA_ASF
        '
        Me.Controls.Add(Me.cmbKATAVKEF)
        Me.Controls.Add(Me.tabMASTER)
        Me.Name = "frm_YGEIA_ASF"
        Me.Size = New System.Drawing.Size(751, 549)
        Me.frmDIARKEIA1_YGEIA.ResumeLayout(False)
        Me.frmKATSYMBAS1_YGEIA.ResumeLayout(False)
        Me.frmNOSOKOM1_YGEIA.ResumeLayout(False)
        Me.frm_EKPTOS.ResumeLayout(False)
        Me.frm_EPIVAR.ResumeLayout(False)
        Me.frmSTOIXEIAASFAL.ResumeLayout(False)
        Me.frmSYNERGA.ResumeLayout(False)
        CType(Me.tabMASTER, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMASTER.ResumeLayout(False)
        Me.tab_PYR_ASF_BAS.ResumeLayout(False)
        Me.frmKATAV1_YGEIA_DED.ResumeLayout(False)
        Me.frmSOVARES1_YGEIA.ResumeLayout(False)
        Me.frmEPIDOM1_YGEIA.ResumeLayout(False)
        Me.frmEKSONOSOKOM1.ResumeLayout(False)
        Me.frmPROS1_YGEIA.ResumeLayout(False)
        Me.frmKATAV1_YGEIA.ResumeLayout(False)
        Me.tab_PYR_ASF_EKP_EPI.ResumeLayout(False)
        Me.tab_PYR_ASF_LOIPA.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
