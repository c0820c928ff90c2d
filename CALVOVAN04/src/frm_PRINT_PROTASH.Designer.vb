<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_PRINT_PROTASH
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

    Friend WithEvents PrintDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents C1CommandHolder1 As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents cmdPrint As C1.Win.C1Command.C1Command
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents frmEKTYP1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_EKPEPI As System.Windows.Forms.CheckBox
    Friend WithEvents rdb_AITHS As System.Windows.Forms.RadioButton
    Friend WithEvents C1Label2 As C1.Win.C1Input.C1Label
    Friend WithEvents C1Label1 As C1.Win.C1Input.C1Label
    Friend WithEvents chk_LOGO As System.Windows.Forms.CheckBox
    Friend WithEvents chk_EKSOFIL As System.Windows.Forms.CheckBox
    Friend WithEvents C1crviewer As C1.Win.C1Preview.C1PrintPreviewControl
    Friend WithEvents frmEKTYP3 As System.Windows.Forms.GroupBox
    Friend WithEvents C1ToolBar2 As C1.Win.C1Command.C1ToolBar
    Friend WithEvents C1CommandLink5 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink7 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1PrintPrvDialog As C1.Win.C1Preview.C1PrintPreviewDialog
    Friend WithEvents C1SyntomhReport As C1.Win.C1Report.C1Report
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents cmdReturn As C1.Win.C1Command.C1Command
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_PRINT_PROTASH))
        Me.PrintDialog = New System.Windows.Forms.PrintDialog
        Me.cmdPrint = New C1.Win.C1Command.C1Command
        Me.cmdReturn = New C1.Win.C1Command.C1Command
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder
        Me.rdb_AITHS = New System.Windows.Forms.RadioButton
        Me.chk_EKPEPI = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.C1PrintPrvDialog = New C1.Win.C1Preview.C1PrintPreviewDialog
        Me.lblStatus = New System.Windows.Forms.Label
        Me.frmEKTYP1 = New System.Windows.Forms.GroupBox
        Me.C1Label2 = New C1.Win.C1Input.C1Label
        Me.C1Label1 = New C1.Win.C1Input.C1Label
        Me.chk_LOGO = New System.Windows.Forms.CheckBox
        Me.chk_EKSOFIL = New System.Windows.Forms.CheckBox
        Me.C1SyntomhReport = New C1.Win.C1Report.C1Report
        Me.C1crviewer = New C1.Win.C1Preview.C1PrintPreviewControl
        Me.C1CommandLink5 = New C1.Win.C1Command.C1CommandLink
        Me.frmEKTYP3 = New System.Windows.Forms.GroupBox
        Me.C1ToolBar2 = New C1.Win.C1Command.C1ToolBar
        Me.C1CommandLink7 = New C1.Win.C1Command.C1CommandLink
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.C1PrintPrvDialog.PrintPreviewControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1PrintPrvDialog.PrintPreviewControl.PreviewPane, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1PrintPrvDialog.PrintPreviewControl.SuspendLayout()
        Me.C1PrintPrvDialog.SuspendLayout()
        Me.frmEKTYP1.SuspendLayout()
        CType(Me.C1Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SyntomhReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1crviewer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1crviewer.PreviewPane, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1crviewer.SuspendLayout()
        Me.frmEKTYP3.SuspendLayout()
        Me.SuspendLayout()
        '
        'PrintDialog
        '
        Me.PrintDialog.AllowSomePages = True
        Me.PrintDialog.PrintToFile = True
        '
        'cmdPrint
        '
        Me.cmdPrint.Image = CType(resources.GetObject("cmdPrint.Image"), System.Drawing.Image)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Text = "Εκτύπωση"
        '
        'cmdReturn
        '
        Me.cmdReturn.Image = (CType(resources.GetObject("cmdReturn.Image"), System.Drawing.Image))
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Text = "Επιστροφή"
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.cmdPrint)
        Me.C1CommandHolder1.Commands.Add(Me.cmdReturn)
        Me.C1CommandHolder1.Owner = Me
        Me.C1CommandHolder1.SmoothImages = False
        Me.C1CommandHolder1.VisualStyle = C1.Win.C1Command.VisualStyle.WindowsXP
        '
        'rdb_AITHS
        '
        Me.rdb_AITHS.Location = New System.Drawing.Point(32, 56)
        Me.rdb_AITHS.Name = "rdb_AITHS"
        Me.rdb_AITHS.Size = New System.Drawing.Size(48, 16)
        Me.rdb_AITHS.TabIndex = 2
        Me.rdb_AITHS.Text = "Εκτύπωση Πρότασης Ασφάλισης"
        Me.rdb_AITHS.Visible = False
        '
        'chk_EKPEPI
        '
        Me.chk_EKPEPI.Location = New System.Drawing.Point(32, 24)
        Me.chk_EKPEPI.Name = "chk_EKPEPI"
        Me.chk_EKPEPI.Size = New System.Drawing.Size(56, 16)
        Me.chk_EKPEPI.TabIndex = 1
        Me.chk_EKPEPI.Text = "Εκτύπωση Εκπτώσεων-Επιβαρύνσεων"
        Me.chk_EKPEPI.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chk_EKPEPI)
        Me.GroupBox1.Controls.Add(Me.rdb_AITHS)
        Me.GroupBox1.Location = New System.Drawing.Point(144, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(72, 16)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Diabled"
        Me.GroupBox1.Visible = False
        '
        'C1PrintPrvDialog
        '
        Me.C1PrintPrvDialog.ClientSize = New System.Drawing.Size(716, 543)
        Me.C1PrintPrvDialog.Name = "C1PrintPreviewDialog"
        '
        '
        '
        Me.C1PrintPrvDialog.PrintPreviewControl.AvailablePreviewActions = C1.Win.C1Preview.C1PreviewActionFlags.None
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
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Red
        Me.lblStatus.Location = New System.Drawing.Point(0, 136)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(221, 23)
        Me.lblStatus.TabIndex = 15
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmEKTYP1
        '
        Me.frmEKTYP1.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.frmEKTYP1.Controls.Add(Me.GroupBox1)
        Me.frmEKTYP1.Controls.Add(Me.C1Label2)
        Me.frmEKTYP1.Controls.Add(Me.C1Label1)
        Me.frmEKTYP1.Controls.Add(Me.chk_LOGO)
        Me.frmEKTYP1.Controls.Add(Me.chk_EKSOFIL)
        Me.frmEKTYP1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.frmEKTYP1.Location = New System.Drawing.Point(0, 0)
        Me.frmEKTYP1.Name = "frmEKTYP1"
        Me.frmEKTYP1.Size = New System.Drawing.Size(220, 80)
        Me.frmEKTYP1.TabIndex = 12
        Me.frmEKTYP1.TabStop = False
        Me.frmEKTYP1.Text = "Διαμόρφωση Εκτύπωσης"
        '
        'C1Label2
        '
        Me.C1Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.C1Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.C1Label2.ForeColor = System.Drawing.Color.Black
        Me.C1Label2.Location = New System.Drawing.Point(24, 26)
        Me.C1Label2.Name = "C1Label2"
        Me.C1Label2.Size = New System.Drawing.Size(128, 15)
        Me.C1Label2.TabIndex = 5
        Me.C1Label2.Tag = Nothing
        Me.C1Label2.Value = "Εκτύπωση Εξωφύλλο"
        Me.C1Label2.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Black
        Me.C1Label2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Black
        '
        'C1Label1
        '
        Me.C1Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.C1Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1Label1.ForeColor = System.Drawing.Color.Black
        Me.C1Label1.Location = New System.Drawing.Point(24, 53)
        Me.C1Label1.Name = "C1Label1"
        Me.C1Label1.Size = New System.Drawing.Size(176, 15)
        Me.C1Label1.TabIndex = 4
        Me.C1Label1.Tag = Nothing
        Me.C1Label1.Value = "Εκτύπωση Λογότυπου"
        Me.C1Label1.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Black
        Me.C1Label1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Black
        '
        'chk_LOGO
        '
        Me.chk_LOGO.Location = New System.Drawing.Point(8, 54)
        Me.chk_LOGO.Name = "chk_LOGO"
        Me.chk_LOGO.Size = New System.Drawing.Size(15, 15)
        Me.chk_LOGO.TabIndex = 3
        '
        'chk_EKSOFIL
        '
        Me.chk_EKSOFIL.Location = New System.Drawing.Point(8, 25)
        Me.chk_EKSOFIL.Name = "chk_EKSOFIL"
        Me.chk_EKSOFIL.Size = New System.Drawing.Size(16, 16)
        Me.chk_EKSOFIL.TabIndex = 0
        '
        'C1SyntomhReport
        '
        Me.C1SyntomhReport.ReportDefinition = resources.GetString("C1SyntomhReport.ReportDefinition")
        Me.C1SyntomhReport.ReportName = "REP_PYR_PROTMAS Report"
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
        Me.C1crviewer.PreviewPane.ExportOptions.Content = New C1.Win.C1Preview.ExporterOptions() {New C1.Win.C1Preview.ExporterOptions("C1dExportProvider", "", False, False, False), New C1.Win.C1Preview.ExporterOptions("XlsxExportProvider", "C1.C1Preview.Export.XlsxOptionsForm", False, True, True), New C1.Win.C1Preview.ExporterOptions("EmfExportProvider", "C1.C1Preview.Export.EmfOptionsForm", False, True, True), New C1.Win.C1Preview.ExporterOptions("PngExportProvider", "C1.C1Preview.Export.ImagesOptionsForm", False, True, True), New C1.Win.C1Preview.ExporterOptions("JpegExportProvider", "C1.C1Preview.Export.ImagesOptionsForm", True, True, False), New C1.Win.C1Preview.ExporterOptions("BmpExportProvider", "C1.C1Preview.Export.ImagesOptionsForm", False, True, True), New C1.Win.C1Preview.ExporterOptions("HtmlExportProvider", "C1.C1Preview.Export.HtmlOptionsForm", False, True, True)}
        Me.C1crviewer.PreviewPane.IntegrateExternalTools = True
        Me.C1crviewer.PreviewPane.PrintOptions.AutoPaperSource = True
        Me.C1crviewer.PreviewPane.ShowPageOutline = False
        Me.C1crviewer.PreviewPane.ShowRulers = C1.Win.C1Preview.ShowRulersFlags.None
        Me.C1crviewer.PreviewPane.TabIndex = 0
        Me.C1crviewer.PreviewPane.ZoomFactor = 1
        Me.C1crviewer.PreviewPane.ZoomMode = C1.Win.C1Preview.ZoomModeEnum.FitWidth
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
        Me.C1crviewer.Size = New System.Drawing.Size(218, 159)
        Me.C1crviewer.TabIndex = 14
        Me.C1crviewer.Text = "C1PrintPreviewControl1"
        Me.C1crviewer.ThumbnailViewCaption = ""
        '
        'C1CommandLink5
        '
        Me.C1CommandLink5.ButtonLook = C1.Win.C1Command.ButtonLookFlags.TextAndImage
        Me.C1CommandLink5.Command = Me.cmdPrint
        '
        'frmEKTYP3
        '
        Me.frmEKTYP3.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.frmEKTYP3.Controls.Add(Me.C1ToolBar2)
        Me.frmEKTYP3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.frmEKTYP3.Location = New System.Drawing.Point(0, 80)
        Me.frmEKTYP3.Name = "frmEKTYP3"
        Me.frmEKTYP3.Size = New System.Drawing.Size(221, 56)
        Me.frmEKTYP3.TabIndex = 13
        Me.frmEKTYP3.TabStop = False
        '
        'C1ToolBar2
        '
        Me.C1ToolBar2.AccessibleName = "Tool Bar"
        Me.C1ToolBar2.ButtonLayoutHorz = C1.Win.C1Command.ButtonLayoutEnum.TextBelow
        Me.C1ToolBar2.ButtonLookHorz = C1.Win.C1Command.ButtonLookFlags.TextAndImage
        Me.C1ToolBar2.CommandHolder = Nothing
        Me.C1ToolBar2.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink5, Me.C1CommandLink7})
        Me.C1ToolBar2.Location = New System.Drawing.Point(47, 11)
        Me.C1ToolBar2.MinButtonSize = 26
        Me.C1ToolBar2.Movable = False
        Me.C1ToolBar2.Name = "C1ToolBar2"
        Me.C1ToolBar2.Size = New System.Drawing.Size(129, 44)
        Me.C1ToolBar2.Text = "Page 1"
        Me.C1ToolBar2.VisualStyle = C1.Win.C1Command.VisualStyle.Office2003
        '
        'C1CommandLink7
        '
        Me.C1CommandLink7.ButtonLook = C1.Win.C1Command.ButtonLookFlags.TextAndImage
        Me.C1CommandLink7.Command = Me.cmdReturn
        Me.C1CommandLink7.SortOrder = 1
        '
        'PrintDialog1
        '
        Me.PrintDialog1.AllowSomePages = True
        Me.PrintDialog1.PrintToFile = True
        '
        'frm_PRINT_PROTASH
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(218, 159)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.frmEKTYP1)
        Me.Controls.Add(Me.frmEKTYP3)
        Me.Controls.Add(Me.C1crviewer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_PRINT_PROTASH"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Εκτύπωση "
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.C1PrintPrvDialog.PrintPreviewControl.PreviewPane, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1PrintPrvDialog.PrintPreviewControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1PrintPrvDialog.PrintPreviewControl.ResumeLayout(False)
        Me.C1PrintPrvDialog.PrintPreviewControl.PerformLayout()
        Me.C1PrintPrvDialog.ResumeLayout(False)
        Me.frmEKTYP1.ResumeLayout(False)
        CType(Me.C1Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SyntomhReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1crviewer.PreviewPane, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1crviewer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1crviewer.ResumeLayout(False)
        Me.C1crviewer.PerformLayout()
        Me.frmEKTYP3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
