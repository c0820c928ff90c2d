Partial Class frm_PYRSYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ConfirmRejectForm = New ConfirmReject()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents frmDIARKEIA As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txt_PYR_ASF_HM_LHKS As PACONTROLS.txtMyDate
    Friend WithEvents txt_PYR_ASF_HM_ENARKS As PACONTROLS.txtMyDate
    Friend WithEvents txt_PYR_ASF_PRA_BAS_DIKEO As PACONTROLS.txtMyNumber
    Friend WithEvents lvw_PYR_ASF_EKPTOS As System.Windows.Forms.ListView
    Friend WithEvents lvw_PYR_ASF_EPIVAR As System.Windows.Forms.ListView
    Friend WithEvents C1CommandDock As C1.Win.C1Command.C1CommandDock
    Friend WithEvents cmb_PYR_ASF_DIARK As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt_PYR_ASF_ETOS_KATAS As PACONTROLS.txtMyString
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents txt_PYR_ASF_COMM_VALUE As PACONTROLS.txtMyNumber
    Friend WithEvents txt_PYR_ASF_PER_COMM_VALUE As PACONTROLS.txtMyNumber
    Friend WithEvents txt_PYR_ASF_SQM As PACONTROLS.txtMyString
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents frmKATSYMBAS As System.Windows.Forms.GroupBox
    Friend WithEvents cmb_PYR_ASF_KATHG_KIN As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_PYR_ASF_PAKETO As System.Windows.Forms.ComboBox
    Friend WithEvents chk_PYR_ASF_PAKETO As System.Windows.Forms.CheckBox
    Friend WithEvents frmKALYPSEIS As System.Windows.Forms.GroupBox
    Friend WithEvents lvw_PYR_ASF_KALYPS As System.Windows.Forms.ListView
    Friend WithEvents txt_PYR_ASF_KEFAL As PACONTROLS.txtMyNumber
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader34 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader35 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents frmSTOIXEIAODOY As System.Windows.Forms.GroupBox
    Friend WithEvents txt_PYR_ASF_ODOS As PACONTROLS.txtMyString
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents txt_PYR_ASF_ODOARI As PACONTROLS.txtMyString
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txt_PYR_ASF_TAXKO As PACONTROLS.txtMyString
    Friend WithEvents txt_PYR_ASF_PERIOX As PACONTROLS.txtMyString
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents txt_PYR_ASF_PLITH_OROF As PACONTROLS.txtMyNumber
    Friend WithEvents txt_PYR_ASF_OROF As PACONTROLS.txtMyNumber
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents cmb_PYR_ASF_PIOTKATAS As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_PYR_ASF_EIDKATAS As System.Windows.Forms.ComboBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents cmdASFKEF As System.Windows.Forms.Button
    Friend WithEvents cmdAnalytika As System.Windows.Forms.Button
    Friend WithEvents lblKATH As System.Windows.Forms.Label
    Friend WithEvents lblOLIKA As System.Windows.Forms.Label
    Friend WithEvents cmb_PYR_ASF_ZONES As System.Windows.Forms.ComboBox
    Friend WithEvents C1CommandHolder As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents C1ContextMenu As C1.Win.C1Command.C1ContextMenu
    Friend WithEvents C1CommandLink9 As C1.Win.C1Command.C1CommandLink

End Class
