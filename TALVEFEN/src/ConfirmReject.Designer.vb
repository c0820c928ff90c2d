<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfirmReject
	Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents cmdConfirm As System.Windows.Forms.Button
    Friend WithEvents cmdReject As System.Windows.Forms.Button
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ConfirmReject))
        Me.cmdConfirm = New System.Windows.Forms.Button
        Me.cmdReject = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cmdConfirm
        '
        Me.cmdConfirm.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdConfirm.Image = CType(resources.GetObject("cmdConfirm.Image"), System.Drawing.Image)
        Me.cmdConfirm.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdConfirm.Location = New System.Drawing.Point(4, 3)
        Me.cmdConfirm.Name = "cmdConfirm"
        Me.cmdConfirm.Size = New System.Drawing.Size(80, 40)
        Me.cmdConfirm.TabIndex = 0
        Me.cmdConfirm.Text = "Επιβεβαίωση"
        Me.cmdConfirm.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'cmdReject
        '
        Me.cmdReject.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdReject.Image = CType(resources.GetObject("cmdReject.Image"), System.Drawing.Image)
        Me.cmdReject.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdReject.Location = New System.Drawing.Point(84, 3)
        Me.cmdReject.Name = "cmdReject"
        Me.cmdReject.Size = New System.Drawing.Size(80, 40)
        Me.cmdReject.TabIndex = 1
        Me.cmdReject.Text = "Απόρριψη"
        Me.cmdReject.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'ConfirmReject
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdReject
        Me.ClientSize = New System.Drawing.Size(168, 46)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdReject, Me.cmdConfirm})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "ConfirmReject"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "  Επιβεβαίωση/Απόρριψη"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
