Partial Public Class frm_PYRSYNTOMH_NEW
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_PYRSYNTOMH_NEW))
        '
        'Label10
        '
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
        Me.frmSYNERGA.Location = New System.Drawing.Point(2, 5)
        Me.frmSYNERGA.Name = "frmSYNERGA"
        Me.frmSYNERGA.Size = New System.Drawing.Size(401, 40)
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
        Me.txt_CAR_ASF_PRA_SYNERGA.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllCharacters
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
        'frmBOITHXWR
        '
        Me.frmBOITHXWR.Controls.Add(Me.C1BoithXorGrid)
        Me.frmBOITHXWR.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.frmBOITHXWR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmBOITHXWR.Location = New System.Drawing.Point(404, 224)
        Me.frmBOITHXWR.Name = "frmBOITHXWR"
        Me.frmBOITHXWR.Size = New System.Drawing.Size(342, 161)
        Me.frmBOITHXWR.TabIndex = 2
        Me.frmBOITHXWR.TabStop = False
        Me.frmBOITHXWR.Text = "Βοηθητικοί Χώροι"
        Me.frmBOITHXWR.Visible = False
        '
        'C1BoithXorGrid
        '
        Me.C1BoithXorGrid.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1BoithXorGrid.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.C1BoithXorGrid.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.Flat
        Me.C1BoithXorGrid.ColumnInfo = "1,1,0,0,0,90,Columns:0{Width:40;AllowDragging:False;}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.C1BoithXorGrid.ExtendLastCol = True
        Me.C1BoithXorGrid.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1BoithXorGrid.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.C1BoithXorGrid.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.C1BoithXorGrid.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.C1BoithXorGrid.Location = New System.Drawing.Point(8, DIAFKLADOS)
        Me.C1BoithXorGrid.Name = "C1BoithXorGrid"
        Me.C1BoithXorGrid.Rows.DefaultSize = DIAFKLADOS
        Me.C1BoithXorGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.C1BoithXorGrid.ShowCursor = True
        Me.C1BoithXorGrid.Size = New System.Drawing.Size(329, 128)
        Me.C1BoithXorGrid.StyleInfo = resources.GetString("C1BoithXorGrid.StyleInfo")
        Me.C1BoithXorGrid.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.C1BoithXorGrid.TabIndex = 0
        Me.C1BoithXorGrid.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.SimpleLeaf
        Me.C1BoithXorGrid.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Black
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
        Me.IRPStandardToolBar.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Silver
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
        Me.C1CommandHolder.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Silver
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
        Me.txt_TODAYS_DATE.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.NumericOnly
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
        Me.tabMASTER.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.tabMASTER.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Silver
        '
        'tab_PYR_ASF_BAS
        '
        Me.tab_PYR_ASF_BAS.Controls.Add(Me.frmKATSYMBAS)
        Me.tab_PYR_ASF_BAS.Controls.Add(Me.frmKALYPSEIS)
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
        Me.tab_PYR_ASF_LOIPA.Controls.Add(Me.frmPELATHS)
        Me.tab_PYR_ASF_LOIPA.Controls.Add(Me.frmBOITHXWR)
        Me.tab_PYR_ASF_LOIPA.Controls.Add(Me.frmSYNERGA)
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
        Me.frmAKSIES.ResumeLayout(False)
        Me.frmDEMCOADDKAL.ResumeLayout(False)
        Me.frmPROSTPYR.ResumeLayout(False)
        Me.frmPROSTKLOP.ResumeLayout(False)
        Me.frmKALYPSEIS.ResumeLayout(False)
        Me.frm_EKPTOS.ResumeLayout(False)
        Me.frm_EPIVAR.ResumeLayout(False)
        Me.frmSTOIXEIAASFAL.ResumeLayout(False)
        Me.frmSTOIXEIAODOY.ResumeLayout(False)
        Me.frmPELATHS.ResumeLayout(False)
        Me.frmSYNERGA.ResumeLayout(False)
        Me.frmBOITHXWR.ResumeLayout(False)
        CType(Me.C1BoithXorGrid, System.ComponentModel.ISupportInitialize).EndInit()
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

#End Region

End Class
