<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_PRINT_SYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents crViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents PrintDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents frmDetails As System.Windows.Forms.GroupBox
    Friend WithEvents C1CommandHolder1 As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents cmdPreview As C1.Win.C1Command.C1Command
    Friend WithEvents cmdPrint As C1.Win.C1Command.C1Command
    Friend WithEvents cmdReturn As C1.Win.C1Command.C1Command
    Friend WithEvents C1ToolBar2 As C1.Win.C1Command.C1ToolBar
    Friend WithEvents C1CommandLink5 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink6 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink7 As C1.Win.C1Command.C1CommandLink


    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_PRINT_SYNTOMH_NEW))
        Me.crViewer = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.PrintDialog = New System.Windows.Forms.PrintDialog
        Me.frmDetails = New System.Windows.Forms.GroupBox
        Me.C1ToolBar2 = New C1.Win.C1Command.C1ToolBar
        Me.C1CommandLink5 = New C1.Win.C1Command.C1CommandLink
        Me.cmdPrint = New C1.Win.C1Command.C1Command
        Me.C1CommandLink6 = New C1.Win.C1Command.C1CommandLink
        Me.cmdPreview = New C1.Win.C1Command.C1Command
        Me.C1CommandLink7 = New C1.Win.C1Command.C1CommandLink
        Me.cmdReturn = New C1.Win.C1Command.C1Command
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder
        Me.frmDetails.SuspendLayout()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'crViewer
        '
        Me.crViewer.ActiveViewIndex = -1
        Me.crViewer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.crViewer.DisplayGroupTree = False
        Me.crViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crViewer.Location = New System.Drawing.Point(0, 0)
        Me.crViewer.Name = "crViewer"
        Me.crViewer.SelectionFormula = ""
        Me.crViewer.ShowCloseButton = False
        Me.crViewer.ShowGroupTreeButton = False
        Me.crViewer.ShowRefreshButton = False
        Me.crViewer.Size = New System.Drawing.Size(226, 71)
        Me.crViewer.TabIndex = 0
        Me.crViewer.ViewTimeSelectionFormula = ""
        '
        'PrintDialog
        '
        Me.PrintDialog.AllowSomePages = True
        Me.PrintDialog.PrintToFile = True
        '
        'frmDetails
        '
        Me.frmDetails.Controls.Add(Me.C1ToolBar2)
        Me.frmDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frmDetails.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.frmDetails.Location = New System.Drawing.Point(0, 0)
        Me.frmDetails.Name = "frmDetails"
        Me.frmDetails.Size = New System.Drawing.Size(226, 71)
        Me.frmDetails.TabIndex = 0
        Me.frmDetails.TabStop = False
        '
        'C1ToolBar2
        '
        Me.C1ToolBar2.AccessibleName = "Tool Bar"
        Me.C1ToolBar2.ButtonLayoutHorz = C1.Win.C1Command.ButtonLayoutEnum.TextBelow
        Me.C1ToolBar2.ButtonLookHorz = CType((C1.Win.C1Command.ButtonLookFlags.Text Or C1.Win.C1Command.ButtonLookFlags.Image), C1.Win.C1Command.ButtonLookFlags)
        Me.C1ToolBar2.CommandHolder = Nothing
        Me.C1ToolBar2.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink5, Me.C1CommandLink6, Me.C1CommandLink7})
        Me.C1ToolBar2.Location = New System.Drawing.Point(8, 16)
        Me.C1ToolBar2.MinButtonSize = 26
        Me.C1ToolBar2.Movable = False
        Me.C1ToolBar2.Name = "C1ToolBar2"
        Me.C1ToolBar2.Size = New System.Drawing.Size(209, 43)
        Me.C1ToolBar2.VisualStyle = C1.Win.C1Command.VisualStyle.Office2003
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
        'frm_PRINT_SYNTOMH_NEW
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(226, 71)
        Me.Controls.Add(Me.frmDetails)
        Me.Controls.Add(Me.crViewer)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_PRINT_SYNTOMH_NEW"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Εκτύπωση Προσφοράς"
        Me.frmDetails.ResumeLayout(False)
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
