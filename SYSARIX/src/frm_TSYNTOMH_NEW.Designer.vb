<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_TSYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmbSortBy As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblARITHKYKL As System.Windows.Forms.Label
    Friend WithEvents lblARITHPROSF As System.Windows.Forms.Label
    Friend WithEvents C1CommandHolder1 As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents cmdSearch As C1.Win.C1Command.C1Command
    Friend WithEvents cmdSelect As C1.Win.C1Command.C1Command
    Friend WithEvents cmdReturn As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandDock1 As C1.Win.C1Command.C1CommandDock
    Friend WithEvents C1ToolBar1 As C1.Win.C1Command.C1ToolBar
    Friend WithEvents lblSORTBY As System.Windows.Forms.Label
    Friend WithEvents C1CommandLink1 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink2 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink3 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1TraceGrid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents txt_PEL_CIF As PACONTROLS.txtMyString
    Friend WithEvents txt_PROSF_ID As PACONTROLS.txtMyString
    Friend WithEvents txt_PEL_EPON As PACONTROLS.txtMyString
    Friend WithEvents txt_CAR_ASF_ARITH_KYKL As PACONTROLS.txtMyString
    Friend WithEvents txt_PEL_AFM As PACONTROLS.txtMyString
    Friend WithEvents lblHMPROSF As System.Windows.Forms.Label
    Friend WithEvents txt_TODAYS_DATE As PACONTROLS.txtMyDate
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_PROT_ID As PACONTROLS.txtMyString
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_TSYNTOMH_NEW))
        Me.cmbSortBy = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txt_PEL_EPON = New PACONTROLS.txtMyString
        Me.txt_PEL_CIF = New PACONTROLS.txtMyString
        Me.txt_PEL_AFM = New PACONTROLS.txtMyString
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txt_CAR_ASF_ARITH_KYKL = New PACONTROLS.txtMyString
        Me.lblARITHKYKL = New System.Windows.Forms.Label
        Me.txt_PROSF_ID = New PACONTROLS.txtMyString
        Me.lblARITHPROSF = New System.Windows.Forms.Label
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder
        Me.cmdSearch = New C1.Win.C1Command.C1Command
        Me.cmdSelect = New C1.Win.C1Command.C1Command
        Me.cmdReturn = New C1.Win.C1Command.C1Command
        Me.C1CommandDock1 = New C1.Win.C1Command.C1CommandDock
        Me.C1ToolBar1 = New C1.Win.C1Command.C1ToolBar
        Me.C1CommandLink1 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink2 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink3 = New C1.Win.C1Command.C1CommandLink
        Me.lblSORTBY = New System.Windows.Forms.Label
        Me.C1TraceGrid = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lblHMPROSF = New System.Windows.Forms.Label
        Me.txt_TODAYS_DATE = New PACONTROLS.txtMyDate
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt_PROT_ID = New PACONTROLS.txtMyString
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1CommandDock1.SuspendLayout()
        CType(Me.C1TraceGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbSortBy
        '
        Me.cmbSortBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSortBy.Enabled = False
        Me.cmbSortBy.Items.AddRange(New Object() {"1.Αριθ.Προσφοράς", "2.Αριθ.Πρότασης", "3.Κωδικό Πελάτη", "4.Επώνυμια Πελάτη", "5.Αριθ.Κυκλοφορίας", "6.Α.Φ.Μ Πελάτη", "7.Ημερομηνία Πρότασης"})
        Me.cmbSortBy.Location = New System.Drawing.Point(598, 0)
        Me.cmbSortBy.Name = "cmbSortBy"
        Me.cmbSortBy.Size = New System.Drawing.Size(153, 21)
        Me.cmbSortBy.TabIndex = 93
        Me.cmbSortBy.TabStop = False
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(2, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 14)
        Me.Label9.TabIndex = 119
        Me.Label9.Text = "Κωδ. Πελάτη"
        Me.Label9.Visible = False
        '
        'txt_PEL_EPON
        '
        Me.txt_PEL_EPON.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_EPON.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_EPON.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.ALL
        Me.txt_PEL_EPON.F4Zoom = False
        Me.txt_PEL_EPON.F8F4Zoom = False
        Me.txt_PEL_EPON.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_EPON.Location = New System.Drawing.Point(295, 53)
        Me.txt_PEL_EPON.MaxLength = 18
        Me.txt_PEL_EPON.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_EPON.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_PEL_EPON.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_EPON.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_EPON.MyMultiLine = False
        Me.txt_PEL_EPON.MyText = ""
        Me.txt_PEL_EPON.Name = "txt_PEL_EPON"
        Me.txt_PEL_EPON.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_EPON.Read_Only = False
        Me.txt_PEL_EPON.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_EPON.Size = New System.Drawing.Size(309, 20)
        Me.txt_PEL_EPON.TabIndex = 3
        Me.txt_PEL_EPON.ToolTipText = ""
        Me.txt_PEL_EPON.Visible = False
        '
        'txt_PEL_CIF
        '
        Me.txt_PEL_CIF.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PEL_CIF.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_CIF.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NUMERIC_ONLY
        Me.txt_PEL_CIF.F4Zoom = False
        Me.txt_PEL_CIF.F8F4Zoom = False
        Me.txt_PEL_CIF.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_CIF.Location = New System.Drawing.Point(108, 53)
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
        Me.txt_PEL_CIF.Size = New System.Drawing.Size(86, 20)
        Me.txt_PEL_CIF.TabIndex = 2
        Me.txt_PEL_CIF.ToolTipText = ""
        Me.txt_PEL_CIF.Visible = False
        '
        'txt_PEL_AFM
        '
        Me.txt_PEL_AFM.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PEL_AFM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_AFM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.ALL
        Me.txt_PEL_AFM.F4Zoom = False
        Me.txt_PEL_AFM.F8F4Zoom = False
        Me.txt_PEL_AFM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_AFM.Location = New System.Drawing.Point(295, 76)
        Me.txt_PEL_AFM.MaxLength = 12
        Me.txt_PEL_AFM.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_AFM.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_PEL_AFM.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_AFM.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_AFM.MyMultiLine = False
        Me.txt_PEL_AFM.MyText = ""
        Me.txt_PEL_AFM.Name = "txt_PEL_AFM"
        Me.txt_PEL_AFM.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_AFM.Read_Only = False
        Me.txt_PEL_AFM.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_AFM.Size = New System.Drawing.Size(86, 20)
        Me.txt_PEL_AFM.TabIndex = 5
        Me.txt_PEL_AFM.ToolTipText = ""
        Me.txt_PEL_AFM.Visible = False
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(197, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 14)
        Me.Label3.TabIndex = 117
        Me.Label3.Text = "Α.Φ.Μ. Πελάτη"
        Me.Label3.Visible = False
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(197, 55)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(94, 16)
        Me.Label10.TabIndex = 120
        Me.Label10.Text = "Επωνυμία Πελάτη"
        Me.Label10.Visible = False
        '
        'txt_CAR_ASF_ARITH_KYKL
        '
        Me.txt_CAR_ASF_ARITH_KYKL.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_CAR_ASF_ARITH_KYKL.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_CAR_ASF_ARITH_KYKL.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.ALL
        Me.txt_CAR_ASF_ARITH_KYKL.F4Zoom = False
        Me.txt_CAR_ASF_ARITH_KYKL.F8F4Zoom = False
        Me.txt_CAR_ASF_ARITH_KYKL.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CAR_ASF_ARITH_KYKL.Location = New System.Drawing.Point(326, 27)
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
        Me.txt_CAR_ASF_ARITH_KYKL.Size = New System.Drawing.Size(86, 20)
        Me.txt_CAR_ASF_ARITH_KYKL.TabIndex = 1
        Me.txt_CAR_ASF_ARITH_KYKL.ToolTipText = ""
        '
        'lblARITHKYKL
        '
        Me.lblARITHKYKL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblARITHKYKL.Location = New System.Drawing.Point(220, 30)
        Me.lblARITHKYKL.Name = "lblARITHKYKL"
        Me.lblARITHKYKL.Size = New System.Drawing.Size(98, 14)
        Me.lblARITHKYKL.TabIndex = 131
        Me.lblARITHKYKL.Text = "Αριθ.Κυκλοφορίας"
        '
        'txt_PROSF_ID
        '
        Me.txt_PROSF_ID.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PROSF_ID.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PROSF_ID.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NUMERIC_ONLY
        Me.txt_PROSF_ID.F4Zoom = False
        Me.txt_PROSF_ID.F8F4Zoom = False
        Me.txt_PROSF_ID.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PROSF_ID.Location = New System.Drawing.Point(108, 27)
        Me.txt_PROSF_ID.MaxLength = 8
        Me.txt_PROSF_ID.MyBackColor = System.Drawing.Color.White
        Me.txt_PROSF_ID.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_PROSF_ID.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PROSF_ID.MyForeColor = System.Drawing.Color.Black
        Me.txt_PROSF_ID.MyMultiLine = False
        Me.txt_PROSF_ID.MyText = ""
        Me.txt_PROSF_ID.Name = "txt_PROSF_ID"
        Me.txt_PROSF_ID.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PROSF_ID.Read_Only = False
        Me.txt_PROSF_ID.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PROSF_ID.Size = New System.Drawing.Size(86, 20)
        Me.txt_PROSF_ID.TabIndex = 0
        Me.txt_PROSF_ID.ToolTipText = ""
        '
        'lblARITHPROSF
        '
        Me.lblARITHPROSF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblARITHPROSF.Location = New System.Drawing.Point(4, 30)
        Me.lblARITHPROSF.Name = "lblARITHPROSF"
        Me.lblARITHPROSF.Size = New System.Drawing.Size(94, 14)
        Me.lblARITHPROSF.TabIndex = 133
        Me.lblARITHPROSF.Text = "Αριθ. Προσφοράς"
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.cmdSearch)
        Me.C1CommandHolder1.Commands.Add(Me.cmdSelect)
        Me.C1CommandHolder1.Commands.Add(Me.cmdReturn)
        Me.C1CommandHolder1.Owner = Me
        Me.C1CommandHolder1.SmoothImages = False
        Me.C1CommandHolder1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Black
        '
        'cmdSearch
        '
        Me.cmdSearch.Image = CType(resources.GetObject("cmdSearch.Image"), System.Drawing.Image)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Text = "Αναζήτηση"
        '
        'cmdSelect
        '
        Me.cmdSelect.Image = CType(resources.GetObject("cmdSelect.Image"), System.Drawing.Image)
        Me.cmdSelect.Name = "cmdSelect"
        Me.cmdSelect.Text = "Επιλογή"
        '
        'cmdReturn
        '
        Me.cmdReturn.Image = CType(resources.GetObject("cmdReturn.Image"), System.Drawing.Image)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Text = "Επιστροφή"
        '
        'C1CommandDock1
        '
        Me.C1CommandDock1.Controls.Add(Me.C1ToolBar1)
        Me.C1CommandDock1.Controls.Add(Me.lblSORTBY)
        Me.C1CommandDock1.Controls.Add(Me.cmbSortBy)
        Me.C1CommandDock1.Id = 1
        Me.C1CommandDock1.Location = New System.Drawing.Point(0, 0)
        Me.C1CommandDock1.Name = "C1CommandDock1"
        Me.C1CommandDock1.Size = New System.Drawing.Size(753, 26)
        '
        'C1ToolBar1
        '
        Me.C1ToolBar1.AccessibleName = "Tool Bar"
        Me.C1ToolBar1.CommandHolder = Me.C1CommandHolder1
        Me.C1ToolBar1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink1, Me.C1CommandLink2, Me.C1CommandLink3})
        Me.C1ToolBar1.Location = New System.Drawing.Point(1, 0)
        Me.C1ToolBar1.Movable = False
        Me.C1ToolBar1.Name = "C1ToolBar1"
        Me.C1ToolBar1.Size = New System.Drawing.Size(256, 26)
        Me.C1ToolBar1.Text = "C1ToolBar1"
        '
        'C1CommandLink1
        '
        Me.C1CommandLink1.ButtonLook = C1.Win.C1Command.ButtonLookFlags.TextAndImage
        Me.C1CommandLink1.Command = Me.cmdSearch
        '
        'C1CommandLink2
        '
        Me.C1CommandLink2.ButtonLook = C1.Win.C1Command.ButtonLookFlags.TextAndImage
        Me.C1CommandLink2.Command = Me.cmdSelect
        '
        'C1CommandLink3
        '
        Me.C1CommandLink3.ButtonLook = C1.Win.C1Command.ButtonLookFlags.TextAndImage
        Me.C1CommandLink3.Command = Me.cmdReturn
        '
        'lblSORTBY
        '
        Me.lblSORTBY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSORTBY.Location = New System.Drawing.Point(531, 0)
        Me.lblSORTBY.Name = "lblSORTBY"
        Me.lblSORTBY.Size = New System.Drawing.Size(66, 16)
        Me.lblSORTBY.TabIndex = 0
        Me.lblSORTBY.Text = "Ταξινόμηση"
        Me.lblSORTBY.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'C1TraceGrid
        '
        Me.C1TraceGrid.AllowEditing = False
        Me.C1TraceGrid.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1TraceGrid.BackColor = System.Drawing.Color.DarkGray
        Me.C1TraceGrid.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1TraceGrid.ColumnInfo = "1,1,0,0,0,75,Columns:0{Width:40;AllowDragging:False;}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.C1TraceGrid.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.C1TraceGrid.ExtendLastCol = True
        Me.C1TraceGrid.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1TraceGrid.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.C1TraceGrid.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.C1TraceGrid.Location = New System.Drawing.Point(0, 49)
        Me.C1TraceGrid.Name = "C1TraceGrid"
        Me.C1TraceGrid.Rows.DefaultSize = 17
        Me.C1TraceGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1TraceGrid.ShowCursor = True
        Me.C1TraceGrid.Size = New System.Drawing.Size(753, 327)
        Me.C1TraceGrid.StyleInfo = resources.GetString("C1TraceGrid.StyleInfo")
        Me.C1TraceGrid.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.C1TraceGrid.TabIndex = 7
        Me.C1TraceGrid.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.SimpleLeaf
        Me.C1TraceGrid.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Black
        '
        'lblHMPROSF
        '
        Me.lblHMPROSF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHMPROSF.Location = New System.Drawing.Point(419, 30)
        Me.lblHMPROSF.Name = "lblHMPROSF"
        Me.lblHMPROSF.Size = New System.Drawing.Size(129, 14)
        Me.lblHMPROSF.TabIndex = 134
        Me.lblHMPROSF.Text = "Ημερομηνία Προσφοράς"
        '
        'txt_TODAYS_DATE
        '
        Me.txt_TODAYS_DATE.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_TODAYS_DATE.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_TODAYS_DATE.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.NUMERIC_ONLY
        Me.txt_TODAYS_DATE.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_TODAYS_DATE.Force_Input_Date = False
        Me.txt_TODAYS_DATE.Location = New System.Drawing.Point(550, 27)
        Me.txt_TODAYS_DATE.MaxLength = 10
        Me.txt_TODAYS_DATE.MyBackColor = System.Drawing.Color.White
        Me.txt_TODAYS_DATE.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_TODAYS_DATE.MyForeColor = System.Drawing.Color.Black
        Me.txt_TODAYS_DATE.MyText = "00/00/0000"
        Me.txt_TODAYS_DATE.Name = "txt_TODAYS_DATE"
        Me.txt_TODAYS_DATE.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_TODAYS_DATE.Read_Only = False
        Me.txt_TODAYS_DATE.Size = New System.Drawing.Size(88, 20)
        Me.txt_TODAYS_DATE.TabIndex = 2
        Me.txt_TODAYS_DATE.ToolTipText = ""
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(8, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 14)
        Me.Label7.TabIndex = 118
        Me.Label7.Text = "Αριθ.Πρότασης"
        Me.Label7.Visible = False
        '
        'txt_PROT_ID
        '
        Me.txt_PROT_ID.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_PROT_ID.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PROT_ID.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NUMERIC_ONLY
        Me.txt_PROT_ID.F4Zoom = False
        Me.txt_PROT_ID.F8F4Zoom = False
        Me.txt_PROT_ID.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PROT_ID.Location = New System.Drawing.Point(106, 78)
        Me.txt_PROT_ID.MaxLength = 8
        Me.txt_PROT_ID.MyBackColor = System.Drawing.Color.White
        Me.txt_PROT_ID.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_PROT_ID.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PROT_ID.MyForeColor = System.Drawing.Color.Black
        Me.txt_PROT_ID.MyMultiLine = False
        Me.txt_PROT_ID.MyText = ""
        Me.txt_PROT_ID.Name = "txt_PROT_ID"
        Me.txt_PROT_ID.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PROT_ID.Read_Only = False
        Me.txt_PROT_ID.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PROT_ID.Size = New System.Drawing.Size(86, 20)
        Me.txt_PROT_ID.TabIndex = 1
        Me.txt_PROT_ID.ToolTipText = ""
        Me.txt_PROT_ID.Visible = False
        '
        'frm_TSYNTOMH_NEW
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(753, 376)
        Me.Controls.Add(Me.txt_TODAYS_DATE)
        Me.Controls.Add(Me.lblHMPROSF)
        Me.Controls.Add(Me.C1TraceGrid)
        Me.Controls.Add(Me.C1CommandDock1)
        Me.Controls.Add(Me.txt_PROSF_ID)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblARITHKYKL)
        Me.Controls.Add(Me.txt_CAR_ASF_ARITH_KYKL)
        Me.Controls.Add(Me.txt_PEL_EPON)
        Me.Controls.Add(Me.txt_PEL_CIF)
        Me.Controls.Add(Me.txt_PROT_ID)
        Me.Controls.Add(Me.txt_PEL_AFM)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblARITHPROSF)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_TSYNTOMH_NEW"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Αναζήτηση Προσφορών"
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1CommandDock1.ResumeLayout(False)
        CType(Me.C1TraceGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
