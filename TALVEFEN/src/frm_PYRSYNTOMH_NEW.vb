' Declares the form's controls and the state shared across the class: two constants, the last
' active control, five change flags, two parallel sets of seven Decimal totals, two Decimal arrays
' and a loading flag. The controls are held WithEvents, so handler methods can attach to them with
' Handles clauses. Option Strict Off allows implicit narrowing conversions and late binding
' anywhere in the class, while Option Explicit On still requires every variable to be declared.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports proxPyrSynthManagment
Imports PROXSYSTEM
Partial Public Class frm_PYRSYNTOMH_NEW
    Inherits System.Windows.Forms.Form
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Every control below is Friend, so code elsewhere in the same assembly can reach it, not only
    ''' this form.
    ''' </summary>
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
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txt_PYR_ASF_HM_LHKS As PACONTROLS.txtMyDate
    Friend WithEvents txt_PYR_ASF_PRA_BAS_DIKEO As PACONTROLS.txtMyNumber
    Friend WithEvents lvw_PYR_ASF_EKPTOS As System.Windows.Forms.ListView
    Friend WithEvents lvw_PYR_ASF_EPIVAR As System.Windows.Forms.ListView
    Friend WithEvents cmb_PYR_ASF_DIARK As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt_PYR_ASF_ETOS_KATAS As PACONTROLS.txtMyString
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents txt_PYR_ASF_SQM As PACONTROLS.txtMyString
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents cmb_PYR_ASF_KATHG_KIN As System.Windows.Forms.ComboBox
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
    Friend WithEvents chk_NO_ETH As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AUT_YPOL As System.Windows.Forms.CheckBox
    Friend WithEvents cmb_PYR_ASF_PIOTKATAS As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Class-wide constants; ASTTYPOS is typed Short, so it fits Short fields such as tmpmeres
    ''' without a widening conversion.
    ''' </summary>
    Private Const DIAFKLADOS As Integer = 18
    Private Const ASTTYPOS As Short = 50
    ''' <summary>
    ''' Starts as Nothing until a control is assigned, so any code reading it must check for Nothing
    ''' first.
    ''' </summary>
    Dim lastactivectrl As System.Windows.Forms.Control
    ''' <summary>
    ''' Short holds -32768 to 32767; under Option Strict Off, assigning a larger Integer compiles
    ''' but raises an OverflowException at run time.
    ''' </summary>
    Dim tmpmeres As Short
    Dim tmpet_mer As Short
    ''' <summary>
    ''' One As clause covers every name in this Dim, so all five are Boolean and all start False.
    ''' </summary>
    Dim ChangeKalypsMeKef, ChangeKalypsMeApal, ChangeKalypsMeAsf, ChangeKalypsMeEkpt, ChangeKalypsMeEpiv As Boolean

    ''' <summary>
    ''' Decimal fields start at 0 and are not reset by themselves, so code that sums into them must
    ''' clear them before each new total.
    ''' </summary>
    Dim tmpTOTAL_KATH As Decimal
    Dim tmpTOTAL_DIKEO As Decimal
    Dim tmpTOTAL_FKE_DEKA As Decimal
    Dim tmpTOTAL_FKE_DPENTE As Decimal
    Dim tmpTOTAL_FKE_EIKOSI As Decimal
    Dim tmpTOTAL_XARTO As Decimal
    Dim tmpTOTAL_OLIKA As Decimal

    ''' <summary>
    ''' The same seven total names as the tmpTOTAL_ set, so values can be copied between the two
    ''' sets field by field.
    ''' </summary>
    Dim PYR_MAS_TOTAL_KATH As Decimal
    Dim PYR_MAS_TOTAL_DIKEO As Decimal
    Dim PYR_MAS_TOTAL_FKE_DEKA As Decimal
    Dim PYR_MAS_TOTAL_FKE_DPENTE As Decimal
    Dim PYR_MAS_TOTAL_FKE_EIKOSI As Decimal
    Dim PYR_MAS_TOTAL_XARTO As Decimal
    Dim PYR_MAS_TOTAL_OLIKA As Decimal


    ''' <summary>
    ''' Declared without bounds, so both arrays are Nothing until ReDim sizes them; indexing before
    ''' that raises NullReferenceException, and ReDim without Preserve clears existing values.
    ''' </summary>
    Dim SkaDikeo() As Decimal
    Dim SkaFKE() As Decimal
    ''' <summary>
    ''' Starts False and keeps its value between event calls, so code that sets it must also set it
    ''' back.
    ''' </summary>
    Dim EventWasRaisedByLoadDetails As Boolean

End Class
