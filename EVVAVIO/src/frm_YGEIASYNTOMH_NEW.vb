' Declares one part of a partial Windows Forms class: its controls and menu commands, two
' constants, a confirmation form instance, and per-form state (flags, counters, Decimal totals,
' two arrays). The constructor builds the controls through InitializeComponent, and Dispose
' releases the designer's component container before handing off to the base form. Other parts of
' the class use these fields.
Imports System.Data.OleDb
Imports C1.Win.C1Preview

Partial Public Class frm_YGEIASYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the partial class attach to these controls. The
    ''' fields stay Nothing until InitializeComponent assigns them.
    ''' </summary>
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents frmDIARKEIA1_YGEIA As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txt_PYR_ASF_HM_LHKS As PACONTROLS.txtMyDate
    Friend WithEvents txt_PYR_ASF_HM_ENARKS As PACONTROLS.txtMyDate
    Friend WithEvents C1CommandDock As C1.Win.C1Command.C1CommandDock
    Friend WithEvents cmb_PYR_ASF_DIARK As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblKATH As System.Windows.Forms.Label
    Friend WithEvents lblOLIKA As System.Windows.Forms.Label
    Friend WithEvents C1CommandHolder As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents C1ContextMenu As C1.Win.C1Command.C1ContextMenu
    Friend WithEvents C1CommandLink9 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdNEW As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink10 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdOPEN As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink11 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdSAVE As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink3 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdPRINT As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink12 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdC1Ypol As C1.Win.C1Command.C1Command
    Friend WithEvents cmdC1AsfKef As C1.Win.C1Command.C1Command
    Friend WithEvents cmdFULLPROTASH As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink7 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmdEXIT As C1.Win.C1Command.C1Command

    Private Const YGIAKLADOS As Integer = 11
    Private Const YGIATYPOS As Short = 50

    ''' <summary>
    ''' The field initializer runs before the constructor body, so each form instance gets its own
    ''' ConfirmReject before its controls are built.
    ''' </summary>
    Private ConfirmRejectForm As New ConfirmReject

    Private lastactivectrl As System.Windows.Forms.Control
    ''' <summary>
    ''' These fields start at zero or False for each new form, until other code sets them.
    ''' </summary>
    Private tmpmeres As Short
    Private tmpet_mer As Short
    Private KalypsMeKef As Boolean
    Private ChangeKalypsMeKef As Boolean
    Private ChangeKalypsMeApal As Boolean
    Private ChangeKalypsMeAsf As Boolean
    Private ChangeKalypsMeEkpt As Boolean
    Private ChangeKalypsMeEpiv As Boolean

    'Συνολο Κάθε Ασφαλιστικής
    'Δικείου   Φιλοξενία στο Νοσοκομείο
    Private tmpTOTAL_KATH As Decimal
    ''' <summary>
    ''' The Decimal totals start at 0D, so any accumulation begins from zero on a new form.
    ''' </summary>
    Private tmpTOTAL_DIKEO As Decimal
    Private tmpTOTAL_FKE_DEKA As Decimal
    Private tmpTOTAL_FKE_DPENTE As Decimal
    Private tmpTOTAL_FKE_EIKOSI As Decimal
    Private tmpTOTAL_XARTO As Decimal
    Private tmpTOTAL_OLIKA As Decimal

    'Ο Πίνακας που περιέχει ΤΑ  Σύνολα πριν την αφαίρεση Εισφορών
    Private PYR_MAS_TOTAL_KATH As Decimal
    Private PYR_MAS_TOTAL_DIKEO As Decimal
    Private PYR_MAS_TOTAL_FKE_DEKA As Decimal
    Private PYR_MAS_TOTAL_FKE_DPENTE As Decimal
    Private PYR_MAS_TOTAL_FKE_EIKOSI As Decimal
    Private PYR_MAS_TOTAL_XARTO As Decimal
    Private PYR_MAS_TOTAL_OLIKA As Decimal

    ''' <summary>
    ''' Both arrays are Nothing until assigned or resized, so indexing them first raises a
    ''' NullReferenceException.
    ''' </summary>
    Private SkaDikeo() As Decimal
    Private SkaFKE() As Decimal

    Private EventWasRaisedByLoadDetails As Boolean

    ''' <summary>
    ''' Dim at class level makes this field Private.
    ''' </summary>
    Dim ArrangedVS As C1.Win.C1Input.VisualStyle
    Dim ArrangedVSGrid As C1.Win.C1FlexGrid.VisualStyle

    Dim CL As System.Drawing.Color

    ''' <summary>
    ''' InitializeComponent must run first, because until then every control field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The container is disposed only when disposing is True, not from the finalizer. The base call
    ''' always runs so the form's own resources are released.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
