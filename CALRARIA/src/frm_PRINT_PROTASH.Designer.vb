Partial Class frm_PRINT_PROTASH
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents crViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents PrintDialog As System.Windows.Forms.PrintDialog
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents C1CommandHolder1 As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents cmdPreview As C1.Win.C1Command.C1Command
    Friend WithEvents cmdPrint As C1.Win.C1Command.C1Command
    Friend WithEvents cmdReturn As C1.Win.C1Command.C1Command
    Friend WithEvents C1ToolBar2 As C1.Win.C1Command.C1ToolBar
    Friend WithEvents C1CommandLink5 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink6 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink7 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_EKSOFIL As System.Windows.Forms.CheckBox
    Friend WithEvents rdb_PROSF As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_AITHS As System.Windows.Forms.RadioButton
    Friend WithEvents grpBUTTONS As System.Windows.Forms.GroupBox
    Friend WithEvents chk_EKPEPI As System.Windows.Forms.CheckBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_PRINT_PROTASH))
        Me.crViewer = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.PrintDialog = New System.Windows.Forms.PrintDialog
        Me.grpBUTTONS = New System.Windows.Forms.GroupBox
        Me.C1ToolBar2 = New C1.Win.C1Command.C1ToolBar
        Me.C1CommandLink5 = New C1.Win.C1Command.C1CommandLink
        Me.cmdPrint = New C1.Win.C1Command.C1Command
        Me.C1CommandLink6 = New C1.Win.C1Command.C1CommandLink
        Me.cmdPreview = New C1.Win.C1Command.C1Command
        Me.C1CommandLink7 = New C1.Win.C1Command.C1CommandLink
        Me.cmdReturn = New C1.Win.C1Command.C1Command
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rdb_AITHS = New System.Windows.Forms.RadioButton
        Me.rdb_PROSF = New System.Windows.Forms.RadioButton
        Me.chk_EKPEPI = New System.Windows.Forms.CheckBox
        Me.chk_EKSOFIL = New System.Windows.Forms.CheckBox
        Me.grpBUTTONS.SuspendLayout()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'crViewer
        '
        Me.crViewer.ActiveViewIndex = -1
        Me.crViewer.DisplayGroupTree = False
        Me.crViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crViewer.Location = New System.Drawing.Point(0, 0)
        Me.crViewer.Name = "crViewer"
        Me.crViewer.ReportSource = Nothing
        Me.crViewer.ShowCloseButton = False
        Me.crViewer.ShowGroupTreeButton = False
        Me.crViewer.ShowRefreshButton = False
        Me.crViewer.Size = New System.Drawing.Size(226, 183)
        Me.crViewer.TabIndex = 0
        '
        'PrintDialog
        '
        Me.PrintDialog.AllowSomePages = True
        Me.PrintDialog.PrintToFile = True
        '
        'grpBUTTONS
        '
        Me.grpBUTTONS.Controls.Add(Me.C1ToolBar2)
        Me.grpBUTTONS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.grpBUTTONS.Location = New System.Drawing.Point(0, 119)
        Me.grpBUTTONS.Name = "grpBUTTONS"
        Me.grpBUTTONS.Size = New System.Drawing.Size(226, 64)
        Me.grpBUTTONS.TabIndex = 1
        Me.grpBUTTONS.TabStop = False
        '
        'C1ToolBar2
        '
        Me.C1ToolBar2.AutoSize = False
        Me.C1ToolBar2.ButtonLayoutHorz = C1.Win.C1Command.ButtonLayoutEnum.TextBelow
        Me.C1ToolBar2.ButtonLookHorz = C1.Win.C1Command.ButtonLookFlags.TextAndImage
        Me.C1ToolBar2.CommandHolder = Nothing
        Me.C1ToolBar2.CommandLinks.Add(Me.C1CommandLink5)
        Me.C1ToolBar2.CommandLinks.Add(Me.C1CommandLink6)
        Me.C1ToolBar2.CommandLinks.Add(Me.C1CommandLink7)
        Me.C1ToolBar2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1ToolBar2.Location = New System.Drawing.Point(3, 16)
        Me.C1ToolBar2.MinButtonSize = 26
        Me.C1ToolBar2.Movable = False
        Me.C1ToolBar2.Name = "C1ToolBar2"
        Me.C1ToolBar2.Size = New System.Drawing.Size(220, 45)
        Me.C1ToolBar2.Text = "Page 1"
        '
        'C1CommandLink5
        '
        Me.C1CommandLink5.Command = Me.cmdPrint
        '
        'cmdPrint
        '
        Me.cmdPrint.Image = CType(resources.GetObject("cmdPrint.Image"), System.Drawing.Image)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Text = "Εκτύπωση"
        '
        'C1CommandLink6
        '
        Me.C1CommandLink6.Command = Me.cmdPreview
        '
        'cmdPreview
        '
        Me.cmdPreview.Image = CType(resources.GetObject("cmdPreview.Image"), System.Drawing.Image)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.Text = "Προεπισκόπιση"
        '
        'C1CommandLink7
        '
        Me.C1CommandLink7.Command = Me.cmdReturn
        '
        'cmdReturn
        '
        Me.cmdReturn.Image = CType(resources.GetObject("cmdReturn.Image"), System.Drawing.Image)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Text = "Επιστροφή"
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.cmdPrint)
        Me.C1CommandHolder1.Commands.Add(Me.cmdPreview)
        Me.C1CommandHolder1.Commands.Add(Me.cmdReturn)
        Me.C1CommandHolder1.Owner = Me
        Me.C1CommandHolder1.SmoothImages = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rdb_AITHS)
        Me.GroupBox2.Controls.Add(Me.rdb_PROSF)
        Me.GroupBox2.Controls.Add(Me.chk_EKPEPI)
        Me.GroupBox2.Controls.Add(Me.chk_EKSOFIL)
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(226, 120)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Διαμόρφωση Εκτύπωσης"
        '
        'rdb_AITHS
        '
        Me.rdb_AITHS.Location = New System.Drawing.Point(8, 90)
        Me.rdb_AITHS.Name = "rdb_AITHS"
        Me.rdb_AITHS.Size = New System.Drawing.Size(192, 16)
        Me.rdb_AITHS.TabIndex = 2
        Me.rdb_AITHS.Text = "Εκτύπωση Πρότασης Ασφάλισης"
        '
        'rdb_PROSF
        '
        Me.rdb_PROSF.Checked = True
        Me.rdb_PROSF.Location = New System.Drawing.Point(8, 57)
        Me.rdb_PROSF.Name = "rdb_PROSF"
        Me.rdb_PROSF.Size = New System.Drawing.Size(184, 16)
        Me.rdb_PROSF.TabIndex = 1
        Me.rdb_PROSF.TabStop = True
        Me.rdb_PROSF.Text = "Εκτύπωση για τον Πελάτη"
        '
        'chk_EKPEPI
        '
        Me.chk_EKPEPI.Location = New System.Drawing.Point(168, 24)
        Me.chk_EKPEPI.Name = "chk_EKPEPI"
        Me.chk_EKPEPI.Size = New System.Drawing.Size(56, 16)
        Me.chk_EKPEPI.TabIndex = 1
        Me.chk_EKPEPI.Text = "Εκτύπωση Εκπτώσεων-Επιβαρύνσεων"
        Me.chk_EKPEPI.Visible = False
        '
        'chk_EKSOFIL
        '
        Me.chk_EKSOFIL.Location = New System.Drawing.Point(8, 24)
        Me.chk_EKSOFIL.Name = "chk_EKSOFIL"
        Me.chk_EKSOFIL.Size = New System.Drawing.Size(184, 16)
        Me.chk_EKSOFIL.TabIndex = 0
        Me.chk_EKSOFIL.Text = "Εκτύπωση Εξωφύλλου"
        '
        'frm_PRINT_PROTASH
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(226, 183)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.grpBUTTONS)
        Me.Controls.Add(Me.crViewer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_PRINT_PROTASH"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Εκτύπωση "
        Me.grpBUTTONS.ResumeLayout(False)
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
