Partial Public Class frm_PYRSYNTOMH_NEW
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_PYRSYNTOMH_NEW))
        '
        'cmb_PYR_ASF_KATHG_KIN
        '
        Me.cmb_PYR_ASF_KATHG_KIN.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_PYR_ASF_KATHG_KIN.ItemHeight = 13
        Me.cmb_PYR_ASF_KATHG_KIN.Items.AddRange(New Object() {"1.ΗΠΕΙΡΩΤΙΚΗ", "2.ΠΑΡΑΜΕΘΩΡΙΟΣ"})
        Me.cmb_PYR_ASF_KATHG_KIN.Location = New System.Drawing.Point(14, 17)
        Me.cmb_PYR_ASF_KATHG_KIN.MaxDropDownItems = 20
        Me.cmb_PYR_ASF_KATHG_KIN.Name = "cmb_PYR_ASF_KATHG_KIN"
        Me.cmb_PYR_ASF_KATHG_KIN.Size = New System.Drawing.Size(81, 21)
        Me.cmb_PYR_ASF_KATHG_KIN.TabIndex = 0
        '
        'lblEIDKATAS
        '
        Me.lblEIDKATAS.ForeColor = System.Drawing.Color.Black
        Me.lblEIDKATAS.Location = New System.Drawing.Point(-2, 21)
        Me.lblEIDKATAS.Name = "lblEIDKATAS"
        Me.lblEIDKATAS.Size = New System.Drawing.Size(108, 16)
        Me.lblEIDKATAS.TabIndex = 90
        Me.lblEIDKATAS.Text = "Είδος Κατασκευής"
        '
        'lbl_PYR_ASF_KEFAL
        '
        Me.lbl_PYR_ASF_KEFAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_PYR_ASF_KEFAL.Location = New System.Drawing.Point(74, 82)
        Me.lbl_PYR_ASF_KEFAL.Name = "lbl_PYR_ASF_KEFAL"
        Me.lbl_PYR_ASF_KEFAL.Size = New System.Drawing.Size(42, 14)
        Me.lbl_PYR_ASF_KEFAL.TabIndex = 129
        Me.lbl_PYR_ASF_KEFAL.Text = "Ασφ. Κεφάλαιο"
        Me.lbl_PYR_ASF_KEFAL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmPROSTPYR
        '
        Me.frmPROSTPYR.Controls.Add(Me.chk_SPRINKLERS)
        Me.frmPROSTPYR.Controls.Add(Me.chk_FOR_PYROSV)
        Me.frmPROSTPYR.Controls.Add(Me.chk_PYR_FWL)
        Me.frmPROSTPYR.Controls.Add(Me.chk_ANIXN_KAPN)
        Me.frmPROSTPYR.Location = New System.Drawing.Point(17, 106)
        Me.frmPROSTPYR.Name = "frmPROSTPYR"
        Me.frmPROSTPYR.Size = New System.Drawing.Size(130, 54)
        Me.frmPROSTPYR.TabIndex = 8
        Me.frmPROSTPYR.TabStop = False
        Me.frmPROSTPYR.Text = "Μέτρα Προστασίας Πυρκαγιάς"
        '
        'chk_SPRINKLERS
        '
        Me.chk_SPRINKLERS.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_SPRINKLERS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chk_SPRINKLERS.Location = New System.Drawing.Point(231, 34)
        Me.chk_SPRINKLERS.Name = "chk_SPRINKLERS"
        Me.chk_SPRINKLERS.Size = New System.Drawing.Size(79, 17)
        Me.chk_SPRINKLERS.TabIndex = 3
        Me.chk_SPRINKLERS.Text = "Sprinklers"
        '
        'chk_FOR_PYROSV
        '
        Me.chk_FOR_PYROSV.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_FOR_PYROSV.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chk_FOR_PYROSV.Location = New System.Drawing.Point(157, 16)
        Me.chk_FOR_PYROSV.Name = "chk_FOR_PYROSV"
        Me.chk_FOR_PYROSV.Size = New System.Drawing.Size(153, 17)
        Me.chk_FOR_PYROSV.TabIndex = 1
        Me.chk_FOR_PYROSV.Text = "Φορητοί Πυροσβεστήρες"
        '
        'chk_PYR_FWL
        '
        Me.chk_PYR_FWL.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_PYR_FWL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chk_PYR_FWL.Location = New System.Drawing.Point(7, 16)
        Me.chk_PYR_FWL.Name = "chk_PYR_FWL"
        Me.chk_PYR_FWL.Size = New System.Drawing.Size(149, 17)
        Me.chk_PYR_FWL.TabIndex = 0
        Me.chk_PYR_FWL.Text = "Πυροσβεστικές Φωλιές"
        '
        'chk_ANIXN_KAPN
        '
        Me.chk_ANIXN_KAPN.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_ANIXN_KAPN.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chk_ANIXN_KAPN.Location = New System.Drawing.Point(7, 34)
        Me.chk_ANIXN_KAPN.Name = "chk_ANIXN_KAPN"
        Me.chk_ANIXN_KAPN.Size = New System.Drawing.Size(149, 17)
        Me.chk_ANIXN_KAPN.TabIndex = 2
        Me.chk_ANIXN_KAPN.Text = "Ανιχνευτές Καπνού"
        '
        'txt_PYR_ASF_PER_COMM_VALUE
        '
        Me.txt_PYR_ASF_PER_COMM_VALUE.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_PER_COMM_VALUE.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_PER_COMM_VALUE.EnableArrowKeys = True
        Me.txt_PYR_ASF_PER_COMM_VALUE.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_PER_COMM_VALUE.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_PER_COMM_VALUE.Location = New System.Drawing.Point(55, 10)
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyDecimalPlaces = 0
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyIncrement = CType(1, Long)
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyMax = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyThousandsSeparator = True
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_PYR_ASF_PER_COMM_VALUE.Name = "txt_PYR_ASF_PER_COMM_VALUE"
        Me.txt_PYR_ASF_PER_COMM_VALUE.Read_Only = False
        Me.txt_PYR_ASF_PER_COMM_VALUE.Size = New System.Drawing.Size(74, 21)
        Me.txt_PYR_ASF_PER_COMM_VALUE.TabIndex = 1
        Me.txt_PYR_ASF_PER_COMM_VALUE.ToolTipText = Nothing
        Me.txt_PYR_ASF_PER_COMM_VALUE.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        '
        'Label41
        '
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(-2, 45)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(127, 16)
        Me.Label41.TabIndex = 99
        Me.Label41.Text = "Ποιότ. Κατασκευής"
        '
        'frmPROSTKLOP
        '
        Me.frmPROSTKLOP.Controls.Add(Me.chk_ROLLAS_KAG)
        Me.frmPROSTKLOP.Controls.Add(Me.chk_SYNAGE_APL)
        Me.frmPROSTKLOP.Controls.Add(Me.chk_SYNAGE_SEC)
        Me.frmPROSTKLOP.Location = New System.Drawing.Point(122, 98)
        Me.frmPROSTKLOP.Name = "frmPROSTKLOP"
        Me.frmPROSTKLOP.Size = New System.Drawing.Size(130, 53)
        Me.frmPROSTKLOP.TabIndex = 9
        Me.frmPROSTKLOP.TabStop = False
        Me.frmPROSTKLOP.Text = "Μέτρα Προστασίας Κλοπής"
        '
        'chk_ROLLAS_KAG
        '
        Me.chk_ROLLAS_KAG.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_ROLLAS_KAG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chk_ROLLAS_KAG.Location = New System.Drawing.Point(157, 16)
        Me.chk_ROLLAS_KAG.Name = "chk_ROLLAS_KAG"
        Me.chk_ROLLAS_KAG.Size = New System.Drawing.Size(153, 17)
        Me.chk_ROLLAS_KAG.TabIndex = 1
        Me.chk_ROLLAS_KAG.Text = "Ρολά/Σιδερένια Κάγκελα"
        '
        'chk_SYNAGE_APL
        '
        Me.chk_SYNAGE_APL.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_SYNAGE_APL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chk_SYNAGE_APL.Location = New System.Drawing.Point(7, 16)
        Me.chk_SYNAGE_APL.Name = "chk_SYNAGE_APL"
        Me.chk_SYNAGE_APL.Size = New System.Drawing.Size(149, 17)
        Me.chk_SYNAGE_APL.TabIndex = 0
        Me.chk_SYNAGE_APL.Text = "Συναγερμός απλός"
        '
        'chk_SYNAGE_SEC
        '
        Me.chk_SYNAGE_SEC.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_SYNAGE_SEC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chk_SYNAGE_SEC.Location = New System.Drawing.Point(7, 34)
        Me.chk_SYNAGE_SEC.Name = "chk_SYNAGE_SEC"
        Me.chk_SYNAGE_SEC.Size = New System.Drawing.Size(303, 17)
        Me.chk_SYNAGE_SEC.TabIndex = 2
        Me.chk_SYNAGE_SEC.Text = "Συναγερμός συνδεδεμένος με security/αστυνομία"
        '
        'txt_PYR_ASF_KEFAL
        '
        Me.txt_PYR_ASF_KEFAL.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_KEFAL.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_KEFAL.EnableArrowKeys = True
        Me.txt_PYR_ASF_KEFAL.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_KEFAL.Location = New System.Drawing.Point(115, 74)
        Me.txt_PYR_ASF_KEFAL.MyBackColor = System.Drawing.Color.White
        Me.txt_PYR_ASF_KEFAL.MyDecimalPlaces = 0
        Me.txt_PYR_ASF_KEFAL.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_KEFAL.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_PYR_ASF_KEFAL.MyIncrement = CType(1000, Long)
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
        'cmb_PYR_ASF_PIOTKATAS
        '
        Me.cmb_PYR_ASF_PIOTKATAS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PYR_ASF_PIOTKATAS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_PYR_ASF_PIOTKATAS.ItemHeight = 13
        Me.cmb_PYR_ASF_PIOTKATAS.Items.AddRange(New Object() {"1.ΗΠΕΙΡΩΤΙΚΗ", "2.ΠΑΡΑΜΕΘΩΡΙΟΣ"})
        Me.cmb_PYR_ASF_PIOTKATAS.Location = New System.Drawing.Point(98, 43)
        Me.cmb_PYR_ASF_PIOTKATAS.MaxDropDownItems = 15
        Me.cmb_PYR_ASF_PIOTKATAS.Name = "cmb_PYR_ASF_PIOTKATAS"
        Me.cmb_PYR_ASF_PIOTKATAS.Size = New System.Drawing.Size(212, 21)
        Me.cmb_PYR_ASF_PIOTKATAS.TabIndex = 2
        '
        'cmb_PYR_ASF_EIDKATAS
        '
        Me.cmb_PYR_ASF_EIDKATAS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PYR_ASF_EIDKATAS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_PYR_ASF_EIDKATAS.ItemHeight = 13
        Me.cmb_PYR_ASF_EIDKATAS.Items.AddRange(New Object() {"1.ΙΔΙΩΤΙΚΑ ΕΠΙΒΑΤΙΚΑ", "2.ΕΠΙΒΑΤΙΚΑ ΦΟΡΤΗΓΑ", "3.ΤΑΞΙ"})
        Me.cmb_PYR_ASF_EIDKATAS.Location = New System.Drawing.Point(98, 19)
        Me.cmb_PYR_ASF_EIDKATAS.MaxDropDownItems = 15
        Me.cmb_PYR_ASF_EIDKATAS.Name = "cmb_PYR_ASF_EIDKATAS"
        Me.cmb_PYR_ASF_EIDKATAS.Size = New System.Drawing.Size(212, 21)
        Me.cmb_PYR_ASF_EIDKATAS.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Location = New System.Drawing.Point(171, 94)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 20)
        Me.Label1.TabIndex = 127
        Me.Label1.Text = "Περιεχομένου"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label39.Location = New System.Drawing.Point(171, 69)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(91, 14)
        Me.Label39.TabIndex = 97
        Me.Label39.Text = "Επιφάνεια σε m2"
        '
        'txt_PYR_ASF_SQM
        '
        Me.txt_PYR_ASF_SQM.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_SQM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_SQM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.numeric_Renamed
        Me.txt_PYR_ASF_SQM.F4Zoom = False
        Me.txt_PYR_ASF_SQM.F8F4Zoom = False
        Me.txt_PYR_ASF_SQM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_SQM.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_SQM.Location = New System.Drawing.Point(262, 66)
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
        'lbl_PYR_ASF_OXHM_OLIKA
        '
        Me.lbl_PYR_ASF_OXHM_OLIKA.BackColor = System.Drawing.Color.White
        Me.lbl_PYR_ASF_OXHM_OLIKA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PYR_ASF_OXHM_OLIKA.ForeColor = System.Drawing.Color.Blue
        Me.lbl_PYR_ASF_OXHM_OLIKA.Location = New System.Drawing.Point(52, 270)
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
        Me.lbl_PYR_ASF_OXHM_KATHARA.Location = New System.Drawing.Point(52, 251)
        Me.lbl_PYR_ASF_OXHM_KATHARA.Name = "lbl_PYR_ASF_OXHM_KATHARA"
        Me.lbl_PYR_ASF_OXHM_KATHARA.Size = New System.Drawing.Size(87, 17)
        Me.lbl_PYR_ASF_OXHM_KATHARA.TabIndex = 118
        Me.lbl_PYR_ASF_OXHM_KATHARA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_PYR_ASF_PLHTH_KALYPS
        '
        Me.lbl_PYR_ASF_PLHTH_KALYPS.BackColor = System.Drawing.Color.White
        Me.lbl_PYR_ASF_PLHTH_KALYPS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PYR_ASF_PLHTH_KALYPS.ForeColor = System.Drawing.Color.Blue
        Me.lbl_PYR_ASF_PLHTH_KALYPS.Location = New System.Drawing.Point(107, 228)
        Me.lbl_PYR_ASF_PLHTH_KALYPS.Name = "lbl_PYR_ASF_PLHTH_KALYPS"
        Me.lbl_PYR_ASF_PLHTH_KALYPS.Size = New System.Drawing.Size(32, DIAFKLADOS)
        Me.lbl_PYR_ASF_PLHTH_KALYPS.TabIndex = 114
        Me.lbl_PYR_ASF_PLHTH_KALYPS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label52
        '
        Me.Label52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label52.Location = New System.Drawing.Point(3, 231)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(99, 13)
        Me.Label52.TabIndex = 116
        Me.Label52.Text = "Πλήθος Καλύψεων"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOLIKA
        '
        Me.lblOLIKA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.lblOLIKA.Location = New System.Drawing.Point(3, 272)
        Me.lblOLIKA.Name = "lblOLIKA"
        Me.lblOLIKA.Size = New System.Drawing.Size(47, 13)
        Me.lblOLIKA.TabIndex = 117
        Me.lblOLIKA.Text = "Ολικά"
        Me.lblOLIKA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKATH
        '
        Me.lblKATH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.lblKATH.Location = New System.Drawing.Point(3, 254)
        Me.lblKATH.Name = "lblKATH"
        Me.lblKATH.Size = New System.Drawing.Size(51, 13)
        Me.lblKATH.TabIndex = 119
        Me.lblKATH.Text = "Καθαρά"
        Me.lblKATH.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.lvw_PYR_ASF_EKPTOS.Enabled = False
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
        Me.lvw_PYR_ASF_EPIVAR.Enabled = False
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
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.txt_ASF_ODARI)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.txt_ASF_ODOS)
        Me.frmSTOIXEIAASFAL.Controls.Add(Me.txt_ASF_THLEF)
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
        Me.frmSTOIXEIAASFAL.Location = New System.Drawing.Point(2, 224)
        Me.frmSTOIXEIAASFAL.Name = "frmSTOIXEIAASFAL"
        Me.frmSTOIXEIAASFAL.Size = New System.Drawing.Size(401, 161)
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
        Me.txt_ASF_ADT.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.non_slash_space_no_hyph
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
        Me.txt_ASF_DOY_ONOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.non_slash_space_no_hyph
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
        Me.txt_ASF_AFM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.numeric_Renamed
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
        Me.txt_ASF_PERIOX.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.non_slash_space_no_hyph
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
        Me.txt_ASF_ODARI.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.non_slash_space_no_hyph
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
        Me.txt_ASF_ODOS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.non_slash_space_no_hyph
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
        Me.txt_ASF_THLEF.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.non_slash_space_no_hyph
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
        Me.txt_ASF_TAXKO.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.numeric_Renamed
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
        Me.txt_ASF_ONOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.non_slash_space_no_hyph
        Me.txt_ASF_ONOM.F4Zoom = False
        Me.txt_ASF_ONOM.F8F4Zoom = False
        Me.txt_ASF_ONOM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ASF_ONOM.ForeColor = System.Drawing.Color.Black
        Me.txt_ASF_ONOM.Location = New System.Drawing.Point(269, DIAFKLADOS)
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
    End Sub

#End Region

End Class
