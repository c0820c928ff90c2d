Partial Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_PROTASH_NEW))
        '
        'txt_CAR_ASF_PROTO_ETOS
        '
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
        Me.txt_CAR_ASF_KYB.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.numbers
        Me.txt_CAR_ASF_KYB.F4Zoom = False
        Me.txt_CAR_ASF_KYB.F8F4Zoom = False
        Me.txt_CAR_ASF_KYB.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_KYB.Location = New System.Drawing.Point(184, 64)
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
        Me.txt_CAR_ASF_IPPOI.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.numbers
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
        Me.txt_CAR_ASF_IPPOI.Size = New System.Drawing.Size(77, 20)
        Me.txt_CAR_ASF_IPPOI.TabIndex = 3
        Me.txt_CAR_ASF_IPPOI.ToolTipText = ""
        '
        'txt_CAR_ASF_ARITH_KYKL
        '
        Me.txt_CAR_ASF_ARITH_KYKL.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_CAR_ASF_ARITH_KYKL.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_ARITH_KYKL.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.all
        Me.txt_CAR_ASF_ARITH_KYKL.F4Zoom = True
        Me.txt_CAR_ASF_ARITH_KYKL.F8F4Zoom = False
        Me.txt_CAR_ASF_ARITH_KYKL.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_ARITH_KYKL.Location = New System.Drawing.Point(184, 87)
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
        Me.txt_CAR_ASF_ARITH_KYKL.Size = New System.Drawing.Size(131, 20)
        Me.txt_CAR_ASF_ARITH_KYKL.TabIndex = 7
        Me.txt_CAR_ASF_ARITH_KYKL.ToolTipText = ""
        '
        'Label64
        '
        Me.Label64.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label64.Location = New System.Drawing.Point(128, 88)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(64, 16)
        Me.Label64.TabIndex = 89
        Me.Label64.Text = "Αριθ.Κυκλ."
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label66
        '
        Me.Label66.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label66.Location = New System.Drawing.Point(2, 42)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(42, 15)
        Me.Label66.TabIndex = 90
        Me.Label66.Text = "Χρήση"
        '
        'Label67
        '
        Me.Label67.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label67.Location = New System.Drawing.Point(194, 19)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(57, 16)
        Me.Label67.TabIndex = 92
        Me.Label67.Text = "Έτος Κατ."
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label68
        '
        Me.Label68.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label68.Location = New System.Drawing.Point(128, 66)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(41, 16)
        Me.Label68.TabIndex = 97
        Me.Label68.Text = "Κυβικά"
        '
        'Label69
        '
        Me.Label69.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label69.Location = New System.Drawing.Point(2, 115)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(41, 16)
        Me.Label69.TabIndex = 96
        Me.Label69.Text = "Μάρκα "
        '
        'txt_CAR_ASF_MARKA
        '
        Me.txt_CAR_ASF_MARKA.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_CAR_ASF_MARKA.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_MARKA.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.all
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
        Me.lblMETAV_DIKEO.ForeColor = System.Drawing.Color.MediumBlue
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
        Me.txt_CAR_ASF_KEFAL.MyIncrement = 1000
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
        Me.lblASF_KEFAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblASF_KEFAL.Location = New System.Drawing.Point(2, 187)
        Me.lblASF_KEFAL.Name = "lblASF_KEFAL"
        Me.lblASF_KEFAL.Size = New System.Drawing.Size(87, 16)
        Me.lblASF_KEFAL.TabIndex = 111
        Me.lblASF_KEFAL.Text = "Ασφ. Κεφάλαιο"
        Me.lblASF_KEFAL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label65
        '
        Me.Label65.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label65.Location = New System.Drawing.Point(239, 66)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(46, 16)
        Me.Label65.TabIndex = 112
        Me.Label65.Text = "Θέσεις"
        '
        'frmDIARKEIA
        '
        Me.frmDIARKEIA.Controls.Add(Me.txt_CAR_ASF_HM_BM)
        Me.frmDIARKEIA.Controls.Add(Me.Label76)
        Me.frmDIARKEIA.Controls.Add(Me.rdb_CAR_ASF_USER_DIARK)
        Me.frmDIARKEIA.Controls.Add(Me.rdb_CAR_ASF_TRIM)
        Me.frmDIARKEIA.Controls.Add(Me.rdb_CAR_ASF_EKSAM)
        Me.frmDIARKEIA.Controls.Add(Me.rdb_CAR_ASF_ETHS)
        Me.frmDIARKEIA.Controls.Add(Me.txt_CAR_ASF_HM_LHKS)
        Me.frmDIARKEIA.Controls.Add(Me.txt_CAR_ASF_HM_ENARKS)
        Me.frmDIARKEIA.Controls.Add(Me.Label51)
        Me.frmDIARKEIA.Controls.Add(Me.Label57)
        Me.frmDIARKEIA.Controls.Add(Me.cmb_CAR_ASF_BM_BATH)
        Me.frmDIARKEIA.Controls.Add(Me.Label58)
        Me.frmDIARKEIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.frmDIARKEIA.Location = New System.Drawing.Point(1, 33)
        Me.frmDIARKEIA.Name = "frmDIARKEIA"
        Me.frmDIARKEIA.Size = New System.Drawing.Size(323, 82)
        Me.frmDIARKEIA.TabIndex = 2
        Me.frmDIARKEIA.TabStop = False
        Me.frmDIARKEIA.Text = "Διάρκεια-Ημερομηνίες"
        '
        'txt_CAR_ASF_HM_BM
        '
        Me.txt_CAR_ASF_HM_BM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_CAR_ASF_HM_BM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_HM_BM.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.numbers
        Me.txt_CAR_ASF_HM_BM.Enabled = False
        Me.txt_CAR_ASF_HM_BM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_HM_BM.Force_Input_Date = False
        Me.txt_CAR_ASF_HM_BM.Location = New System.Drawing.Point(232, 57)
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
        '
        'Label76
        '
        Me.Label76.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label76.Location = New System.Drawing.Point(160, 59)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(65, 16)
        Me.Label76.TabIndex = 93
        Me.Label76.Text = "Ημ. Β/Μ"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdb_CAR_ASF_USER_DIARK
        '
        Me.rdb_CAR_ASF_USER_DIARK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.rdb_CAR_ASF_USER_DIARK.Location = New System.Drawing.Point(71, 35)
        Me.rdb_CAR_ASF_USER_DIARK.Name = "rdb_CAR_ASF_USER_DIARK"
        Me.rdb_CAR_ASF_USER_DIARK.Size = New System.Drawing.Size(84, 18)
        Me.rdb_CAR_ASF_USER_DIARK.TabIndex = 3
        Me.rdb_CAR_ASF_USER_DIARK.Text = "Καθορισμός"
        '
        'rdb_CAR_ASF_TRIM
        '
        Me.rdb_CAR_ASF_TRIM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.rdb_CAR_ASF_TRIM.Location = New System.Drawing.Point(4, 35)
        Me.rdb_CAR_ASF_TRIM.Name = "rdb_CAR_ASF_TRIM"
        Me.rdb_CAR_ASF_TRIM.Size = New System.Drawing.Size(66, 18)
        Me.rdb_CAR_ASF_TRIM.TabIndex = 2
        Me.rdb_CAR_ASF_TRIM.Text = "Τρίμηνο"
        '
        'rdb_CAR_ASF_EKSAM
        '
        Me.rdb_CAR_ASF_EKSAM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.rdb_CAR_ASF_EKSAM.Location = New System.Drawing.Point(71, 14)
        Me.rdb_CAR_ASF_EKSAM.Name = "rdb_CAR_ASF_EKSAM"
        Me.rdb_CAR_ASF_EKSAM.Size = New System.Drawing.Size(73, 18)
        Me.rdb_CAR_ASF_EKSAM.TabIndex = 1
        Me.rdb_CAR_ASF_EKSAM.Text = "Εξάμηνο"
        '
        'rdb_CAR_ASF_ETHS
        '
        Me.rdb_CAR_ASF_ETHS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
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
        Me.txt_CAR_ASF_HM_LHKS.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.numbers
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
        Me.txt_CAR_ASF_HM_LHKS.TabIndex = 6
        Me.txt_CAR_ASF_HM_LHKS.ToolTipText = ""
        '
        'txt_CAR_ASF_HM_ENARKS
        '
        Me.txt_CAR_ASF_HM_ENARKS.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_CAR_ASF_HM_ENARKS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_HM_ENARKS.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.numbers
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
        Me.txt_CAR_ASF_HM_ENARKS.TabIndex = 5
        Me.txt_CAR_ASF_HM_ENARKS.ToolTipText = ""
        '
        'Label51
        '
        Me.Label51.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label51.Location = New System.Drawing.Point(160, 36)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(67, 16)
        Me.Label51.TabIndex = 71
        Me.Label51.Text = "Ημ.Λήξης"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label57
        '
        Me.Label57.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label57.Location = New System.Drawing.Point(160, 13)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(67, 16)
        Me.Label57.TabIndex = 70
        Me.Label57.Text = "Ημ.Έναρξης"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb_CAR_ASF_BM_BATH
        '
        Me.cmb_CAR_ASF_BM_BATH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CAR_ASF_BM_BATH.ItemHeight = 13
        Me.cmb_CAR_ASF_BM_BATH.Items.AddRange(New Object() {"10"})
        Me.cmb_CAR_ASF_BM_BATH.Location = New System.Drawing.Point(80, 56)
        Me.cmb_CAR_ASF_BM_BATH.Name = "cmb_CAR_ASF_BM_BATH"
        Me.cmb_CAR_ASF_BM_BATH.Size = New System.Drawing.Size(60, 21)
        Me.cmb_CAR_ASF_BM_BATH.TabIndex = 4
        '
        'Label58
        '
        Me.Label58.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label58.Location = New System.Drawing.Point(3, 58)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(70, 16)
        Me.Label58.TabIndex = 91
        Me.Label58.Text = "Bonus/Malus"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frm_EPIVAR
        '
        Me.frm_EPIVAR.Controls.Add(Me.lvw_CAR_ASF_EPIVAR)
        Me.frm_EPIVAR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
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
        Me.frm_EKPTOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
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
        '
        'cmdSAVE
        '
        Me.cmdSAVE.Image = CType(resources.GetObject("cmdSAVE.Image"), System.Drawing.Image)
        Me.cmdSAVE.Name = "cmdSAVE"
        Me.cmdSAVE.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.cmdSAVE.Text = "Αποθήκευση"
        '
        'cmdSEND
        '
        Me.cmdSEND.Image = CType(resources.GetObject("cmdSEND.Image"), System.Drawing.Image)
        Me.cmdSEND.Name = "cmdSEND"
        Me.cmdSEND.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.cmdSEND.Text = "Αποστολή"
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
        'IRPStandardToolBar
        '
        Me.IRPStandardToolBar.AccessibleName = "Tool Bar"
        Me.IRPStandardToolBar.CommandHolder = Me.C1CommandHolder
        Me.IRPStandardToolBar.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink12, Me.C1CommandLink4, Me.C1CommandLink8, Me.C1CommandLink9, Me.C1CommandLink10, Me.C1CommandLink11})
        Me.IRPStandardToolBar.Location = New System.Drawing.Point(0, 0)
        Me.IRPStandardToolBar.Movable = False
        Me.IRPStandardToolBar.Name = "IRPStandardToolBar"
        Me.IRPStandardToolBar.Size = New System.Drawing.Size(462, 26)
        Me.IRPStandardToolBar.Text = "IRP Standard Toolbar"
        Me.IRPStandardToolBar.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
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
        Me.lblStatus.Location = New System.Drawing.Point(0, 456)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(754, 18)
        Me.lblStatus.TabIndex = 126
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_TODAYS_DATE
        '
        Me.txt_TODAYS_DATE.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_TODAYS_DATE.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_TODAYS_DATE.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.numbers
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
        Me.lblHmeromhnia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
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
        '
        'lblARITHPROSF
        '
        Me.lblARITHPROSF.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblARITHPROSF.Location = New System.Drawing.Point(172, 56)
        Me.lblARITHPROSF.Name = "lblARITHPROSF"
        Me.lblARITHPROSF.Size = New System.Drawing.Size(100, 15)
        Me.lblARITHPROSF.TabIndex = 176
        Me.lblARITHPROSF.Text = "Αριθ. Προσφοράς"
        '
        'lblPROTID
        '
        Me.lblPROTID.BackColor = System.Drawing.Color.White
        Me.lblPROTID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPROTID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPROTID.Location = New System.Drawing.Point(111, 53)
        Me.lblPROTID.Name = "lblPROTID"
    End Sub

End Class
