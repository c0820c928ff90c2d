' Holds the state of a Windows Forms user control: a recordset, change flags, two groups of seven
' decimal totals, two decimal arrays, visual styles and default parameters, along with designer
' list, group and tooltip controls. Construction builds the designer layout, and disposal releases
' the component container before the base control.
Imports System.math

Partial Public Class frm_YGEIA_ASF
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Field initializers run before the constructor body, so this ConfirmReject instance exists as
    ''' soon as the control is created.
    ''' </summary>
    Dim ConfirmRejectForm As New ConfirmReject
    Dim lastactivectrl As System.Windows.Forms.Control

    Const YGIATYPOS As Short = 50


    ''' <summary>
    ''' Created along with the control, so this recordset reference is not Nothing once the control
    ''' is constructed.
    ''' </summary>
    Dim rsREPORTDATA As New ADODB.Recordset
    Dim tmpmeres As Short
    Dim tmpet_mer As Short

    Dim KalypsMeKef As Boolean
    Dim ChangeKalypsMeKef As Boolean
    Dim ChangeKalypsMeApal As Boolean
    Dim ChangeKalypsMeAsf As Boolean
    Dim ChangeKalypsMeEkpt As Boolean
    Dim ChangeKalypsMeEpiv As Boolean

    Dim tmpTOTAL_KATH As Decimal
    Dim tmpTOTAL_DIKEO As Decimal
    Dim tmpTOTAL_FKE_DEKA As Decimal
    Dim tmpTOTAL_FKE_DPENTE As Decimal
    Dim tmpTOTAL_FKE_EIKOSI As Decimal
    Dim tmpTOTAL_XARTO As Decimal
    Dim tmpTOTAL_OLIKA As Decimal

    Dim PYR_MAS_TOTAL_KATH As Decimal
    Dim PYR_MAS_TOTAL_DIKEO As Decimal
    Dim PYR_MAS_TOTAL_FKE_DEKA As Decimal
    Dim PYR_MAS_TOTAL_FKE_DPENTE As Decimal
    Dim PYR_MAS_TOTAL_FKE_EIKOSI As Decimal
    Dim PYR_MAS_TOTAL_XARTO As Decimal
    Dim PYR_MAS_TOTAL_OLIKA As Decimal

    ''' <summary>
    ''' These arrays are declared without bounds, so they stay Nothing until they are sized with
    ''' ReDim or assigned.
    ''' </summary>
    Dim SkaDikeo() As Decimal
    Dim SkaFKE() As Decimal

    Dim EventWasRaisedByLoadDetails As Boolean

    Dim ArrangedVS As C1.Win.C1Input.VisualStyle
    Dim ArrangedVSGrid As C1.Win.C1FlexGrid.VisualStyle

    Dim CL As Color
    Dim p_diarkeia As Short = 12
    ''' <summary>
    ''' Both date defaults are eight-digit year, month, day strings, which compare and sort
    ''' correctly as plain text.
    ''' </summary>
    Dim p_hmenarks As String = "20090101"
    Dim p_hmlhks As String = "20091231"
    Dim p_dikeo As Decimal = 0
    Dim p_plan_code_APA As Short = 1
    Dim p_kefal_APA As Decimal = 1
    Dim previous_hm_genn As String

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

#Region " Ktiriakh "

    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents frmDIARKEIA1_YGEIA As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents lvw_PYR_ASF_EKPTOS As System.Windows.Forms.ListView
#End Region

    ''' <summary>
    ''' InitializeComponent assigns the WithEvents controls, and until it returns they are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False on the finalizer path, where managed components must not be touched,
        ' so only an explicit Dispose releases them.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
