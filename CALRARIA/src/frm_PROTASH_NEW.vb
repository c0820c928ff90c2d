' Turning Option Strict off lets the form's code use late binding and implicit narrowing
' conversions, such as assigning a String or Decimal to a Short, without explicit casts. Those
' conversions are checked at run time, so a bad value fails there instead of at compile time.
Option Strict Off
Option Explicit On

Imports PACONTROLS
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports VB = Microsoft.VisualBasic
Partial Public Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers in this partial class attach to these controls through Handles
    ''' clauses. Friend also makes the controls reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents txt_ODHG2_CODEPAG As PACONTROLS.txtMyString
    Friend WithEvents txt_ODHG2_PATRON As PACONTROLS.txtMyString
    Friend WithEvents txt_ODHG2_ONOM As PACONTROLS.txtMyString
    ''' <summary>
    ''' The fields with the ODHG2 and ODHG3 prefixes repeat the same control types: text boxes, date
    ''' boxes and combo boxes. Code that fills or reads one set has to be kept in step with the
    ''' other sets.
    ''' </summary>
    Friend WithEvents cmb_ODHG3_FYLO As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_EPAGE_ODHG3_PERIGR As System.Windows.Forms.Label
    Friend WithEvents txt_ODHG3_CODEPAG As PACONTROLS.txtMyString
    Friend WithEvents txt_ODHG3_PATRON As PACONTROLS.txtMyString
    Friend WithEvents txt_ODHG3_ONOM As PACONTROLS.txtMyString
    Friend WithEvents cmb_ODHG1_CODE_TEKN As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_ODHG2_CODE_TEKN As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_ODHG3_CODE_TEKN As System.Windows.Forms.ComboBox
    Friend WithEvents txt_ODHG1_HM_ADEIAS As PACONTROLS.txtMyDate
    Friend WithEvents txt_ODHG1_HMGEN As PACONTROLS.txtMyDate
    Friend WithEvents txt_ODHG1_ARI_DIPLOM As PACONTROLS.txtMyString
    Friend WithEvents cmb_ODHG1_OIK_KATAST As System.Windows.Forms.ComboBox
    Friend WithEvents txt_ODHG2_HM_ADEIAS As PACONTROLS.txtMyDate
    Friend WithEvents txt_ODHG2_HMGEN As PACONTROLS.txtMyDate
    Friend WithEvents cmb_ODHG2_OIK_KATAST As System.Windows.Forms.ComboBox
    Friend WithEvents txt_ODHG3_HM_ADEIAS As PACONTROLS.txtMyDate
    Friend WithEvents txt_ODHG3_HMGEN As PACONTROLS.txtMyDate
    Friend WithEvents txt_ODHG3_ARI_DIPLOM As PACONTROLS.txtMyString
    Friend WithEvents cmb_ODHG3_OIK_KATAST As System.Windows.Forms.ComboBox
    Friend WithEvents txt_ODHG2_ARI_DIPLOM As PACONTROLS.txtMyString
    Friend WithEvents txt_ODHG3_EPON As PACONTROLS.txtMyString
    Friend WithEvents txt_ODHG1_EPON As PACONTROLS.txtMyString
    Friend WithEvents txt_ODHG2_EPON As PACONTROLS.txtMyString
    ''' <summary>
    ''' The GroupBox fields are containers. Controls placed in them move, hide and disable together
    ''' with the box.
    ''' </summary>
    Friend WithEvents frmDIARKEIA As System.Windows.Forms.GroupBox
    Friend WithEvents rdb_CAR_ASF_EKSAM As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_CAR_ASF_ETHS As System.Windows.Forms.RadioButton
    Friend WithEvents txt_CAR_ASF_HM_LHKS As PACONTROLS.txtMyDate
    Friend WithEvents txt_CAR_ASF_HM_ENARKS As PACONTROLS.txtMyDate
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents frmSTOIXEIAOXHM As System.Windows.Forms.GroupBox
    Friend WithEvents cmbMETAV_DIKEO As System.Windows.Forms.ComboBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents lblMETAV_DIKEO As System.Windows.Forms.Label
    Friend WithEvents txt_CAR_ASF_KEFAL As PACONTROLS.txtMyNumber
    Friend WithEvents lblASF_KEFAL As System.Windows.Forms.Label
    Friend WithEvents lbl_CAR_ASF_OXHM_KATHARA As System.Windows.Forms.Label
    Friend WithEvents lblKATHARA As System.Windows.Forms.Label
    Friend WithEvents lbl_CAR_ASF_PLHTH_KALYPS As System.Windows.Forms.Label
    Friend WithEvents lbl_CAR_ASF_OXHM_OLIKA As System.Windows.Forms.Label
    Friend WithEvents lblPLHTH_KALYPS As System.Windows.Forms.Label
    Friend WithEvents lblOLIKA As System.Windows.Forms.Label
    Friend WithEvents frmKALYPSEIS As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The ColumnHeader fields are declared separately from the ListViews. Which list each header
    ''' belongs to is set where the columns are added to a ListView.
    ''' </summary>
    Friend WithEvents lvw_CAR_ASF_KALYPS As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents frm_EKPTOS As System.Windows.Forms.GroupBox
    Friend WithEvents lvw_CAR_ASF_EKPTOS As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
#End Region

    ''' <summary>
    ''' The field is Nothing until it is assigned. Code that uses it must create it first.
    ''' </summary>
    Private ConfirmRejectForm As ConfirmReject
    ''' <summary>
    ''' The field holds a reference to one control. It is Nothing until assigned and keeps pointing
    ''' at that control after focus moves on.
    ''' </summary>
    Private lastactivectrl As System.Windows.Forms.Control
    'hm_ena/lhks
    Dim tmpmeres As Short
    ''' <summary>
    ''' Short caps these day counts at 32767. A larger result raises an OverflowException when
    ''' integer overflow checks are on.
    ''' </summary>
    Dim tmpet_mer As Short
    'ypologismwn 
    Dim KalypsMeKef As Boolean
    ''' <summary>
    ''' Fields declared with Dim at class level are Private. These Boolean flags start as False and
    ''' keep their values between event handlers.
    ''' </summary>
    Dim ChangeKalypsMeKef As Boolean
    Dim ChangeKalypsMeApal As Boolean
    Dim ChangeKalypsMeAsf As Boolean
    Dim ChangeKalypsMeEkpt As Boolean
    Dim ChangeKalypsMeEpiv As Boolean

    ''' <summary>
    ''' C1Input and C1FlexGrid each define their own VisualStyle enumeration. The full names keep
    ''' the two fields from being confused.
    ''' </summary>
    Dim ArrangedVS As C1.Win.C1Input.VisualStyle
    Dim ArrangedVSGrid As c1.Win.C1FlexGrid.VisualStyle
    ''' <summary>
    ''' Color is a structure, so this field starts as Color.Empty rather than Nothing.
    ''' </summary>
    Dim CL As System.Drawing.Color


    ''' <summary>
    ''' The array has no bounds until it is ReDim'ed. Calling UBound or indexing it before then
    ''' raises an exception.
    ''' </summary>
    Dim DuplKalInList() As DUPLICATE_KALYPSEIS

    ' PAINS FOR CALCULATIONS
    Dim tmpILIKIA_POS As Decimal
    ''' <summary>
    ''' Decimal keeps these totals exact in base 10. As form-level fields they start at 0 and keep
    ''' any accumulated value until reassigned.
    ''' </summary>
    Dim tmpETHDIPL_POS As Decimal
    Dim tmpTOTAL_KATH As Decimal
    Dim tmpTOTAL_DIKEO As Decimal
    Dim tmpTOTAL_FKE_DEKA As Decimal
    Dim tmpTOTAL_FKE_EIKOSI As Decimal
    Dim tmpTOTAL_TEOAY As Decimal
    Dim tmpTOTAL_EPIKU As Decimal
    Dim tmpTOTAL_XARTO As Decimal
    Dim tmpTOTAL_OLIKA As Decimal
    Dim EventWasRaisedByLoadDetails As Boolean ' for the ODHGOI
    Dim ProceedWithEmail As Boolean ' for the ODHGOI
    ''' <summary>
    ''' The stored ClickEventArgs stays Nothing until a handler assigns it.
    ''' </summary>
    Dim ev As C1.Win.C1Command.ClickEventArgs ' for the ODHGOI

End Class
