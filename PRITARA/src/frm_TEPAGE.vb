' Lookup form that lists up to 500 EPAGE rows (code and description) in a grid, filters them by a
' starting code or description, and returns the chosen code through the shared varClipboard before
' closing. Form_Load opens rsEPAGETrace on connSERVER, cmdSearch_Click rebuilds its query and
' reopens it, and display_results copies each opened recordset into TraceDataSet and binds the
' grid. Closing without a selection leaves varClipboard empty.
Imports System.Data.OleDb
Public Class frm_TEPAGE
	Inherits System.Windows.Forms.Form
	
	Dim rsEPAGETrace As New ADODB.Recordset
	Dim TraceDataAdapter As New ADODB.OleDbDataAdapter
	Dim TraceDataSet As New DataSet
	Dim lastactivectrl As Control
	
	Private Sub Form_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		
		' Enter on the grid selects. Enter on an empty filter box selects the current row. Enter
		' anywhere else runs a search.
		lastactivectrl = Me.ActiveControl
		If e.KeyCode = System.Windows.Forms.Keys.Enter Then 
			If Me.ActiveControl.Name = C1TraceGrid.Name Then 
				cmdSelect_click(sender, Nothing)
				e.Handled = True
			Else
				If Me.ActiveControl.Name = txt_EPAG_CODE.Name Then 
					If Trim(txt_EPAG_CODE.MyText) = "" Then 
						cmdSelect_click(sender, Nothing)
						e.Handled = True
						Exit Sub
					End If
				ElseIf Me.ActiveControl.Name = txt_EPAG_PERIGR.Name Then 
					If Trim(txt_EPAG_PERIGR.MyText) = "" Then 
						cmdSelect_click(sender, Nothing)
						e.Handled = True
						Exit Sub
					End If
				End If
				cmdSearch_Click(sender, Nothing)
				e.Handled = True
			End If
		ElseIf e.KeyCode = System.Windows.Forms.Keys.Escape Then 
			cmdExit_Click()
			e.Handled = True
		End If
		
	End Sub
	
	Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' KeyPreview lets this handler see Enter and Escape before the focused control does.
		Me.KeyPreview = True
		txt_EPAG_CODE.MyText = ""
		txt_EPAG_PERIGR.MyText = ""
        ' A client-side static cursor gives display_results a complete recordset to fill the
        ' DataSet from.
        rsEPAGETrace.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rsEPAGETrace.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        rsEPAGETrace.LockType = ADODB.LockTypeEnum.adLockOptimistic
        rsEPAGETrace.ActiveConnection = connSERVER
		rsEPAGETrace.CacheSize = 1
		rsEPAGETrace.PageSize = 1
		rsEPAGETrace.Open("SELECT TOP 500 EPAG_CODE,EPAG_PERIGR FROM EPAGE ORDER  BY EPAG_CODE ASC                         ")
        varClipboard = ""
		' Index 0 sorts by code and index 1 by EPAG_PERIGRALF. The validating handlers switch it
		' to match the filter in use.
		cmbSortBy.SelectedIndex = 0
		display_results()
	End Sub
	
	Private Sub FORM_UNLOAD(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
		If rsEPAGETrace.State = ADODB.ObjectStateEnum.adStateOpen Then rsEPAGETrace.Close()
	End Sub
	
	Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdSearch.Click
		
		Dim strWhere As String
		' The focused box's validation runs first, so only one filter is left and the sort index
		' agrees with it.
		If Me.ActiveControl.Name = txt_EPAG_CODE.Name Then 
			txt_EPAG_CODE_Validating(sender, Nothing)
		ElseIf Me.ActiveControl.Name = txt_EPAG_PERIGR.Name Then 
			txt_EPAG_PERIGR_Validating(sender, Nothing)
		End If
		' Apostrophes are removed because the values are concatenated straight into the SQL text.
		If InStr(txt_EPAG_CODE.MyText, "'") <> 0 Then txt_EPAG_CODE.MyText = Replace(txt_EPAG_CODE.MyText, "'", "")
		If InStr(txt_EPAG_PERIGR.MyText, "'") <> 0 Then txt_EPAG_PERIGR.MyText = Replace(txt_EPAG_PERIGR.MyText, "'", "")
        strWhere = "SELECT TOP 500 EPAG_CODE,EPAG_PERIGR FROM EPAGE   "
		If Trim(txt_EPAG_CODE.MyText) <> "" Then 
			' Val makes the code filter numeric. For example, "12" gives WHERE EPAG_CODE >= 12,
			' which lists codes from 12 upward.
			strWhere = strWhere & " WHERE EPAG_CODE >= " & Val(txt_EPAG_CODE.MyText) & " "
		End If
		If Trim(txt_EPAG_PERIGR.MyText) <> "" Then 
			' The text is passed through COLLATING_SEQUENCE_STRING before it is compared with
			' EPAG_PERIGRALF, the same column used for sort index 1.
			strWhere = strWhere & " WHERE EPAG_PERIGRALF >= '" & COLLATING_SEQUENCE_STRING(txt_EPAG_PERIGR.MyText) & "' "
		End If
		If cmbSortBy.SelectedIndex = 0 Then 
			strWhere = strWhere & " ORDER BY EPAG_CODE ASC     "
		Else
			strWhere = strWhere & " ORDER BY EPAG_PERIGRALF  ASC "
		End If
		If rsEPAGETrace.State = ADODB.ObjectStateEnum.adStateOpen Then rsEPAGETrace.Close()
		rsEPAGETrace.Open(strWhere)
		If rsEPAGETrace.EOF = False Then rsEPAGETrace.MoveFirst()
		' The boxes are cleared so that the next Enter on an empty box selects a row instead of
		' searching again.
		txt_EPAG_CODE.MyText = ""
		txt_EPAG_PERIGR.MyText = ""
		display_results()
	End Sub

	Private Sub C1TraceGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1TraceGrid.DoubleClick
		cmdSelect_click(sender, Nothing)
	End Sub

	Private Sub cmdSelect_click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdSelect.Click
		' A grid row count of 1 is treated as having no data rows, so an empty code is returned.
		If TraceDataSet.Tables.Count = 0 Or C1TraceGrid.Rows.Count = 1 Then 
			varClipboard = ""
		Else
			' The code in the current grid row is converted to Long and formatted by STRZERO with
			' length 4.
			varClipboard = STRZERO(CLng(Trim(CStr(C1TraceGrid(C1TraceGrid.Row, "EPAG_CODE")))), 4, "")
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

        ' Rows and tables are both cleared, so Fill recreates the EPAGE table from the current
        ' recordset only.
        TraceDataSet.Clear()
        TraceDataSet.Tables.Clear()

        TraceDataAdapter.Fill(TraceDataSet, rsEPAGETrace, "EPAGE")
        C1TraceGrid.DataSource = TraceDataSet.Tables("EPAGE")
        ' Captions are set after DataSource is assigned, because the columns come from the bound
        ' table.
        C1TraceGrid.Cols("EPAG_CODE").Caption = "ΚΩΔΙΚΟΣ"
        C1TraceGrid.Cols("EPAG_PERIGR").Caption = "ΠΕΡΙΓΡΑΦΗ"

    End Sub
	
    Private Sub txt_EPAG_CODE_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_EPAG_CODE.Validating
        If Trim(txt_EPAG_CODE.MyText) <> "" Then
            cmbSortBy.SelectedIndex = 0
        End If

        ' Only one filter is kept. A filled code box empties the description box.
        If Trim(txt_EPAG_CODE.MyText) <> "" And Trim(txt_EPAG_PERIGR.MyText) <> "" Then
            txt_EPAG_PERIGR.MyText = ""
        End If

    End Sub
	
    Private Sub txt_EPAG_PERIGR_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_EPAG_PERIGR.Validating


        If Trim(txt_EPAG_PERIGR.MyText) <> "" Then
            cmbSortBy.SelectedIndex = 1
        End If

        ' A filled description box takes precedence. It clears the code box and sets description
        ' sorting.
        If Trim(txt_EPAG_CODE.MyText) <> "" And Trim(txt_EPAG_PERIGR.MyText) <> "" Then
            txt_EPAG_CODE.MyText = ""
            cmbSortBy.SelectedIndex = 1
        End If

    End Sub
End Class
