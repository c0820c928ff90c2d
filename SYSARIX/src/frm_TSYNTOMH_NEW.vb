''' <summary>
''' Runs a lookup dialog that lists PROTMAS rows with PROT_ID = 0 in a grid, lets the user search by
''' one criterion at a time, and returns the chosen row through the shared varClipboard. Load opens
''' the recordset rsPROTASHTrace with a base query, and display_results copies it into TraceDataSet
''' and binds that to C1TraceGrid. Enter, or the search command, first runs the active field's
''' Validating handler, which resets every other criterion to its default and picks a sort order.
''' cmdSearch_Click then rebuilds and reopens the same recordset, and cmdSelect_click writes the
''' selected row's keys to varClipboard and closes the form.
''' </summary>
Public Class frm_TSYNTOMH_NEW
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Client-side static recordset that every query on this form reopens, so the grid always
    ''' reflects the last search; FORM_UNLOAD closes it.
    ''' </summary>
    Dim rsPROTASHTrace As ADODB.Recordset = New ADODB.Recordset()
    ''' <summary>
    ''' Adapter whose Fill overload accepts an ADO recordset; display_results uses it to copy rows
    ''' into TraceDataSet.
    ''' </summary>
    Dim TraceDataAdapter As New ADODB.OleDbDataAdapter
    ''' <summary>
    ''' Holds the single table "PROTASEIS" that the grid is bound to; display_results rebuilds it on
    ''' every refresh.
    ''' </summary>
    Dim TraceDataSet As New DataSet
    Dim lastactivectrl As System.Windows.Forms.Control

    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown


        ' Captures the focused control before Enter or Escape is handled.
        lastactivectrl = Me.ActiveControl

        ' Enter selects when the grid has focus or when the focused criterion still holds its
        ' default ("0" for numeric fields, empty for text fields); otherwise it runs a search.
        ' Example: Enter in txt_PROSF_ID holding "0" returns the current grid row, but Enter
        ' holding "125" searches for offer 125.
        If e.KeyCode = Keys.Return Then
            If Me.ActiveControl.Name = C1TraceGrid.Name Then
                cmdSelect_click(sender, Nothing)
                e.Handled = True
                Exit Sub
            ElseIf Me.ActiveControl.Name = txt_PROSF_ID.Name Then
                If Trim(txt_PROSF_ID.MyText) = "0" Then
                    cmdSelect_click(sender, Nothing)
                    e.Handled = True
                    Exit Sub
                End If
            ElseIf Me.ActiveControl.Name = txt_PROT_ID.Name Then
                If Trim(txt_PROT_ID.MyText) = "0" Then
                    cmdSelect_click(sender, Nothing)
                    e.Handled = True
                    Exit Sub
                End If
            ElseIf Me.ActiveControl.Name = txt_PEL_CIF.Name Then
                If Trim(txt_PEL_CIF.MyText) = "0" Then
                    cmdSelect_click(sender, Nothing)
                    e.Handled = True
                    Exit Sub
                End If
            ElseIf Me.ActiveControl.Name = txt_PEL_EPON.Name Then
                If Trim(txt_PEL_EPON.MyText) = "" Then
                    cmdSelect_click(sender, Nothing)
                    e.Handled = True
                    Exit Sub
                End If
            ElseIf Me.ActiveControl.Name = txt_CAR_ASF_ARITH_KYKL.Name Then
                If Trim(txt_CAR_ASF_ARITH_KYKL.MyText) = "" Then
                    cmdSelect_click(sender, Nothing)
                    e.Handled = True
                    Exit Sub
                End If
            ElseIf Me.ActiveControl.Name = txt_PEL_AFM.Name Then
                If Trim(txt_PEL_AFM.MyText) = "" Then
                    cmdSelect_click(sender, Nothing)
                    e.Handled = True
                    Exit Sub
                End If

            ElseIf Me.ActiveControl.Name = txt_TODAYS_DATE.Name Then
                If Trim(txt_TODAYS_DATE.MyText) = "" Then
                    cmdSelect_click(sender, Nothing)
                    e.Handled = True
                    Exit Sub
                End If
            End If
            Call cmdSearch_Click(sender, Nothing)
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            cmdExit_Click()
            e.Handled = True
        End If
    End Sub

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' KeyPreview routes Enter and Escape to Form_KeyDown even while a text box or the grid has
        ' focus.
        Me.KeyPreview = True
        ' These defaults are the "no filter" markers that cmdSearch_Click and every Validating
        ' handler test for, so they must stay in step with those checks.
        txt_PROSF_ID.MyText = "0"
        txt_PROT_ID.MyText = "0"
        txt_PEL_CIF.MyText = "0"
        txt_PEL_EPON.MyText = ""
        txt_CAR_ASF_ARITH_KYKL.MyText = ""
        txt_PEL_AFM.MyText = ""
        txt_TODAYS_DATE.MyText = "00/00/0000"


        ' varClipboard is shared outside this form; it is set to "" further down before any
        ' selection, so a caller sees "" unless cmdSelect_click stores a row.
        If Trim(varClipboard) = "" Then varClipboard = "0"


        ' A client cursor with a static type is needed so the recordset can be copied into the
        ' DataSet and walked with MoveFirst after a search.
        rsPROTASHTrace.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rsPROTASHTrace.CursorType = ADODB.CursorTypeEnum.adOpenStatic
        rsPROTASHTrace.LockType = ADODB.LockTypeEnum.adLockOptimistic
        rsPROTASHTrace.ActiveConnection = connPROTAS
        rsPROTASHTrace.CacheSize = 1
        rsPROTASHTrace.PageSize = 1
        ' The MID expression reorders a YYYYMMDD text column into DD/MM/YYYY for display. The six
        ' selected columns must match the column names display_results formats, and the search
        ' query selects the same set.
        rsPROTASHTrace.Open("SELECT  PROSF_ID , PROT_ID, " & _
            "                                                  MID(TODAYS_DATE,7,2) + '/' +MID(TODAYS_DATE,5,2) + '/' + MID(TODAYS_DATE,1,4) AS TODAYS_DATE, " & _
            "                                                              CAR_MAS_ARITH_KYKL,CAR_MAS_MARKA,CAR_MAS_MODEL" & _
            "                                FROM PROTMAS " & _
            "                                                                  WHERE PROT_ID  = 0 " & _
            "                                                           ORDER  BY TODAYS_DATE DESC , PROSF_ID ASC " & _
            "                                    ")

        varClipboard = ""
        ' Index 0 sorts by PROSF_ID in cmdSearch_Click; each Validating handler later moves this
        ' to the index of the field it handles.
        cmbSortBy.SelectedIndex = 0

        txt_PROSF_ID.Focus()
        Call display_results()

    End Sub
    Private Sub FORM_UNLOAD(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        ' Checking State avoids closing a recordset that was never opened or has already been
        ' closed.
        If rsPROTASHTrace.State = ADODB.ObjectStateEnum.adStateOpen Then
            rsPROTASHTrace.Close()

        End If

    End Sub
    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdSearch.Click

        Dim eventArgs As System.ComponentModel.CancelEventArgs


        ' The active field's validator runs first so that only its criterion survives: it resets
        ' all other fields to their defaults and sets cmbSortBy to that field's index.
        If Me.ActiveControl.Name = txt_PROSF_ID.Name Then
            Call txt_PROSF_ID_Validating(sender, eventArgs)
        ElseIf Me.ActiveControl.Name = txt_PROT_ID.Name Then
            Call txt_PROT_ID_Validating(sender, eventArgs)
        ElseIf Me.ActiveControl.Name = txt_PEL_CIF.Name Then
            Call txt_PEL_CIF_Validating(sender, eventArgs)
        ElseIf Me.ActiveControl.Name = txt_PEL_EPON.Name Then
            Call txt_PEL_EPON_Validating(sender, eventArgs)
        ElseIf Me.ActiveControl.Name = txt_CAR_ASF_ARITH_KYKL.Name Then
            Call txt_CAR_ASF_ARITH_KYKL_Validating(sender, eventArgs)
        ElseIf Me.ActiveControl.Name = txt_PEL_AFM.Name Then
            Call txt_PEL_AFM_Validating(sender, eventArgs)
        ElseIf Me.ActiveControl.Name = txt_TODAYS_DATE.Name Then
            ' Focus is moved off the date field before its validator runs.
            txt_PROSF_ID.Focus()
            Call txt_TODAYS_DATE_Validating(sender, eventArgs)
        End If

        ' Apostrophes are removed from the three free-text criteria before they are used as
        ' parameters.
        If InStr(txt_PEL_EPON.MyText, "'") Then txt_PEL_EPON.MyText = Replace(txt_PEL_EPON.MyText, "'", "")
        If InStr(txt_CAR_ASF_ARITH_KYKL.MyText, "'") Then txt_CAR_ASF_ARITH_KYKL.MyText = Replace(txt_CAR_ASF_ARITH_KYKL.MyText, "'", "")
        If InStr(txt_PEL_AFM.MyText, "'") Then txt_PEL_AFM.MyText = Replace(txt_PEL_AFM.MyText, "'", "")

        Dim cmdTrace As New ADODB.Command
        cmdTrace.ActiveConnection = connPROTAS
        cmdTrace.CommandType = ADODB.CommandTypeEnum.adCmdText

        Dim strSQLstring As String
        ' Base query repeated from Form_Load; criteria are appended as AND clauses, then the ORDER
        ' BY.
        strSQLstring = "SELECT  PROSF_ID , PROT_ID, " & _
        "                                                  MID(TODAYS_DATE,7,2) + '/' +MID(TODAYS_DATE,5,2) + '/' + MID(TODAYS_DATE,1,4) AS TODAYS_DATE, " & _
        "                                                              CAR_MAS_ARITH_KYKL,CAR_MAS_MARKA,CAR_MAS_MODEL" & _
        "                                FROM PROTMAS " & _
        "                                                                  WHERE PROT_ID  = 0 " & _
        "                                                           "

        ' Numeric criteria are concatenated as literals after CDec, which throws on text that is
        ' not a number, so a non-numeric entry stops the search before the query runs.
        If Trim(txt_PROSF_ID.MyText) <> "0" Then strSQLstring = strSQLstring & " AND PROSF_ID = " & CDec(txt_PROSF_ID.MyText) & " "
        If Trim(txt_PROT_ID.MyText) <> "0" Then strSQLstring = strSQLstring & " AND PROT_ID = " & CDec(txt_PROT_ID.MyText) & " "
        If Trim(txt_PEL_CIF.MyText) <> "0" Then strSQLstring = strSQLstring & " AND PEL_CIF = " & CDec(Trim(txt_PEL_CIF.MyText)) & " "
        ' PEL_KEYON >= ? returns every key at or after the converted name, not only exact matches.
        If Trim(txt_PEL_EPON.MyText) <> "" Then
            ' ADO binds "?" markers by position, so each AddTextParameter call must follow the
            ' same order as its placeholder in the string; the clauses below keep that pairing by
            ' adding the clause and its parameter together.
            strSQLstring = strSQLstring & " AND PEL_KEYON >= ? "
            AddTextParameter(cmdTrace, CStr(COLLATING_SEQUENCE_STRING(txt_PEL_EPON.MyText.Trim)))
        End If
        If Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" Then
            strSQLstring = strSQLstring & " AND CAR_MAS_ARITH_KYKL = ? "
            AddTextParameter(cmdTrace, CStr(MAZEMA_STRING(txt_CAR_ASF_ARITH_KYKL.MyText)))
        End If
        If Trim(txt_PEL_AFM.MyText) <> "" Then
            strSQLstring = strSQLstring & " AND PEL_AFM = ? "
            AddTextParameter(cmdTrace, Trim(txt_PEL_AFM.MyText))
        End If
        ' The date is compared only when it differs from "00/00/0000" and is converted by CTOS
        ' before binding.
        If Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" Then
            strSQLstring = strSQLstring & " AND TODAYS_DATE = ? "
            AddTextParameter(cmdTrace, CStr(CTOS(txt_TODAYS_DATE.MyText)))
        End If
        ' Indices match the validators: 0 PROSF_ID, 2 PEL_CIF, 3 PEL_KEYON, 4 CAR_MAS_ARITH_KYKL,
        ' 5 PEL_AFM, 6 TODAYS_DATE. Index 1, set by the PROT_ID validator, appends no ORDER BY, so
        ' row order is whatever the provider returns.
        If cmbSortBy.SelectedIndex = 0 Then
            strSQLstring = strSQLstring & " ORDER BY PROSF_ID ASC "
        ElseIf cmbSortBy.SelectedIndex = 2 Then
            strSQLstring = strSQLstring & " ORDER BY PEL_CIF ASC, PROSF_ID ASC "
        ElseIf cmbSortBy.SelectedIndex = 3 Then
            strSQLstring = strSQLstring & " ORDER BY PEL_KEYON ASC, PROSF_ID ASC "
        ElseIf cmbSortBy.SelectedIndex = 4 Then
            strSQLstring = strSQLstring & " ORDER BY CAR_MAS_ARITH_KYKL ASC, PROSF_ID ASC "
        ElseIf cmbSortBy.SelectedIndex = 5 Then
            strSQLstring = strSQLstring & " ORDER BY PEL_AFM ASC, PROSF_ID ASC "
        ElseIf cmbSortBy.SelectedIndex = 6 Then
            txt_TODAYS_DATE.Focus()
            strSQLstring = strSQLstring & " ORDER BY TODAYS_DATE ASC, PROSF_ID ASC "
        End If

        cmdTrace.CommandText = strSQLstring
        ' The recordset must be closed before it can be reopened with the new command.
        If rsPROTASHTrace.State = ADODB.ObjectStateEnum.adStateOpen Then rsPROTASHTrace.Close()
        rsPROTASHTrace.Open(cmdTrace)

        If rsPROTASHTrace.EOF = False Then rsPROTASHTrace.MoveFirst()

        ' Criteria are reset to their defaults after each search, so a later Enter on an untouched
        ' field selects rather than searching again.
        txt_PROSF_ID.MyText = "0"
        txt_PROT_ID.MyText = "0"
        txt_PEL_CIF.MyText = "0"
        txt_PEL_EPON.MyText = ""
        txt_CAR_ASF_ARITH_KYKL.MyText = ""
        txt_PEL_AFM.MyText = ""
        txt_TODAYS_DATE.MyText = "00/00/0000"

        display_results()

    End Sub
    ''' <summary>
    ''' Appends one positional input parameter as adVarWChar. Nothing becomes "", and the size is at
    ''' least 1, so an empty value still gets a positive declared size; for "ABC" the size is 3.
    ''' </summary>
    Private Sub AddTextParameter(ByVal cmd As ADODB.Command, ByVal value As String)
        If value Is Nothing Then value = ""
        cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(value)), value))
    End Sub

    Private Sub C1TraceGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1TraceGrid.DoubleClick

        cmdSelect_click(sender, Nothing)

    End Sub

    Private Sub cmdSelect_click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdSelect.Click
        ' No table, or a grid whose only row is the header (Rows.Count = 1), means nothing to
        ' select, so the shared result is left empty.
        If TraceDataSet.Tables.Count = 0 Or C1TraceGrid.Rows.Count = 1 Then
            varClipboard = ""

        Else
            ' Builds the result from the current grid row: PROT_ID first, then PROSF_ID, each
            ' passed through STRZERO with length 8. The hidden PROT_ID column is still readable
            ' here because it is only invisible, not removed.
            varClipboard = STRZERO(CLng(Trim(C1TraceGrid(C1TraceGrid.Row, "PROT_ID"))), 8, "") & STRZERO(CLng(Trim(C1TraceGrid(C1TraceGrid.Row, "PROSF_ID"))), 8, "")

        End If

        ' Closing the form hands control back to the caller, which reads varClipboard.
        Me.Close()

    End Sub
    Private Sub cmdReturn_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdReturn.Click
        cmdExit_Click()
    End Sub
    Private Sub cmdExit_Click()


        Me.Close()

    End Sub
    Private Sub display_results()

        ' Clearing both rows and tables lets Fill build a fresh "PROTASEIS" table from the
        ' recordset's current columns instead of appending to the old one.
        TraceDataSet.Clear()
        TraceDataSet.Tables.Clear()

        TraceDataAdapter.Fill(TraceDataSet, rsPROTASHTrace, "PROTASEIS")

        ' Rebinding regenerates the grid columns, so captions and widths must be applied again
        ' after every fill; the column names come from the SELECT list.
        C1TraceGrid.DataSource = TraceDataSet.Tables("PROTASEIS")

        C1TraceGrid.Cols("PROSF_ID").Caption = "ΑΡΙΘ.ΠΡΟΣΦΟΡΑΣ"
        C1TraceGrid.Cols("PROSF_ID").Width = 100

        C1TraceGrid.Cols("PROT_ID").Caption = "ΑΡΙΘ.ΠΡΟΤΑΣΗΣ"
        ' PROT_ID stays in the table for cmdSelect_click but is hidden from the user.
        C1TraceGrid.Cols("PROT_ID").Visible = False

        C1TraceGrid.Cols("CAR_MAS_ARITH_KYKL").Caption = "ΑΡΙΘ.ΚΥΚΛΟΦΟΡΙΑΣ"
        C1TraceGrid.Cols("CAR_MAS_ARITH_KYKL").Width = 110

        C1TraceGrid.Cols("CAR_MAS_MARKA").Caption = "ΜΑΡΚΑ"
        C1TraceGrid.Cols("CAR_MAS_MARKA").Width = 150

        C1TraceGrid.Cols("CAR_MAS_MODEL").Caption = "ΜΟΝΤΕΛΟ"

        C1TraceGrid.Cols("TODAYS_DATE").Caption = "ΗΜ-ΝΙΑ ΠΡΟΣΦΟΡΑΣ"
        C1TraceGrid.Cols("TODAYS_DATE").Width = 110
        C1TraceGrid.Cols("TODAYS_DATE").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

    End Sub

    ''' <summary>
    ''' Each Validating handler follows the same rule: when its own field holds a non-default value,
    ''' it sets cmbSortBy to its index and resets every other criterion. Example: typing 1234 here
    ''' and leaving the field resets PROT_ID and PEL_CIF to "0", clears the text fields, sets the
    ''' date to "00/00/0000", and selects sort index 0.
    ''' </summary>
    Private Sub txt_PROSF_ID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PROSF_ID.Validating
        If Trim(txt_PROSF_ID.MyText) <> "0" Then cmbSortBy.SelectedIndex = 0
        If Trim(txt_PROSF_ID.MyText) <> "0" And Trim(txt_PROT_ID.MyText) <> "0" Then txt_PROT_ID.MyText = "0"
        If Trim(txt_PROSF_ID.MyText) <> "0" And Trim(txt_PEL_CIF.MyText) <> "0" Then txt_PEL_CIF.MyText = "0"
        If Trim(txt_PROSF_ID.MyText) <> "0" And Trim(txt_PEL_EPON.MyText) <> "" Then txt_PEL_EPON.MyText = ""
        If Trim(txt_PROSF_ID.MyText) <> "0" And Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" Then txt_CAR_ASF_ARITH_KYKL.MyText = ""
        If Trim(txt_PROSF_ID.MyText) <> "0" And Trim(txt_PEL_AFM.MyText) <> "" Then txt_PEL_AFM.MyText = ""
        If Trim(txt_PROSF_ID.MyText) <> "0" And Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" Then txt_TODAYS_DATE.MyText = "00/00/0000"

    End Sub

    ''' <summary>
    ''' Same rule for PROT_ID, selecting sort index 1.
    ''' </summary>
    Private Sub txt_PROT_ID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PROT_ID.Validating
        If Trim(txt_PROT_ID.MyText) <> "0" Then cmbSortBy.SelectedIndex = 1
        If Trim(txt_PROT_ID.MyText) <> "0" And Trim(txt_PROSF_ID.MyText) <> "0" Then txt_PROSF_ID.MyText = "0"
        If Trim(txt_PROT_ID.MyText) <> "0" And Trim(txt_PEL_CIF.MyText) <> "0" Then txt_PEL_CIF.MyText = "0"
        If Trim(txt_PROT_ID.MyText) <> "0" And Trim(txt_PEL_EPON.MyText) <> "" Then txt_PEL_EPON.MyText = ""
        If Trim(txt_PROT_ID.MyText) <> "0" And Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" Then txt_CAR_ASF_ARITH_KYKL.MyText = ""
        If Trim(txt_PROT_ID.MyText) <> "0" And Trim(txt_PEL_AFM.MyText) <> "" Then txt_PEL_AFM.MyText = ""
        If Trim(txt_PROT_ID.MyText) <> "0" And Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" Then txt_TODAYS_DATE.MyText = "00/00/0000"
    End Sub

    ''' <summary>
    ''' Same rule for PEL_CIF, selecting sort index 2.
    ''' </summary>
    Private Sub txt_PEL_CIF_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_CIF.Validating
        If Trim(txt_PEL_CIF.MyText) <> "0" Then cmbSortBy.SelectedIndex = 2
        If Trim(txt_PEL_CIF.MyText) <> "0" And Trim(txt_PROSF_ID.MyText) <> "0" Then txt_PROSF_ID.MyText = "0"
        If Trim(txt_PEL_CIF.MyText) <> "0" And Trim(txt_PROT_ID.MyText) <> "0" Then txt_PROT_ID.MyText = "0"
        If Trim(txt_PEL_CIF.MyText) <> "0" And Trim(txt_PEL_EPON.MyText) <> "" Then txt_PEL_EPON.MyText = ""
        If Trim(txt_PEL_CIF.MyText) <> "0" And Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" Then txt_CAR_ASF_ARITH_KYKL.MyText = ""
        If Trim(txt_PEL_CIF.MyText) <> "0" And Trim(txt_PEL_AFM.MyText) <> "" Then txt_PEL_AFM.MyText = ""
        If Trim(txt_PEL_CIF.MyText) <> "0" And Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" Then txt_TODAYS_DATE.MyText = "00/00/0000"
    End Sub

    ''' <summary>
    ''' Same rule for the name field, selecting sort index 3.
    ''' </summary>
    Private Sub txt_PEL_EPON_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_EPON.Validating
        If Trim(txt_PEL_EPON.MyText) <> "" Then cmbSortBy.SelectedIndex = 3
        If Trim(txt_PEL_EPON.MyText) <> "" And Trim(txt_PROSF_ID.MyText) <> "0" Then txt_PROSF_ID.MyText = "0"
        If Trim(txt_PEL_EPON.MyText) <> "" And Trim(txt_PROT_ID.MyText) <> "0" Then txt_PROT_ID.MyText = "0"
        If Trim(txt_PEL_EPON.MyText) <> "" And Trim(txt_PEL_CIF.MyText) <> "0" Then txt_PEL_CIF.MyText = "0"
        If Trim(txt_PEL_EPON.MyText) <> "" And Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" Then txt_CAR_ASF_ARITH_KYKL.MyText = ""
        If Trim(txt_PEL_EPON.MyText) <> "" And Trim(txt_PEL_AFM.MyText) <> "" Then txt_PEL_AFM.MyText = ""
        If Trim(txt_PEL_EPON.MyText) <> "" And Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" Then txt_TODAYS_DATE.MyText = "00/00/0000"
    End Sub

    ''' <summary>
    ''' Same rule for PEL_AFM, selecting sort index 5.
    ''' </summary>
    Private Sub txt_PEL_AFM_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_AFM.Validating
        If Trim(txt_PEL_AFM.MyText) <> "" Then cmbSortBy.SelectedIndex = 5
        If Trim(txt_PEL_AFM.MyText) <> "" And Trim(txt_PROSF_ID.MyText) <> "0" Then txt_PROSF_ID.MyText = "0"
        If Trim(txt_PEL_AFM.MyText) <> "" And Trim(txt_PROT_ID.MyText) <> "0" Then txt_PROT_ID.MyText = "0"
        If Trim(txt_PEL_AFM.MyText) <> "" And Trim(txt_PEL_CIF.MyText) <> "0" Then txt_PEL_CIF.MyText = "0"
        If Trim(txt_PEL_AFM.MyText) <> "" And Trim(txt_PEL_EPON.MyText) <> "" Then txt_PEL_EPON.MyText = ""
        If Trim(txt_PEL_AFM.MyText) <> "" And Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" Then txt_CAR_ASF_ARITH_KYKL.MyText = ""
        If Trim(txt_PEL_AFM.MyText) <> "" And Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" Then txt_TODAYS_DATE.MyText = "00/00/0000"
    End Sub

    ''' <summary>
    ''' Same rule for CAR_ASF_ARITH_KYKL, selecting sort index 4.
    ''' </summary>
    Private Sub txt_CAR_ASF_ARITH_KYKL_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_ARITH_KYKL.Validating
        If Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" Then cmbSortBy.SelectedIndex = 4
        If Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" And Trim(txt_PROSF_ID.MyText) <> "0" Then txt_PROSF_ID.MyText = "0"
        If Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" And Trim(txt_PROT_ID.MyText) <> "0" Then txt_PROT_ID.MyText = "0"
        If Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" And Trim(txt_PEL_CIF.MyText) <> "0" Then txt_PEL_CIF.MyText = "0"
        If Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" And Trim(txt_PEL_EPON.MyText) <> "" Then txt_PEL_EPON.MyText = ""
        If Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" And Trim(txt_PEL_AFM.MyText) <> "" Then txt_PEL_AFM.MyText = ""
        If Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" And Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" Then txt_TODAYS_DATE.MyText = "00/00/0000"
    End Sub

    ''' <summary>
    ''' Same rule for the date, selecting sort index 6; it treats "00/00/0000" as empty and never
    ''' resets its own field.
    ''' </summary>
    Private Sub txt_TODAYS_DATE_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_TODAYS_DATE.Validating
        If Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" Then cmbSortBy.SelectedIndex = 6
        If Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" And Trim(txt_PROSF_ID.MyText) <> "0" Then txt_PROSF_ID.MyText = "0"
        If Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" And Trim(txt_PROT_ID.MyText) <> "0" Then txt_PROT_ID.MyText = "0"
        If Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" And Trim(txt_PEL_CIF.MyText) <> "0" Then txt_PEL_CIF.MyText = "0"
        If Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" And Trim(txt_PEL_EPON.MyText) <> "" Then txt_PEL_EPON.MyText = ""
        If Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" And Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" Then txt_CAR_ASF_ARITH_KYKL.MyText = ""
        If Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" And Trim(txt_PEL_AFM.MyText) <> "" Then txt_PEL_AFM.MyText = ""
    End Sub

    Public Sub LoadVisualEffect()


        ' Applies the dark grid style and an orange label color taken from RGB 215, 107, 36.
        Me.C1TraceGrid.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Black
        Dim textcolor As New System.Drawing.Color
        textcolor = System.Drawing.Color.FromArgb(215, 107, 36)

        Me.lblSORTBY.ForeColor = textcolor
        Me.lblARITHPROSF.ForeColor = textcolor
        Me.lblARITHKYKL.ForeColor = textcolor
        Me.lblHMPROSF.ForeColor = textcolor

        ' The form's background copies the grid's, so it matches whichever visual style was
        ' applied above.
        Me.BackColor = Me.C1TraceGrid.BackColor

    End Sub
End Class
