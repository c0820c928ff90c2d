Imports ADODB
Imports System.Data.SqlClient
Partial Public Class frm_SKAFSYNTOMH_NEW
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_SKAFSYNTOMH_NEW))
        '
        'txt_ASF_TAXKO
        '
        Me.txt_ASF_TAXKO.ToolTipText = ""

        Me.txt_ASF_ONOM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ASF_ONOM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ASF_ONOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
        Me.txt_ASF_ONOM.F4Zoom = False
        Me.txt_ASF_ONOM.F8F4Zoom = False
        Me.txt_ASF_ONOM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ASF_ONOM.ForeColor = System.Drawing.Color.Black
        Me.txt_ASF_ONOM.Location = New System.Drawing.Point(269, 18)
        Me.txt_ASF_ONOM.MaxLength = SKAFKLADOS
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
        Me.txt_ASF_POLIS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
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
        Me.txt_ASF_EPON.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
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
        Me.frmSTOIXEIAODOY.Controls.Add(Me.txt_PYR_ASF_PER_COMM_VALUE)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.Label1)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.txt_PYR_ASF_BUILDER)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.Label48)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.cmb_PYR_ASF_ZONES)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.cmb_PYR_ASF_PIOTKATAS)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.Label41)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.Label4)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.txt_PYR_ASF_ODOS)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.txt_PYR_ASF_ODOARI)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.Label51)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.txt_PYR_ASF_TAXKO)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.txt_PYR_ASF_PERIOX)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.Label73)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.Label49)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.txt_PYR_ASF_OROF)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.Label80)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.chk_AUT_YPOL)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.chk_NO_ETH)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.Label81)
        Me.frmSTOIXEIAODOY.Controls.Add(Me.Label72)
        Me.frmSTOIXEIAODOY.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.frmSTOIXEIAODOY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmSTOIXEIAODOY.Location = New System.Drawing.Point(1, 5)
        Me.frmSTOIXEIAODOY.Name = "frmSTOIXEIAODOY"
        Me.frmSTOIXEIAODOY.Size = New System.Drawing.Size(347, 380)
        Me.frmSTOIXEIAODOY.TabIndex = 1
        Me.frmSTOIXEIAODOY.TabStop = False
        Me.frmSTOIXEIAODOY.Text = "Στοιχεία Ασφ. Αντικειμένου"
        '
        'txt_PYR_ASF_PER_COMM_VALUE
        '
        Me.txt_PYR_ASF_PER_COMM_VALUE.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_PER_COMM_VALUE.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_PER_COMM_VALUE.EnableArrowKeys = True
        Me.txt_PYR_ASF_PER_COMM_VALUE.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_PER_COMM_VALUE.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_PER_COMM_VALUE.Location = New System.Drawing.Point(63, 156)
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyDecimalPlaces = 0
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyIncrement = CType(1000, Long)
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyMax = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyMin = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyThousandsSeparator = True
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_PYR_ASF_PER_COMM_VALUE.Name = "txt_PYR_ASF_PER_COMM_VALUE"
        Me.txt_PYR_ASF_PER_COMM_VALUE.Read_Only = False
        Me.txt_PYR_ASF_PER_COMM_VALUE.Size = New System.Drawing.Size(66, 21)
        Me.txt_PYR_ASF_PER_COMM_VALUE.TabIndex = 141
        Me.txt_PYR_ASF_PER_COMM_VALUE.ToolTipText = Nothing
        Me.txt_PYR_ASF_PER_COMM_VALUE.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Location = New System.Drawing.Point(2, 155)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 20)
        Me.Label1.TabIndex = 142
        Me.Label1.Text = "Τιμή Αγοράς"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_PYR_ASF_BUILDER
        '
        Me.txt_PYR_ASF_BUILDER.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PYR_ASF_BUILDER.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_BUILDER.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
        Me.txt_PYR_ASF_BUILDER.F4Zoom = False
        Me.txt_PYR_ASF_BUILDER.F8F4Zoom = False
        Me.txt_PYR_ASF_BUILDER.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_BUILDER.Location = New System.Drawing.Point(64, 85)
        Me.txt_PYR_ASF_BUILDER.MaxLength = 30
        Me.txt_PYR_ASF_BUILDER.MyBackColor = System.Drawing.Color.White
        Me.txt_PYR_ASF_BUILDER.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_PYR_ASF_BUILDER.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_BUILDER.MyForeColor = System.Drawing.Color.Black
        Me.txt_PYR_ASF_BUILDER.MyMultiLine = False
        Me.txt_PYR_ASF_BUILDER.MyText = ""
        Me.txt_PYR_ASF_BUILDER.Name = "txt_PYR_ASF_BUILDER"
        Me.txt_PYR_ASF_BUILDER.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PYR_ASF_BUILDER.Read_Only = False
        Me.txt_PYR_ASF_BUILDER.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PYR_ASF_BUILDER.Size = New System.Drawing.Size(272, 20)
        Me.txt_PYR_ASF_BUILDER.TabIndex = 3
        Me.txt_PYR_ASF_BUILDER.ToolTipText = ""
        '
        'Label48
        '
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.Location = New System.Drawing.Point(2, 87)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(98, 16)
        Me.Label48.TabIndex = 140
        Me.Label48.Text = "Κατ/στής"
        '
        'cmb_PYR_ASF_ZONES
        '
        Me.cmb_PYR_ASF_ZONES.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PYR_ASF_ZONES.Items.AddRange(New Object() {"ΟΔΟΣ", "ΠΛΑΤΕΙΑ", "ΣΤΟΑ", "ΧΩΡΙΟ", "ΠΑΡΟΔΟΣ"})
        Me.cmb_PYR_ASF_ZONES.Location = New System.Drawing.Point(64, 132)
        Me.cmb_PYR_ASF_ZONES.Name = "cmb_PYR_ASF_ZONES"
        Me.cmb_PYR_ASF_ZONES.Size = New System.Drawing.Size(273, 21)
        Me.cmb_PYR_ASF_ZONES.TabIndex = 136
        '
        'cmb_PYR_ASF_PIOTKATAS
        '
        Me.cmb_PYR_ASF_PIOTKATAS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PYR_ASF_PIOTKATAS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmb_PYR_ASF_PIOTKATAS.ItemHeight = 13
        Me.cmb_PYR_ASF_PIOTKATAS.Items.AddRange(New Object() {"1.ΗΠΕΙΡΩΤΙΚΗ", "2.ΠΑΡΑΜΕΘΩΡΙΟΣ"})
        Me.cmb_PYR_ASF_PIOTKATAS.Location = New System.Drawing.Point(64, 108)
        Me.cmb_PYR_ASF_PIOTKATAS.MaxDropDownItems = SKAFKLADOS
        Me.cmb_PYR_ASF_PIOTKATAS.Name = "cmb_PYR_ASF_PIOTKATAS"
        Me.cmb_PYR_ASF_PIOTKATAS.Size = New System.Drawing.Size(273, 21)
        Me.cmb_PYR_ASF_PIOTKATAS.TabIndex = 135
        '
        'Label41
        '
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(2, 110)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(108, 16)
        Me.Label41.TabIndex = 137
        Me.Label41.Text = "Σημαία"
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(2, 134)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 16)
        Me.Label4.TabIndex = 138
        Me.Label4.Text = "Υλικό"
        '
        'txt_PYR_ASF_ODOS
        '
        Me.txt_PYR_ASF_ODOS.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PYR_ASF_ODOS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_ODOS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
        Me.txt_PYR_ASF_ODOS.F4Zoom = False
        Me.txt_PYR_ASF_ODOS.F8F4Zoom = False
        Me.txt_PYR_ASF_ODOS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_ODOS.Location = New System.Drawing.Point(64, 16)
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
        Me.txt_PYR_ASF_ODOS.Size = New System.Drawing.Size(272, 20)
        Me.txt_PYR_ASF_ODOS.TabIndex = 0
        Me.txt_PYR_ASF_ODOS.ToolTipText = ""
        '
        'txt_PYR_ASF_ODOARI
        '
        Me.txt_PYR_ASF_ODOARI.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PYR_ASF_ODOARI.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_ODOARI.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
        Me.txt_PYR_ASF_ODOARI.F4Zoom = False
        Me.txt_PYR_ASF_ODOARI.F8F4Zoom = False
        Me.txt_PYR_ASF_ODOARI.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_ODOARI.Location = New System.Drawing.Point(64, 39)
        Me.txt_PYR_ASF_ODOARI.MaxLength = SKAFKLADOS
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
        Me.txt_PYR_ASF_ODOARI.Size = New System.Drawing.Size(272, 20)
        Me.txt_PYR_ASF_ODOARI.TabIndex = 1
        Me.txt_PYR_ASF_ODOARI.ToolTipText = ""
        '
        'Label51
        '
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label51.Location = New System.Drawing.Point(66, 234)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(32, 16)
        Me.Label51.TabIndex = 11
        Me.Label51.Text = "Τ.Κ."
        Me.Label51.Visible = False
        '
        'txt_PYR_ASF_TAXKO
        '
        Me.txt_PYR_ASF_TAXKO.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PYR_ASF_TAXKO.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_TAXKO.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.Digits
        Me.txt_PYR_ASF_TAXKO.F4Zoom = False
        Me.txt_PYR_ASF_TAXKO.F8F4Zoom = False
        Me.txt_PYR_ASF_TAXKO.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_TAXKO.Location = New System.Drawing.Point(104, 232)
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
        Me.txt_PYR_ASF_TAXKO.Visible = False
        '
        'txt_PYR_ASF_PERIOX
        '
        Me.txt_PYR_ASF_PERIOX.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PYR_ASF_PERIOX.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_PERIOX.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
        Me.txt_PYR_ASF_PERIOX.F4Zoom = False
        Me.txt_PYR_ASF_PERIOX.F8F4Zoom = False
        Me.txt_PYR_ASF_PERIOX.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_PERIOX.Location = New System.Drawing.Point(64, 62)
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
        Me.txt_PYR_ASF_PERIOX.Size = New System.Drawing.Size(272, 20)
        Me.txt_PYR_ASF_PERIOX.TabIndex = 2
        Me.txt_PYR_ASF_PERIOX.ToolTipText = ""
        '
        'Label73
        '
        Me.Label73.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label73.Location = New System.Drawing.Point(2, 19)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(62, 14)
        Me.Label73.TabIndex = 9
        Me.Label73.Text = "Όνομα"
        '
        'Label49
        '
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label49.Location = New System.Drawing.Point(2, 64)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(72, 16)
        Me.Label49.TabIndex = SKAFKLADOS
        Me.Label49.Text = "Λιμεναρχείο"
        '
        'txt_PYR_ASF_OROF
        '
        Me.txt_PYR_ASF_OROF.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PYR_ASF_OROF.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PYR_ASF_OROF.EnableArrowKeys = True
        Me.txt_PYR_ASF_OROF.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PYR_ASF_OROF.Location = New System.Drawing.Point(112, 257)
        Me.txt_PYR_ASF_OROF.MyBackColor = System.Drawing.SystemColors.Window
        Me.txt_PYR_ASF_OROF.MyDecimalPlaces = 0
        Me.txt_PYR_ASF_OROF.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PYR_ASF_OROF.MyForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_PYR_ASF_OROF.MyIncrement = CType(1, Long)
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
        Me.txt_PYR_ASF_OROF.Visible = False
        '
        'Label80
        '
        Me.Label80.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label80.Location = New System.Drawing.Point(66, 260)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(48, 16)
        Me.Label80.TabIndex = 123
        Me.Label80.Text = "Όροφος"
        Me.Label80.Visible = False
        '
        'chk_AUT_YPOL
        '
        Me.chk_AUT_YPOL.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_AUT_YPOL.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.chk_AUT_YPOL.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.chk_AUT_YPOL.Location = New System.Drawing.Point(168, 0)
        Me.chk_AUT_YPOL.Name = "chk_AUT_YPOL"
        Me.chk_AUT_YPOL.Size = New System.Drawing.Size(48, 17)
        Me.chk_AUT_YPOL.TabIndex = 0
        Me.chk_AUT_YPOL.TabStop = False
        Me.chk_AUT_YPOL.Text = "Αυτόματοι Υπολογισμοί"
        Me.chk_AUT_YPOL.Visible = False
        '
        'chk_NO_ETH
        '
        Me.chk_NO_ETH.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_NO_ETH.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.chk_NO_ETH.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.chk_NO_ETH.Location = New System.Drawing.Point(232, 0)
        Me.chk_NO_ETH.Name = "chk_NO_ETH"
        Me.chk_NO_ETH.Size = New System.Drawing.Size(72, 16)
        Me.chk_NO_ETH.TabIndex = 1
        Me.chk_NO_ETH.TabStop = False
        Me.chk_NO_ETH.Text = "Υπολογισμοί Χωρίς Έτη Παλαιότητας"
        Me.chk_NO_ETH.Visible = False
        '
        'Label81
        '
        Me.Label81.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label81.Location = New System.Drawing.Point(112, 256)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(152, SKAFKLADOS)
        Me.Label81.TabIndex = 125
        Me.Label81.Text = "Πλήθος Ορόφων Οικοδομής"
        Me.Label81.Visible = False
        '
        'Label72
        '
        Me.Label72.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label72.Location = New System.Drawing.Point(2, 41)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(72, 16)
        Me.Label72.TabIndex = 10
        Me.Label72.Text = "Αριθ.Νηολ."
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
        Me.frmPELATHS.Location = New System.Drawing.Point(349, 47)
        Me.frmPELATHS.Name = "frmPELATHS"
        Me.frmPELATHS.Size = New System.Drawing.Size(397, 174)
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
        Me.cmdSAVEPEL.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Silver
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
        Me.txt_PEL_DOY_ONOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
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
        Me.txt_PEL_AFM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.Digits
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
        Me.txt_PEL_PERIOX.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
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
        Me.txt_PEL_ODARI.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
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
        Me.txt_PEL_ODOS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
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
        Me.txt_PEL_THLEF.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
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
        Me.txt_PEL_TAXKO.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.Digits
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
        Me.txt_PEL_CIF.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.Digits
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
        Me.txt_PEL_ONOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.All
        Me.txt_PEL_ONOM.F4Zoom = False
        Me.txt_PEL_ONOM.F8F4Zoom = False
        Me.txt_PEL_ONOM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_ONOM.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_ONOM.Location = New System.Drawing.Point(269, 40)
        Me.txt_PEL_ONOM.MaxLength = SKAFKLADOS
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
    End Sub
#End Region

End Class
