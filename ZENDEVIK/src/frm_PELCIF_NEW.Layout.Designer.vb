Option Strict Off
Option Explicit On

Partial Class frm_PELCIF_NEW
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_PELCIF_NEW))
        Me.frmKey = New System.Windows.Forms.GroupBox
        Me.txt_PEL_CIF = New PACONTROLS.txtMyString
        Me.Label8 = New System.Windows.Forms.Label
        Me.frmDetails = New System.Windows.Forms.GroupBox
        Me.cmdTBLDelete = New C1.Win.C1Input.C1Button
        Me.cmdTBLInsert = New C1.Win.C1Input.C1Button
        Me.C1OximGrid = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.txt_PEL_ARI_DIPLOM = New PACONTROLS.txtMyString
        Me.Label19 = New System.Windows.Forms.Label
        Me.txt_PEL_HM_ADEIAS = New PACONTROLS.txtMyDate
        Me.txt_PEL_HMGEN = New PACONTROLS.txtMyDate
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.cmb_PEL_CODE_TEKN = New System.Windows.Forms.ComboBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.cmb_PEL_OIK_KATAST = New System.Windows.Forms.ComboBox
        Me.cmb_PEL_FYLO = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.frmSXOLIA = New System.Windows.Forms.GroupBox
        Me.txt_PEL_SXOLIA = New PACONTROLS.txtMyString
        Me.txt_PEL_SYSTINON = New PACONTROLS.txtMyString
        Me.Label6 = New System.Windows.Forms.Label
        Me.lbl_EPAGE_PERIGR = New System.Windows.Forms.Label
        Me.txt_PEL_CODEPAG = New PACONTROLS.txtMyString
        Me.Label5 = New System.Windows.Forms.Label
        Me.txt_PEL_ADT = New PACONTROLS.txtMyString
        Me.Label4 = New System.Windows.Forms.Label
        Me.txt_PEL_MOBILE = New PACONTROLS.txtMyString
        Me.Label18 = New System.Windows.Forms.Label
        Me.txt_PEL_FAX = New PACONTROLS.txtMyString
        Me.txt_PEL_DOY_ONOM = New PACONTROLS.txtMyString
        Me.Label16 = New System.Windows.Forms.Label
        Me.txt_PEL_AFM = New PACONTROLS.txtMyString
        Me.Label15 = New System.Windows.Forms.Label
        Me.txt_PEL_PERIOX = New PACONTROLS.txtMyString
        Me.txt_PEL_ODARI = New PACONTROLS.txtMyString
        Me.Label13 = New System.Windows.Forms.Label
        Me.txt_PEL_ODOS = New PACONTROLS.txtMyString
        Me.Label12 = New System.Windows.Forms.Label
        Me.txt_PEL_PATRON = New PACONTROLS.txtMyString
        Me.txt_PEL_THLEF = New PACONTROLS.txtMyString
        Me.txt_PEL_TAXKO = New PACONTROLS.txtMyString
        Me.txt_PEL_POLIS = New PACONTROLS.txtMyString
        Me.txt_PEL_ONOM = New PACONTROLS.txtMyString
        Me.txt_PEL_EPON = New PACONTROLS.txtMyString
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.lblOXHMATA = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1CommandHolder = New C1.Win.C1Command.C1CommandHolder
        Me.cmdDisplay = New C1.Win.C1Command.C1Command
        Me.cmdInsert = New C1.Win.C1Command.C1Command
        Me.cmdModify = New C1.Win.C1Command.C1Command
        Me.cmdSave = New C1.Win.C1Command.C1Command
        Me.cmdDelete = New C1.Win.C1Command.C1Command
        Me.cmdPrint = New C1.Win.C1Command.C1Command
        Me.cmdExit = New C1.Win.C1Command.C1Command
        Me.cmdAccept = New C1.Win.C1Command.C1Command
        Me.cmdFirst = New C1.Win.C1Command.C1Command
        Me.cmdPrevious = New C1.Win.C1Command.C1Command
        Me.cmdNext = New C1.Win.C1Command.C1Command
        Me.cmdLast = New C1.Win.C1Command.C1Command
        Me.C1ContextMenu = New C1.Win.C1Command.C1ContextMenu
        Me.C1CommandLink5 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink6 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink7 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink8 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink10 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink24 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink12 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink14 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink20 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink21 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink22 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink23 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink27 = New C1.Win.C1Command.C1CommandLink
        Me.cmdExportList = New C1.Win.C1Command.C1Command
        Me.C1CommandLink28 = New C1.Win.C1Command.C1CommandLink
        Me.cmdImportList = New C1.Win.C1Command.C1Command
        Me.C1CommandDock = New C1.Win.C1Command.C1CommandDock
        Me.FENMEDORStandardToolBar = New C1.Win.C1Command.C1ToolBar
        Me.C1CommandLink1 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink3 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink2 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink4 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink9 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink15 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink11 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink19 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink13 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink16 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink17 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink18 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink26 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink25 = New C1.Win.C1Command.C1CommandLink
        Me.frmKey.SuspendLayout()
        Me.frmDetails.SuspendLayout()
        CType(Me.C1OximGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmSXOLIA.SuspendLayout()
        CType(Me.C1CommandHolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CommandDock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1CommandDock.SuspendLayout()
        Me.SuspendLayout()
        '
        'frmKey
        '
        Me.frmKey.Controls.Add(Me.txt_PEL_CIF)
        Me.frmKey.Controls.Add(Me.Label8)
        Me.frmKey.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmKey.Location = New System.Drawing.Point(2, 24)
        Me.frmKey.Name = "frmKey"
        Me.frmKey.Size = New System.Drawing.Size(750, 34)
        Me.frmKey.TabIndex = 0
        Me.frmKey.TabStop = False
        '
        'txt_PEL_CIF
        '
        Me.txt_PEL_CIF.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_CIF.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_CIF.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NUMERICS_ONLY
        Me.txt_PEL_CIF.F4Zoom = True
        Me.txt_PEL_CIF.F8F4Zoom = False
        Me.txt_PEL_CIF.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_CIF.Location = New System.Drawing.Point(112, 8)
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
        Me.txt_PEL_CIF.Size = New System.Drawing.Size(81, 20)
        Me.txt_PEL_CIF.TabIndex = 0
        Me.txt_PEL_CIF.ToolTipText = ""
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(6, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 14)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Κωδικός Πελάτη"
        '
        'frmDetails
        '
        Me.frmDetails.Controls.Add(Me.cmdTBLDelete)
        Me.frmDetails.Controls.Add(Me.cmdTBLInsert)
        Me.frmDetails.Controls.Add(Me.C1OximGrid)
        Me.frmDetails.Controls.Add(Me.txt_PEL_ARI_DIPLOM)
        Me.frmDetails.Controls.Add(Me.Label19)
        Me.frmDetails.Controls.Add(Me.txt_PEL_HM_ADEIAS)
        Me.frmDetails.Controls.Add(Me.txt_PEL_HMGEN)
        Me.frmDetails.Controls.Add(Me.Label42)
        Me.frmDetails.Controls.Add(Me.Label40)
        Me.frmDetails.Controls.Add(Me.cmb_PEL_CODE_TEKN)
        Me.frmDetails.Controls.Add(Me.Label41)
        Me.frmDetails.Controls.Add(Me.cmb_PEL_OIK_KATAST)
        Me.frmDetails.Controls.Add(Me.cmb_PEL_FYLO)
        Me.frmDetails.Controls.Add(Me.Label17)
        Me.frmDetails.Controls.Add(Me.Label14)
        Me.frmDetails.Controls.Add(Me.frmSXOLIA)
        Me.frmDetails.Controls.Add(Me.txt_PEL_SYSTINON)
        Me.frmDetails.Controls.Add(Me.Label6)
        Me.frmDetails.Controls.Add(Me.lbl_EPAGE_PERIGR)
        Me.frmDetails.Controls.Add(Me.txt_PEL_CODEPAG)
        Me.frmDetails.Controls.Add(Me.Label5)
        Me.frmDetails.Controls.Add(Me.txt_PEL_ADT)
        Me.frmDetails.Controls.Add(Me.Label4)
        Me.frmDetails.Controls.Add(Me.txt_PEL_MOBILE)
        Me.frmDetails.Controls.Add(Me.Label18)
        Me.frmDetails.Controls.Add(Me.txt_PEL_FAX)
        Me.frmDetails.Controls.Add(Me.txt_PEL_DOY_ONOM)
        Me.frmDetails.Controls.Add(Me.Label16)
        Me.frmDetails.Controls.Add(Me.txt_PEL_AFM)
        Me.frmDetails.Controls.Add(Me.Label15)
        Me.frmDetails.Controls.Add(Me.txt_PEL_PERIOX)
        Me.frmDetails.Controls.Add(Me.txt_PEL_ODARI)
        Me.frmDetails.Controls.Add(Me.Label13)
        Me.frmDetails.Controls.Add(Me.txt_PEL_ODOS)
        Me.frmDetails.Controls.Add(Me.Label12)
        Me.frmDetails.Controls.Add(Me.txt_PEL_PATRON)
        Me.frmDetails.Controls.Add(Me.txt_PEL_THLEF)
        Me.frmDetails.Controls.Add(Me.txt_PEL_TAXKO)
        Me.frmDetails.Controls.Add(Me.txt_PEL_POLIS)
        Me.frmDetails.Controls.Add(Me.txt_PEL_ONOM)
        Me.frmDetails.Controls.Add(Me.txt_PEL_EPON)
        Me.frmDetails.Controls.Add(Me.Label3)
        Me.frmDetails.Controls.Add(Me.Label2)
        Me.frmDetails.Controls.Add(Me.Label1)
        Me.frmDetails.Controls.Add(Me.Label11)
        Me.frmDetails.Controls.Add(Me.Label9)
        Me.frmDetails.Controls.Add(Me.Label28)
        Me.frmDetails.Controls.Add(Me.lblOXHMATA)
        Me.frmDetails.Controls.Add(Me.Label10)
        Me.frmDetails.Controls.Add(Me.Label38)
        Me.frmDetails.Location = New System.Drawing.Point(2, 58)
        Me.frmDetails.Name = "frmDetails"
        Me.frmDetails.Size = New System.Drawing.Size(750, 390)
        Me.frmDetails.TabIndex = 1
        Me.frmDetails.TabStop = False
        '
        'cmdTBLDelete
        '
        Me.cmdTBLDelete.Image = CType(resources.GetObject("cmdTBLDelete.Image"), System.Drawing.Image)
        Me.cmdTBLDelete.Location = New System.Drawing.Point(160, 264)
        Me.cmdTBLDelete.Name = "cmdTBLDelete"
        Me.cmdTBLDelete.Size = New System.Drawing.Size(27, 27)
        Me.cmdTBLDelete.TabIndex = 157
        Me.ToolTip1.SetToolTip(Me.cmdTBLDelete, "Αφαίρεση Οχήματος [Delete] ")
        Me.cmdTBLDelete.UseVisualStyleBackColor = True
        Me.cmdTBLDelete.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Black
        Me.cmdTBLDelete.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Black
        '
        'cmdTBLInsert
        '
        Me.cmdTBLInsert.Image = CType(resources.GetObject("cmdTBLInsert.Image"), System.Drawing.Image)
        Me.cmdTBLInsert.Location = New System.Drawing.Point(128, 264)
        Me.cmdTBLInsert.Name = "cmdTBLInsert"
        Me.cmdTBLInsert.Size = New System.Drawing.Size(27, 27)
        Me.cmdTBLInsert.TabIndex = 156
        Me.ToolTip1.SetToolTip(Me.cmdTBLInsert, "Εισαγωγή Οχήματος [Insert] ")
        Me.cmdTBLInsert.UseVisualStyleBackColor = True
        Me.cmdTBLInsert.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Black
        Me.cmdTBLInsert.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Black
        '
        'C1OximGrid
        '
        Me.C1OximGrid.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.C1OximGrid.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.C1OximGrid.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1OximGrid.BackColor = System.Drawing.Color.DarkGray
        Me.C1OximGrid.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.Flat
        Me.C1OximGrid.ColumnInfo = "1,1,0,0,0,90,Columns:0{Width:40;AllowDragging:False;}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.C1OximGrid.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.C1OximGrid.ExtendLastCol = True
        Me.C1OximGrid.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1OximGrid.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.C1OximGrid.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.C1OximGrid.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.C1OximGrid.Location = New System.Drawing.Point(3, 295)
        Me.C1OximGrid.Name = "C1OximGrid"
        Me.C1OximGrid.Rows.DefaultSize = 18
        Me.C1OximGrid.ShowCursor = True
        Me.C1OximGrid.Size = New System.Drawing.Size(744, 92)
        Me.C1OximGrid.StyleInfo = resources.GetString("C1OximGrid.StyleInfo")
        Me.C1OximGrid.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.C1OximGrid.TabIndex = 25
        Me.C1OximGrid.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.SimpleLeaf
        Me.C1OximGrid.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Silver
        '
        'txt_PEL_ARI_DIPLOM
        '
        Me.txt_PEL_ARI_DIPLOM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_ARI_DIPLOM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_ARI_DIPLOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.ALL
        Me.txt_PEL_ARI_DIPLOM.F4Zoom = False
        Me.txt_PEL_ARI_DIPLOM.F8F4Zoom = False
        Me.txt_PEL_ARI_DIPLOM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_ARI_DIPLOM.Location = New System.Drawing.Point(548, 222)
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
        Me.txt_PEL_ARI_DIPLOM.Size = New System.Drawing.Size(158, 20)
        Me.txt_PEL_ARI_DIPLOM.TabIndex = 22
        Me.txt_PEL_ARI_DIPLOM.ToolTipText = ""
        '
        'Label19
        '
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(470, 224)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(57, 16)
        Me.Label19.TabIndex = 155
        Me.Label19.Text = "Αρ.Διπλ."
        '
        'txt_PEL_HM_ADEIAS
        '
        Me.txt_PEL_HM_ADEIAS.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_HM_ADEIAS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_HM_ADEIAS.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.NUMERICS_ONLY
        Me.txt_PEL_HM_ADEIAS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_HM_ADEIAS.Force_Input_Date = False
        Me.txt_PEL_HM_ADEIAS.Location = New System.Drawing.Point(548, 175)
        Me.txt_PEL_HM_ADEIAS.MaxLength = 10
        Me.txt_PEL_HM_ADEIAS.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_HM_ADEIAS.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_HM_ADEIAS.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_HM_ADEIAS.MyText = "00/00/0000"
        Me.txt_PEL_HM_ADEIAS.Name = "txt_PEL_HM_ADEIAS"
        Me.txt_PEL_HM_ADEIAS.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_HM_ADEIAS.Read_Only = False
        Me.txt_PEL_HM_ADEIAS.Size = New System.Drawing.Size(86, 20)
        Me.txt_PEL_HM_ADEIAS.TabIndex = 20
        Me.txt_PEL_HM_ADEIAS.ToolTipText = ""
        '
        'txt_PEL_HMGEN
        '
        Me.txt_PEL_HMGEN.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_HMGEN.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_HMGEN.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.NUMERICS_ONLY
        Me.txt_PEL_HMGEN.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_HMGEN.Force_Input_Date = False
        Me.txt_PEL_HMGEN.Location = New System.Drawing.Point(548, 198)
        Me.txt_PEL_HMGEN.MaxLength = 10
        Me.txt_PEL_HMGEN.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_HMGEN.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_HMGEN.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_HMGEN.MyText = "00/00/0000"
        Me.txt_PEL_HMGEN.Name = "txt_PEL_HMGEN"
        Me.txt_PEL_HMGEN.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_HMGEN.Read_Only = False
        Me.txt_PEL_HMGEN.Size = New System.Drawing.Size(86, 20)
        Me.txt_PEL_HMGEN.TabIndex = 21
        Me.txt_PEL_HMGEN.ToolTipText = ""
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.SystemColors.Control
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label42.Location = New System.Drawing.Point(470, 200)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(66, 16)
        Me.Label42.TabIndex = 141
        Me.Label42.Text = "Ημ. Γενν."
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label40.Location = New System.Drawing.Point(2, 226)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(36, 13)
        Me.Label40.TabIndex = 140
        Me.Label40.Text = "Τέκνα"
        '
        'cmb_PEL_CODE_TEKN
        '
        Me.cmb_PEL_CODE_TEKN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PEL_CODE_TEKN.Items.AddRange(New Object() {"0.Χωρίς Διαχωρισμό", "1.Ναι (με παιδιά)", "2.Όχι (χωρίς παιδιά)"})
        Me.cmb_PEL_CODE_TEKN.Location = New System.Drawing.Point(59, 222)
        Me.cmb_PEL_CODE_TEKN.Name = "cmb_PEL_CODE_TEKN"
        Me.cmb_PEL_CODE_TEKN.Size = New System.Drawing.Size(128, 21)
        Me.cmb_PEL_CODE_TEKN.TabIndex = 17
        '
        'Label41
        '
        Me.Label41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label41.Location = New System.Drawing.Point(234, 226)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(66, 13)
        Me.Label41.TabIndex = 139
        Me.Label41.Text = "Οικ.Κατάστ."
        '
        'cmb_PEL_OIK_KATAST
        '
        Me.cmb_PEL_OIK_KATAST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PEL_OIK_KATAST.Items.AddRange(New Object() {"0.Χωρίς Διαχωρισμό", "1.Έγγαμος", "2.Άγαμος", "3.Διαζευγμένος", "4.Χήρος"})
        Me.cmb_PEL_OIK_KATAST.Location = New System.Drawing.Point(311, 222)
        Me.cmb_PEL_OIK_KATAST.Name = "cmb_PEL_OIK_KATAST"
        Me.cmb_PEL_OIK_KATAST.Size = New System.Drawing.Size(150, 21)
        Me.cmb_PEL_OIK_KATAST.TabIndex = 18
        '
        'cmb_PEL_FYLO
        '
        Me.cmb_PEL_FYLO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PEL_FYLO.Items.AddRange(New Object() {"0.Χωρίς Διαχωρισμό", "1.Άνδρας", "2.Γυναίκα"})
        Me.cmb_PEL_FYLO.Location = New System.Drawing.Point(363, 36)
        Me.cmb_PEL_FYLO.Name = "cmb_PEL_FYLO"
        Me.cmb_PEL_FYLO.Size = New System.Drawing.Size(100, 21)
        Me.cmb_PEL_FYLO.TabIndex = 3
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(2, 202)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(26, 13)
        Me.Label17.TabIndex = 41
        Me.Label17.Text = "FAX"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(2, 106)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 13)
        Me.Label14.TabIndex = 34
        Me.Label14.Text = "Περιοχή"
        '
        'frmSXOLIA
        '
        Me.frmSXOLIA.Controls.Add(Me.txt_PEL_SXOLIA)
        Me.frmSXOLIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmSXOLIA.Location = New System.Drawing.Point(467, 7)
        Me.frmSXOLIA.Name = "frmSXOLIA"
        Me.frmSXOLIA.Size = New System.Drawing.Size(280, 168)
        Me.frmSXOLIA.TabIndex = 19
        Me.frmSXOLIA.TabStop = False
        Me.frmSXOLIA.Text = "Σχόλια-Παρατηρήσεις"
        '
        'txt_PEL_SXOLIA
        '
        Me.txt_PEL_SXOLIA.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_SXOLIA.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_SXOLIA.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.ALL
        Me.txt_PEL_SXOLIA.F4Zoom = False
        Me.txt_PEL_SXOLIA.F8F4Zoom = False
        Me.txt_PEL_SXOLIA.FocusColor = System.Drawing.Color.Empty
        Me.txt_PEL_SXOLIA.Location = New System.Drawing.Point(2, 16)
        Me.txt_PEL_SXOLIA.MaxLength = 200
        Me.txt_PEL_SXOLIA.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_SXOLIA.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_PEL_SXOLIA.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_SXOLIA.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_SXOLIA.MyMultiLine = True
        Me.txt_PEL_SXOLIA.MyText = ""
        Me.txt_PEL_SXOLIA.Name = "txt_PEL_SXOLIA"
        Me.txt_PEL_SXOLIA.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_SXOLIA.Read_Only = False
        Me.txt_PEL_SXOLIA.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_SXOLIA.Size = New System.Drawing.Size(276, 148)
        Me.txt_PEL_SXOLIA.TabIndex = 0
        Me.txt_PEL_SXOLIA.ToolTipText = ""
        '
        'txt_PEL_SYSTINON
        '
        Me.txt_PEL_SYSTINON.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_SYSTINON.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_SYSTINON.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.ALL
        Me.txt_PEL_SYSTINON.F4Zoom = False
        Me.txt_PEL_SYSTINON.F8F4Zoom = False
        Me.txt_PEL_SYSTINON.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_SYSTINON.Location = New System.Drawing.Point(311, 198)
        Me.txt_PEL_SYSTINON.MaxLength = 25
        Me.txt_PEL_SYSTINON.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_SYSTINON.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_PEL_SYSTINON.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_SYSTINON.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_SYSTINON.MyMultiLine = False
        Me.txt_PEL_SYSTINON.MyText = ""
        Me.txt_PEL_SYSTINON.Name = "txt_PEL_SYSTINON"
        Me.txt_PEL_SYSTINON.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_SYSTINON.Read_Only = False
        Me.txt_PEL_SYSTINON.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_SYSTINON.Size = New System.Drawing.Size(150, 20)
        Me.txt_PEL_SYSTINON.TabIndex = 16
        Me.txt_PEL_SYSTINON.ToolTipText = ""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(234, 202)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 13)
        Me.Label6.TabIndex = 52
        Me.Label6.Text = "Συστείνων"
        '
        'lbl_EPAGE_PERIGR
        '
        Me.lbl_EPAGE_PERIGR.BackColor = System.Drawing.Color.White
        Me.lbl_EPAGE_PERIGR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_EPAGE_PERIGR.ForeColor = System.Drawing.Color.Blue
        Me.lbl_EPAGE_PERIGR.Location = New System.Drawing.Point(301, 149)
        Me.lbl_EPAGE_PERIGR.Name = "lbl_EPAGE_PERIGR"
        Me.lbl_EPAGE_PERIGR.Size = New System.Drawing.Size(160, 20)
        Me.lbl_EPAGE_PERIGR.TabIndex = 49
        Me.lbl_EPAGE_PERIGR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_PEL_CODEPAG
        '
        Me.txt_PEL_CODEPAG.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PEL_CODEPAG.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_CODEPAG.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NUMERICS_ONLY
        Me.txt_PEL_CODEPAG.F4Zoom = True
        Me.txt_PEL_CODEPAG.F8F4Zoom = False
        Me.txt_PEL_CODEPAG.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_CODEPAG.Location = New System.Drawing.Point(234, 149)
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
        Me.txt_PEL_CODEPAG.TabIndex = 12
        Me.txt_PEL_CODEPAG.ToolTipText = ""
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(166, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 15)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "Κωδ. Επαγγ."
        '
        'txt_PEL_ADT
        '
        Me.txt_PEL_ADT.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_ADT.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_ADT.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.ALL
        Me.txt_PEL_ADT.F4Zoom = False
        Me.txt_PEL_ADT.F8F4Zoom = False
        Me.txt_PEL_ADT.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_ADT.Location = New System.Drawing.Point(59, 149)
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
        Me.txt_PEL_ADT.Size = New System.Drawing.Size(85, 20)
        Me.txt_PEL_ADT.TabIndex = 11
        Me.txt_PEL_ADT.ToolTipText = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(2, 153)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = "Α.Δ.Τ."
        '
        'txt_PEL_MOBILE
        '
        Me.txt_PEL_MOBILE.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_MOBILE.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_MOBILE.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.ALL
        Me.txt_PEL_MOBILE.F4Zoom = False
        Me.txt_PEL_MOBILE.F8F4Zoom = False
        Me.txt_PEL_MOBILE.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_MOBILE.Location = New System.Drawing.Point(311, 175)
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
        Me.txt_PEL_MOBILE.Size = New System.Drawing.Size(150, 20)
        Me.txt_PEL_MOBILE.TabIndex = 14
        Me.txt_PEL_MOBILE.ToolTipText = ""
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(234, 179)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(38, 13)
        Me.Label18.TabIndex = 43
        Me.Label18.Text = "Κινητό"
        '
        'txt_PEL_FAX
        '
        Me.txt_PEL_FAX.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_FAX.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_FAX.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.ALL
        Me.txt_PEL_FAX.F4Zoom = False
        Me.txt_PEL_FAX.F8F4Zoom = False
        Me.txt_PEL_FAX.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_FAX.Location = New System.Drawing.Point(59, 198)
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
        Me.txt_PEL_FAX.Size = New System.Drawing.Size(158, 20)
        Me.txt_PEL_FAX.TabIndex = 15
        Me.txt_PEL_FAX.ToolTipText = ""
        '
        'txt_PEL_DOY_ONOM
        '
        Me.txt_PEL_DOY_ONOM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_DOY_ONOM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_DOY_ONOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.ALL
        Me.txt_PEL_DOY_ONOM.F4Zoom = False
        Me.txt_PEL_DOY_ONOM.F8F4Zoom = False
        Me.txt_PEL_DOY_ONOM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_DOY_ONOM.Location = New System.Drawing.Point(234, 124)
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
        Me.txt_PEL_DOY_ONOM.Size = New System.Drawing.Size(227, 20)
        Me.txt_PEL_DOY_ONOM.TabIndex = 10
        Me.txt_PEL_DOY_ONOM.ToolTipText = ""
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(166, 126)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(35, 16)
        Me.Label16.TabIndex = 38
        Me.Label16.Text = "Δ.Ο.Υ"
        '
        'txt_PEL_AFM
        '
        Me.txt_PEL_AFM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_AFM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_AFM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NUMERICS_ONLY
        Me.txt_PEL_AFM.F4Zoom = False
        Me.txt_PEL_AFM.F8F4Zoom = False
        Me.txt_PEL_AFM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_AFM.Location = New System.Drawing.Point(59, 124)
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
        Me.txt_PEL_AFM.Size = New System.Drawing.Size(85, 20)
        Me.txt_PEL_AFM.TabIndex = 9
        Me.txt_PEL_AFM.ToolTipText = ""
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(2, 128)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(42, 13)
        Me.Label15.TabIndex = 36
        Me.Label15.Text = "Α.Φ.Μ."
        '
        'txt_PEL_PERIOX
        '
        Me.txt_PEL_PERIOX.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_PERIOX.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_PERIOX.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.ALL
        Me.txt_PEL_PERIOX.F4Zoom = False
        Me.txt_PEL_PERIOX.F8F4Zoom = False
        Me.txt_PEL_PERIOX.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_PERIOX.Location = New System.Drawing.Point(59, 102)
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
        Me.txt_PEL_PERIOX.Size = New System.Drawing.Size(402, 20)
        Me.txt_PEL_PERIOX.TabIndex = 8
        Me.txt_PEL_PERIOX.ToolTipText = ""
        '
        'txt_PEL_ODARI
        '
        Me.txt_PEL_ODARI.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_ODARI.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_ODARI.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.ALL
        Me.txt_PEL_ODARI.F4Zoom = False
        Me.txt_PEL_ODARI.F8F4Zoom = False
        Me.txt_PEL_ODARI.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_ODARI.Location = New System.Drawing.Point(59, 81)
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
        Me.txt_PEL_ODARI.Size = New System.Drawing.Size(40, 20)
        Me.txt_PEL_ODARI.TabIndex = 5
        Me.txt_PEL_ODARI.ToolTipText = ""
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(2, 83)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(46, 16)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "Αριθμός"
        '
        'txt_PEL_ODOS
        '
        Me.txt_PEL_ODOS.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_ODOS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_ODOS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.ALL
        Me.txt_PEL_ODOS.F4Zoom = False
        Me.txt_PEL_ODOS.F8F4Zoom = False
        Me.txt_PEL_ODOS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_ODOS.Location = New System.Drawing.Point(59, 57)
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
        Me.txt_PEL_ODOS.Size = New System.Drawing.Size(402, 20)
        Me.txt_PEL_ODOS.TabIndex = 4
        Me.txt_PEL_ODOS.ToolTipText = ""
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(2, 61)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 13)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = "Οδός"
        '
        'txt_PEL_PATRON
        '
        Me.txt_PEL_PATRON.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_PATRON.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_PATRON.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.ALPHA_ONLY
        Me.txt_PEL_PATRON.F4Zoom = False
        Me.txt_PEL_PATRON.F8F4Zoom = False
        Me.txt_PEL_PATRON.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_PATRON.Location = New System.Drawing.Point(277, 36)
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
        Me.txt_PEL_PATRON.TabIndex = 2
        Me.txt_PEL_PATRON.ToolTipText = ""
        '
        'txt_PEL_THLEF
        '
        Me.txt_PEL_THLEF.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_THLEF.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_THLEF.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.ALL
        Me.txt_PEL_THLEF.F4Zoom = False
        Me.txt_PEL_THLEF.F8F4Zoom = False
        Me.txt_PEL_THLEF.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_THLEF.Location = New System.Drawing.Point(59, 175)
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
        Me.txt_PEL_THLEF.TabIndex = 13
        Me.txt_PEL_THLEF.ToolTipText = ""
        '
        'txt_PEL_TAXKO
        '
        Me.txt_PEL_TAXKO.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_TAXKO.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_TAXKO.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NUMERICS_ONLY
        Me.txt_PEL_TAXKO.F4Zoom = False
        Me.txt_PEL_TAXKO.F8F4Zoom = False
        Me.txt_PEL_TAXKO.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_TAXKO.Location = New System.Drawing.Point(398, 81)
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
        Me.txt_PEL_TAXKO.Size = New System.Drawing.Size(63, 20)
        Me.txt_PEL_TAXKO.TabIndex = 7
        Me.txt_PEL_TAXKO.ToolTipText = ""
        '
        'txt_PEL_POLIS
        '
        Me.txt_PEL_POLIS.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_POLIS.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_POLIS.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.ALL
        Me.txt_PEL_POLIS.F4Zoom = False
        Me.txt_PEL_POLIS.F8F4Zoom = False
        Me.txt_PEL_POLIS.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_POLIS.Location = New System.Drawing.Point(135, 81)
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
        Me.txt_PEL_POLIS.Size = New System.Drawing.Size(237, 20)
        Me.txt_PEL_POLIS.TabIndex = 6
        Me.txt_PEL_POLIS.ToolTipText = ""
        '
        'txt_PEL_ONOM
        '
        Me.txt_PEL_ONOM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_ONOM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_ONOM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.ALL
        Me.txt_PEL_ONOM.F4Zoom = False
        Me.txt_PEL_ONOM.F8F4Zoom = False
        Me.txt_PEL_ONOM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_ONOM.Location = New System.Drawing.Point(59, 36)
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
        Me.txt_PEL_ONOM.Size = New System.Drawing.Size(175, 20)
        Me.txt_PEL_ONOM.TabIndex = 1
        Me.txt_PEL_ONOM.ToolTipText = ""
        '
        'txt_PEL_EPON
        '
        Me.txt_PEL_EPON.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_EPON.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_EPON.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.ALL
        Me.txt_PEL_EPON.F4Zoom = False
        Me.txt_PEL_EPON.F8F4Zoom = False
        Me.txt_PEL_EPON.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_EPON.Location = New System.Drawing.Point(59, 13)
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
        Me.txt_PEL_EPON.Size = New System.Drawing.Size(402, 20)
        Me.txt_PEL_EPON.TabIndex = 0
        Me.txt_PEL_EPON.ToolTipText = ""
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(2, 177)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 16)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Τηλέφωνο"
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(103, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 16)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Πόλη"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(2, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 16)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Όνομα"
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(371, 83)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(26, 16)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Τ.Κ"
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(2, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 16)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Επίθετο"
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label28.Location = New System.Drawing.Point(470, 177)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(74, 16)
        Me.Label28.TabIndex = 144
        Me.Label28.Text = "Ημ.Έκδ.Διπλ."
        '
        'lblOXHMATA
        '
        Me.lblOXHMATA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOXHMATA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.lblOXHMATA.Location = New System.Drawing.Point(3, 261)
        Me.lblOXHMATA.Name = "lblOXHMATA"
        Me.lblOXHMATA.Size = New System.Drawing.Size(746, 35)
        Me.lblOXHMATA.TabIndex = 153
        Me.lblOXHMATA.Text = "Στοιχεία Οχημάτων"
        Me.lblOXHMATA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(233, 38)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 16)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "Πατρών."
        '
        'Label38
        '
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(329, 38)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(39, 16)
        Me.Label38.TabIndex = 137
        Me.Label38.Text = "Φύλο"
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Red
        Me.lblStatus.Location = New System.Drawing.Point(2, 447)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(750, 26)
        Me.lblStatus.TabIndex = 10
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'C1CommandHolder
        '
        Me.C1CommandHolder.Commands.Add(Me.cmdDisplay)
        Me.C1CommandHolder.Commands.Add(Me.cmdInsert)
        Me.C1CommandHolder.Commands.Add(Me.cmdModify)
        Me.C1CommandHolder.Commands.Add(Me.cmdSave)
        Me.C1CommandHolder.Commands.Add(Me.cmdDelete)
        Me.C1CommandHolder.Commands.Add(Me.cmdPrint)
        Me.C1CommandHolder.Commands.Add(Me.cmdExit)
        Me.C1CommandHolder.Commands.Add(Me.cmdAccept)
        Me.C1CommandHolder.Commands.Add(Me.cmdFirst)
        Me.C1CommandHolder.Commands.Add(Me.cmdPrevious)
        Me.C1CommandHolder.Commands.Add(Me.cmdNext)
        Me.C1CommandHolder.Commands.Add(Me.cmdLast)
        Me.C1CommandHolder.Commands.Add(Me.C1ContextMenu)
        Me.C1CommandHolder.Commands.Add(Me.cmdImportList)
        Me.C1CommandHolder.Commands.Add(Me.cmdExportList)
        Me.C1CommandHolder.Owner = Me
        Me.C1CommandHolder.SmoothImages = False
        '
        'cmdDisplay
        '
        Me.cmdDisplay.Image = CType(resources.GetObject("cmdDisplay.Image"), System.Drawing.Image)
        Me.cmdDisplay.Name = "cmdDisplay"
        Me.cmdDisplay.Shortcut = System.Windows.Forms.Shortcut.Alt1
        Me.cmdDisplay.Text = "Εμφάνιση"
        '
        'cmdInsert
        '
        Me.cmdInsert.Image = CType(resources.GetObject("cmdInsert.Image"), System.Drawing.Image)
        Me.cmdInsert.Name = "cmdInsert"
        Me.cmdInsert.Shortcut = System.Windows.Forms.Shortcut.Alt3
        Me.cmdInsert.Text = "Καταχώρηση"
        '
        'cmdModify
        '
        Me.cmdModify.Image = CType(resources.GetObject("cmdModify.Image"), System.Drawing.Image)
        Me.cmdModify.Name = "cmdModify"
        Me.cmdModify.Shortcut = System.Windows.Forms.Shortcut.Alt2
        Me.cmdModify.Text = "Μεταβολή"
        '
        'cmdSave
        '
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Shortcut = System.Windows.Forms.Shortcut.Alt4
        Me.cmdSave.Text = "Αποθήκευση"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = CType(resources.GetObject("cmdDelete.Image"), System.Drawing.Image)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Shortcut = System.Windows.Forms.Shortcut.Alt5
        Me.cmdDelete.Text = "Διαγραφή"
        '
        'cmdPrint
        '
        Me.cmdPrint.Image = CType(resources.GetObject("cmdPrint.Image"), System.Drawing.Image)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Shortcut = System.Windows.Forms.Shortcut.Alt6
        Me.cmdPrint.Text = "Εκτύπωση"
        '
        'cmdExit
        '
        Me.cmdExit.Image = CType(resources.GetObject("cmdExit.Image"), System.Drawing.Image)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Text = "Έξοδος Esc"
        '
        'cmdAccept
        '
        Me.cmdAccept.Image = CType(resources.GetObject("cmdAccept.Image"), System.Drawing.Image)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Shortcut = System.Windows.Forms.Shortcut.Alt7
        Me.cmdAccept.Text = "Αποδοχή"
        '
        'cmdFirst
        '
        Me.cmdFirst.Image = CType(resources.GetObject("cmdFirst.Image"), System.Drawing.Image)
        Me.cmdFirst.Name = "cmdFirst"
        Me.cmdFirst.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.cmdFirst.Text = "Πρώτο"
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Image = CType(resources.GetObject("cmdPrevious.Image"), System.Drawing.Image)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Text = "Προηγούμενο Page Up"
        '
        'cmdNext
        '
        Me.cmdNext.Image = CType(resources.GetObject("cmdNext.Image"), System.Drawing.Image)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Text = "Επόμενο Page Down "
        '
        'cmdLast
        '
        Me.cmdLast.Image = CType(resources.GetObject("cmdLast.Image"), System.Drawing.Image)
        Me.cmdLast.Name = "cmdLast"
        Me.cmdLast.Shortcut = System.Windows.Forms.Shortcut.F6
        Me.cmdLast.Text = "Τελευταίο"
        '
        'C1ContextMenu
        '
        Me.C1ContextMenu.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink5, Me.C1CommandLink6, Me.C1CommandLink7, Me.C1CommandLink8, Me.C1CommandLink10, Me.C1CommandLink24, Me.C1CommandLink12, Me.C1CommandLink14, Me.C1CommandLink20, Me.C1CommandLink21, Me.C1CommandLink22, Me.C1CommandLink23, Me.C1CommandLink27, Me.C1CommandLink28})
        Me.C1ContextMenu.Name = "C1ContextMenu"
        '
        'C1CommandLink5
        '
        Me.C1CommandLink5.ButtonLook = C1.Win.C1Command.ButtonLookFlags.TextAndImage
        Me.C1CommandLink5.Command = Me.cmdDisplay
        Me.C1CommandLink5.Text = "Εμφάνιση"
        '
        'C1CommandLink6
        '
        Me.C1CommandLink6.ButtonLook = C1.Win.C1Command.ButtonLookFlags.TextAndImage
        Me.C1CommandLink6.Command = Me.cmdModify
        Me.C1CommandLink6.Text = "Μεταβολή"
        '
        'C1CommandLink7
        '
        Me.C1CommandLink7.ButtonLook = C1.Win.C1Command.ButtonLookFlags.TextAndImage
        Me.C1CommandLink7.Command = Me.cmdInsert
        Me.C1CommandLink7.Text = "Καταχώρηση"
        '
        'C1CommandLink8
        '
        Me.C1CommandLink8.ButtonLook = C1.Win.C1Command.ButtonLookFlags.TextAndImage
        Me.C1CommandLink8.Command = Me.cmdSave
        Me.C1CommandLink8.Text = "Αποθήκευση"
        '
        'C1CommandLink10
        '
        Me.C1CommandLink10.Command = Me.cmdDelete
        Me.C1CommandLink10.Text = "Διαγραφή"
        '
        'C1CommandLink24
        '
        Me.C1CommandLink24.Command = Me.cmdPrint
        Me.C1CommandLink24.Text = "Εκτύπωση"
        '
        'C1CommandLink12
        '
        Me.C1CommandLink12.Command = Me.cmdExit
        Me.C1CommandLink12.Text = "Έξοδος Esc"
        '
        'C1CommandLink14
        '
        Me.C1CommandLink14.Command = Me.cmdAccept
        Me.C1CommandLink14.Text = "Αποδοχή"
        '
        'C1CommandLink20
        '
        Me.C1CommandLink20.Command = Me.cmdFirst
        Me.C1CommandLink20.Text = "Πρώτο"
        '
        'C1CommandLink21
        '
        Me.C1CommandLink21.Command = Me.cmdPrevious
        Me.C1CommandLink21.Text = "Προηγούμενο Page Up"
        '
        'C1CommandLink22
        '
        Me.C1CommandLink22.Command = Me.cmdNext
        Me.C1CommandLink22.Text = "Επόμενο Page Down "
        '
        'C1CommandLink23
        '
        Me.C1CommandLink23.Command = Me.cmdLast
        Me.C1CommandLink23.Text = "Τελευταίο"
        '
        'C1CommandLink27
        '
        Me.C1CommandLink27.ButtonLook = C1.Win.C1Command.ButtonLookFlags.TextAndImage
        Me.C1CommandLink27.Command = Me.cmdExportList
        '
        'cmdExportList
        '
        Me.cmdExportList.Image = CType(resources.GetObject("cmdExportList.Image"), System.Drawing.Image)
        Me.cmdExportList.Name = "cmdExportList"
        Me.cmdExportList.Shortcut = System.Windows.Forms.Shortcut.Ctrl2
        Me.cmdExportList.Text = "Εξαγωγή Λίστας"
        '
        'C1CommandLink28
        '
        Me.C1CommandLink28.ButtonLook = C1.Win.C1Command.ButtonLookFlags.TextAndImage
        Me.C1CommandLink28.Command = Me.cmdImportList
        '
        'cmdImportList
        '
        Me.cmdImportList.Image = CType(resources.GetObject("cmdImportList.Image"), System.Drawing.Image)
        Me.cmdImportList.Name = "cmdImportList"
        Me.cmdImportList.Shortcut = System.Windows.Forms.Shortcut.Ctrl1
        Me.cmdImportList.Text = "Εισαγωγή Λίστας"
        '
        'C1CommandDock
        '
        Me.C1CommandDock.BackColor = System.Drawing.SystemColors.Control
        Me.C1CommandDock.Controls.Add(Me.FENMEDORStandardToolBar)
        Me.C1CommandDock.Id = 1
        Me.C1CommandDock.Location = New System.Drawing.Point(0, 0)
        Me.C1CommandDock.Name = "C1CommandDock"
        Me.C1CommandDock.Size = New System.Drawing.Size(752, 26)
        '
        'FENMEDORStandardToolBar
        '
        Me.FENMEDORStandardToolBar.AccessibleName = "Tool Bar"
        Me.FENMEDORStandardToolBar.CommandHolder = Me.C1CommandHolder
        Me.FENMEDORStandardToolBar.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink1, Me.C1CommandLink3, Me.C1CommandLink2, Me.C1CommandLink4, Me.C1CommandLink9, Me.C1CommandLink15, Me.C1CommandLink11, Me.C1CommandLink19, Me.C1CommandLink13, Me.C1CommandLink16, Me.C1CommandLink17, Me.C1CommandLink18, Me.C1CommandLink26, Me.C1CommandLink25})
        Me.FENMEDORStandardToolBar.Location = New System.Drawing.Point(0, 0)
        Me.FENMEDORStandardToolBar.Movable = False
        Me.FENMEDORStandardToolBar.Name = "FENMEDORStandardToolBar"
        Me.FENMEDORStandardToolBar.Size = New System.Drawing.Size(338, 26)
        Me.FENMEDORStandardToolBar.Text = "FENMEDOR Standard Toolbar"
        Me.FENMEDORStandardToolBar.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Black
        '
        'C1CommandLink1
        '
        Me.C1CommandLink1.ButtonLook = C1.Win.C1Command.ButtonLookFlags.Image
        Me.C1CommandLink1.Command = Me.cmdDisplay
        Me.C1CommandLink1.Text = "Εμφάνιση"
        '
        'C1CommandLink3
        '
        Me.C1CommandLink3.Command = Me.cmdInsert
        Me.C1CommandLink3.SortOrder = 1
        Me.C1CommandLink3.Text = "Καταχώρηση"
        '
        'C1CommandLink2
        '
        Me.C1CommandLink2.ButtonLook = C1.Win.C1Command.ButtonLookFlags.Image
        Me.C1CommandLink2.Command = Me.cmdModify
        Me.C1CommandLink2.SortOrder = 2
        Me.C1CommandLink2.Text = "Μεταβολή"
        '
        'C1CommandLink4
        '
        Me.C1CommandLink4.Command = Me.cmdSave
        Me.C1CommandLink4.SortOrder = 3
        Me.C1CommandLink4.Text = "Αποθήκευση"
        '
        'C1CommandLink9
        '
        Me.C1CommandLink9.Command = Me.cmdDelete
        Me.C1CommandLink9.SortOrder = 4
        Me.C1CommandLink9.Text = "Διαγραφή"
        '
        'C1CommandLink15
        '
        Me.C1CommandLink15.Command = Me.cmdPrint
        Me.C1CommandLink15.SortOrder = 5
        Me.C1CommandLink15.Text = "Εκτύπωση"
        '
        'C1CommandLink11
        '
        Me.C1CommandLink11.Command = Me.cmdExit
        Me.C1CommandLink11.SortOrder = 6
        Me.C1CommandLink11.Text = "Έξοδος Esc"
        '
        'C1CommandLink19
        '
        Me.C1CommandLink19.Command = Me.cmdAccept
        Me.C1CommandLink19.SortOrder = 7
        Me.C1CommandLink19.Text = "Αποδοχή"
        '
        'C1CommandLink13
        '
        Me.C1CommandLink13.Command = Me.cmdFirst
        Me.C1CommandLink13.SortOrder = 8
        Me.C1CommandLink13.Text = "Πρώτο"
        '
        'C1CommandLink16
        '
        Me.C1CommandLink16.Command = Me.cmdPrevious
        Me.C1CommandLink16.SortOrder = 9
        Me.C1CommandLink16.Text = "Προηγούμενο (Page Up)"
        '
        'C1CommandLink17
        '
        Me.C1CommandLink17.Command = Me.cmdNext
        Me.C1CommandLink17.SortOrder = 10
        Me.C1CommandLink17.Text = "Επόμενο (Page Down)"
        '
        'C1CommandLink18
        '
        Me.C1CommandLink18.Command = Me.cmdLast
        Me.C1CommandLink18.SortOrder = 11
        Me.C1CommandLink18.Text = "Τελευταίο"
        '
        'C1CommandLink26
        '
        Me.C1CommandLink26.ButtonLook = C1.Win.C1Command.ButtonLookFlags.Image
        Me.C1CommandLink26.Command = Me.cmdImportList
        Me.C1CommandLink26.SortOrder = 12
        Me.C1CommandLink26.Text = "Εισαγωγή Λίστας"
        '
        'C1CommandLink25
        '
        Me.C1CommandLink25.ButtonLook = C1.Win.C1Command.ButtonLookFlags.Image
        Me.C1CommandLink25.Command = Me.cmdExportList
        Me.C1CommandLink25.SortOrder = 13
        Me.C1CommandLink25.Text = "Εξαγωγή Λίστας"
        '
        'frm_PELCIF_NEW
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.C1CommandHolder.SetC1ContextMenu(Me, Me.C1ContextMenu)
        Me.ClientSize = New System.Drawing.Size(752, 472)
        Me.Controls.Add(Me.C1CommandDock)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.frmDetails)
        Me.Controls.Add(Me.frmKey)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm_PELCIF_NEW"
        Me.Text = "Αρχείο Πελατών"
        Me.frmKey.ResumeLayout(False)
        Me.frmDetails.ResumeLayout(False)
        Me.frmDetails.PerformLayout()
        CType(Me.C1OximGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmSXOLIA.ResumeLayout(False)
        CType(Me.C1CommandHolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CommandDock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1CommandDock.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
