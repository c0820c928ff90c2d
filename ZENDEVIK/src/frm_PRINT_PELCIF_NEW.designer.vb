<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_PRINT_PELCIF_NEW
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

    Friend WithEvents C1crviewer As C1.Win.C1Preview.C1PrintPreviewControl
    Friend WithEvents C1BriveliaReport As C1.Win.C1Report.C1Report
    Friend WithEvents C1PrintPrvDialog As C1.Win.C1Preview.C1PrintPreviewDialog
    Friend WithEvents C1CommandLink5 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdPrint As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandHolder1 As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents cmdReturn As C1.Win.C1Command.C1Command
    Friend WithEvents frmEKTYP3 As System.Windows.Forms.GroupBox
    Friend WithEvents C1ToolBar2 As C1.Win.C1Command.C1ToolBar
    Friend WithEvents C1CommandLink7 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents frmEKTYP1 As System.Windows.Forms.GroupBox
    Friend WithEvents PrintDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents lblSortBy As System.Windows.Forms.Label
    Friend WithEvents cmb_ORDER_BY As System.Windows.Forms.ComboBox
    Friend WithEvents txt_PEL_TO As PACONTROLS.txtMyString
    Friend WithEvents txt_PEL_FROM As PACONTROLS.txtMyString
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblPELCIF As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_PRINT_PELCIF_NEW))
        Me.C1crviewer = New C1.Win.C1Preview.C1PrintPreviewControl
        Me.C1BriveliaReport = New C1.Win.C1Report.C1Report
        Me.C1PrintPrvDialog = New C1.Win.C1Preview.C1PrintPreviewDialog
        Me.C1CommandLink5 = New C1.Win.C1Command.C1CommandLink
        Me.cmdPrint = New C1.Win.C1Command.C1Command
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder
        Me.cmdReturn = New C1.Win.C1Command.C1Command
        Me.C1ToolBar2 = New C1.Win.C1Command.C1ToolBar
        Me.C1CommandLink7 = New C1.Win.C1Command.C1CommandLink
        Me.PrintDialog = New System.Windows.Forms.PrintDialog
        Me.frmEKTYP3 = New System.Windows.Forms.GroupBox
        Me.lblStatus = New System.Windows.Forms.Label
        Me.frmEKTYP1 = New System.Windows.Forms.GroupBox
        Me.lblSortBy = New System.Windows.Forms.Label
        Me.cmb_ORDER_BY = New System.Windows.Forms.ComboBox
        Me.txt_PEL_TO = New PACONTROLS.txtMyString
        Me.txt_PEL_FROM = New PACONTROLS.txtMyString
        Me.lblTo = New System.Windows.Forms.Label
        Me.lblFrom = New System.Windows.Forms.Label
        Me.lblPELCIF = New System.Windows.Forms.Label
        CType(Me.C1crviewer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1crviewer.PreviewPane, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1crviewer.SuspendLayout()
        CType(Me.C1BriveliaReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1PrintPrvDialog.PrintPreviewControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1PrintPrvDialog.PrintPreviewControl.PreviewPane, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1PrintPrvDialog.PrintPreviewControl.SuspendLayout()
        Me.C1PrintPrvDialog.SuspendLayout()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmEKTYP3.SuspendLayout()
        Me.frmEKTYP1.SuspendLayout()
        Me.SuspendLayout()
        '
        'C1crviewer
        '
        Me.C1crviewer.AvailablePreviewActions = CType(1936846858, C1.Win.C1Preview.C1PreviewActionFlags)
        Me.C1crviewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1crviewer.Location = New System.Drawing.Point(0, 0)
        Me.C1crviewer.Name = "C1crviewer"
        Me.C1crviewer.OutlineViewCaption = ""
        Me.C1crviewer.PreviewOutlineView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.C1crviewer.PreviewOutlineView.Dock = System.Windows.Forms.DockStyle.Left
        Me.C1crviewer.PreviewOutlineView.ItemHeight = 1
        Me.C1crviewer.PreviewOutlineView.Location = New System.Drawing.Point(0, 0)
        Me.C1crviewer.PreviewOutlineView.Margin = New System.Windows.Forms.Padding(0)
        Me.C1crviewer.PreviewOutlineView.Name = "OutlineView"
        Me.C1crviewer.PreviewOutlineView.ShowLines = False
        Me.C1crviewer.PreviewOutlineView.ShowPlusMinus = False
        Me.C1crviewer.PreviewOutlineView.ShowRootLines = False
        Me.C1crviewer.PreviewOutlineView.Size = New System.Drawing.Size(32767, 427)
        Me.C1crviewer.PreviewOutlineView.TabIndex = 0
        Me.C1crviewer.PreviewOutlineView.Visible = False
        Me.C1crviewer.PreviewPane.ExportOptions.Content = New C1.Win.C1Preview.ExporterOptions() {New C1.Win.C1Preview.ExporterOptions("C1dExportProvider", "", False, False, False), New C1.Win.C1Preview.ExporterOptions("PdfExportProvider", "C1.C1Preview.Export.PdfOptionsForm", True, False, False), New C1.Win.C1Preview.ExporterOptions("RtfExportProvider", "C1.C1Preview.Export.RtfOptionsForm", True, False, False), New C1.Win.C1Preview.ExporterOptions("DocxExportProvider", "C1.C1Preview.Export.DocxOptionsForm", True, False, False), New C1.Win.C1Preview.ExporterOptions("XlsExportProvider", "C1.C1Preview.Export.XlsOptionsForm", False, True, True), New C1.Win.C1Preview.ExporterOptions("XlsxExportProvider", "C1.C1Preview.Export.XlsxOptionsForm", False, True, True), New C1.Win.C1Preview.ExporterOptions("EmfExportProvider", "C1.C1Preview.Export.EmfOptionsForm", False, True, True), New C1.Win.C1Preview.ExporterOptions("TiffExportProvider", "C1.C1Preview.Export.ImagesOptionsForm", True, False, False), New C1.Win.C1Preview.ExporterOptions("PngExportProvider", "C1.C1Preview.Export.ImagesOptionsForm", False, True, True), New C1.Win.C1Preview.ExporterOptions("JpegExportProvider", "C1.C1Preview.Export.ImagesOptionsForm", True, False, False), New C1.Win.C1Preview.ExporterOptions("GifExportProvider", "C1.C1Preview.Export.ImagesOptionsForm", True, False, False), New C1.Win.C1Preview.ExporterOptions("BmpExportProvider", "C1.C1Preview.Export.ImagesOptionsForm", False, True, True), New C1.Win.C1Preview.ExporterOptions("HtmlExportProvider", "C1.C1Preview.Export.HtmlOptionsForm", False, True, False)}
        Me.C1crviewer.PreviewPane.IntegrateExternalTools = True
        Me.C1crviewer.PreviewPane.PrintOptions.AutoPaperSource = True
        Me.C1crviewer.PreviewPane.ShowPageOutline = False
        Me.C1crviewer.PreviewPane.ShowRulers = CType(0, C1.Win.C1Preview.ShowRulersFlags)
        Me.C1crviewer.PreviewPane.TabIndex = 0
        Me.C1crviewer.PreviewPane.ZoomFactor = 1
        Me.C1crviewer.PreviewPane.ZoomMode = CType(4, C1.Win.C1Preview.ZoomModeEnum)
        Me.C1crviewer.PreviewTextSearchPanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.C1crviewer.PreviewTextSearchPanel.Location = New System.Drawing.Point(530, 0)
        Me.C1crviewer.PreviewTextSearchPanel.MinimumSize = New System.Drawing.Size(200, 240)
        Me.C1crviewer.PreviewTextSearchPanel.Name = "PreviewTextSearchPanel"
        Me.C1crviewer.PreviewTextSearchPanel.Size = New System.Drawing.Size(200, 453)
        Me.C1crviewer.PreviewTextSearchPanel.TabIndex = 0
        Me.C1crviewer.PreviewTextSearchPanel.Visible = False
        Me.C1crviewer.PreviewThumbnailView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1crviewer.PreviewThumbnailView.HideSelection = False
        Me.C1crviewer.PreviewThumbnailView.Location = New System.Drawing.Point(0, 0)
        Me.C1crviewer.PreviewThumbnailView.Name = "ThumbnailView"
        Me.C1crviewer.PreviewThumbnailView.OwnerDraw = True
        Me.C1crviewer.PreviewThumbnailView.Size = New System.Drawing.Size(165, 86)
        Me.C1crviewer.PreviewThumbnailView.TabIndex = 0
        Me.C1crviewer.PreviewThumbnailView.ThumbnailSize = New System.Drawing.Size(96, 96)
        Me.C1crviewer.PreviewThumbnailView.UseImageAsThumbnail = False
        Me.C1crviewer.PreviewThumbnailView.Visible = False
        Me.C1crviewer.Size = New System.Drawing.Size(328, 159)
        Me.C1crviewer.TabIndex = 10
        Me.C1crviewer.Text = "C1PrintPreviewControl1"
        Me.C1crviewer.ThumbnailViewCaption = ""
        '
        'C1BriveliaReport
        '
        Me.C1BriveliaReport.ReportDefinition = resources.GetString("C1BriveliaReport.ReportDefinition")
        Me.C1BriveliaReport.ReportName = "PELCIF_NEW"
        '
        'C1PrintPrvDialog
        '
        Me.C1PrintPrvDialog.ClientSize = New System.Drawing.Size(716, 543)
        Me.C1PrintPrvDialog.Name = "C1PrintPreviewDialog"
        Me.C1PrintPrvDialog.PrintPreviewControl.AvailablePreviewActions = CType(0, C1.Win.C1Preview.C1PreviewActionFlags)
        Me.C1PrintPrvDialog.PrintPreviewControl.PreviewOutlineView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1PrintPrvDialog.PrintPreviewControl.PreviewOutlineView.LineColor = System.Drawing.Color.Empty
        Me.C1PrintPrvDialog.PrintPreviewControl.PreviewOutlineView.Location = New System.Drawing.Point(0, 0)
        Me.C1PrintPrvDialog.PrintPreviewControl.PreviewOutlineView.Name = "OutlineView"
        Me.C1PrintPrvDialog.PrintPreviewControl.PreviewOutlineView.Size = New System.Drawing.Size(162, 527)
        Me.C1PrintPrvDialog.PrintPreviewControl.PreviewOutlineView.TabIndex = 0
        Me.C1PrintPrvDialog.PrintPreviewControl.PreviewOutlineView.Visible = False
        Me.C1PrintPrvDialog.PrintPreviewControl.PreviewPane.IntegrateExternalTools = True
        Me.C1PrintPrvDialog.PrintPreviewControl.PreviewPane.TabIndex = 0
        Me.C1PrintPrvDialog.PrintPreviewControl.PreviewTextSearchPanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.C1PrintPrvDialog.PrintPreviewControl.PreviewTextSearchPanel.Location = New System.Drawing.Point(516, 0)
        Me.C1PrintPrvDialog.PrintPreviewControl.PreviewTextSearchPanel.MinimumSize = New System.Drawing.Size(200, 240)
        Me.C1PrintPrvDialog.PrintPreviewControl.PreviewTextSearchPanel.Name = "PreviewTextSearchPanel"
        Me.C1PrintPrvDialog.PrintPreviewControl.PreviewTextSearchPanel.Size = New System.Drawing.Size(200, 496)
        Me.C1PrintPrvDialog.PrintPreviewControl.PreviewTextSearchPanel.TabIndex = 0
        Me.C1PrintPrvDialog.PrintPreviewControl.PreviewTextSearchPanel.Visible = False
        Me.C1PrintPrvDialog.PrintPreviewControl.PreviewThumbnailView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1PrintPrvDialog.PrintPreviewControl.PreviewThumbnailView.HideSelection = False
        Me.C1PrintPrvDialog.PrintPreviewControl.PreviewThumbnailView.Location = New System.Drawing.Point(0, 0)
        Me.C1PrintPrvDialog.PrintPreviewControl.PreviewThumbnailView.Name = "ThumbnailView"
        Me.C1PrintPrvDialog.PrintPreviewControl.PreviewThumbnailView.OwnerDraw = True
        Me.C1PrintPrvDialog.PrintPreviewControl.PreviewThumbnailView.Size = New System.Drawing.Size(165, 464)
        Me.C1PrintPrvDialog.PrintPreviewControl.PreviewThumbnailView.TabIndex = 0
        Me.C1PrintPrvDialog.PrintPreviewControl.PreviewThumbnailView.ThumbnailSize = New System.Drawing.Size(96, 96)
        Me.C1PrintPrvDialog.PrintPreviewControl.PreviewThumbnailView.UseImageAsThumbnail = False
        Me.C1PrintPrvDialog.PrintPreviewControl.Text = "c1PrintPreviewControl1"
        Me.C1PrintPrvDialog.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Auto
        Me.C1PrintPrvDialog.Text = "C1PrintPreviewDialog1"
        '
        'C1CommandLink5
        '
        Me.C1CommandLink5.ButtonLook = CType((C1.Win.C1Command.ButtonLookFlags.Text Or C1.Win.C1Command.ButtonLookFlags.Image), C1.Win.C1Command.ButtonLookFlags)
        Me.C1CommandLink5.Command = Me.cmdPrint
        '
        'cmdPrint
        '
        Me.cmdPrint.Image = CType(resources.GetObject("cmdPrint.Image"), System.Drawing.Image)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Text = "Εκτύπωση"
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.cmdPrint)
        Me.C1CommandHolder1.Commands.Add(Me.cmdReturn)
        Me.C1CommandHolder1.Owner = Me
        '
        'cmdReturn
        '
        Me.cmdReturn.Image = CType(resources.GetObject("cmdReturn.Image"), System.Drawing.Image)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Text = "Επιστροφή"
        '
        'C1ToolBar2
        '
        Me.C1ToolBar2.AccessibleName = "Tool Bar"
        Me.C1ToolBar2.ButtonLayoutHorz = CType(2, C1.Win.C1Command.ButtonLayoutEnum)
        Me.C1ToolBar2.ButtonLookHorz = CType((C1.Win.C1Command.ButtonLookFlags.Text Or C1.Win.C1Command.ButtonLookFlags.Image), C1.Win.C1Command.ButtonLookFlags)
        Me.C1ToolBar2.CommandHolder = Nothing
        Me.C1ToolBar2.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink5, Me.C1CommandLink7})
        Me.C1ToolBar2.Location = New System.Drawing.Point(103, 11)
        Me.C1ToolBar2.MinButtonSize = 26
        Me.C1ToolBar2.Movable = False
        Me.C1ToolBar2.Name = "C1ToolBar2"
        Me.C1ToolBar2.Size = New System.Drawing.Size(125, 43)
        Me.C1ToolBar2.Text = "Page 1"
        Me.C1ToolBar2.VisualStyle = CType(0, C1.Win.C1Command.VisualStyle)
        '
        'C1CommandLink7
        '
        Me.C1CommandLink7.ButtonLook = CType((C1.Win.C1Command.ButtonLookFlags.Text Or C1.Win.C1Command.ButtonLookFlags.Image), C1.Win.C1Command.ButtonLookFlags)
        Me.C1CommandLink7.Command = Me.cmdReturn
        Me.C1CommandLink7.SortOrder = 1
        '
        'PrintDialog
        '
        Me.PrintDialog.AllowSomePages = True
        Me.PrintDialog.PrintToFile = True
        '
        'frmEKTYP3
        '
        Me.frmEKTYP3.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.frmEKTYP3.Controls.Add(Me.lblStatus)
        Me.frmEKTYP3.Controls.Add(Me.C1ToolBar2)
        Me.frmEKTYP3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.frmEKTYP3.Location = New System.Drawing.Point(0, 80)
        Me.frmEKTYP3.Name = "frmEKTYP3"
        Me.frmEKTYP3.Size = New System.Drawing.Size(330, 79)
        Me.frmEKTYP3.TabIndex = 9
        Me.frmEKTYP3.TabStop = False
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Red
        Me.lblStatus.Location = New System.Drawing.Point(0, 57)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(330, 23)
        Me.lblStatus.TabIndex = 12
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmEKTYP1
        '
        Me.frmEKTYP1.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.frmEKTYP1.Controls.Add(Me.lblSortBy)
        Me.frmEKTYP1.Controls.Add(Me.cmb_ORDER_BY)
        Me.frmEKTYP1.Controls.Add(Me.txt_PEL_TO)
        Me.frmEKTYP1.Controls.Add(Me.txt_PEL_FROM)
        Me.frmEKTYP1.Controls.Add(Me.lblTo)
        Me.frmEKTYP1.Controls.Add(Me.lblFrom)
        Me.frmEKTYP1.Controls.Add(Me.lblPELCIF)
        Me.frmEKTYP1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmEKTYP1.Location = New System.Drawing.Point(0, 0)
        Me.frmEKTYP1.Name = "frmEKTYP1"
        Me.frmEKTYP1.Size = New System.Drawing.Size(330, 80)
        Me.frmEKTYP1.TabIndex = 8
        Me.frmEKTYP1.TabStop = False
        Me.frmEKTYP1.Text = "Διαμόρφωση Εκτύπωσης"
        '
        'lblSortBy
        '
        Me.lblSortBy.AutoSize = True
        Me.lblSortBy.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSortBy.Location = New System.Drawing.Point(2, 53)
        Me.lblSortBy.Name = "lblSortBy"
        Me.lblSortBy.Size = New System.Drawing.Size(62, 13)
        Me.lblSortBy.TabIndex = 48
        Me.lblSortBy.Text = "Ταξινόμηση"
        Me.lblSortBy.Visible = False
        '
        'cmb_ORDER_BY
        '
        Me.cmb_ORDER_BY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ORDER_BY.Items.AddRange(New Object() {"1.Κατά Κωδικό", "2.Κατά Ονομασία"})
        Me.cmb_ORDER_BY.Location = New System.Drawing.Point(103, 49)
        Me.cmb_ORDER_BY.Name = "cmb_ORDER_BY"
        Me.cmb_ORDER_BY.Size = New System.Drawing.Size(166, 21)
        Me.cmb_ORDER_BY.TabIndex = 44
        Me.cmb_ORDER_BY.Visible = False
        '
        'txt_PEL_TO
        '
        Me.txt_PEL_TO.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PEL_TO.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_TO.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.OnlyNumbers
        Me.txt_PEL_TO.F4Zoom = True
        Me.txt_PEL_TO.F8F4Zoom = False
        Me.txt_PEL_TO.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_TO.Location = New System.Drawing.Point(239, 20)
        Me.txt_PEL_TO.MaxLength = 7
        Me.txt_PEL_TO.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_TO.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_PEL_TO.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_TO.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_TO.MyMultiLine = False
        Me.txt_PEL_TO.MyText = ""
        Me.txt_PEL_TO.Name = "txt_PEL_TO"
        Me.txt_PEL_TO.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_TO.Read_Only = False
        Me.txt_PEL_TO.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_TO.Size = New System.Drawing.Size(87, 20)
        Me.txt_PEL_TO.TabIndex = 43
        Me.txt_PEL_TO.ToolTipText = ""
        '
        'txt_PEL_FROM
        '
        Me.txt_PEL_FROM.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_PEL_FROM.Appearance = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_PEL_FROM.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.OnlyNumbers
        Me.txt_PEL_FROM.F4Zoom = True
        Me.txt_PEL_FROM.F8F4Zoom = False
        Me.txt_PEL_FROM.FocusColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_PEL_FROM.Location = New System.Drawing.Point(103, 20)
        Me.txt_PEL_FROM.MaxLength = 7
        Me.txt_PEL_FROM.MyBackColor = System.Drawing.Color.White
        Me.txt_PEL_FROM.MyCharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txt_PEL_FROM.MyFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_PEL_FROM.MyForeColor = System.Drawing.Color.Black
        Me.txt_PEL_FROM.MyMultiLine = False
        Me.txt_PEL_FROM.MyText = ""
        Me.txt_PEL_FROM.Name = "txt_PEL_FROM"
        Me.txt_PEL_FROM.PassWordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txt_PEL_FROM.Read_Only = False
        Me.txt_PEL_FROM.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_PEL_FROM.Size = New System.Drawing.Size(87, 20)
        Me.txt_PEL_FROM.TabIndex = 42
        Me.txt_PEL_FROM.ToolTipText = ""
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTo.Location = New System.Drawing.Point(199, 24)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(30, 13)
        Me.lblTo.TabIndex = 47
        Me.lblTo.Text = "Εώς:"
        '
        'lblFrom
        '
        Me.lblFrom.AutoSize = True
        Me.lblFrom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblFrom.Location = New System.Drawing.Point(71, 24)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(30, 13)
        Me.lblFrom.TabIndex = 46
        Me.lblFrom.Text = "Από:"
        '
        'lblPELCIF
        '
        Me.lblPELCIF.AutoSize = True
        Me.lblPELCIF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPELCIF.Location = New System.Drawing.Point(2, 24)
        Me.lblPELCIF.Name = "lblPELCIF"
        Me.lblPELCIF.Size = New System.Drawing.Size(69, 13)
        Me.lblPELCIF.TabIndex = 45
        Me.lblPELCIF.Text = "Κωδ. Πελάτη"
        '
        'frm_PRINT_PELCIF_NEW
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(328, 159)
        Me.Controls.Add(Me.frmEKTYP3)
        Me.Controls.Add(Me.frmEKTYP1)
        Me.Controls.Add(Me.C1crviewer)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_PRINT_PELCIF_NEW"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Εκτύπωση  Πελατών"
        CType(Me.C1crviewer.PreviewPane, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1crviewer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1crviewer.ResumeLayout(False)
        Me.C1crviewer.PerformLayout()
        CType(Me.C1BriveliaReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1PrintPrvDialog.PrintPreviewControl.PreviewPane, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1PrintPrvDialog.PrintPreviewControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1PrintPrvDialog.PrintPreviewControl.ResumeLayout(False)
        Me.C1PrintPrvDialog.PrintPreviewControl.PerformLayout()
        Me.C1PrintPrvDialog.ResumeLayout(False)
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmEKTYP3.ResumeLayout(False)
        Me.frmEKTYP1.ResumeLayout(False)
        Me.frmEKTYP1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
