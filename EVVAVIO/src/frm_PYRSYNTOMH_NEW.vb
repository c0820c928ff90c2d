' Declares the form's state: designer components, a toolbar, two constants, Boolean change flags,
' two parallel sets of seven Decimal totals, two Decimal arrays and visual-style settings.
Partial Public Class frm_PYRSYNTOMH_NEW
    Inherits System.Windows.Forms.Form

#Region "WINDOWS"
    Private components As System.ComponentModel.IContainer
    Friend WithEvents FENMEDORStandardToolBar As C1.Win.C1Command.C1ToolBar
#End Region

#Region "Private Constants"
    Private Const YGIAKLADOS As Integer = 11
    Private Const YGIATYPOS As Short = 50
#End Region

#Region " Δηλώσεις "

    Dim ConfirmRejectForm As ConfirmReject
    Dim lastactivectrl As System.Windows.Forms.Control
    ''' <summary>
    ''' In VB.NET the As Short clause applies to both names, so tmpmeres and tmpet_mer are both
    ''' Short.
    ''' </summary>
    Dim tmpmeres, tmpet_mer As Short
    Dim KalypsMeKef As Boolean
    Dim ChangeKalypsMeKef As Boolean
    Dim ChangeKalypsMeApal As Boolean
    Dim ChangeKalypsMeAsf As Boolean
    Dim ChangeKalypsMeEkpt As Boolean
    Dim ChangeKalypsMeEpiv As Boolean
    ''' <summary>
    ''' These seven totals use the same suffixes as the PYR_MAS_ set below, and all start at zero.
    ''' </summary>
    Dim tmpTOTAL_KATH As Decimal
    Dim tmpTOTAL_DIKEO As Decimal
    Dim tmpTOTAL_FKE_DEKA As Decimal
    Dim tmpTOTAL_FKE_DPENTE As Decimal
    Dim tmpTOTAL_FKE_EIKOSI As Decimal
    Dim tmpTOTAL_XARTO As Decimal
    Dim tmpTOTAL_OLIKA As Decimal

#End Region
    '------------------------------------------------
#Region "Global κλπ"
    Dim PYR_MAS_TOTAL_KATH As Decimal
    Dim PYR_MAS_TOTAL_DIKEO As Decimal
    Dim PYR_MAS_TOTAL_FKE_DEKA As Decimal
    Dim PYR_MAS_TOTAL_FKE_DPENTE As Decimal
    Dim PYR_MAS_TOTAL_FKE_EIKOSI As Decimal
    Dim PYR_MAS_TOTAL_XARTO As Decimal
    Dim PYR_MAS_TOTAL_OLIKA As Decimal

    ''' <summary>
    ''' Declared without bounds, these arrays stay Nothing until they are assigned or sized with
    ''' ReDim, so indexing them earlier throws.
    ''' </summary>
    Dim SkaDikeo() As Decimal
    Dim SkaFKE() As Decimal
    Dim EventWasRaisedByLoadDetails As Boolean
    Dim ArrangedVS As C1.Win.C1Input.VisualStyle
    Dim ArrangedVSGrid As C1.Win.C1FlexGrid.VisualStyle
    Dim CL As Color
#End Region

End Class
