<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_TEPAGE
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbSortBy As System.Windows.Forms.ComboBox
    Friend WithEvents txt_EPAG_PERIGR As PACONTROLS.txtMyString
    Friend WithEvents txt_EPAG_CODE As PACONTROLS.txtMyString
    Friend WithEvents C1CommandHolder1 As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents cmdSearch As C1.Win.C1Command.C1Command
    Friend WithEvents cmdSelect As C1.Win.C1Command.C1Command
    Friend WithEvents cmdReturn As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandDock1 As C1.Win.C1Command.C1CommandDock
    Friend WithEvents C1ToolBar1 As C1.Win.C1Command.C1ToolBar
    Friend WithEvents C1CommandLink1 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink2 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink3 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1TraceGrid As C1.Win.C1FlexGrid.C1FlexGrid
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_TEPAGE))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbSortBy = New System.Windows.Forms.ComboBox()
        Me.txt_EPAG_PERIGR = New PACONTROLS.txtMyString()
        Me.txt_EPAG_CODE = New PACONTROLS.txtMyString()
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder()
        Me.cmdSearch = New C1.Win.C1Command.C1Command()
        Me.cmdSelect = New C1.Win.C1Command.C1Command()
        Me.cmdReturn = New C1.Win.C1Command.C1Command()
        Me.C1CommandDock1 = New C1.Win.C1Command.C1CommandDock()
        Me.C1ToolBar1 = New C1.Win.C1Command.C1ToolBar()
        Me.C1CommandLink1 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink2 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink3 = New C1.Win.C1Command.C1CommandLink()
        Me.C1TraceGrid = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1CommandDock1.SuspendLayout()
        CType(Me.C1TraceGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(128, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 85
        Me.Label3.Text = "Περιγραφή"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(8, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = "Κωδικός"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(375, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 19)
        Me.Label1.TabIndex = 83
        Me.Label1.Text = "Ταξινόμηση"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbSortBy
        '
        Me.cmbSortBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSortBy.Enabled = False
        Me.cmbSortBy.Items.AddRange(New Object() {"1.Κωδικός", "2.Περιγραφή"})
        Me.cmbSortBy.Location = New System.Drawing.Point(455, 0)
        Me.cmbSortBy.Name = "cmbSortBy"
        Me.cmbSortBy.Size = New System.Drawing.Size(114, 21)
        Me.cmbSortBy.TabIndex = 82
        Me.cmbSortBy.TabStop = False
        '
        'txt_EPAG_PERIGR
        '
        Me.txt_EPAG_PERIGR.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_EPAG_PERIGR.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_EPAG_PERIGR.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.AllCharacters
        Me.txt_EPAG_PERIGR.F4Zoom = False
        Me.txt_EPAG_PERIGR.F8F4Zoom = False
        Me.txt_EPAG_PERIGR.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_EPAG_PERIGR.Location = New System.Drawing.Point(200, 30)
        Me.txt_EPAG_PERIGR.MaxLength = 32
        Me.txt_EPAG_PERIGR.MyBackColor = System.Drawing.Color.White
        Me.txt_EPAG_PERIGR.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_EPAG_PERIGR.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_EPAG_PERIGR.MyForeColor = System.Drawing.Color.Black
        Me.txt_EPAG_PERIGR.MyMultiLine = False
        Me.txt_EPAG_PERIGR.MyText = ""
        Me.txt_EPAG_PERIGR.Name = "txt_EPAG_PERIGR"
        Me.txt_EPAG_PERIGR.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_EPAG_PERIGR.Read_Only = False
        Me.txt_EPAG_PERIGR.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_EPAG_PERIGR.Size = New System.Drawing.Size(256, 20)
        Me.txt_EPAG_PERIGR.TabIndex = 1
        Me.txt_EPAG_PERIGR.ToolTipText = ""
        '
        'txt_EPAG_CODE
        '
        Me.txt_EPAG_CODE.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_EPAG_CODE.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_EPAG_CODE.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.OnlyNumKeyb
        Me.txt_EPAG_CODE.F4Zoom = False
        Me.txt_EPAG_CODE.F8F4Zoom = False
        Me.txt_EPAG_CODE.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_EPAG_CODE.Location = New System.Drawing.Point(64, 30)
        Me.txt_EPAG_CODE.MaxLength = 5
        Me.txt_EPAG_CODE.MyBackColor = System.Drawing.Color.White
        Me.txt_EPAG_CODE.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_EPAG_CODE.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_EPAG_CODE.MyForeColor = System.Drawing.Color.Black
        Me.txt_EPAG_CODE.MyMultiLine = False
        Me.txt_EPAG_CODE.MyText = ""
        Me.txt_EPAG_CODE.Name = "txt_EPAG_CODE"
        Me.txt_EPAG_CODE.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_EPAG_CODE.Read_Only = False
        Me.txt_EPAG_CODE.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_EPAG_CODE.Size = New System.Drawing.Size(56, 20)
        Me.txt_EPAG_CODE.TabIndex = 0
        Me.txt_EPAG_CODE.ToolTipText = ""
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.cmdSearch)
        Me.C1CommandHolder1.Commands.Add(Me.cmdSelect)
        Me.C1CommandHolder1.Commands.Add(Me.cmdReturn)
        Me.C1CommandHolder1.Owner = Me
        Me.C1CommandHolder1.SmoothImages = False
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
        Me.C1CommandDock1.Controls.Add(Me.Label1)
        Me.C1CommandDock1.Controls.Add(Me.cmbSortBy)
        Me.C1CommandDock1.Id = 1
        Me.C1CommandDock1.Location = New System.Drawing.Point(0, 0)
        Me.C1CommandDock1.Name = "C1CommandDock1"
        Me.C1CommandDock1.Size = New System.Drawing.Size(570, 24)
        '
        'C1ToolBar1
        '
        Me.C1ToolBar1.CommandHolder = Me.C1CommandHolder1
        Me.C1ToolBar1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink1, Me.C1CommandLink2, Me.C1CommandLink3})
        Me.C1ToolBar1.Location = New System.Drawing.Point(1, 0)
        Me.C1ToolBar1.Movable = False
        Me.C1ToolBar1.Name = "C1ToolBar1"
        Me.C1ToolBar1.Size = New System.Drawing.Size(254, 24)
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
        Me.C1TraceGrid.Location = New System.Drawing.Point(0, 61)
        Me.C1TraceGrid.Name = "C1TraceGrid"
        Me.C1TraceGrid.Rows.DefaultSize = 17
        Me.C1TraceGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1TraceGrid.ShowCursor = True
        Me.C1TraceGrid.Size = New System.Drawing.Size(570, 272)
        Me.C1TraceGrid.StyleInfo = resources.GetString("C1TraceGrid.StyleInfo")
        Me.C1TraceGrid.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.C1TraceGrid.TabIndex = 2
        Me.C1TraceGrid.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.SimpleLeaf
        Me.C1TraceGrid.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Silver
        '
        'frm_TEPAGE
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(570, 333)
        Me.Controls.Add(Me.C1TraceGrid)
        Me.Controls.Add(Me.C1CommandDock1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_EPAG_PERIGR)
        Me.Controls.Add(Me.txt_EPAG_CODE)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_TEPAGE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Αναζήτηση Επαγγελμάτων"
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1CommandDock1.ResumeLayout(False)
        CType(Me.C1TraceGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
