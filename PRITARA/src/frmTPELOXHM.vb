' Shows a lookup grid of one customer's vehicles, where the customer number arrives in the shared
' varClipboard, and hands the chosen vehicle back through shared state. Form_Load opens an ADODB
' recordset for that customer and clears varClipboard, then display_results copies the rows into a
' DataSet bound to the C1 grid. Choosing a row by Enter on the grid, double-click or the select
' command fills the shared TracePelOxhm fields and puts the registration number in varClipboard
' before closing. Escape or the return command close without setting them.
Option Strict Off
Option Explicit On
Imports C1.Win.C1Command
Partial Public Class frmTPELOXHM
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' The recordset stays open while the form lives and is closed in FORM_UNLOAD once the form has
    ''' closed.
    ''' </summary>
    Dim rsPELOXHMTrace As New ADODB.Recordset
    Dim TraceDataAdapter As New ADODB.OleDbDataAdapter
    Dim TraceDataSet As New System.Data.DataSet

    Dim lastactivectrl As Control

    ''' <summary>
    ''' KeyPreview makes this run before the focused control. Enter selects only when the grid has
    ''' focus, and Escape always closes.
    ''' </summary>
    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        lastactivectrl = Me.ActiveControl
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If Me.ActiveControl.Name = C1TraceGrid.Name Then
                cmdSelect_Click(sender, Nothing)
                e.Handled = True
            End If
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Escape Then
            cmdExit_Click()
            e.Handled = True
        End If
    End Sub

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Without KeyPreview, Form_KeyDown would not receive Enter and Escape pressed inside the
        ' grid.
        Me.KeyPreview = True
        '----------------------------------------------------------------------------
        'elegxos gia ton teliko xrhsth poy broxhsame ston pelath (MH KENO)
        If Trim(varClipboard) = "" Then varClipboard = "0"
        '----------------------------------------------------------------------------

        '----------------------------------------------------------------------------
        'Οχήματα Πελάτη
        With rsPELOXHMTrace
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connPROTAS
            .CacheSize = 1
            .PageSize = 1

            ' The customer number is concatenated into the SQL as a decimal. Blanks were replaced
            ' by "0" above so CDec gets a number, and text that is not numeric would make CDec
            ' throw here.
            .Open("SELECT PELCIFB.PEL_ARITH_KYKL, PELCIFB.PEL_KYB," _
                & "PELCIFB.PEL_IPPOI, " _
                & "           PELCIFB.PEL_THESEIS, PELCIFB.PEL_MARKA," _
                & "                               PELCIFB.PEL_MODEL," _
                & "                                                    PELCIFB.PEL_XROMA" _
                & "                                              FROM   PELCIF, PELCIFB" _
                & "                                                WHERE  PELCIF.PEL_CIF = PELCIFB.PEL_CIF" _
                & "                               AND    PELCIF.PEL_CIF = " & CDec(varClipboard) & "" _
                & "                    ORDER BY PELCIF.PEL_CIF ASC                                           ")

        End With
        ' Clearing this means that closing without a selection returns an empty varClipboard to
        ' the caller.
        varClipboard = ""
        Call display_results()
    End Sub

    Private Sub FORM_UNLOAD(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
        If rsPELOXHMTrace.State = ADODB.ObjectStateEnum.adStateOpen Then rsPELOXHMTrace.Close()
    End Sub


    Private Sub C1TraceGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1TraceGrid.DoubleClick
        cmdSelect_Click(sender, Nothing)
    End Sub

    Private Sub cmdSelect_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdSelect.Click
        ' A row count of one is treated as the header row alone, so empty results reset every
        ' TracePelOxhm field and varClipboard.
        If (TraceDataSet.Tables.Count = 0) Or (C1TraceGrid.Rows.Count = 1) Then
            varClipboard = ""
            TracePelOxhm.PEL_ARITH_KYKL = ""
            TracePelOxhm.PEL_KYB = 0
            TracePelOxhm.PEL_IPPOI = 0
            TracePelOxhm.PEL_THESEIS = 0
            TracePelOxhm.PEL_MARKA = ""
            TracePelOxhm.PEL_MODEL = ""
            TracePelOxhm.PEL_XROMA = 0
        Else

            ' The trimmed registration number is returned in varClipboard as well as in
            ' TracePelOxhm.
            varClipboard = Trim(C1TraceGrid.Item(C1TraceGrid.Row, "PEL_ARITH_KYKL"))

            TracePelOxhm.PEL_ARITH_KYKL = Trim(C1TraceGrid.Item(C1TraceGrid.Row, "PEL_ARITH_KYKL"))

            ' Numeric cells go through CDec and then CShort, so "1600" becomes 1600. An empty
            ' cell, or a value outside the Short range, makes the conversion throw.
            TracePelOxhm.PEL_KYB = CShort(CDec(Trim(C1TraceGrid.Item(C1TraceGrid.Row, "PEL_KYB"))))

            TracePelOxhm.PEL_IPPOI = CShort(CDec(Trim(C1TraceGrid.Item(C1TraceGrid.Row, "PEL_IPPOI"))))
            TracePelOxhm.PEL_THESEIS = CShort(CDec(Trim(C1TraceGrid.Item(C1TraceGrid.Row, "PEL_THESEIS"))))

            TracePelOxhm.PEL_MARKA = Trim(C1TraceGrid.Item(C1TraceGrid.Row, "PEL_MARKA"))
            TracePelOxhm.PEL_MODEL = Trim(C1TraceGrid.Item(C1TraceGrid.Row, "PEL_MODEL"))
            TracePelOxhm.PEL_XROMA = CShort(CDec(Trim(C1TraceGrid.Item(C1TraceGrid.Row, "PEL_XROMA"))))
        End If

        Me.Close()

    End Sub

    Private Sub cmdReturn_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdReturn.Click
        cmdExit_Click()
    End Sub

    Private Sub cmdExit_Click()
        Me.Close()
    End Sub

    Private Sub display_results()
        ' Both the rows and the tables are cleared, so Fill builds a fresh "PELOXHM" table each
        ' time.
        TraceDataSet.Clear()
        TraceDataSet.Tables.Clear()

        ' The adapter reads every row of the open recordset into the DataSet.
        TraceDataAdapter.Fill(TraceDataSet, rsPELOXHMTrace, "PELOXHM")
        C1TraceGrid.DataSource = TraceDataSet.Tables("PELOXHM")
        With C1TraceGrid
            .Cols("PEL_ARITH_KYKL").Caption = "ΑΡΙΘ.ΚΥΚΛΟΦΟΡΙΑΣ"
            .Cols("PEL_KYB").Caption = "ΚΥΒΙΚΑ"
            .Cols("PEL_IPPOI").Caption = "ΙΠΠΟΙ"
            .Cols("PEL_THESEIS").Caption = "ΘΕΣΕΙΣ"
            .Cols("PEL_MARKA").Caption = "ΜΑΡΚΑ"
            .Cols("PEL_MODEL").Caption = "ΜΟΝΤΕΛΟ"
            .Cols("PEL_XROMA").Caption = "ΧΡΩΜΑ"
            ' The colour column is hidden in the grid, but cmdSelect still reads its value.
            .Cols("PEL_XROMA").Visible = False
        End With

    End Sub

End Class
