Partial Public Class frm_SKAFSYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_SKAFSYNTOMH_NEW))
        '
        'txt_PYR_ASF_SYS2
        '
        Me.txt_PYR_ASF_SYS2.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_PYR_ASF_SYS2.MyDecimalPlaces = 2
        Me.txt_PYR_ASF_SYS2.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_SYS2.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_PYR_ASF_SYS2.MyIncrement = 1
        Me.txt_PYR_ASF_SYS2.MyMax = New Decimal(New Integer() {99999, 0, 0, 131072})
        Me.txt_PYR_ASF_SYS2.MyMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_PYR_ASF_SYS2.MyThousandsSeparator = False
        Me.txt_PYR_ASF_SYS2.MyValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_PYR_ASF_SYS2.Name = "txt_PYR_ASF_SYS2"
        Me.txt_PYR_ASF_SYS2.Read_Only = False
        Me.txt_PYR_ASF_SYS2.Size = New System.Drawing.Size(63, 21)
        Me.txt_PYR_ASF_SYS2.TabIndex = 6
        Me.txt_PYR_ASF_SYS2.ToolTipText = Nothing
        Me.txt_PYR_ASF_SYS2.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.txt_PYR_ASF_SYS2.Visible = False
        '
        'txt_PYR_ASF_SYS1
        '
        Me.txt_PYR_ASF_SYS1.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_SYS1.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_SYS1.EnableArrowKeys = True
        Me.txt_PYR_ASF_SYS1.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Int32), CType(CType(255, Byte), Int32), CType(CType(192, Byte), Int32))
        Me.txt_PYR_ASF_SYS1.Location = New System.Drawing.Point(82, 101)
        Me.txt_PYR_ASF_SYS1.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_PYR_ASF_SYS1.MyDecimalPlaces = 2
        Me.txt_PYR_ASF_SYS1.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_SYS1.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_PYR_ASF_SYS1.MyIncrement = 1
        Me.txt_PYR_ASF_SYS1.MyMax = New Decimal(New Integer() {99999, 0, 0, 131072})
        Me.txt_PYR_ASF_SYS1.MyMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_PYR_ASF_SYS1.MyThousandsSeparator = False
        Me.txt_PYR_ASF_SYS1.MyValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_PYR_ASF_SYS1.Name = "txt_PYR_ASF_SYS1"
        Me.txt_PYR_ASF_SYS1.Read_Only = False
        Me.txt_PYR_ASF_SYS1.Size = New System.Drawing.Size(68, 21)
        Me.txt_PYR_ASF_SYS1.TabIndex = 5
        Me.txt_PYR_ASF_SYS1.ToolTipText = Nothing
        Me.txt_PYR_ASF_SYS1.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        '
        'txt_PYR_ASF_PLITH_OROF
        '
        Me.txt_PYR_ASF_PLITH_OROF.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_PLITH_OROF.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_PLITH_OROF.EnableArrowKeys = True
        Me.txt_PYR_ASF_PLITH_OROF.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Int32), CType(CType(255, Byte), Int32), CType(CType(192, Byte), Int32))
        Me.txt_PYR_ASF_PLITH_OROF.Location = New System.Drawing.Point(254, 101)
        Me.txt_PYR_ASF_PLITH_OROF.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_PYR_ASF_PLITH_OROF.MyDecimalPlaces = 0
        Me.txt_PYR_ASF_PLITH_OROF.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_PLITH_OROF.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_PYR_ASF_PLITH_OROF.MyIncrement = 1
        Me.txt_PYR_ASF_PLITH_OROF.MyMax = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txt_PYR_ASF_PLITH_OROF.MyMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_PYR_ASF_PLITH_OROF.MyThousandsSeparator = True
        Me.txt_PYR_ASF_PLITH_OROF.MyValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_PYR_ASF_PLITH_OROF.Name = "txt_PYR_ASF_PLITH_OROF"
        Me.txt_PYR_ASF_PLITH_OROF.Read_Only = False
        Me.txt_PYR_ASF_PLITH_OROF.Size = New System.Drawing.Size(63, 21)
        Me.txt_PYR_ASF_PLITH_OROF.TabIndex = 8
        Me.txt_PYR_ASF_PLITH_OROF.ToolTipText = Nothing
        Me.txt_PYR_ASF_PLITH_OROF.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        '
        'Label65
        '
        Me.Label65.ForeColor = System.Drawing.Color.Black
        Me.Label65.Location = New System.Drawing.Point(5, 127)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(64, 16)
        Me.Label65.TabIndex = 143
        Me.Label65.Text = "Βύθισμα(m)"
        Me.Label65.Visible = False
        '
        'Label47
        '
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(160, 126)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(61, 16)
        Me.Label47.TabIndex = 142
        Me.Label47.Text = "Πλάτος(m)"
        Me.Label47.Visible = False
        '
        'Label46
        '
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(5, 104)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(61, 16)
        Me.Label46.TabIndex = 141
        Me.Label46.Text = "Μήκος(m)"
        '
        'Label32
        '
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(157, 104)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(89, SKAFKLADOS)
        Me.Label32.TabIndex = 144
        Me.Label32.Text = "Αριθ.Επιβ./Σκαφ."
        '
        'Label45
        '
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(157, 83)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(84, 14)
        Me.Label45.TabIndex = 140
        Me.Label45.Text = "Μεγ.Ταχύτ. (kt)"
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
        Me.cmdArrangeKalypseis.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Black
        '
        'cmb_PYR_ASF_KATHG_KIN
        '
        Me.cmb_PYR_ASF_KATHG_KIN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PYR_ASF_KATHG_KIN.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_PYR_ASF_KATHG_KIN.ItemHeight = 13
        Me.cmb_PYR_ASF_KATHG_KIN.Items.AddRange(New Object() {"1.ΗΠΕΙΡΩΤΙΚΗ", "2.ΠΑΡΑΜΕΘΩΡΙΟΣ"})
        Me.cmb_PYR_ASF_KATHG_KIN.Location = New System.Drawing.Point(44, 12)
        Me.cmb_PYR_ASF_KATHG_KIN.MaxDropDownItems = 20
        Me.cmb_PYR_ASF_KATHG_KIN.Name = "cmb_PYR_ASF_KATHG_KIN"
        Me.cmb_PYR_ASF_KATHG_KIN.Size = New System.Drawing.Size(273, 21)
        Me.cmb_PYR_ASF_KATHG_KIN.TabIndex = 0
        '
        'txt_PYR_ASF_ETOS_KATAS
        '
        Me.txt_PYR_ASF_ETOS_KATAS.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_ETOS_KATAS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_ETOS_KATAS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.Numeric
        Me.txt_PYR_ASF_ETOS_KATAS.F4Zoom = False
        Me.txt_PYR_ASF_ETOS_KATAS.F8F4Zoom = False
        Me.txt_PYR_ASF_ETOS_KATAS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Int32), CType(CType(255, Byte), Int32), CType(CType(192, Byte), Int32))
        Me.txt_PYR_ASF_ETOS_KATAS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_ETOS_KATAS.Location = New System.Drawing.Point(82, 80)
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
        Me.txt_PYR_ASF_ETOS_KATAS.Size = New System.Drawing.Size(68, 20)
        Me.txt_PYR_ASF_ETOS_KATAS.TabIndex = 3
        Me.txt_PYR_ASF_ETOS_KATAS.ToolTipText = ""
        '
        'txt_PYR_ASF_SQM
        '
        Me.txt_PYR_ASF_SQM.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_SQM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_SQM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.Numeric
        Me.txt_PYR_ASF_SQM.F4Zoom = False
        Me.txt_PYR_ASF_SQM.F8F4Zoom = False
        Me.txt_PYR_ASF_SQM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Int32), CType(CType(255, Byte), Int32), CType(CType(192, Byte), Int32))
        Me.txt_PYR_ASF_SQM.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_SQM.Location = New System.Drawing.Point(115, 219)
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
        'txt_PYR_ASF_KEFAL
        '
        Me.txt_PYR_ASF_KEFAL.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_KEFAL.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_KEFAL.EnableArrowKeys = True
        Me.txt_PYR_ASF_KEFAL.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Int32), CType(CType(255, Byte), Int32), CType(CType(192, Byte), Int32))
        Me.txt_PYR_ASF_KEFAL.Location = New System.Drawing.Point(167, 229)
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
        'Label39
        '
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label39.Location = New System.Drawing.Point(30, 220)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(91, 14)
        Me.Label39.TabIndex = 97
        Me.Label39.Text = "Επιφάνεια σε m2"
        '
        'Label84
        '
        Me.Label84.ForeColor = System.Drawing.Color.Black
        Me.Label84.Location = New System.Drawing.Point(5, 82)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(78, 16)
        Me.Label84.TabIndex = 120
        Me.Label84.Text = "Έτος Κατασκ."
        '
        'cmb_PYR_ASF_EIDKATAS
        '
        Me.cmb_PYR_ASF_EIDKATAS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PYR_ASF_EIDKATAS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_PYR_ASF_EIDKATAS.ItemHeight = 13
        Me.cmb_PYR_ASF_EIDKATAS.Items.AddRange(New Object() {"1.ΙΔΙΩΤΙΚΑ ΕΠΙΒΑΤΙΚΑ", "2.ΕΠΙΒΑΤΙΚΑ ΦΟΡΤΗΓΑ", "3.ΤΑΞΙ"})
        Me.cmb_PYR_ASF_EIDKATAS.Location = New System.Drawing.Point(44, 35)
        Me.cmb_PYR_ASF_EIDKATAS.MaxDropDownItems = SKAFKLADOS
        Me.cmb_PYR_ASF_EIDKATAS.Name = "cmb_PYR_ASF_EIDKATAS"
        Me.cmb_PYR_ASF_EIDKATAS.Size = New System.Drawing.Size(273, 21)
        Me.cmb_PYR_ASF_EIDKATAS.TabIndex = 1
        '
        'lblEIDKATAS
        '
        Me.lblEIDKATAS.ForeColor = System.Drawing.Color.Black
        Me.lblEIDKATAS.Location = New System.Drawing.Point(5, 37)
        Me.lblEIDKATAS.Name = "lblEIDKATAS"
        Me.lblEIDKATAS.Size = New System.Drawing.Size(108, 16)
        Me.lblEIDKATAS.TabIndex = 90
        Me.lblEIDKATAS.Text = "Χρήση"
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
        'lbl_PYR_ASF_PLHTH_KALYPS
        '
        Me.lbl_PYR_ASF_PLHTH_KALYPS.BackColor = System.Drawing.Color.White
        Me.lbl_PYR_ASF_PLHTH_KALYPS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PYR_ASF_PLHTH_KALYPS.ForeColor = System.Drawing.Color.Blue
        Me.lbl_PYR_ASF_PLHTH_KALYPS.Location = New System.Drawing.Point(114, 241)
        Me.lbl_PYR_ASF_PLHTH_KALYPS.Name = "lbl_PYR_ASF_PLHTH_KALYPS"
        Me.lbl_PYR_ASF_PLHTH_KALYPS.Size = New System.Drawing.Size(32, 18)
        Me.lbl_PYR_ASF_PLHTH_KALYPS.TabIndex = 114
        Me.lbl_PYR_ASF_PLHTH_KALYPS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label52
        '
        Me.Label52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Int32), CType(CType(0, Byte), Int32), CType(CType(0, Byte), Int32))
        Me.Label52.Location = New System.Drawing.Point(14, 238)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(99, 13)
        Me.Label52.TabIndex = 116
        Me.Label52.Text = "Πλήθος Καλύψεων"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOLIKA
        '
        Me.lblOLIKA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Int32), CType(CType(107, Byte), Int32), CType(CType(36, Byte), Int32))
        Me.lblOLIKA.Location = New System.Drawing.Point(5, 303)
        Me.lblOLIKA.Name = "lblOLIKA"
        Me.lblOLIKA.Size = New System.Drawing.Size(47, 13)
        Me.lblOLIKA.TabIndex = 117
        Me.lblOLIKA.Text = "Ολικά"
        Me.lblOLIKA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKATH
        '
        Me.lblKATH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Int32), CType(CType(107, Byte), Int32), CType(CType(36, Byte), Int32))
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
        Me.Label3.Location = New System.Drawing.Point(5, SKAFKLADOS)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 16)
        Me.Label3.TabIndex = 133
        Me.Label3.Text = "Τύπος"
        '
        'frmKALYPSEIS
        '
        Me.frmKALYPSEIS.Controls.Add(Me.lvw_PYR_ASF_KALYPS)
        Me.frmKALYPSEIS.Controls.Add(Me.cmb_PYR_ASF_PAKETO)
        Me.frmKALYPSEIS.Controls.Add(Me.chk_PYR_ASF_PAKETO)
        Me.frmKALYPSEIS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Int32), CType(CType(107, Byte), Int32), CType(CType(36, Byte), Int32))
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
        Me.cmb_PYR_ASF_PAKETO.MaxDropDownItems = SKAFKLADOS
        Me.cmb_PYR_ASF_PAKETO.Name = "cmb_PYR_ASF_PAKETO"
        Me.cmb_PYR_ASF_PAKETO.Size = New System.Drawing.Size(409, 21)
        Me.cmb_PYR_ASF_PAKETO.TabIndex = 1
        '
        'chk_PYR_ASF_PAKETO
        '
        Me.chk_PYR_ASF_PAKETO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Int32), CType(CType(107, Byte), Int32), CType(CType(36, Byte), Int32))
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
        Me.cmdASFKEF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Int32), CType(CType(0, Byte), Int32), CType(CType(192, Byte), Int32))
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
        Me.frm_EKPTOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Int32), CType(CType(107, Byte), Int32), CType(CType(36, Byte), Int32))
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
        Me.frm_EPIVAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Int32), CType(CType(107, Byte), Int32), CType(CType(36, Byte), Int32))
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
        Me.frmSTOIXEIAASFAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Int32), CType(CType(107, Byte), Int32), CType(CType(36, Byte), Int32))
        Me.frmSTOIXEIAASFAL.Location = New System.Drawing.Point(349, 224)
        Me.frmSTOIXEIAASFAL.Name = "frmSTOIXEIAASFAL"
        Me.frmSTOIXEIAASFAL.Size = New System.Drawing.Size(397, 161)
        Me.frmSTOIXEIAASFAL.TabIndex = 5
        Me.frmSTOIXEIAASFAL.TabStop = False
        Me.frmSTOIXEIAASFAL.Text = "Στοιχεία Ασφαλιζομένου"
        '
        'chk_ASF_IDIOS
        '
        Me.chk_ASF_IDIOS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.chk_ASF_IDIOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Int32), CType(CType(107, Byte), Int32), CType(CType(36, Byte), Int32))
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
        Me.txt_ASF_ADT.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllNotSpace
        Me.txt_ASF_ADT.F4Zoom = False
        Me.txt_ASF_ADT.F8F4Zoom = False
        Me.txt_ASF_ADT.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Int32), CType(CType(255, Byte), Int32), CType(CType(192, Byte), Int32))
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
        Me.txt_ASF_DOY_ONOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllNotSpace
        Me.txt_ASF_DOY_ONOM.F4Zoom = False
        Me.txt_ASF_DOY_ONOM.F8F4Zoom = False
        Me.txt_ASF_DOY_ONOM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Int32), CType(CType(255, Byte), Int32), CType(CType(192, Byte), Int32))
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
        Me.txt_ASF_AFM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.Numeric
        Me.txt_ASF_AFM.F4Zoom = False
        Me.txt_ASF_AFM.F8F4Zoom = False
        Me.txt_ASF_AFM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Int32), CType(CType(255, Byte), Int32), CType(CType(192, Byte), Int32))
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
        Me.txt_ASF_PERIOX.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllNotSpace
        Me.txt_ASF_PERIOX.F4Zoom = False
        Me.txt_ASF_PERIOX.F8F4Zoom = False
        Me.txt_ASF_PERIOX.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Int32), CType(CType(255, Byte), Int32), CType(CType(192, Byte), Int32))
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
        Me.txt_ASF_ODARI.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllNotSpace
        Me.txt_ASF_ODARI.F4Zoom = False
        Me.txt_ASF_ODARI.F8F4Zoom = False
        Me.txt_ASF_ODARI.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Int32), CType(CType(255, Byte), Int32), CType(CType(192, Byte), Int32))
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
        Me.txt_ASF_ODOS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllNotSpace
        Me.txt_ASF_ODOS.F4Zoom = False
        Me.txt_ASF_ODOS.F8F4Zoom = False
        Me.txt_ASF_ODOS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Int32), CType(CType(255, Byte), Int32), CType(CType(192, Byte), Int32))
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
        Me.txt_ASF_THLEF.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllNotSpace
        Me.txt_ASF_THLEF.F4Zoom = False
        Me.txt_ASF_THLEF.F8F4Zoom = False
        Me.txt_ASF_THLEF.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Int32), CType(CType(255, Byte), Int32), CType(CType(192, Byte), Int32))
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
        Me.txt_ASF_TAXKO.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.Numeric
        Me.txt_ASF_TAXKO.F4Zoom = False
        Me.txt_ASF_TAXKO.F8F4Zoom = False
        Me.txt_ASF_TAXKO.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Int32), CType(CType(255, Byte), Int32), CType(CType(192, Byte), Int32))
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
    End Sub

End Class
