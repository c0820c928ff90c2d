Imports ADODB
Partial Public Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()

        Me.txt_PEL_PERIOX.Size = New System.Drawing.Size(200, 20)
        Me.txt_PEL_PERIOX.TabIndex = 8
        Me.txt_PEL_PERIOX.ToolTipText = ""
        '
        'txt_PEL_ODARI
        '
        Me.txt_PEL_ODARI.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_ODARI.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_ODARI.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AlphaNumeric
        Me.txt_PEL_ODARI.F4Zoom = False
        Me.txt_PEL_ODARI.F8F4Zoom = False
        Me.txt_PEL_ODARI.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_ODARI.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_ODARI.Location = New System.Drawing.Point(72, 116)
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
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label13.Location = New System.Drawing.Point(7, 118)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 16)
        Me.Label13.TabIndex = 167
        Me.Label13.Text = "Αριθμός"
        '
        'txt_PEL_ODOS
        '
        Me.txt_PEL_ODOS.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_ODOS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_ODOS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AlphaNumeric
        Me.txt_PEL_ODOS.F4Zoom = False
        Me.txt_PEL_ODOS.F8F4Zoom = False
        Me.txt_PEL_ODOS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_ODOS.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_ODOS.Location = New System.Drawing.Point(72, 92)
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
        Me.txt_PEL_ODOS.Size = New System.Drawing.Size(320, 20)
        Me.txt_PEL_ODOS.TabIndex = 4
        Me.txt_PEL_ODOS.ToolTipText = ""
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label12.Location = New System.Drawing.Point(7, 94)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 13)
        Me.Label12.TabIndex = 166
        Me.Label12.Text = "Οδός"
        '
        'txt_PEL_PATRON
        '
        Me.txt_PEL_PATRON.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_PATRON.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_PATRON.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.Letter
        Me.txt_PEL_PATRON.F4Zoom = False
        Me.txt_PEL_PATRON.F8F4Zoom = False
        Me.txt_PEL_PATRON.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_PATRON.Location = New System.Drawing.Point(346, 68)
        Me.txt_PEL_PATRON.MaxLength = 5
        Me.txt_PEL_PATRON.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_PATRON.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_PEL_PATRON.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_PATRON.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_PATRON.MyMultiLine = False
        Me.txt_PEL_PATRON.MyText = ""
        Me.txt_PEL_PATRON.Name = "txt_PEL_PATRON"
        Me.txt_PEL_PATRON.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_PATRON.Read_Only = False
        Me.txt_PEL_PATRON.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_PATRON.Size = New System.Drawing.Size(46, 20)
        Me.txt_PEL_PATRON.TabIndex = 3
        Me.txt_PEL_PATRON.ToolTipText = ""
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label10.Location = New System.Drawing.Point(283, 70)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 16)
        Me.Label10.TabIndex = 165
        Me.Label10.Text = "Πατρών."
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label1.Location = New System.Drawing.Point(7, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 16)
        Me.Label1.TabIndex = 157
        Me.Label1.Text = "Όνομα"
        '
        'txt_PEL_THLEF
        '
        Me.txt_PEL_THLEF.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_THLEF.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_THLEF.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AlphaNumeric
        Me.txt_PEL_THLEF.F4Zoom = False
        Me.txt_PEL_THLEF.F8F4Zoom = False
        Me.txt_PEL_THLEF.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_THLEF.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_THLEF.Location = New System.Drawing.Point(72, 238)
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
        Me.txt_PEL_THLEF.Size = New System.Drawing.Size(158, 20)
        Me.txt_PEL_THLEF.TabIndex = 14
        Me.txt_PEL_THLEF.ToolTipText = ""
        '
        'txt_PEL_TAXKO
        '
        Me.txt_PEL_TAXKO.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_TAXKO.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_TAXKO.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.Number
        Me.txt_PEL_TAXKO.F4Zoom = False
        Me.txt_PEL_TAXKO.F8F4Zoom = False
        Me.txt_PEL_TAXKO.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_TAXKO.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_TAXKO.Location = New System.Drawing.Point(72, 140)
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
        Me.txt_PEL_CIF.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.Number
        Me.txt_PEL_CIF.F4Zoom = True
        Me.txt_PEL_CIF.F8F4Zoom = False
        Me.txt_PEL_CIF.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_CIF.Location = New System.Drawing.Point(72, 19)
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
        Me.txt_PEL_ONOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AlphaNumeric
        Me.txt_PEL_ONOM.F4Zoom = False
        Me.txt_PEL_ONOM.F8F4Zoom = False
        Me.txt_PEL_ONOM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_ONOM.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_ONOM.Location = New System.Drawing.Point(72, 68)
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
        Me.txt_PEL_ONOM.Size = New System.Drawing.Size(208, 20)
        Me.txt_PEL_ONOM.TabIndex = 2
        Me.txt_PEL_ONOM.ToolTipText = ""
        '
        'txt_PEL_POLIS
        '
        Me.txt_PEL_POLIS.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_POLIS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_POLIS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AlphaNumeric
        Me.txt_PEL_POLIS.F4Zoom = False
        Me.txt_PEL_POLIS.F8F4Zoom = False
        Me.txt_PEL_POLIS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_POLIS.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_POLIS.Location = New System.Drawing.Point(192, 116)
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
        Me.txt_PEL_POLIS.Size = New System.Drawing.Size(200, 20)
        Me.txt_PEL_POLIS.TabIndex = 6
        Me.txt_PEL_POLIS.ToolTipText = ""
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label2.Location = New System.Drawing.Point(144, 118)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 16)
        Me.Label2.TabIndex = 158
        Me.Label2.Text = "Πόλη"
        '
        'txt_PEL_ARI_DIPLOM
        '
        Me.txt_PEL_ARI_DIPLOM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_ARI_DIPLOM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_ARI_DIPLOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AlphaNumeric
        Me.txt_PEL_ARI_DIPLOM.F4Zoom = False
        Me.txt_PEL_ARI_DIPLOM.F8F4Zoom = False
        Me.txt_PEL_ARI_DIPLOM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_ARI_DIPLOM.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_ARI_DIPLOM.Location = New System.Drawing.Point(276, 264)
        Me.txt_PEL_ARI_DIPLOM.MaxLength = 10
        Me.txt_PEL_ARI_DIPLOM.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_ARI_DIPLOM.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_PEL_ARI_DIPLOM.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_ARI_DIPLOM.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_ARI_DIPLOM.MyMultiLine = False
        Me.txt_PEL_ARI_DIPLOM.MyText = ""
        Me.txt_PEL_ARI_DIPLOM.Name = "txt_PEL_ARI_DIPLOM"
        Me.txt_PEL_ARI_DIPLOM.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_ARI_DIPLOM.Read_Only = False
        Me.txt_PEL_ARI_DIPLOM.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_ARI_DIPLOM.Size = New System.Drawing.Size(116, 20)
        Me.txt_PEL_ARI_DIPLOM.TabIndex = 17
        Me.txt_PEL_ARI_DIPLOM.ToolTipText = ""
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label7.Location = New System.Drawing.Point(232, 266)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 17)
        Me.Label7.TabIndex = 186
        Me.Label7.Text = "Αρ.Διπλ."
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label9.Location = New System.Drawing.Point(7, 46)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 16)
        Me.Label9.TabIndex = 150
        Me.Label9.Text = "Επίθετο"
        '
        'txt_PEL_HM_ADEIAS
        '
        Me.txt_PEL_HM_ADEIAS.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_HM_ADEIAS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_HM_ADEIAS.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.Number
        Me.txt_PEL_HM_ADEIAS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_HM_ADEIAS.Force_Input_Date = False
        Me.txt_PEL_HM_ADEIAS.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_HM_ADEIAS.Location = New System.Drawing.Point(263, 314)
        Me.txt_PEL_HM_ADEIAS.MaxLength = 10
        Me.txt_PEL_HM_ADEIAS.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_HM_ADEIAS.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_HM_ADEIAS.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_HM_ADEIAS.MyText = "00/00/0000"
        Me.txt_PEL_HM_ADEIAS.Name = "txt_PEL_HM_ADEIAS"
        Me.txt_PEL_HM_ADEIAS.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_HM_ADEIAS.Read_Only = False
        Me.txt_PEL_HM_ADEIAS.Size = New System.Drawing.Size(88, 20)
        Me.txt_PEL_HM_ADEIAS.TabIndex = 21
        Me.txt_PEL_HM_ADEIAS.ToolTipText = ""
        '
        'txt_PEL_EPON
        '
        Me.txt_PEL_EPON.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_EPON.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_EPON.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AlphaNumeric
        Me.txt_PEL_EPON.F4Zoom = False
        Me.txt_PEL_EPON.F8F4Zoom = False
        Me.txt_PEL_EPON.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_EPON.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_EPON.Location = New System.Drawing.Point(72, 44)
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
        Me.txt_PEL_EPON.Size = New System.Drawing.Size(320, 20)
        Me.txt_PEL_EPON.TabIndex = 1
        Me.txt_PEL_EPON.ToolTipText = ""
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label3.Location = New System.Drawing.Point(7, 240)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 16)
        Me.Label3.TabIndex = 160
        Me.Label3.Text = "Τηλέφωνο"
        '
        'txt_PEL_HMGEN
        '
        Me.txt_PEL_HMGEN.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_HMGEN.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_HMGEN.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.Number
        Me.txt_PEL_HMGEN.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_HMGEN.Force_Input_Date = False
        Me.txt_PEL_HMGEN.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_HMGEN.Location = New System.Drawing.Point(72, 314)
        Me.txt_PEL_HMGEN.MaxLength = 10
        Me.txt_PEL_HMGEN.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_HMGEN.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_HMGEN.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_HMGEN.MyText = "00/00/0000"
        Me.txt_PEL_HMGEN.Name = "txt_PEL_HMGEN"
        Me.txt_PEL_HMGEN.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_HMGEN.Read_Only = False
        Me.txt_PEL_HMGEN.Size = New System.Drawing.Size(88, 20)
        Me.txt_PEL_HMGEN.TabIndex = 20
        Me.txt_PEL_HMGEN.ToolTipText = ""
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label20.Location = New System.Drawing.Point(7, 316)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(54, 16)
        Me.Label20.TabIndex = 184
        Me.Label20.Text = "Ημ. Γενν."
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label28.Location = New System.Drawing.Point(189, 316)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(74, 16)
        Me.Label28.TabIndex = 185
        Me.Label28.Text = "Ημ.Έκδ.Διπλ."
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label11.Location = New System.Drawing.Point(7, 142)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(26, 16)
        Me.Label11.TabIndex = 154
        Me.Label11.Text = "Τ.Κ"
        '
        'Label38
        '
        Me.Label38.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label38.Location = New System.Drawing.Point(7, 166)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(35, 16)
        Me.Label38.TabIndex = 177
        Me.Label38.Text = "Φύλο"
        '
        'cmb_PEL_FYLO
        '
        Me.cmb_PEL_FYLO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PEL_FYLO.Items.AddRange(New Object() {"0.Χωρίς Διαχωρισμό", "1.Άνδρας", "2.Γυναίκα"})
        Me.cmb_PEL_FYLO.Location = New System.Drawing.Point(72, 164)
        Me.cmb_PEL_FYLO.Name = "cmb_PEL_FYLO"
        Me.cmb_PEL_FYLO.Size = New System.Drawing.Size(128, 21)
        Me.cmb_PEL_FYLO.TabIndex = 9
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label17.Location = New System.Drawing.Point(232, 240)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(32, 16)
        Me.Label17.TabIndex = 171
        Me.Label17.Text = "FAX"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label14.Location = New System.Drawing.Point(144, 142)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 13)
        Me.Label14.TabIndex = 168
        Me.Label14.Text = "Περιοχή"
        '
        'lbl_EPAGE_PERIGR
        '
        Me.lbl_EPAGE_PERIGR.BackColor = System.Drawing.Color.White
        Me.lbl_EPAGE_PERIGR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_EPAGE_PERIGR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_EPAGE_PERIGR.Location = New System.Drawing.Point(152, 214)
        Me.lbl_EPAGE_PERIGR.Name = "lbl_EPAGE_PERIGR"
        Me.lbl_EPAGE_PERIGR.Size = New System.Drawing.Size(240, 20)
        Me.lbl_EPAGE_PERIGR.TabIndex = 14
        Me.lbl_EPAGE_PERIGR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label8.Location = New System.Drawing.Point(7, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 14)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Κωδικός"
        '
        'txt_PEL_CODEPAG
        '
        Me.txt_PEL_CODEPAG.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PEL_CODEPAG.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_CODEPAG.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.Number
        Me.txt_PEL_CODEPAG.F4Zoom = True
        Me.txt_PEL_CODEPAG.F8F4Zoom = False
        Me.txt_PEL_CODEPAG.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_CODEPAG.Location = New System.Drawing.Point(72, 214)
        Me.txt_PEL_CODEPAG.MaxLength = 4
        Me.txt_PEL_CODEPAG.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_CODEPAG.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_PEL_CODEPAG.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_CODEPAG.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_CODEPAG.MyMultiLine = False
        Me.txt_PEL_CODEPAG.MyText = ""
        Me.txt_PEL_CODEPAG.Name = "txt_PEL_CODEPAG"
        Me.txt_PEL_CODEPAG.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_CODEPAG.Read_Only = False
        Me.txt_PEL_CODEPAG.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_CODEPAG.Size = New System.Drawing.Size(65, 20)
        Me.txt_PEL_CODEPAG.TabIndex = 13
        Me.txt_PEL_CODEPAG.ToolTipText = ""
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label5.Location = New System.Drawing.Point(7, 217)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 15)
        Me.Label5.TabIndex = 174
        Me.Label5.Text = "Κωδ. Επαγγ."
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label4.Location = New System.Drawing.Point(200, 166)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 16)
        Me.Label4.TabIndex = 173
        Me.Label4.Text = "Α.Δ.Τ."
        '
        'Label41
        '
        Me.Label41.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label41.Location = New System.Drawing.Point(197, 292)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(67, 13)
        Me.Label41.TabIndex = 190
        Me.Label41.Text = "Οικ.Κατάστ."
        '
        'txtARITHSYMV
        '
        Me.txtARITHSYMV.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtARITHSYMV.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtARITHSYMV.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.Number
        Me.txtARITHSYMV.F4Zoom = False
        Me.txtARITHSYMV.F8F4Zoom = False
        Me.txtARITHSYMV.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtARITHSYMV.ForeColor = System.Drawing.Color.Black
        Me.txtARITHSYMV.Location = New System.Drawing.Point(641, 5)
        Me.txtARITHSYMV.MaxLength = 11
        Me.txtARITHSYMV.MyBackColor = System.Drawing.Color.White
        Me.txtARITHSYMV.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txtARITHSYMV.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txtARITHSYMV.MyForeColor = System.Drawing.Color.Black
        Me.txtARITHSYMV.MyMultiLine = False
        Me.txtARITHSYMV.MyText = ""
        Me.txtARITHSYMV.Name = "txtARITHSYMV"
        Me.txtARITHSYMV.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtARITHSYMV.Read_Only = False
        Me.txtARITHSYMV.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txtARITHSYMV.Size = New System.Drawing.Size(89, 20)
        Me.txtARITHSYMV.TabIndex = 180
        Me.txtARITHSYMV.ToolTipText = ""
        '
        'frmKALYPSEIS
        '
        Me.frmKALYPSEIS.Controls.Add(Me.lvw_CAR_ASF_KALYPS)
        Me.frmKALYPSEIS.Controls.Add(Me.chk_CAR_ASF_PAKET)
        Me.frmKALYPSEIS.Controls.Add(Me.cmb_CAR_ASF_PAKET_KEY)
        Me.frmKALYPSEIS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.frmKALYPSEIS.Location = New System.Drawing.Point(328, 2)
        Me.frmKALYPSEIS.Name = "frmKALYPSEIS"
        Me.frmKALYPSEIS.Size = New System.Drawing.Size(417, 398)
        Me.frmKALYPSEIS.TabIndex = 6
        Me.frmKALYPSEIS.TabStop = False
        Me.frmKALYPSEIS.Text = "Καλύψεις"
        '
        'lvw_CAR_ASF_KALYPS
        '
        Me.lvw_CAR_ASF_KALYPS.CheckBoxes = True
        Me.lvw_CAR_ASF_KALYPS.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader12, Me.ColumnHeader17, Me.ColumnHeader20})
        Me.lvw_CAR_ASF_KALYPS.FullRowSelect = True
        Me.lvw_CAR_ASF_KALYPS.GridLines = True
        Me.lvw_CAR_ASF_KALYPS.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvw_CAR_ASF_KALYPS.Location = New System.Drawing.Point(4, 36)
        Me.lvw_CAR_ASF_KALYPS.MultiSelect = False
        Me.lvw_CAR_ASF_KALYPS.Name = "lvw_CAR_ASF_KALYPS"
        Me.lvw_CAR_ASF_KALYPS.Size = New System.Drawing.Size(409, 360)
        Me.lvw_CAR_ASF_KALYPS.TabIndex = 0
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
        Me.ColumnHeader8.Width = 148
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Κεφάλαιο"
        Me.ColumnHeader12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader12.Width = 76
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Καθαρά"
        Me.ColumnHeader17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader17.Width = 62
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Πακέτο"
        Me.ColumnHeader20.Width = 50
        '
        'chk_CAR_ASF_PAKET
        '
        Me.chk_CAR_ASF_PAKET.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chk_CAR_ASF_PAKET.Location = New System.Drawing.Point(61, 11)
        Me.chk_CAR_ASF_PAKET.Name = "chk_CAR_ASF_PAKET"
        Me.chk_CAR_ASF_PAKET.Size = New System.Drawing.Size(112, 17)
        Me.chk_CAR_ASF_PAKET.TabIndex = 4
        Me.chk_CAR_ASF_PAKET.Text = "Επιλογή Πακέτου"
        '
        'cmb_CAR_ASF_PAKET_KEY
        '
        Me.cmb_CAR_ASF_PAKET_KEY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CAR_ASF_PAKET_KEY.Items.AddRange(New Object() {"1.ΠΑΚΕΤΟ 510"})
        Me.cmb_CAR_ASF_PAKET_KEY.Location = New System.Drawing.Point(173, 11)
        Me.cmb_CAR_ASF_PAKET_KEY.Name = "cmb_CAR_ASF_PAKET_KEY"
        Me.cmb_CAR_ASF_PAKET_KEY.Size = New System.Drawing.Size(184, 21)
        Me.cmb_CAR_ASF_PAKET_KEY.TabIndex = 5
        '
        'lbl_CAR_ASF_OXHM_KATHARA
        '
        Me.lbl_CAR_ASF_OXHM_KATHARA.BackColor = System.Drawing.Color.White
        Me.lbl_CAR_ASF_OXHM_KATHARA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_CAR_ASF_OXHM_KATHARA.ForeColor = System.Drawing.Color.Blue
        Me.lbl_CAR_ASF_OXHM_KATHARA.Location = New System.Drawing.Point(43, 358)
        Me.lbl_CAR_ASF_OXHM_KATHARA.Name = "lbl_CAR_ASF_OXHM_KATHARA"
        Me.lbl_CAR_ASF_OXHM_KATHARA.Size = New System.Drawing.Size(91, 18)
        Me.lbl_CAR_ASF_OXHM_KATHARA.TabIndex = 121
        Me.lbl_CAR_ASF_OXHM_KATHARA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblKATHARA
        '
        Me.lblKATHARA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblKATHARA.Location = New System.Drawing.Point(1, 361)
        Me.lblKATHARA.Name = "lblKATHARA"
        Me.lblKATHARA.Size = New System.Drawing.Size(49, 13)
        Me.lblKATHARA.TabIndex = 122
        Me.lblKATHARA.Text = "Καθαρά"
        Me.lblKATHARA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_CAR_ASF_PLHTH_KALYPS
        '
        Me.lbl_CAR_ASF_PLHTH_KALYPS.BackColor = System.Drawing.Color.White
        Me.lbl_CAR_ASF_PLHTH_KALYPS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_CAR_ASF_PLHTH_KALYPS.ForeColor = System.Drawing.Color.Blue
        Me.lbl_CAR_ASF_PLHTH_KALYPS.Location = New System.Drawing.Point(102, 331)
        Me.lbl_CAR_ASF_PLHTH_KALYPS.Name = "lbl_CAR_ASF_PLHTH_KALYPS"
        Me.lbl_CAR_ASF_PLHTH_KALYPS.Size = New System.Drawing.Size(32, 18)
        Me.lbl_CAR_ASF_PLHTH_KALYPS.TabIndex = 116
        Me.lbl_CAR_ASF_PLHTH_KALYPS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_CAR_ASF_OXHM_OLIKA
        '
        Me.lbl_CAR_ASF_OXHM_OLIKA.BackColor = System.Drawing.Color.White
        Me.lbl_CAR_ASF_OXHM_OLIKA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_CAR_ASF_OXHM_OLIKA.ForeColor = System.Drawing.Color.Blue
        Me.lbl_CAR_ASF_OXHM_OLIKA.Location = New System.Drawing.Point(43, 382)
        Me.lbl_CAR_ASF_OXHM_OLIKA.Name = "lbl_CAR_ASF_OXHM_OLIKA"
        Me.lbl_CAR_ASF_OXHM_OLIKA.Size = New System.Drawing.Size(91, 18)
        Me.lbl_CAR_ASF_OXHM_OLIKA.TabIndex = 117
        Me.lbl_CAR_ASF_OXHM_OLIKA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPLHTH_KALYPS
        '
        Me.lblPLHTH_KALYPS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblPLHTH_KALYPS.Location = New System.Drawing.Point(1, 334)
        Me.lblPLHTH_KALYPS.Name = "lblPLHTH_KALYPS"
        Me.lblPLHTH_KALYPS.Size = New System.Drawing.Size(99, 13)
        Me.lblPLHTH_KALYPS.TabIndex = 118
        Me.lblPLHTH_KALYPS.Text = "Πλήθος Καλύψεων"
        Me.lblPLHTH_KALYPS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOLIKA
        '
        Me.lblOLIKA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblOLIKA.Location = New System.Drawing.Point(1, 385)
        Me.lblOLIKA.Name = "lblOLIKA"
        Me.lblOLIKA.Size = New System.Drawing.Size(37, 13)
        Me.lblOLIKA.TabIndex = 119
        Me.lblOLIKA.Text = "Ολικά"
        Me.lblOLIKA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmSTOIXEIAOXHM
        '
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.cmbMETAV_DIKEO)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_THESEIS)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_COMM_VALUE)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label63)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.cmb_CAR_ASF_XROMA)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.chk_CAR_ASF_ADASM)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_MODEL)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label59)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label60)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label61)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label62)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_PROTO_ETOS)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.cmb_CAR_ASF_EDRA)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.cmb_CAR_ASF_XRH_KEY)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_KYB)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_IPPOI)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_ARITH_KYKL)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label64)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label66)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label67)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label68)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label69)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_MARKA)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.lblMETAV_DIKEO)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.txt_CAR_ASF_KEFAL)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.lblASF_KEFAL)
        Me.frmSTOIXEIAOXHM.Controls.Add(Me.Label65)
        Me.frmSTOIXEIAOXHM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.frmSTOIXEIAOXHM.Location = New System.Drawing.Point(1, 115)
        Me.frmSTOIXEIAOXHM.Name = "frmSTOIXEIAOXHM"
        Me.frmSTOIXEIAOXHM.Size = New System.Drawing.Size(323, 213)
        Me.frmSTOIXEIAOXHM.TabIndex = 3
        Me.frmSTOIXEIAOXHM.TabStop = False
        Me.frmSTOIXEIAOXHM.Text = "Στοιχεία Οχήματος"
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
        Me.txt_CAR_ASF_THESEIS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.Number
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
        Me.txt_CAR_ASF_THESEIS.Size = New System.Drawing.Size(38, 20)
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
        Me.txt_CAR_ASF_COMM_VALUE.Size = New System.Drawing.Size(77, 20)
        Me.txt_CAR_ASF_COMM_VALUE.TabIndex = 6
        Me.txt_CAR_ASF_COMM_VALUE.ToolTipText = Nothing
        Me.txt_CAR_ASF_COMM_VALUE.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        '
        'Label63
        '
        Me.Label63.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label63.Location = New System.Drawing.Point(2, 160)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(45, 16)
        Me.Label63.TabIndex = 109
        Me.Label63.Text = "Χρώμα"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.chk_CAR_ASF_ADASM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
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
        'Label59
        '
        Me.Label59.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label59.Location = New System.Drawing.Point(2, 139)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(51, 15)
        Me.Label59.TabIndex = 100
        Me.Label59.Text = "Μοντέλο"
        '
        'Label60
        '
        Me.Label60.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label60.Location = New System.Drawing.Point(2, 20)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(35, 14)
        Me.Label60.TabIndex = 99
        Me.Label60.Text = "Έδρα"
        '
        'Label61
        '
        Me.Label61.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label61.Location = New System.Drawing.Point(2, 88)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(33, 16)
        Me.Label61.TabIndex = 94
        Me.Label61.Text = "Αξία"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label62
        '
        Me.Label62.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label62.Location = New System.Drawing.Point(2, 66)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(38, 16)
        Me.Label62.TabIndex = 91
        Me.Label62.Text = "Ίπποι"
        '
        'txt_CAR_ASF_PROTO_ETOS
        '
        Me.txt_CAR_ASF_PROTO_ETOS.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_CAR_ASF_PROTO_ETOS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_PROTO_ETOS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.Number
        Me.txt_CAR_ASF_PROTO_ETOS.F4Zoom = False
        Me.txt_CAR_ASF_PROTO_ETOS.F8F4Zoom = False
        Me.txt_CAR_ASF_PROTO_ETOS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_PROTO_ETOS.Location = New System.Drawing.Point(253, 16)
        Me.txt_CAR_ASF_PROTO_ETOS.MaxLength = 4
        Me.txt_CAR_ASF_PROTO_ETOS.MyBackColor = System.Drawing.Color.White
        Me.txt_CAR_ASF_PROTO_ETOS.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_CAR_ASF_PROTO_ETOS.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_CAR_ASF_PROTO_ETOS.MyForeColor = System.Drawing.Color.Black

    End Sub

End Class
