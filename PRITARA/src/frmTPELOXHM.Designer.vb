Partial Public Class frmTPELOXHM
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

    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1CommandHolder1 As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents cmdSelect As C1.Win.C1Command.C1Command
    Friend WithEvents cmdReturn As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandDock1 As C1.Win.C1Command.C1CommandDock
    Friend WithEvents C1ToolBar1 As C1.Win.C1Command.C1ToolBar
    Friend WithEvents C1CommandLink2 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink3 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1TraceGrid As C1.Win.C1FlexGrid.C1FlexGrid
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTPELOXHM))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder
        Me.cmdSelect = New C1.Win.C1Command.C1Command
        Me.cmdReturn = New C1.Win.C1Command.C1Command
        Me.C1CommandDock1 = New C1.Win.C1Command.C1CommandDock
        Me.C1ToolBar1 = New C1.Win.C1Command.C1ToolBar
        Me.C1CommandLink2 = New C1.Win.C1Command.C1CommandLink
        Me.C1CommandLink3 = New C1.Win.C1Command.C1CommandLink
        Me.C1TraceGrid = New C1.Win.C1FlexGrid.C1FlexGrid
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1CommandDock1.SuspendLayout()
        CType(Me.C1TraceGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.cmdSelect)
        Me.C1CommandHolder1.Commands.Add(Me.cmdReturn)
        Me.C1CommandHolder1.Owner = Me
        Me.C1CommandHolder1.SmoothImages = False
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
        Me.C1CommandDock1.Id = 1
        Me.C1CommandDock1.Location = New System.Drawing.Point(0, 0)
        Me.C1CommandDock1.Name = "C1CommandDock1"
        Me.C1CommandDock1.Size = New System.Drawing.Size(690, 24)
        '
        'C1ToolBar1
        '
        Me.C1ToolBar1.CommandHolder = Me.C1CommandHolder1
        Me.C1ToolBar1.CommandLinks.Add(Me.C1CommandLink2)
        Me.C1ToolBar1.CommandLinks.Add(Me.C1CommandLink3)
        Me.C1ToolBar1.Location = New System.Drawing.Point(1, 0)
        Me.C1ToolBar1.Movable = False
        Me.C1ToolBar1.Name = "C1ToolBar1"
        Me.C1ToolBar1.Size = New System.Drawing.Size(166, 24)
        Me.C1ToolBar1.Text = "C1ToolBar1"
        '
        'C1CommandLink2
        '
        Me.C1CommandLink2.ButtonLook = CType((C1.Win.C1Command.ButtonLookFlags.Image Or C1.Win.C1Command.ButtonLookFlags.Text), C1.Win.C1Command.ButtonLookFlags)
        Me.C1CommandLink2.Command = Me.cmdSelect
        '
        'C1CommandLink3
        '
        Me.C1CommandLink3.ButtonLook = CType((C1.Win.C1Command.ButtonLookFlags.Image Or C1.Win.C1Command.ButtonLookFlags.Text), C1.Win.C1Command.ButtonLookFlags)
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
        Me.C1TraceGrid.Location = New System.Drawing.Point(0, 32)
        Me.C1TraceGrid.Name = "C1TraceGrid"
        Me.C1TraceGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1TraceGrid.ShowCursor = True
        Me.C1TraceGrid.Size = New System.Drawing.Size(690, 288)
        Me.C1TraceGrid.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{BackColor:DarkGray;Border:None,1,Black,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
                    "Alternate{BackColor:LightGray;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
                    "Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
                    "Highlight{BackColor:Navy;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
                    "Search{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
                    "Frozen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
                    "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
                    "GrandTotal{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
                    "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
                    "Subtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
                    "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
                    "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
                    "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
                    "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9))
        Me.C1TraceGrid.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.C1TraceGrid.TabIndex = 3
        Me.C1TraceGrid.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.CompleteLeaf
        '
        'frmTPELOXHM
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(690, 320)
        Me.Controls.Add(Me.C1TraceGrid)
        Me.Controls.Add(Me.C1CommandDock1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTPELOXHM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Αναζήτηση Οχήματος Πελάτη"
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1CommandDock1.ResumeLayout(False)
        CType(Me.C1TraceGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
