' A lookup form that lists up to 500 PELCIF records in a grid and returns the chosen record's
' PEL_CIF to the caller through the shared varClipboard variable. The list is filtered by exactly
' one of four boxes: CIF as a lower bound, name key as a lower bound, AFM as an exact match, or
' PEL_ARITH_KYKL through a join with PELCIFB. Every query reopens the single rsPELCIFTrace
' recordset through OpenTrace, which must follow a Close. display_results then copies that
' recordset into TraceDataSet for the grid. Enter or a double click selects the current row and
' closes the form, and Escape closes it without selecting.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms

Partial Public Class frm_TPELCIF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The one recordset behind every listing; its cursor settings from Form_Load carry over to
    ''' each later OpenTrace call.
    ''' </summary>
    Private rsPELCIFTrace As ADODB.Recordset = New ADODB.Recordset
    Private TraceDataAdapter As New ADODB.OleDbDataAdapter
    Private TraceDataSet As New DataSet
    ''' <summary>
    ''' Set to the focused control on each key press.
    ''' </summary>
    Private lastactivectrl As Control

#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
		
		'This call is required by the Windows Form Designer.
		InitializeComponent()

    End Sub
#End Region

    ''' <summary>
    ''' KeyPreview, set in Form_Load, routes keys here before the focused control sees them. Enter
    ''' selects when the grid has focus or the focused filter box is blank; otherwise, including
    ''' when focus is on the sort combo, Enter runs a search.
    ''' </summary>
    Private Sub Form_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        lastactivectrl = Me.ActiveControl

        ' The click handlers called below do not read their event argument, so Nothing is passed.
        Dim eventArgs As C1.Win.C1Command.ClickEventArgs = Nothing

        If e.KeyCode = Keys.Escape Then
            Call cmdExit_Click()
            e.Handled = True
        Else
            If e.KeyCode = Keys.Enter Then
                If Me.ActiveControl.Name = Me.C1TraceGrid.Name Then
                    Call cmdSelect_Click(sender, eventArgs)
                    e.Handled = True
                    Exit Sub
                ElseIf Me.ActiveControl.Name = txt_PEL_CIF.Name Then
                    If Trim(txt_PEL_CIF.MyText) = "" Then
                        Call cmdSelect_Click(sender, eventArgs)
                        e.Handled = True
                        Exit Sub
                    End If
                ElseIf Me.ActiveControl.Name = txt_PEL_EPON.Name Then
                    If Trim(txt_PEL_EPON.MyText) = "" Then
                        Call cmdSelect_Click(sender, eventArgs)
                        e.Handled = True
                        Exit Sub
                    End If
                ElseIf Me.ActiveControl.Name = txt_PEL_AFM.Name Then
                    If Trim(txt_PEL_AFM.MyText) = "" Then
                        Call cmdSelect_Click(sender, eventArgs)
                        e.Handled = True
                        Exit Sub
                    End If
                ElseIf Me.ActiveControl.Name = txt_PEL_ARITH_KYKL.Name Then
                    If Trim(txt_PEL_ARITH_KYKL.MyText) = "" Then
                        Call cmdSelect_Click(sender, eventArgs)
                        e.Handled = True
                        Exit Sub
                    End If
                End If

                Call cmdSearch_Click(sender, eventArgs)
                e.Handled = True

            End If
        End If

    End Sub

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.KeyPreview = True

        Me.txt_PEL_CIF.MyText = ""
        Me.txt_PEL_EPON.MyText = ""
        Me.txt_PEL_AFM.MyText = ""

        If Trim(varClipboard) = "" Then varClipboard = "0"

        rsPELCIFTrace.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rsPELCIFTrace.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        rsPELCIFTrace.LockType = ADODB.LockTypeEnum.adLockOptimistic
        rsPELCIFTrace.ActiveConnection = connPROTAS
        rsPELCIFTrace.CacheSize = 1
        rsPELCIFTrace.PageSize = 1

        ' Initial unfiltered listing, sorted by code, matching sort index 0 set below.
        rsPELCIFTrace.Open("SELECT TOP 500 PEL_CIF, PEL_EPON + ' ' + PEL_ONOM AS PEL_EPONYM,PEL_AFM " & _
                           "FROM   PELCIF                                                           " & _
                           "ORDER  BY PEL_CIF ASC                                                   ")

        varClipboard = ""
        Me.cmbSortBy.SelectedIndex = 0
        Me.txt_PEL_CIF.Focus()

        Call display_results()

    End Sub

    ''' <summary>
    ''' Releases the recordset when the form closes; Close on a closed recordset would raise an
    ''' error, hence the state check.
    ''' </summary>
    Private Sub FORM_UNLOAD(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If rsPELCIFTrace.State = ADODB.ObjectStateEnum.adStateOpen Then rsPELCIFTrace.Close()
    End Sub

    ''' <summary>
    ''' Calls the focused box's Validating handler first, so the other boxes are cleared and the
    ''' sort order follows the filter in use. The AFM box must also pass CHECK_AFM or the search
    ''' stops with a message. PEL_ARITH_KYKL has its own query and returns early.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdSearch.Click

        If Me.ActiveControl.Name = Me.txt_PEL_CIF.Name Then
            Call txt_PEL_CIF_Validating(sender, Nothing)
        ElseIf Me.ActiveControl.Name = Me.txt_PEL_EPON.Name Then
            Call txt_PEL_EPON_Validating(sender, Nothing)
        ElseIf Me.ActiveControl.Name = Me.txt_PEL_AFM.Name Then
            If CHECK_AFM(Me.txt_PEL_AFM.MyText) = False Then MessageBox.Show("ΛΑΘΟΣ Α.Φ.Μ.!", "ΛΑΘΟΣ Α.Φ.Μ.!", MessageBoxButtons.OK) : Exit Sub
            Call txt_PEL_AFM_Validating(sender, Nothing)
        ElseIf Me.ActiveControl.Name = Me.txt_PEL_ARITH_KYKL.Name Then
            Call SearchWithArithKykl()
            Exit Sub
        End If

        ' Single quotes are stripped from every box before the text reaches the SQL.
        If InStr(txt_PEL_CIF.MyText, "'") <> 0 Then
            txt_PEL_CIF.MyText = Replace(txt_PEL_CIF.MyText, "'", "")
        End If

        If InStr(txt_PEL_EPON.MyText, "'") <> 0 Then
            txt_PEL_EPON.MyText = Replace(txt_PEL_EPON.MyText, "'", "")
        End If

        If InStr(txt_PEL_AFM.MyText, "'") <> 0 Then
            txt_PEL_AFM.MyText = Replace(txt_PEL_AFM.MyText, "'", "")
        End If

        Dim strSQLSTR As String
        Dim sqlParams As New System.Collections.Generic.List(Of String)

        strSQLSTR = "SELECT TOP 500 PEL_CIF, PEL_EPON + ' ' + PEL_ONOM AS PEL_EPONYM,PEL_AFM FROM  PELCIF  "

        ' The code is embedded as a number, not a parameter. Val reads leading digits, so "123abc"
        ' gives PEL_CIF >= 123 and "abc" gives PEL_CIF >= 0.
        If Trim(Me.txt_PEL_CIF.MyText) <> "" Then
            strSQLSTR = strSQLSTR & _
                    " WHERE PEL_CIF >= " & Val(Me.txt_PEL_CIF.MyText) & " "
        End If

        ' The name is transformed by COLLATING_SEQUENCE_STRING and compared with >=. The list
        ' therefore starts at that key rather than holding only exact matches.
        If Trim(txt_PEL_EPON.MyText) <> "" Then
            strSQLSTR = strSQLSTR & _
                        " WHERE PEL_KEYON >= ? "
            sqlParams.Add(CStr(COLLATING_SEQUENCE_STRING(Me.txt_PEL_EPON.MyText)))
        End If

        ' Each text filter appends one ? and adds its value in the same order, because OpenTrace
        ' binds parameters by position.
        If Trim(txt_PEL_AFM.MyText) <> "" Then
            strSQLSTR = strSQLSTR & _
                        " WHERE PEL_AFM = ? "
            sqlParams.Add(Trim(Me.txt_PEL_AFM.MyText))
        End If

        ' Index 0 sorts by code, 1 by name key, 2 by AFM; the Validating handlers set the index to
        ' match the box used.
        If Me.cmbSortBy.SelectedIndex = 0 Then
            strSQLSTR = strSQLSTR & _
                        " ORDER BY PEL_CIF ASC   "
        ElseIf Me.cmbSortBy.SelectedIndex = 1 Then
            strSQLSTR = strSQLSTR & _
                      " ORDER BY PEL_KEYON ASC "
        ElseIf Me.cmbSortBy.SelectedIndex = 2 Then
            strSQLSTR = strSQLSTR & _
                      " ORDER BY PEL_AFM ASC "
        End If

        ' ADO refuses to Open a recordset that is already open, so it is closed first.
        If Me.rsPELCIFTrace.State = ADODB.ObjectStateEnum.adStateOpen Then Me.rsPELCIFTrace.Close()
        Call OpenTrace(strSQLSTR, sqlParams.ToArray())

        If rsPELCIFTrace.EOF = False Then rsPELCIFTrace.MoveFirst()

        ' All boxes are cleared after each search, so the next search starts with no leftover
        ' filter.
        Me.txt_PEL_CIF.MyText = ""
        Me.txt_PEL_EPON.MyText = ""
        Me.txt_PEL_AFM.MyText = ""
        Me.txt_PEL_ARITH_KYKL.MyText = ""

        Call display_results()

    End Sub

    Private Sub C1TraceGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1TraceGrid.DoubleClick
        Dim eventArgs As C1.Win.C1Command.ClickEventArgs = Nothing
        Call cmdSelect_Click(sender, eventArgs)
    End Sub

    Private Sub cmdSelect_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdSelect.Click

        ' With no table loaded, or with a grid holding only its header row, the result is blank.
        ' Otherwise the current row's PEL_CIF is converted to a Long and passed to STRZERO with
        ' width 8.
        If (Me.TraceDataSet.Tables.Count = 0) Or (Me.C1TraceGrid.Rows.Count = 1) Then
            varClipboard = ""
        Else
            varClipboard = STRZERO(CLng(Trim(CStr(Me.C1TraceGrid.Item(Me.C1TraceGrid.Row, "PEL_CIF")))), 8, "")
        End If

        Call Me.Close()

    End Sub

    Private Sub cmdReturn_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdReturn.Click
        Call cmdExit_Click()
    End Sub

    Private Sub cmdExit_Click()
        Call Me.Close()
    End Sub

    ''' <summary>
    ''' Rows and tables are both cleared so that Fill builds a fresh PELCIF table shaped like the
    ''' current recordset. Captions are set after binding, because assigning DataSource rebuilds the
    ''' grid columns.
    ''' </summary>
    Private Sub display_results()

        Me.TraceDataSet.Clear()
        Me.TraceDataSet.Tables.Clear()
        Me.TraceDataAdapter.Fill(Me.TraceDataSet, Me.rsPELCIFTrace, "PELCIF")
        Me.C1TraceGrid.DataSource = Me.TraceDataSet.Tables("PELCIF")
        Me.C1TraceGrid.Cols("PEL_CIF").Caption = "ΚΩΔΙΚΟΣ"
        Me.C1TraceGrid.Cols("PEL_EPONYM").Caption = "ΕΠΩΝΥΜΙΑ"
        Me.C1TraceGrid.Cols("PEL_AFM").Caption = "Α.Φ.Μ."

    End Sub

    ''' <summary>
    ''' Entering a code forces sort by code and empties the name and AFM boxes, leaving one filter
    ''' for cmdSearch. It also runs when cmdSearch calls it with a Nothing argument, which it never
    ''' reads.
    ''' </summary>
    Private Sub txt_PEL_CIF_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_CIF.Validating

        If Trim(Me.txt_PEL_CIF.MyText) <> "" Then Me.cmbSortBy.SelectedIndex = 0
        If Trim(Me.txt_PEL_CIF.MyText) <> "" And Trim(Me.txt_PEL_EPON.MyText) <> "" Then Me.txt_PEL_EPON.MyText = ""
        If Trim(Me.txt_PEL_CIF.MyText) <> "" And Trim(Me.txt_PEL_AFM.MyText) <> "" Then Me.txt_PEL_AFM.MyText = ""

    End Sub

    ''' <summary>
    ''' Same rule for the name box: it forces sort index 1 and clears the code and AFM boxes.
    ''' </summary>
    Private Sub txt_PEL_EPON_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_EPON.Validating

        If Trim(Me.txt_PEL_EPON.MyText) <> "" Then Me.cmbSortBy.SelectedIndex = 1
        If Trim(Me.txt_PEL_EPON.MyText) <> "" And Trim(Me.txt_PEL_CIF.MyText) <> "" Then Me.txt_PEL_CIF.MyText = ""
        If Trim(Me.txt_PEL_EPON.MyText) <> "" And Trim(Me.txt_PEL_AFM.MyText) <> "" Then Me.txt_PEL_AFM.MyText = ""

    End Sub

    ''' <summary>
    ''' Same rule for the AFM box: it forces sort index 2 and clears the code and name boxes.
    ''' </summary>
    Private Sub txt_PEL_AFM_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_AFM.Validating

        If Trim(Me.txt_PEL_AFM.MyText) <> "" Then Me.cmbSortBy.SelectedIndex = 2
        If Trim(Me.txt_PEL_AFM.MyText) <> "" And Trim(Me.txt_PEL_CIF.MyText) <> "" Then Me.txt_PEL_CIF.MyText = ""
        If Trim(Me.txt_PEL_AFM.MyText) <> "" And Trim(Me.txt_PEL_EPON.MyText) <> "" Then Me.txt_PEL_EPON.MyText = ""

    End Sub


    ''' <summary>
    ''' Joins PELCIF with PELCIFB on PEL_CIF and keeps rows whose PEL_ARITH_KYKL equals the box text
    ''' after MAZEMA_STRING. The grid is rebound here instead of through display_results because
    ''' this result carries a fourth column needing its own caption.
    ''' </summary>
    Private Sub SearchWithArithKykl()

        If InStr(Me.txt_PEL_ARITH_KYKL.MyText, "'") <> 0 Then
            Me.txt_PEL_ARITH_KYKL.MyText = Replace(Me.txt_PEL_ARITH_KYKL.MyText, "'", "")
        End If

        If Me.rsPELCIFTrace.State = ADODB.ObjectStateEnum.adStateOpen Then Me.rsPELCIFTrace.Close()
        Call OpenTrace("SELECT TOP 500 PELCIF.PEL_CIF, PEL_EPON + ' ' + PEL_ONOM AS PEL_EPONYM, PEL_AFM,PELCIFB.PEL_ARITH_KYKL " & _
                              "FROM  PELCIF,PELCIFB " & _
                              "                    WHERE PELCIF.PEL_CIF=PELCIFB.PEL_CIF " & _
                              "                                   AND PEL_ARITH_KYKL = ? " & _
                              "ORDER BY PELCIF.PEL_CIF ASC                                             ", _
                              CStr(MAZEMA_STRING(Me.txt_PEL_ARITH_KYKL.MyText)))

        ' Reset to code order to match the ORDER BY of this query.
        cmbSortBy.SelectedIndex = 0
        Me.txt_PEL_ARITH_KYKL.MyText = ""

        Me.TraceDataSet.Clear()
        Me.TraceDataSet.Tables.Clear()
        Me.TraceDataAdapter.Fill(Me.TraceDataSet, Me.rsPELCIFTrace, "PELCIF")
        Me.C1TraceGrid.DataSource = Me.TraceDataSet.Tables("PELCIF")
        Me.C1TraceGrid.Cols("PEL_CIF").Caption = "ΚΩΔΙΚΟΣ"
        Me.C1TraceGrid.Cols("PEL_EPONYM").Caption = "ΕΠΩΝΥΜΙΑ"
        Me.C1TraceGrid.Cols("PEL_AFM").Caption = "Α.Φ.Μ."
        Me.C1TraceGrid.Cols("PEL_ARITH_KYKL").Caption = "ΑΡΙΘ.ΚΥΚΛ."

    End Sub

    ''' <summary>
    ''' Each value becomes an input adVarChar parameter, appended in order to fill the ? marks left
    ''' to right. The size is the value's length but at least 1: "ABC" gives 3, and "" gives 1,
    ''' because ADO rejects a zero size for variable-length parameters.
    ''' </summary>
    Private Sub OpenTrace(ByVal strSQL As String, ByVal ParamArray values() As String)

        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = connPROTAS
        cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        cmd.CommandText = strSQL
        For Each value As String In values
            cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(Len(value), 1), value))
        Next
        Me.rsPELCIFTrace.Open(cmd)

    End Sub

End Class
