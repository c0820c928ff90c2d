Partial Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_PROTASH_NEW))
        '
        'Label43
        '
        Me.Label43.Size = New System.Drawing.Size(46, 16)
        Me.Label43.TabIndex = 197
        Me.Label43.Text = "Όνομα"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label6.Location = New System.Drawing.Point(2, 151)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 16)
        Me.Label6.TabIndex = 212
        Me.Label6.Text = "Ημ. Γενν."
        '
        'txt_ODHG2_ONOM
        '
        Me.txt_ODHG2_ONOM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ODHG2_ONOM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ODHG2_ONOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NONE
        Me.txt_ODHG2_ONOM.F4Zoom = False
        Me.txt_ODHG2_ONOM.F8F4Zoom = False
        Me.txt_ODHG2_ONOM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ODHG2_ONOM.Location = New System.Drawing.Point(77, 28)
        Me.txt_ODHG2_ONOM.MaxLength = 15
        Me.txt_ODHG2_ONOM.MyBackColor = System.Drawing.Color.White
        Me.txt_ODHG2_ONOM.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ODHG2_ONOM.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ODHG2_ONOM.MyForeColor = System.Drawing.Color.Black
        Me.txt_ODHG2_ONOM.MyMultiLine = False
        Me.txt_ODHG2_ONOM.MyText = ""
        Me.txt_ODHG2_ONOM.Name = "txt_ODHG2_ONOM"
        Me.txt_ODHG2_ONOM.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ODHG2_ONOM.Read_Only = False
        Me.txt_ODHG2_ONOM.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_ODHG2_ONOM.Size = New System.Drawing.Size(242, 20)
        Me.txt_ODHG2_ONOM.TabIndex = 11
        Me.txt_ODHG2_ONOM.ToolTipText = ""
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label19.Location = New System.Drawing.Point(2, 175)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(74, 16)
        Me.Label19.TabIndex = 213
        Me.Label19.Text = "Ημ.Έκδ.Διπλ."
        '
        'Label42
        '
        Me.Label42.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label42.Location = New System.Drawing.Point(2, 53)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(48, 16)
        Me.Label42.TabIndex = 198
        Me.Label42.Text = "Πατρών."
        '
        'txt_ODHG2_ARI_DIPLOM
        '
        Me.txt_ODHG2_ARI_DIPLOM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ODHG2_ARI_DIPLOM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ODHG2_ARI_DIPLOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NONE
        Me.txt_ODHG2_ARI_DIPLOM.F4Zoom = False
        Me.txt_ODHG2_ARI_DIPLOM.F8F4Zoom = False
        Me.txt_ODHG2_ARI_DIPLOM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ODHG2_ARI_DIPLOM.Location = New System.Drawing.Point(207, 173)
        Me.txt_ODHG2_ARI_DIPLOM.MaxLength = 10
        Me.txt_ODHG2_ARI_DIPLOM.MyBackColor = System.Drawing.Color.White
        Me.txt_ODHG2_ARI_DIPLOM.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_ODHG2_ARI_DIPLOM.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ODHG2_ARI_DIPLOM.MyForeColor = System.Drawing.Color.Black
        Me.txt_ODHG2_ARI_DIPLOM.MyMultiLine = False
        Me.txt_ODHG2_ARI_DIPLOM.MyText = ""
        Me.txt_ODHG2_ARI_DIPLOM.Name = "txt_ODHG2_ARI_DIPLOM"
        Me.txt_ODHG2_ARI_DIPLOM.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ODHG2_ARI_DIPLOM.Read_Only = False
        Me.txt_ODHG2_ARI_DIPLOM.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_ODHG2_ARI_DIPLOM.Size = New System.Drawing.Size(112, 20)
        Me.txt_ODHG2_ARI_DIPLOM.TabIndex = 19
        Me.txt_ODHG2_ARI_DIPLOM.ToolTipText = ""
        '
        'txt_ODHG2_PATRON
        '
        Me.txt_ODHG2_PATRON.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ODHG2_PATRON.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ODHG2_PATRON.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NONE
        Me.txt_ODHG2_PATRON.F4Zoom = False
        Me.txt_ODHG2_PATRON.F8F4Zoom = False
        Me.txt_ODHG2_PATRON.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ODHG2_PATRON.Location = New System.Drawing.Point(77, 51)
        Me.txt_ODHG2_PATRON.MaxLength = 5
        Me.txt_ODHG2_PATRON.MyBackColor = System.Drawing.Color.White
        Me.txt_ODHG2_PATRON.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ODHG2_PATRON.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ODHG2_PATRON.MyForeColor = System.Drawing.Color.Black
        Me.txt_ODHG2_PATRON.MyMultiLine = False
        Me.txt_ODHG2_PATRON.MyText = ""
        Me.txt_ODHG2_PATRON.Name = "txt_ODHG2_PATRON"
        Me.txt_ODHG2_PATRON.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ODHG2_PATRON.Read_Only = False
        Me.txt_ODHG2_PATRON.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_ODHG2_PATRON.Size = New System.Drawing.Size(46, 20)
        Me.txt_ODHG2_PATRON.TabIndex = 12
        Me.txt_ODHG2_PATRON.ToolTipText = ""
        '
        'Label34
        '
        Me.Label34.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label34.Location = New System.Drawing.Point(164, 175)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(47, 16)
        Me.Label34.TabIndex = 209
        Me.Label34.Text = "Αρ.Διπλ."
        '
        'Label39
        '
        Me.Label39.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label39.Location = New System.Drawing.Point(2, 78)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(69, 15)
        Me.Label39.TabIndex = 202
        Me.Label39.Text = "Κωδ. Επαγγ."
        '
        'Label35
        '
        Me.Label35.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label35.Location = New System.Drawing.Point(2, 102)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(46, 16)
        Me.Label35.TabIndex = 207
        Me.Label35.Text = "Τέκνα"
        '
        'txt_ODHG2_CODEPAG
        '
        Me.txt_ODHG2_CODEPAG.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_ODHG2_CODEPAG.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ODHG2_CODEPAG.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NUMERIC_ONLY
        Me.txt_ODHG2_CODEPAG.F4Zoom = True
        Me.txt_ODHG2_CODEPAG.F8F4Zoom = False
        Me.txt_ODHG2_CODEPAG.FocusColor = System.Drawing.Color.White
        Me.txt_ODHG2_CODEPAG.Location = New System.Drawing.Point(77, 75)
        Me.txt_ODHG2_CODEPAG.MaxLength = 4
        Me.txt_ODHG2_CODEPAG.MyBackColor = System.Drawing.Color.White
        Me.txt_ODHG2_CODEPAG.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ODHG2_CODEPAG.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ODHG2_CODEPAG.MyForeColor = System.Drawing.Color.Black
        Me.txt_ODHG2_CODEPAG.MyMultiLine = False
        Me.txt_ODHG2_CODEPAG.MyText = ""
        Me.txt_ODHG2_CODEPAG.Name = "txt_ODHG2_CODEPAG"
        Me.txt_ODHG2_CODEPAG.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ODHG2_CODEPAG.Read_Only = False
        Me.txt_ODHG2_CODEPAG.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_ODHG2_CODEPAG.Size = New System.Drawing.Size(68, 20)
        Me.txt_ODHG2_CODEPAG.TabIndex = 14
        Me.txt_ODHG2_CODEPAG.ToolTipText = ""
        '
        'cmb_ODHG2_CODE_TEKN
        '
        Me.cmb_ODHG2_CODE_TEKN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ODHG2_CODE_TEKN.Items.AddRange(New Object() {"0.Χωρίς Διαχωρισμό", "1.Ναι (με παιδιά)", "2.Όχι (χωρίς παιδιά)"})
        Me.cmb_ODHG2_CODE_TEKN.Location = New System.Drawing.Point(77, 100)
        Me.cmb_ODHG2_CODE_TEKN.Name = "cmb_ODHG2_CODE_TEKN"
        Me.cmb_ODHG2_CODE_TEKN.Size = New System.Drawing.Size(154, 21)
        Me.cmb_ODHG2_CODE_TEKN.TabIndex = 15
        '
        'lbl_EPAGE_ODHG2_PERIGR
        '
        Me.lbl_EPAGE_ODHG2_PERIGR.BackColor = System.Drawing.Color.White
        Me.lbl_EPAGE_ODHG2_PERIGR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_EPAGE_ODHG2_PERIGR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_EPAGE_ODHG2_PERIGR.Location = New System.Drawing.Point(167, 75)
        Me.lbl_EPAGE_ODHG2_PERIGR.Name = "lbl_EPAGE_ODHG2_PERIGR"
        Me.lbl_EPAGE_ODHG2_PERIGR.Size = New System.Drawing.Size(152, 20)
        Me.lbl_EPAGE_ODHG2_PERIGR.TabIndex = 201
        Me.lbl_EPAGE_ODHG2_PERIGR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb_ODHG2_OIK_KATAST
        '
        Me.cmb_ODHG2_OIK_KATAST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ODHG2_OIK_KATAST.Items.AddRange(New Object() {"0.Χωρίς Διαχωρισμό", "1.Έγγαμος", "2.Άγαμος", "3.Διαζευγμένος", "4.Χήρος"})
        Me.cmb_ODHG2_OIK_KATAST.Location = New System.Drawing.Point(77, 124)
        Me.cmb_ODHG2_OIK_KATAST.Name = "cmb_ODHG2_OIK_KATAST"
        Me.cmb_ODHG2_OIK_KATAST.Size = New System.Drawing.Size(154, 21)
        Me.cmb_ODHG2_OIK_KATAST.TabIndex = 16
        '
        'cmb_ODHG2_FYLO
        '
        Me.cmb_ODHG2_FYLO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ODHG2_FYLO.Items.AddRange(New Object() {"0.Χωρίς Διαχωρισμό", "1.Άνδρας", "2.Γυναίκα"})
        Me.cmb_ODHG2_FYLO.Location = New System.Drawing.Point(165, 51)
        Me.cmb_ODHG2_FYLO.Name = "cmb_ODHG2_FYLO"
        Me.cmb_ODHG2_FYLO.Size = New System.Drawing.Size(154, 21)
        Me.cmb_ODHG2_FYLO.TabIndex = 13
        '
        'Label36
        '
        Me.Label36.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label36.Location = New System.Drawing.Point(130, 53)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(38, 16)
        Me.Label36.TabIndex = 203
        Me.Label36.Text = "Φύλο"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.txt_ODHG3_EPON)
        Me.TabPage6.Controls.Add(Me.Label55)
        Me.TabPage6.Controls.Add(Me.txt_ODHG3_HM_ADEIAS)
        Me.TabPage6.Controls.Add(Me.Label56)
        Me.TabPage6.Controls.Add(Me.txt_ODHG3_HMGEN)
        Me.TabPage6.Controls.Add(Me.Label54)
        Me.TabPage6.Controls.Add(Me.Label46)
        Me.TabPage6.Controls.Add(Me.txt_ODHG3_ONOM)
        Me.TabPage6.Controls.Add(Me.Label47)
        Me.TabPage6.Controls.Add(Me.Label53)
        Me.TabPage6.Controls.Add(Me.txt_ODHG3_ARI_DIPLOM)
        Me.TabPage6.Controls.Add(Me.txt_ODHG3_PATRON)
        Me.TabPage6.Controls.Add(Me.Label48)
        Me.TabPage6.Controls.Add(Me.Label52)
        Me.TabPage6.Controls.Add(Me.Label49)
        Me.TabPage6.Controls.Add(Me.txt_ODHG3_CODEPAG)
        Me.TabPage6.Controls.Add(Me.cmb_ODHG3_CODE_TEKN)
        Me.TabPage6.Controls.Add(Me.lbl_EPAGE_ODHG3_PERIGR)
        Me.TabPage6.Controls.Add(Me.cmb_ODHG3_OIK_KATAST)
        Me.TabPage6.Controls.Add(Me.cmb_ODHG3_FYLO)
        Me.TabPage6.Controls.Add(Me.Label50)
        Me.TabPage6.Location = New System.Drawing.Point(1, 25)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(328, 214)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "3ος Οδηγός"
        '
        'txt_ODHG3_EPON
        '
        Me.txt_ODHG3_EPON.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ODHG3_EPON.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ODHG3_EPON.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NONE
        Me.txt_ODHG3_EPON.F4Zoom = False
        Me.txt_ODHG3_EPON.F8F4Zoom = False
        Me.txt_ODHG3_EPON.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ODHG3_EPON.Location = New System.Drawing.Point(77, 5)
        Me.txt_ODHG3_EPON.MaxLength = 32
        Me.txt_ODHG3_EPON.MyBackColor = System.Drawing.Color.White
        Me.txt_ODHG3_EPON.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_ODHG3_EPON.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ODHG3_EPON.MyForeColor = System.Drawing.Color.Black
        Me.txt_ODHG3_EPON.MyMultiLine = False
        Me.txt_ODHG3_EPON.MyText = ""
        Me.txt_ODHG3_EPON.Name = "txt_ODHG3_EPON"
        Me.txt_ODHG3_EPON.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ODHG3_EPON.Read_Only = False
        Me.txt_ODHG3_EPON.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_ODHG3_EPON.Size = New System.Drawing.Size(242, 20)
        Me.txt_ODHG3_EPON.TabIndex = 20
        Me.txt_ODHG3_EPON.ToolTipText = ""
        '
        'Label55
        '
        Me.Label55.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label55.Location = New System.Drawing.Point(2, 7)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(56, 16)
        Me.Label55.TabIndex = 196
        Me.Label55.Text = "Επίθετο"
        '
        'txt_ODHG3_HM_ADEIAS
        '
        Me.txt_ODHG3_HM_ADEIAS.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ODHG3_HM_ADEIAS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ODHG3_HM_ADEIAS.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.NUMERIC_ONLY
        Me.txt_ODHG3_HM_ADEIAS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ODHG3_HM_ADEIAS.Force_Input_Date = False
        Me.txt_ODHG3_HM_ADEIAS.ForeColor = System.Drawing.Color.Black
        Me.txt_ODHG3_HM_ADEIAS.Location = New System.Drawing.Point(77, 173)
        Me.txt_ODHG3_HM_ADEIAS.MaxLength = 10
        Me.txt_ODHG3_HM_ADEIAS.MyBackColor = System.Drawing.Color.White
        Me.txt_ODHG3_HM_ADEIAS.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ODHG3_HM_ADEIAS.MyForeColor = System.Drawing.Color.Black
        Me.txt_ODHG3_HM_ADEIAS.MyText = "00/00/0000"
        Me.txt_ODHG3_HM_ADEIAS.Name = "txt_ODHG3_HM_ADEIAS"
        Me.txt_ODHG3_HM_ADEIAS.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ODHG3_HM_ADEIAS.Read_Only = False
        Me.txt_ODHG3_HM_ADEIAS.Size = New System.Drawing.Size(88, 20)
        Me.txt_ODHG3_HM_ADEIAS.TabIndex = 28
        Me.txt_ODHG3_HM_ADEIAS.ToolTipText = ""
        '
        'Label56
        '
        Me.Label56.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label56.Location = New System.Drawing.Point(2, 128)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(70, 13)
        Me.Label56.TabIndex = 206
        Me.Label56.Text = "Οικ.Κατάστ."
        '
        'txt_ODHG3_HMGEN
        '
        Me.txt_ODHG3_HMGEN.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ODHG3_HMGEN.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ODHG3_HMGEN.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.NUMERIC_ONLY
        Me.txt_ODHG3_HMGEN.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ODHG3_HMGEN.Force_Input_Date = False
        Me.txt_ODHG3_HMGEN.ForeColor = System.Drawing.Color.Black
        Me.txt_ODHG3_HMGEN.Location = New System.Drawing.Point(77, 149)
        Me.txt_ODHG3_HMGEN.MaxLength = 10
        Me.txt_ODHG3_HMGEN.MyBackColor = System.Drawing.Color.White
        Me.txt_ODHG3_HMGEN.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ODHG3_HMGEN.MyForeColor = System.Drawing.Color.Black
        Me.txt_ODHG3_HMGEN.MyText = "00/00/0000"
        Me.txt_ODHG3_HMGEN.Name = "txt_ODHG3_HMGEN"
        Me.txt_ODHG3_HMGEN.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ODHG3_HMGEN.Read_Only = False
        Me.txt_ODHG3_HMGEN.Size = New System.Drawing.Size(88, 20)
        Me.txt_ODHG3_HMGEN.TabIndex = 27
        Me.txt_ODHG3_HMGEN.ToolTipText = ""
        '
        'Label54
        '
        Me.Label54.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label54.Location = New System.Drawing.Point(2, 30)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(46, 16)
        Me.Label54.TabIndex = 197
        Me.Label54.Text = "Όνομα"
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.SystemColors.Control
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label46.Location = New System.Drawing.Point(2, 151)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(62, 16)
        Me.Label46.TabIndex = 212
        Me.Label46.Text = "Ημ. Γενν."
        '
        'txt_ODHG3_ONOM
        '
        Me.txt_ODHG3_ONOM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ODHG3_ONOM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ODHG3_ONOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NONE
        Me.txt_ODHG3_ONOM.F4Zoom = False
        Me.txt_ODHG3_ONOM.F8F4Zoom = False
        Me.txt_ODHG3_ONOM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ODHG3_ONOM.Location = New System.Drawing.Point(77, 28)
        Me.txt_ODHG3_ONOM.MaxLength = 15
        Me.txt_ODHG3_ONOM.MyBackColor = System.Drawing.Color.White
        Me.txt_ODHG3_ONOM.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ODHG3_ONOM.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ODHG3_ONOM.MyForeColor = System.Drawing.Color.Black
        Me.txt_ODHG3_ONOM.MyMultiLine = False
        Me.txt_ODHG3_ONOM.MyText = ""
        Me.txt_ODHG3_ONOM.Name = "txt_ODHG3_ONOM"
        Me.txt_ODHG3_ONOM.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ODHG3_ONOM.Read_Only = False
        Me.txt_ODHG3_ONOM.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_ODHG3_ONOM.Size = New System.Drawing.Size(242, 20)
        Me.txt_ODHG3_ONOM.TabIndex = 21
        Me.txt_ODHG3_ONOM.ToolTipText = ""
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.SystemColors.Control
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label47.Location = New System.Drawing.Point(2, 175)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(74, 16)
        Me.Label47.TabIndex = 213
        Me.Label47.Text = "Ημ.Έκδ.Διπλ."
        '
        'Label53
        '
        Me.Label53.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label53.Location = New System.Drawing.Point(2, 53)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(48, 16)
        Me.Label53.TabIndex = 198
        Me.Label53.Text = "Πατρών."
        '
        'txt_ODHG3_ARI_DIPLOM
        '
        Me.txt_ODHG3_ARI_DIPLOM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ODHG3_ARI_DIPLOM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ODHG3_ARI_DIPLOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NONE
        Me.txt_ODHG3_ARI_DIPLOM.F4Zoom = False
        Me.txt_ODHG3_ARI_DIPLOM.F8F4Zoom = False
        Me.txt_ODHG3_ARI_DIPLOM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ODHG3_ARI_DIPLOM.Location = New System.Drawing.Point(207, 173)
        Me.txt_ODHG3_ARI_DIPLOM.MaxLength = 10
        Me.txt_ODHG3_ARI_DIPLOM.MyBackColor = System.Drawing.Color.White
        Me.txt_ODHG3_ARI_DIPLOM.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_ODHG3_ARI_DIPLOM.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ODHG3_ARI_DIPLOM.MyForeColor = System.Drawing.Color.Black
        Me.txt_ODHG3_ARI_DIPLOM.MyMultiLine = False
        Me.txt_ODHG3_ARI_DIPLOM.MyText = ""
        Me.txt_ODHG3_ARI_DIPLOM.Name = "txt_ODHG3_ARI_DIPLOM"
        Me.txt_ODHG3_ARI_DIPLOM.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ODHG3_ARI_DIPLOM.Read_Only = False
        Me.txt_ODHG3_ARI_DIPLOM.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_ODHG3_ARI_DIPLOM.Size = New System.Drawing.Size(112, 20)
        Me.txt_ODHG3_ARI_DIPLOM.TabIndex = 29
        Me.txt_ODHG3_ARI_DIPLOM.ToolTipText = ""
        '
        'txt_ODHG3_PATRON
        '
        Me.txt_ODHG3_PATRON.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_ODHG3_PATRON.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ODHG3_PATRON.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NONE
        Me.txt_ODHG3_PATRON.F4Zoom = False
        Me.txt_ODHG3_PATRON.F8F4Zoom = False
        Me.txt_ODHG3_PATRON.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ODHG3_PATRON.Location = New System.Drawing.Point(77, 51)
        Me.txt_ODHG3_PATRON.MaxLength = 5
        Me.txt_ODHG3_PATRON.MyBackColor = System.Drawing.Color.White
        Me.txt_ODHG3_PATRON.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ODHG3_PATRON.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ODHG3_PATRON.MyForeColor = System.Drawing.Color.Black
        Me.txt_ODHG3_PATRON.MyMultiLine = False
        Me.txt_ODHG3_PATRON.MyText = ""
        Me.txt_ODHG3_PATRON.Name = "txt_ODHG3_PATRON"
        Me.txt_ODHG3_PATRON.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ODHG3_PATRON.Read_Only = False
        Me.txt_ODHG3_PATRON.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_ODHG3_PATRON.Size = New System.Drawing.Size(46, 20)
        Me.txt_ODHG3_PATRON.TabIndex = 22
        Me.txt_ODHG3_PATRON.ToolTipText = ""
        '
        'Label48
        '
        Me.Label48.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label48.Location = New System.Drawing.Point(164, 175)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(51, 16)
        Me.Label48.TabIndex = 209
        Me.Label48.Text = "Αρ.Διπλ."
        '
        'Label52
        '
        Me.Label52.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label52.Location = New System.Drawing.Point(2, 78)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(69, 15)
        Me.Label52.TabIndex = 202
        Me.Label52.Text = "Κωδ. Επαγγ."
        '
        'Label49
        '
        Me.Label49.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label49.Location = New System.Drawing.Point(2, 102)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(46, 16)
        Me.Label49.TabIndex = 207
        Me.Label49.Text = "Τέκνα"
        '
        'txt_ODHG3_CODEPAG
        '
        Me.txt_ODHG3_CODEPAG.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_ODHG3_CODEPAG.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_ODHG3_CODEPAG.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NUMERIC_ONLY
        Me.txt_ODHG3_CODEPAG.F4Zoom = True
        Me.txt_ODHG3_CODEPAG.F8F4Zoom = False
        Me.txt_ODHG3_CODEPAG.FocusColor = System.Drawing.Color.White
        Me.txt_ODHG3_CODEPAG.Location = New System.Drawing.Point(77, 75)
        Me.txt_ODHG3_CODEPAG.MaxLength = 4
        Me.txt_ODHG3_CODEPAG.MyBackColor = System.Drawing.Color.White
        Me.txt_ODHG3_CODEPAG.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_ODHG3_CODEPAG.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_ODHG3_CODEPAG.MyForeColor = System.Drawing.Color.Black
        Me.txt_ODHG3_CODEPAG.MyMultiLine = False
        Me.txt_ODHG3_CODEPAG.MyText = ""
        Me.txt_ODHG3_CODEPAG.Name = "txt_ODHG3_CODEPAG"
        Me.txt_ODHG3_CODEPAG.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_ODHG3_CODEPAG.Read_Only = False
        Me.txt_ODHG3_CODEPAG.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_ODHG3_CODEPAG.Size = New System.Drawing.Size(67, 20)
        Me.txt_ODHG3_CODEPAG.TabIndex = 24
        Me.txt_ODHG3_CODEPAG.ToolTipText = ""
        '
        'cmb_ODHG3_CODE_TEKN
        '
        Me.cmb_ODHG3_CODE_TEKN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ODHG3_CODE_TEKN.Items.AddRange(New Object() {"0.Χωρίς Διαχωρισμό", "1.Ναι (με παιδιά)", "2.Όχι (χωρίς παιδιά)"})
        Me.cmb_ODHG3_CODE_TEKN.Location = New System.Drawing.Point(77, 100)
        Me.cmb_ODHG3_CODE_TEKN.Name = "cmb_ODHG3_CODE_TEKN"
        Me.cmb_ODHG3_CODE_TEKN.Size = New System.Drawing.Size(154, 21)
        Me.cmb_ODHG3_CODE_TEKN.TabIndex = 25
        '
        'lbl_EPAGE_ODHG3_PERIGR
        '
        Me.lbl_EPAGE_ODHG3_PERIGR.BackColor = System.Drawing.Color.White
        Me.lbl_EPAGE_ODHG3_PERIGR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_EPAGE_ODHG3_PERIGR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_EPAGE_ODHG3_PERIGR.Location = New System.Drawing.Point(167, 75)
        Me.lbl_EPAGE_ODHG3_PERIGR.Name = "lbl_EPAGE_ODHG3_PERIGR"
        Me.lbl_EPAGE_ODHG3_PERIGR.Size = New System.Drawing.Size(152, 20)
        Me.lbl_EPAGE_ODHG3_PERIGR.TabIndex = 201
        Me.lbl_EPAGE_ODHG3_PERIGR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb_ODHG3_OIK_KATAST
        '
        Me.cmb_ODHG3_OIK_KATAST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ODHG3_OIK_KATAST.Items.AddRange(New Object() {"0.Χωρίς Διαχωρισμό", "1.Έγγαμος", "2.Άγαμος", "3.Διαζευγμένος", "4.Χήρος"})
        Me.cmb_ODHG3_OIK_KATAST.Location = New System.Drawing.Point(77, 124)
        Me.cmb_ODHG3_OIK_KATAST.Name = "cmb_ODHG3_OIK_KATAST"
        Me.cmb_ODHG3_OIK_KATAST.Size = New System.Drawing.Size(154, 21)
        Me.cmb_ODHG3_OIK_KATAST.TabIndex = 26
        '
        'cmb_ODHG3_FYLO
        '
        Me.cmb_ODHG3_FYLO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ODHG3_FYLO.Items.AddRange(New Object() {"0.Χωρίς Διαχωρισμό", "1.Άνδρας", "2.Γυναίκα"})
        Me.cmb_ODHG3_FYLO.Location = New System.Drawing.Point(165, 51)
        Me.cmb_ODHG3_FYLO.Name = "cmb_ODHG3_FYLO"
        Me.cmb_ODHG3_FYLO.Size = New System.Drawing.Size(154, 21)
        Me.cmb_ODHG3_FYLO.TabIndex = 23
        '
        'Label50
        '
        Me.Label50.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label50.Location = New System.Drawing.Point(130, 53)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(37, 16)
        Me.Label50.TabIndex = 203
        Me.Label50.Text = "Φύλο"
        '
        'chk_PEL_ODHG_IDIOS
        '
        Me.chk_PEL_ODHG_IDIOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chk_PEL_ODHG_IDIOS.Location = New System.Drawing.Point(8, 27)
        Me.chk_PEL_ODHG_IDIOS.Name = "chk_PEL_ODHG_IDIOS"
        Me.chk_PEL_ODHG_IDIOS.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chk_PEL_ODHG_IDIOS.Size = New System.Drawing.Size(179, 21)
        Me.chk_PEL_ODHG_IDIOS.TabIndex = 0
        Me.chk_PEL_ODHG_IDIOS.Text = "Ο Πελάτης είναι ο 1ος Οδηγός"
        Me.chk_PEL_ODHG_IDIOS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmPELATHS
        '
        Me.frmPELATHS.Controls.Add(Me.cmdSAVEPEL)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_ADT)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_MOBILE)
        Me.frmPELATHS.Controls.Add(Me.Label18)
        Me.frmPELATHS.Controls.Add(Me.cmb_PEL_OIK_KATAST)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_FAX)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_DOY_ONOM)
        Me.frmPELATHS.Controls.Add(Me.Label16)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_AFM)
        Me.frmPELATHS.Controls.Add(Me.Label15)
        Me.frmPELATHS.Controls.Add(Me.Label40)
        Me.frmPELATHS.Controls.Add(Me.cmb_PEL_CODE_TEKN)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_PERIOX)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_ODARI)
        Me.frmPELATHS.Controls.Add(Me.Label13)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_ODOS)
        Me.frmPELATHS.Controls.Add(Me.Label12)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_PATRON)
        Me.frmPELATHS.Controls.Add(Me.Label10)
        Me.frmPELATHS.Controls.Add(Me.Label1)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_THLEF)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_TAXKO)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_CIF)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_ONOM)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_POLIS)
        Me.frmPELATHS.Controls.Add(Me.Label2)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_ARI_DIPLOM)
        Me.frmPELATHS.Controls.Add(Me.Label7)
        Me.frmPELATHS.Controls.Add(Me.Label9)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_HM_ADEIAS)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_EPON)
        Me.frmPELATHS.Controls.Add(Me.Label3)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_HMGEN)
        Me.frmPELATHS.Controls.Add(Me.Label20)
        Me.frmPELATHS.Controls.Add(Me.Label28)
        Me.frmPELATHS.Controls.Add(Me.Label11)
        Me.frmPELATHS.Controls.Add(Me.Label38)
        Me.frmPELATHS.Controls.Add(Me.cmb_PEL_FYLO)
        Me.frmPELATHS.Controls.Add(Me.Label17)
        Me.frmPELATHS.Controls.Add(Me.Label14)
        Me.frmPELATHS.Controls.Add(Me.lbl_EPAGE_PERIGR)
        Me.frmPELATHS.Controls.Add(Me.Label8)
        Me.frmPELATHS.Controls.Add(Me.txt_PEL_CODEPAG)
        Me.frmPELATHS.Controls.Add(Me.Label5)
        Me.frmPELATHS.Controls.Add(Me.Label4)
        Me.frmPELATHS.Controls.Add(Me.Label41)
        Me.frmPELATHS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.frmPELATHS.ForeColor = System.Drawing.Color.Maroon
        Me.frmPELATHS.Location = New System.Drawing.Point(1, 67)
        Me.frmPELATHS.Name = "frmPELATHS"
        Me.frmPELATHS.Size = New System.Drawing.Size(400, 336)
        Me.frmPELATHS.TabIndex = 1
        Me.frmPELATHS.TabStop = False
        Me.frmPELATHS.Text = "Στοιχεία Πελάτη"
        '
        'cmdSAVEPEL
        '
        Me.cmdSAVEPEL.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.cmdSAVEPEL.Image = CType(resources.GetObject("cmdSAVEPEL.Image"), System.Drawing.Image)
        Me.cmdSAVEPEL.Location = New System.Drawing.Point(232, 16)
        Me.cmdSAVEPEL.Name = "cmdSAVEPEL"
        Me.cmdSAVEPEL.Size = New System.Drawing.Size(160, 23)
        Me.cmdSAVEPEL.TabIndex = 193
        Me.cmdSAVEPEL.Text = "Αποθήκευση Πελάτη"
        Me.cmdSAVEPEL.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdSAVEPEL.UseVisualStyleBackColor = True
        Me.cmdSAVEPEL.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Black
        '
        'txt_PEL_ADT
        '
        Me.txt_PEL_ADT.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_ADT.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_ADT.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NONE
        Me.txt_PEL_ADT.F4Zoom = False
        Me.txt_PEL_ADT.F8F4Zoom = False
        Me.txt_PEL_ADT.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_ADT.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_ADT.Location = New System.Drawing.Point(232, 164)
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
        Me.txt_PEL_ADT.Size = New System.Drawing.Size(160, 20)
        Me.txt_PEL_ADT.TabIndex = 10
        Me.txt_PEL_ADT.ToolTipText = ""
        '
        'txt_PEL_MOBILE
        '
        Me.txt_PEL_MOBILE.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_MOBILE.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_MOBILE.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NONE
        Me.txt_PEL_MOBILE.F4Zoom = False
        Me.txt_PEL_MOBILE.F8F4Zoom = False
        Me.txt_PEL_MOBILE.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_MOBILE.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_MOBILE.Location = New System.Drawing.Point(72, 264)
        Me.txt_PEL_MOBILE.MaxLength = 25
        Me.txt_PEL_MOBILE.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_MOBILE.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_PEL_MOBILE.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_MOBILE.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_MOBILE.MyMultiLine = False
        Me.txt_PEL_MOBILE.MyText = ""
        Me.txt_PEL_MOBILE.Name = "txt_PEL_MOBILE"
        Me.txt_PEL_MOBILE.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_MOBILE.Read_Only = False
        Me.txt_PEL_MOBILE.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_MOBILE.Size = New System.Drawing.Size(158, 20)
        Me.txt_PEL_MOBILE.TabIndex = 16
        Me.txt_PEL_MOBILE.ToolTipText = ""
        '
        'Label18
        '
        Me.Label18.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label18.Location = New System.Drawing.Point(7, 266)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(41, 16)
        Me.Label18.TabIndex = 172
        Me.Label18.Text = "Κινητό"
        '
        'cmb_PEL_OIK_KATAST
        '
        Me.cmb_PEL_OIK_KATAST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PEL_OIK_KATAST.Items.AddRange(New Object() {"0.Χωρίς Διαχωρισμό", "1.Έγγαμος", "2.Άγαμος", "3.Διαζευγμένος", "4.Χήρος"})
        Me.cmb_PEL_OIK_KATAST.Location = New System.Drawing.Point(263, 288)
        Me.cmb_PEL_OIK_KATAST.Name = "cmb_PEL_OIK_KATAST"
        Me.cmb_PEL_OIK_KATAST.Size = New System.Drawing.Size(129, 21)
        Me.cmb_PEL_OIK_KATAST.TabIndex = 19
        '
        'txt_PEL_FAX
        '
        Me.txt_PEL_FAX.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_FAX.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_FAX.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NONE
        Me.txt_PEL_FAX.F4Zoom = False
        Me.txt_PEL_FAX.F8F4Zoom = False
        Me.txt_PEL_FAX.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_FAX.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_FAX.Location = New System.Drawing.Point(276, 238)
        Me.txt_PEL_FAX.MaxLength = 25
        Me.txt_PEL_FAX.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_FAX.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_PEL_FAX.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_FAX.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_FAX.MyMultiLine = False
        Me.txt_PEL_FAX.MyText = ""
        Me.txt_PEL_FAX.Name = "txt_PEL_FAX"
        Me.txt_PEL_FAX.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_FAX.Read_Only = False
        Me.txt_PEL_FAX.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_FAX.Size = New System.Drawing.Size(116, 20)
        Me.txt_PEL_FAX.TabIndex = 15
        Me.txt_PEL_FAX.ToolTipText = ""
        '
        'txt_PEL_DOY_ONOM
        '
        Me.txt_PEL_DOY_ONOM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_DOY_ONOM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_DOY_ONOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NONE
        Me.txt_PEL_DOY_ONOM.F4Zoom = False
        Me.txt_PEL_DOY_ONOM.F8F4Zoom = False
        Me.txt_PEL_DOY_ONOM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_DOY_ONOM.ForeColor = System.Drawing.Color.White
        Me.txt_PEL_DOY_ONOM.Location = New System.Drawing.Point(232, 188)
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
        Me.txt_PEL_DOY_ONOM.Size = New System.Drawing.Size(160, 20)
        Me.txt_PEL_DOY_ONOM.TabIndex = 12
        Me.txt_PEL_DOY_ONOM.ToolTipText = ""
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label16.Location = New System.Drawing.Point(200, 190)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 16)
        Me.Label16.TabIndex = 170
        Me.Label16.Text = "ΔΟΥ"
        '
        'txt_PEL_AFM
        '
        Me.txt_PEL_AFM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_AFM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_AFM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NUMERIC_ONLY
        Me.txt_PEL_AFM.F4Zoom = False
        Me.txt_PEL_AFM.F8F4Zoom = False
        Me.txt_PEL_AFM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_AFM.Location = New System.Drawing.Point(72, 188)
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
        Me.txt_PEL_AFM.Size = New System.Drawing.Size(118, 20)
        Me.txt_PEL_AFM.TabIndex = 11
        Me.txt_PEL_AFM.ToolTipText = ""
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label15.Location = New System.Drawing.Point(7, 190)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(42, 13)
        Me.Label15.TabIndex = 169
        Me.Label15.Text = "Α.Φ.Μ."
        '
        'Label40
        '
        Me.Label40.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label40.Location = New System.Drawing.Point(7, 290)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(41, 16)
        Me.Label40.TabIndex = 191
        Me.Label40.Text = "Τέκνα"
        '
        'cmb_PEL_CODE_TEKN
        '
        Me.cmb_PEL_CODE_TEKN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PEL_CODE_TEKN.Items.AddRange(New Object() {"0.Χωρίς Διαχωρισμό", "1.Ναι (με παιδιά)", "2.Όχι (χωρίς παιδιά)"})
        Me.cmb_PEL_CODE_TEKN.Location = New System.Drawing.Point(72, 288)
        Me.cmb_PEL_CODE_TEKN.Name = "cmb_PEL_CODE_TEKN"
        Me.cmb_PEL_CODE_TEKN.Size = New System.Drawing.Size(128, 21)
        Me.cmb_PEL_CODE_TEKN.TabIndex = 18
        '
        'txt_PEL_PERIOX
        '
        Me.txt_PEL_PERIOX.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_PERIOX.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_PERIOX.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NONE
        Me.txt_PEL_PERIOX.F4Zoom = False
        Me.txt_PEL_PERIOX.F8F4Zoom = False
        Me.txt_PEL_PERIOX.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_PERIOX.ForeColor = System.Drawing.Color.Black
        Me.txt_PEL_PERIOX.Location = New System.Drawing.Point(192, 140)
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
    End Sub


End Class
