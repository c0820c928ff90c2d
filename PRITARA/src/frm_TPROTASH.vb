' Lets the user search the PROTMAS table and pass the chosen row's key back through the shared
' varClipboard variable. Form_Load opens one ADO recordset over all rows. cmdSearch_Click reopens
' it with a query built from whichever of eight filter boxes holds a non-default value, and
' display_results copies the result into a DataSet table bound to the grid. The Validating
' handlers keep only one filter filled and pick the matching sort order. Form_KeyDown sends Enter
' either to search or to select. Selecting or closing ends the form, leaving varClipboard holding
' the key or empty.
Imports C1.Win.C1FlexGrid
Imports PACONTROLS

Public Class frm_TPROTASH
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Opened in Form_Load with the connection and cursor settings. Each search reopens it passing
    ''' only the SQL text, so those settings carry over. display_results reads it to fill the grid.
    ''' </summary>
    Dim rsPROTASHTrace As New ADODB.Recordset           ' RECORDSET ID
    Dim TraceDataAdapter As New ADODB.OleDbDataAdapter  'Trace Data Adapater
    ''' <summary>
    ''' Holds the single table PROTASEIS bound to the grid. cmdSelect_click treats a DataSet with no
    ''' tables as nothing to select.
    ''' </summary>
    Dim TraceDataSet As New System.Data.DataSet    'Trace Data Set 
    Dim lastactivectrl As Control

#Region " VARIOUS PROCEDURES  "

    ''' <summary>
    ''' Enter means select or search, depending on the focused control, and Escape closes the form.
    ''' It only sees keys ahead of the controls because Form_Load sets KeyPreview.
    ''' </summary>
    Private Sub Form_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        lastactivectrl = Me.ActiveControl


        ' Enter on the grid, or in a box still holding its default, selects the highlighted row;
        ' otherwise it searches. For example, right after a search every box is back at its
        ' default, so Enter in txt_PROT_ID (holding 0) selects the row. After typing 125 there,
        ' Enter runs a search instead.
        If e.KeyCode = Keys.Enter Then
            If Me.ActiveControl.Name = C1TraceGrid.Name Then
                Call cmdSelect_click(sender, Nothing)
                e.Handled = True
                Exit Sub
            ElseIf Me.ActiveControl.Name = txt_PROSF_ID.Name Then
                If Trim(txt_PROSF_ID.MyText) = "0" Then
                    Call cmdSelect_click(sender, Nothing)
                    e.Handled = True
                    Exit Sub
                End If
            ElseIf Me.ActiveControl.Name = txt_PROT_ID.Name Then
                If Trim(txt_PROT_ID.MyText) = "0" Then
                    Call cmdSelect_click(sender, Nothing)
                    e.Handled = True
                    Exit Sub
                End If
            ElseIf Me.ActiveControl.Name = txt_PEL_CIF.Name Then
                If Trim(txt_PEL_CIF.MyText) = "0" Then
                    Call cmdSelect_click(sender, Nothing)
                    e.Handled = True
                    Exit Sub
                End If
            ElseIf Me.ActiveControl.Name = txt_PEL_EPON.Name Then
                If Trim(txt_PEL_EPON.MyText) = "" Then
                    Call cmdSelect_click(sender, Nothing)
                    e.Handled = True
                    Exit Sub
                End If
            ElseIf Me.ActiveControl.Name = txt_CAR_ASF_ARITH_KYKL.Name Then
                If Trim(txt_CAR_ASF_ARITH_KYKL.MyText) = "" Then
                    Call cmdSelect_click(sender, Nothing)
                    e.Handled = True
                    Exit Sub
                End If
            ElseIf Me.ActiveControl.Name = txt_PEL_AFM.Name Then
                If Trim(txt_PEL_AFM.MyText) = "" Then
                    Call cmdSelect_click(sender, Nothing)
                    e.Handled = True
                    Exit Sub
                End If
            ElseIf Me.ActiveControl.Name = txt_TODAYS_DATE.Name Then
                If Trim(txt_TODAYS_DATE.MyText) = "" Then
                    Call cmdSelect_click(sender, Nothing)
                    e.Handled = True
                    Exit Sub
                End If
            ElseIf Me.ActiveControl.Name = txt_ARITH_SYMV.Name Then
                If Trim(txt_ARITH_SYMV.MyText) = "0" Then
                    Call cmdSelect_click(sender, Nothing)
                    e.Handled = True
                    Exit Sub
                End If
            End If
            ' Reached when the focused box holds a real criterion or the focus is on some other
            ' control.
            Call cmdSearch_Click(sender, Nothing)
            e.Handled = True

        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape closes without touching varClipboard, so the caller gets whatever Form_Load
            ' left there.
            Call cmdExit_Click()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Sets the default filter values, opens the recordset over all rows and fills the grid before
    ''' the user types anything.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '================================================================
        '   PERFORM SOME INITIALIZATIONS
        '================================================================

        Me.KeyPreview = True

        ' These values are the empty markers that Form_KeyDown, cmdSearch_Click and the Validating
        ' handlers test for: 0 for the numeric boxes, blank for the text boxes and 00/00/0000 for
        ' the date.
        txt_PROSF_ID.MyText = "0"
        txt_PROT_ID.MyText = "0"

        txt_PEL_CIF.MyText = "0"
        txt_PEL_EPON.MyText = ""
        txt_CAR_ASF_ARITH_KYKL.MyText = ""
        txt_PEL_AFM.MyText = ""
        txt_TODAYS_DATE.MyText = "00/00/0000"
        txt_ARITH_SYMV.MyText = "0"


        If Trim(varClipboard) = "" Then
            varClipboard = "0"
        End If

        '==========================================================================
        '                           SET RECORDSET ID
        '==========================================================================
        With rsPROTASHTrace
            ' The client-side static cursor and the connection stay set on the recordset.
            ' cmdSearch_Click reuses them when it reopens it with only a SQL string.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockOptimistic

            .ActiveConnection = connPROTAS
            .CacheSize = 1                      ' RECORDS SHOWN EACH TIME
            .PageSize = 1           ' = NUMBER OF RECORDS SHOWN EACH TIME

            ' The MID pieces turn the stored eight-character date, laid out year, month, day, into
            ' day/month/year: YYYYMMDD becomes DD/MM/YYYY. This first list is newest first, while
            ' later searches use the cmbSortBy order.
            .Open("SELECT  PROT_ID , PROSF_ID , ARITH_SYMV, " & _
 " MID(TODAYS_DATE,7,2) + '/' + MID(TODAYS_DATE,5,2) + '/' + MID(TODAYS_DATE,1,4) AS TODAYS_DATE, " & _
 "                                           " & _
 "CAR_MAS_ARITH_KYKL,  PEL_CIF,PEL_EPON + ' '+ PEL_ONOM AS PEL_EPON, PEL_AFM     " & _
 "FROM PROTMAS       " & _
 "                                                            " & _
 "                  ORDER  BY TODAYS_DATE DESC , PROT_ID ASC, PROSF_ID ASC                         ")
        End With

        ' Cleared here because Escape and Return never write it. Only cmdSelect_click stores a row
        ' key, so closing any other way hands back an empty value.
        varClipboard = ""
        ' Index 0 is the PROT_ID-first ordering that cmdSearch_Click applies when nothing else
        ' picks a sort.
        cmbSortBy.SelectedIndex = 0
        txt_PROSF_ID.Focus()

        Call display_results()

    End Sub

    Private Sub FORM_UNLOAD(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        '================================================================
        '   CLOSE ANY RECORDSET THAT MIGHT BE LEFT OPEN.
        '================================================================

        With rsPROTASHTrace
            ' An open recordset is closed here when the form closes.
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
        End With

    End Sub

    ''' <summary>
    ''' Builds one SELECT from the filter boxes, reopens the recordset with it, resets the boxes to
    ''' their defaults and refreshes the grid.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdSearch.Click

        '================================================================
        '       SEARCH FOR THE TRACERECORDS THAT MACH THE CRITERIA
        '================================================================

        Dim strSQLString As String      ' THE SQL STRING THAT WILL BE USED

        ' Enter does not move focus, so the focused box's Validating event has not fired yet.
        ' Calling it here clears the other boxes and sets the sort index before the query is
        ' built. The handlers never read e, so passing Nothing works.
        If Me.ActiveControl.Name = txt_PROSF_ID.Name Then
            Call txt_PROSF_ID_Validating(sender, Nothing)
        ElseIf Me.ActiveControl.Name = txt_PROT_ID.Name Then
            Call txt_PROT_ID_Validating(sender, Nothing)
        ElseIf Me.ActiveControl.Name = txt_PEL_CIF.Name Then
            Call txt_PEL_CIF_Validating(sender, Nothing)
        ElseIf Me.ActiveControl.Name = txt_PEL_EPON.Name Then
            Call txt_PEL_EPON_Validating(sender, Nothing)
        ElseIf Me.ActiveControl.Name = txt_CAR_ASF_ARITH_KYKL.Name Then
            Call txt_CAR_ASF_ARITH_KYKL_Validating(sender, Nothing)
        ElseIf Me.ActiveControl.Name = txt_PEL_AFM.Name Then
            Call txt_PEL_AFM_Validating(sender, Nothing)
        ElseIf Me.ActiveControl.Name = txt_TODAYS_DATE.Name Then
            ' For the date box, focus is first moved to txt_PEL_CIF and then the date check is
            ' run.
            Call txt_PEL_CIF.Focus()
            Call txt_TODAYS_DATE_Validating(sender, Nothing)
        ElseIf Me.ActiveControl.Name = txt_ARITH_SYMV.Name Then
            Call txt_ARITH_SYMV_Validating(sender, Nothing)
        End If

        ' Single quotes are removed from the three text filters. Their values are placed inside
        ' single-quoted SQL literals, where a quote would end the literal early.
        If InStr(txt_PEL_EPON.MyText, Chr(39)) Then
            txt_PEL_EPON.MyText = Replace(txt_PEL_EPON.MyText, Chr(39), "")
        End If

        If InStr(txt_CAR_ASF_ARITH_KYKL.MyText, Chr(39)) Then
            txt_CAR_ASF_ARITH_KYKL.MyText = Replace(txt_CAR_ASF_ARITH_KYKL.MyText, Chr(39), "")
        End If

        If InStr(txt_PEL_AFM.MyText, Chr(39)) Then
            txt_PEL_AFM.MyText = Replace(txt_PEL_AFM.MyText, Chr(39), "")
        End If

        'PROCEED WITH THE RECORD SEARCHING


        strSQLString = "SELECT  PROT_ID , PROSF_ID , ARITH_SYMV, " & _
 " MID(TODAYS_DATE,7,2) + '/' + MID(TODAYS_DATE,5,2) + '/' + MID(TODAYS_DATE,1,4) AS TODAYS_DATE, " & _
 "                                           " & _
 "CAR_MAS_ARITH_KYKL,  PEL_CIF,PEL_EPON + ' ' + PEL_ONOM AS PEL_EPON, PEL_AFM    " & _
 "FROM PROTMAS       " & _
 "                                                            "

        ' Every filter starts its own WHERE clause, so the query holds together only while at most
        ' one box has a non-default value, which the Validating handlers maintain. CDec raises an
        ' exception if a numeric box holds text that is not a number.
        If Trim(txt_PROT_ID.MyText) <> "0" Then
            strSQLString = strSQLString & " WHERE PROT_ID = " & CDec(txt_PROT_ID.MyText) & " "
        End If

        If Trim(txt_PROSF_ID.MyText) <> "0" Then
            strSQLString = strSQLString & " WHERE PROSF_ID = " & CDec(txt_PROSF_ID.MyText) & " "
        End If

        If Trim(txt_PEL_CIF.MyText) <> "0" Then
            ' The CIF text is trimmed before conversion. The ID boxes are converted as they stand.
            strSQLString = strSQLString & " WHERE PEL_CIF = " & CDec(Trim(txt_PEL_CIF.MyText)) & " "
        End If

        If Trim(txt_PEL_EPON.MyText) <> "" Then
            ' This is a starting-point match: it uses >= on PEL_KEYON with the value built by
            ' COLLATING_SEQUENCE_STRING. Together with sort index 3 (PEL_KEYON ascending), it
            ' lists names from the typed text onward.
            strSQLString = strSQLString & " WHERE PEL_KEYON >= '" & COLLATING_SEQUENCE_STRING(txt_PEL_EPON.MyText.Trim) & "' "
        End If

        If Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" Then
            strSQLString = strSQLString & " WHERE CAR_MAS_ARITH_KYKL = '" & MAZEMA_STRING(txt_CAR_ASF_ARITH_KYKL.MyText) & "' "
        End If

        If Trim(txt_PEL_AFM.MyText) <> "" Then
            strSQLString = strSQLString & " WHERE PEL_AFM = '" & Trim(txt_PEL_AFM.MyText) & "' "
        End If

        If Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" Then
            ' The date box is compared only when it differs from 00/00/0000. Its text goes through
            ' CTOS before it meets the stored column.
            strSQLString = strSQLString & " WHERE TODAYS_DATE = '" & CTOS(txt_TODAYS_DATE.MyText) & "' "
        End If

        If Trim(txt_ARITH_SYMV.MyText) <> "0" Then
            strSQLString = strSQLString & " WHERE ARITH_SYMV = " & CDec(txt_ARITH_SYMV.MyText) & " "
        End If

        ' Indexes 0 to 7 follow the same order as the Validating handlers set them: PROT_ID,
        ' PROSF_ID, PEL_CIF, PEL_KEYON, CAR_MAS_ARITH_KYKL, PEL_AFM, TODAYS_DATE, ARITH_SYMV.
        ' Every choice after the first adds PROT_ID and PROSF_ID as tie-breakers.
        If cmbSortBy.SelectedIndex = 0 Then
            strSQLString = strSQLString & " ORDER BY PROT_ID ASC, PROSF_ID ASC                         "

        ElseIf cmbSortBy.SelectedIndex = 1 Then
            strSQLString = strSQLString & " ORDER BY PROSF_ID ASC, PROT_ID ASC                         "

        ElseIf cmbSortBy.SelectedIndex = 2 Then
            strSQLString = strSQLString & " ORDER BY PEL_CIF ASC, PROT_ID ASC, PROSF_ID ASC            "

        ElseIf cmbSortBy.SelectedIndex = 3 Then
            strSQLString = strSQLString & " ORDER BY PEL_KEYON ASC, PROT_ID ASC, PROSF_ID ASC          "

        ElseIf cmbSortBy.SelectedIndex = 4 Then
            strSQLString = strSQLString & " ORDER BY CAR_MAS_ARITH_KYKL ASC, PROT_ID ASC, PROSF_ID ASC "

        ElseIf cmbSortBy.SelectedIndex = 5 Then
            strSQLString = strSQLString & " ORDER BY PEL_AFM ASC, PROT_ID ASC, PROSF_ID ASC            "

        ElseIf cmbSortBy.SelectedIndex = 6 Then
            strSQLString = strSQLString & " ORDER BY TODAYS_DATE ASC, PROT_ID ASC, PROSF_ID ASC        "
            ' Only the date ordering also moves focus, back to the date box.
            Call txt_TODAYS_DATE.Focus()

        ElseIf cmbSortBy.SelectedIndex = 7 Then
            strSQLString = strSQLString & " ORDER BY ARITH_SYMV ASC, PROT_ID ASC, PROSF_ID ASC         "

        End If

        ' An ADO recordset must be closed before it can be opened again with a new source.
        If rsPROTASHTrace.State = ADODB.ObjectStateEnum.adStateOpen Then rsPROTASHTrace.Close()
        rsPROTASHTrace.Open(strSQLString)

        ' MoveFirst is skipped on an empty result, since moving on a recordset with no rows raises
        ' an error in ADO.
        If rsPROTASHTrace.EOF = False Then
            rsPROTASHTrace.MoveFirst()
        End If

        '============================================================
        'SET DEFAULT VALUES TO EXIT THE SEARCH MODE
        '============================================================

        txt_PROSF_ID.MyText = "0"
        ' Putting every box back to its default lets the next Enter select the highlighted row
        ' rather than search again (see Form_KeyDown).
        txt_PROT_ID.MyText = "0"

        txt_PEL_CIF.MyText = "0"
        txt_PEL_EPON.MyText = ""
        txt_CAR_ASF_ARITH_KYKL.MyText = ""
        txt_PEL_AFM.MyText = ""
        txt_TODAYS_DATE.MyText = "00/00/0000"
        txt_ARITH_SYMV.MyText = "0"


        ' The grid is rebuilt from the reopened recordset.
        Call display_results()

    End Sub

    Private Sub C1TraceGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1TraceGrid.DoubleClick
        ' A double-click behaves like the Select command.
        Call cmdSelect_click(sender, Nothing)
    End Sub


    ''' <summary>
    ''' Stores the key of the grid's current row in varClipboard, or an empty string when there is
    ''' nothing to pick, then closes the form.
    ''' </summary>
    Private Sub cmdSelect_click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdSelect.Click

        ' A row count of 1 is taken as the header row alone, i.e. no data rows. The Or evaluates
        ' both sides, so the grid is read even when the DataSet has no tables.
        If TraceDataSet.Tables.Count = 0 Or C1TraceGrid.Rows.Count = 1 Then
            varClipboard = ""
        Else
            Dim strRECORDKEY As String = ""

            ' The key joins the STRZERO results for PROT_ID and PROSF_ID, each called with width
            ' 8. CLng raises an exception if either cell is not numeric.
            strRECORDKEY = STRZERO((CLng(Trim(C1TraceGrid.Item(C1TraceGrid.Row, "PROT_ID")))), 8, "") & STRZERO((CLng(Trim(C1TraceGrid.Item(C1TraceGrid.Row, "PROSF_ID")))), 8, "")
            varClipboard = strRECORDKEY
        End If
        ' The form closes in both branches, so selecting always ends the lookup.
        Me.Close()

    End Sub

    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdReturn.Click
        ' Return and Escape share this path and leave varClipboard unchanged.
        Call cmdExit_Click()

    End Sub

    Private Sub cmdExit_Click()
        Me.Close()
    End Sub

#End Region


#Region " VARIOUS FUNCTIONS  "


    ''' <summary>
    ''' Rebuilds the grid's data from the current position of rsPROTASHTrace and reapplies captions,
    ''' widths and alignment.
    ''' </summary>
    Private Sub display_results()
        '
        '================================================================
        '           DISPLAY THE RECORD KEYS THAT MATCH THE CRITERIA
        '================================================================
        '

        TraceDataSet.Clear()
        ' Dropping the tables, not just their rows, lets Fill create PROTASEIS again with exactly
        ' the recordset's columns.
        TraceDataSet.Tables.Clear()
        ' FILL DATA SET
        TraceDataAdapter.Fill(TraceDataSet, rsPROTASHTrace, "PROTASEIS")

        ' Rebinding recreates the grid columns from the new table, so the formatting below is
        ' applied after every search.
        C1TraceGrid.DataSource = TraceDataSet.Tables("PROTASEIS")

        ' Column 0 is the grid's leading fixed column, narrowed to a row marker.
        C1TraceGrid.Cols(0).Width = 20
        ' Columns are looked up by the field names and aliases used in both SELECT statements. A
        ' name missing from the query would make these lookups fail.
        C1TraceGrid.Cols("PROSF_ID").Caption = "ΑΡΙΘ.ΠΡΟΣΦΟΡΑΣ"
        C1TraceGrid.Cols("PROSF_ID").Width = 100

        C1TraceGrid.Cols("PROT_ID").Caption = "ΑΡΙΘ.ΠΡΟΤΑΣΗΣ"
        C1TraceGrid.Cols("PROT_ID").Width = 100

        C1TraceGrid.Cols("ARITH_SYMV").Caption = "ΑΡΙΘ.ΣΥΜΒΟΛ."
        C1TraceGrid.Cols("ARITH_SYMV").Width = 85

        C1TraceGrid.Cols("PEL_CIF").Caption = "ΚΩΔ.ΠΕΛ."
        C1TraceGrid.Cols("PEL_CIF").Width = 60

        ' PEL_EPON and PEL_AFM get captions but keep the grid's default width.
        C1TraceGrid.Cols("PEL_EPON").Caption = "ΕΠΩΝ.ΠΕΛΑΤΗ"
        C1TraceGrid.Cols("CAR_MAS_ARITH_KYKL").Caption = "ΑΡΙΘ.ΚΥΚΛΟΦΟΡΙΑΣ"
        C1TraceGrid.Cols("CAR_MAS_ARITH_KYKL").Width = 110
        C1TraceGrid.Cols("CAR_MAS_ARITH_KYKL").TextAlign = TextAlignEnum.CenterCenter

        C1TraceGrid.Cols("PEL_AFM").Caption = "ΑΦΜ ΠΕΛΑΤΗ"
        C1TraceGrid.Cols("TODAYS_DATE").Caption = "ΗΜ-ΝΙΑ ΠΡΟΤΑΣΗΣ"
        C1TraceGrid.Cols("TODAYS_DATE").Width = 100
        C1TraceGrid.Cols("TODAYS_DATE").TextAlign = TextAlignEnum.CenterCenter

    End Sub


    ''' <summary>
    ''' When the box holds a real value, this picks sort index 0 and resets the seven other filter
    ''' boxes to their defaults. That keeps the single-WHERE query in cmdSearch_Click well formed. A
    ''' box still at 0 changes nothing.
    ''' </summary>
    Private Sub txt_PROT_ID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PROT_ID.Validating

        If Trim(txt_PROT_ID.MyText) <> "0" Then
            cmbSortBy.SelectedIndex = 0
        End If

        If Trim(txt_PROT_ID.MyText) <> "0" And Trim(txt_PROSF_ID.MyText) <> "0" Then
            txt_PROSF_ID.MyText = "0"
        End If

        If Trim(txt_PROT_ID.MyText) <> "0" And Trim(txt_PEL_CIF.MyText) <> "0" Then
            txt_PEL_CIF.MyText = "0"
        End If

        If Trim(txt_PROT_ID.MyText) <> "0" And Trim(txt_PEL_EPON.MyText) <> "" Then
            txt_PEL_EPON.MyText = ""
        End If

        If Trim(txt_PROT_ID.MyText) <> "0" And Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" Then
            txt_CAR_ASF_ARITH_KYKL.MyText = ""
        End If

        If Trim(txt_PROT_ID.MyText) <> "0" And Trim(txt_PEL_AFM.MyText) <> "" Then
            txt_PEL_AFM.MyText = ""
        End If

        If Trim(txt_PROT_ID.MyText) <> "0" And Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" Then
            txt_TODAYS_DATE.MyText = "00/00/0000"
        End If

        If Trim(txt_PROT_ID.MyText) <> "0" And Trim(txt_ARITH_SYMV.MyText) <> "0" Then
            txt_ARITH_SYMV.MyText = "0"
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as the PROT_ID check, with sort index 1 and PROT_ID among the boxes reset.
    ''' </summary>
    Private Sub txt_PROSF_ID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PROSF_ID.Validating

        If Trim(txt_PROSF_ID.MyText) <> "0" Then
            cmbSortBy.SelectedIndex = 1
        End If

        If Trim(txt_PROSF_ID.MyText) <> "0" And Trim(txt_PROT_ID.MyText) <> "0" Then
            txt_PROT_ID.MyText = "0"
        End If

        If Trim(txt_PROSF_ID.MyText) <> "0" And Trim(txt_PEL_CIF.MyText) <> "0" Then
            txt_PEL_CIF.MyText = "0"
        End If

        If Trim(txt_PROSF_ID.MyText) <> "0" And Trim(txt_PEL_EPON.MyText) <> "" Then
            txt_PEL_EPON.MyText = ""
        End If

        If Trim(txt_PROSF_ID.MyText) <> "0" And Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" Then
            txt_CAR_ASF_ARITH_KYKL.MyText = ""
        End If

        If Trim(txt_PROSF_ID.MyText) <> "0" And Trim(txt_PEL_AFM.MyText) <> "" Then
            txt_PEL_AFM.MyText = ""
        End If

        If Trim(txt_PROSF_ID.MyText) <> "0" And Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" Then
            txt_TODAYS_DATE.MyText = "00/00/0000"
        End If

        If Trim(txt_PROSF_ID.MyText) <> "0" And Trim(txt_ARITH_SYMV.MyText) <> "0" Then
            txt_ARITH_SYMV.MyText = "0"
        End If


    End Sub

    ''' <summary>
    ''' Same pattern with sort index 2. A customer code other than 0 clears every other filter.
    ''' </summary>
    Private Sub txt_PEL_CIF_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_CIF.Validating

        If Trim(txt_PEL_CIF.MyText) <> "0" Then
            cmbSortBy.SelectedIndex = 2
        End If

        If Trim(txt_PEL_CIF.MyText) <> "0" And Trim(txt_PROSF_ID.MyText) <> "0" Then
            txt_PROSF_ID.MyText = "0"
        End If

        If Trim(txt_PEL_CIF.MyText) <> "0" And Trim(txt_PROT_ID.MyText) <> "0" Then
            txt_PROT_ID.MyText = "0"
        End If

        If Trim(txt_PEL_CIF.MyText) <> "0" And Trim(txt_PEL_EPON.MyText) <> "" Then
            txt_PEL_EPON.MyText = ""
        End If

        If Trim(txt_PEL_CIF.MyText) <> "0" And Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" Then
            txt_CAR_ASF_ARITH_KYKL.MyText = ""
        End If

        If Trim(txt_PEL_CIF.MyText) <> "0" And Trim(txt_PEL_AFM.MyText) <> "" Then
            txt_PEL_AFM.MyText = ""
        End If

        If Trim(txt_PEL_CIF.MyText) <> "0" And Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" Then
            txt_TODAYS_DATE.MyText = "00/00/0000"
        End If

        If Trim(txt_PEL_CIF.MyText) <> "0" And Trim(txt_ARITH_SYMV.MyText) <> "0" Then
            txt_ARITH_SYMV.MyText = "0"
        End If

    End Sub

    ''' <summary>
    ''' Same pattern with sort index 3. Any non-blank surname clears the numeric boxes back to 0,
    ''' the other text boxes to blank and the date to 00/00/0000.
    ''' </summary>
    Private Sub txt_PEL_EPON_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_EPON.Validating

        If Trim(txt_PEL_EPON.MyText) <> "" Then
            cmbSortBy.SelectedIndex = 3
        End If

        If Trim(txt_PEL_EPON.MyText) <> "" And Trim(txt_PROSF_ID.MyText) <> "0" Then
            txt_PROSF_ID.MyText = "0"
        End If

        If Trim(txt_PEL_EPON.MyText) <> "" And Trim(txt_PROT_ID.MyText) <> "0" Then
            txt_PROT_ID.MyText = "0"
        End If

        If Trim(txt_PEL_EPON.MyText) <> "" And Trim(txt_PEL_CIF.MyText) <> "0" Then
            txt_PEL_CIF.MyText = "0"
        End If

        If Trim(txt_PEL_EPON.MyText) <> "" And Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" Then
            txt_CAR_ASF_ARITH_KYKL.MyText = ""
        End If

        If Trim(txt_PEL_EPON.MyText) <> "" And Trim(txt_PEL_AFM.MyText) <> "" Then
            txt_PEL_AFM.MyText = ""
        End If

        If Trim(txt_PEL_EPON.MyText) <> "" And Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" Then
            txt_TODAYS_DATE.MyText = "00/00/0000"
        End If

        If Trim(txt_PEL_EPON.MyText) <> "" And Trim(txt_ARITH_SYMV.MyText) <> "0" Then
            txt_ARITH_SYMV.MyText = "0"
        End If

    End Sub

    ''' <summary>
    ''' Same pattern with sort index 5 for the AFM box.
    ''' </summary>
    Private Sub txt_PEL_AFM_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_AFM.Validating

        If Trim(txt_PEL_AFM.MyText) <> "" Then
            cmbSortBy.SelectedIndex = 5
        End If

        If Trim(txt_PEL_AFM.MyText) <> "" And Trim(txt_PROSF_ID.MyText) <> "0" Then
            txt_PROSF_ID.MyText = "0"
        End If

        If Trim(txt_PEL_AFM.MyText) <> "" And Trim(txt_PROT_ID.MyText) <> "0" Then
            txt_PROT_ID.MyText = "0"
        End If

        If Trim(txt_PEL_AFM.MyText) <> "" And Trim(txt_PEL_CIF.MyText) <> "0" Then
            txt_PEL_CIF.MyText = "0"
        End If

        If Trim(txt_PEL_AFM.MyText) <> "" And Trim(txt_PEL_EPON.MyText) <> "" Then
            txt_PEL_EPON.MyText = ""
        End If

        If Trim(txt_PEL_AFM.MyText) <> "" And Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" Then
            txt_CAR_ASF_ARITH_KYKL.MyText = ""
        End If

        If Trim(txt_PEL_AFM.MyText) <> "" And Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" Then
            txt_TODAYS_DATE.MyText = "00/00/0000"
        End If

        If Trim(txt_PEL_AFM.MyText) <> "" And Trim(txt_ARITH_SYMV.MyText) <> "0" Then
            txt_ARITH_SYMV.MyText = "0"
        End If


    End Sub

    ''' <summary>
    ''' Same pattern with sort index 4 for the CAR_ASF_ARITH_KYKL box. Its value is later compared
    ''' with CAR_MAS_ARITH_KYKL.
    ''' </summary>
    Private Sub txt_CAR_ASF_ARITH_KYKL_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_ARITH_KYKL.Validating

        If Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" Then
            cmbSortBy.SelectedIndex = 4
        End If

        If Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" And Trim(txt_PROSF_ID.MyText) <> "0" Then
            txt_PROSF_ID.MyText = "0"
        End If

        If Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" And Trim(txt_PROT_ID.MyText) <> "0" Then
            txt_PROT_ID.MyText = "0"
        End If

        If Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" And Trim(txt_PEL_CIF.MyText) <> "0" Then
            txt_PEL_CIF.MyText = "0"
        End If

        If Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" And Trim(txt_PEL_EPON.MyText) <> "" Then
            txt_PEL_EPON.MyText = ""
        End If

        If Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" And Trim(txt_PEL_AFM.MyText) <> "" Then
            txt_PEL_AFM.MyText = ""
        End If

        If Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" And Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" Then
            txt_TODAYS_DATE.MyText = "00/00/0000"
        End If

        If Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" And Trim(txt_ARITH_SYMV.MyText) <> "0" Then
            txt_ARITH_SYMV.MyText = "0"
        End If

    End Sub


    ''' <summary>
    ''' Same pattern with sort index 6. Any date text other than 00/00/0000 counts as a criterion.
    ''' </summary>
    Private Sub txt_TODAYS_DATE_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_TODAYS_DATE.Validating

        If Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" Then
            cmbSortBy.SelectedIndex = 6
        End If

        If Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" And Trim(txt_PROSF_ID.MyText) <> "0" Then
            txt_PROSF_ID.MyText = "0"
        End If

        If Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" And Trim(txt_PROT_ID.MyText) <> "0" Then
            txt_PROT_ID.MyText = "0"
        End If

        If Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" And Trim(txt_PEL_CIF.MyText) <> "0" Then
            txt_PEL_CIF.MyText = "0"
        End If

        If Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" And Trim(txt_PEL_EPON.MyText) <> "" Then
            txt_PEL_EPON.MyText = ""
        End If

        If Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" And Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" Then
            txt_CAR_ASF_ARITH_KYKL.MyText = ""
        End If

        If Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" And Trim(txt_PEL_AFM.MyText) <> "" Then
            txt_PEL_AFM.MyText = ""
        End If

        If Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" And Trim(txt_ARITH_SYMV.MyText) <> "0" Then
            txt_ARITH_SYMV.MyText = "0"
        End If

    End Sub

    ''' <summary>
    ''' Same pattern with sort index 7 for ARITH_SYMV. It is the last of the eight mutually
    ''' exclusive filter checks.
    ''' </summary>
    Private Sub txt_ARITH_SYMV_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_ARITH_SYMV.Validating

        If Trim(txt_ARITH_SYMV.MyText) <> "0" Then
            cmbSortBy.SelectedIndex = 7
        End If

        If Trim(txt_ARITH_SYMV.MyText) <> "0" And Trim(txt_PROT_ID.MyText) <> "0" Then
            txt_PROT_ID.MyText = "0"
        End If

        If Trim(txt_ARITH_SYMV.MyText) <> "0" And Trim(txt_PROSF_ID.MyText) <> "0" Then
            txt_PROSF_ID.MyText = "0"
        End If

        If Trim(txt_ARITH_SYMV.MyText) <> "0" And Trim(txt_PEL_CIF.MyText) <> "0" Then
            txt_PEL_CIF.MyText = "0"
        End If

        If Trim(txt_ARITH_SYMV.MyText) <> "0" And Trim(txt_PEL_EPON.MyText) <> "" Then
            txt_PEL_EPON.MyText = ""
        End If

        If Trim(txt_ARITH_SYMV.MyText) <> "0" And Trim(txt_CAR_ASF_ARITH_KYKL.MyText) <> "" Then
            txt_CAR_ASF_ARITH_KYKL.MyText = ""
        End If

        If Trim(txt_ARITH_SYMV.MyText) <> "0" And Trim(txt_PEL_AFM.MyText) <> "" Then
            txt_PEL_AFM.MyText = ""
        End If

        If Trim(txt_ARITH_SYMV.MyText) <> "0" And Trim(txt_TODAYS_DATE.MyText) <> "00/00/0000" Then
            txt_TODAYS_DATE.MyText = "00/00/0000"
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Clearing this numeric box puts 0 back and keeps focus there. The default checks and the CDec
    ''' conversion in cmdSearch_Click therefore never see a blank.
    ''' </summary>
    Private Sub txt_PROT_ID_Text_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_PROT_ID.Text_Changed
        If txt_PROT_ID.MyText.Trim = "" Then
            txt_PROT_ID.MyText = 0
            txt_PROT_ID.Focus()
        End If


    End Sub

    ''' <summary>
    ''' Same blank-to-0 rule for the PROSF_ID box.
    ''' </summary>
    Private Sub txt_PROSF_ID_Text_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_PROSF_ID.Text_Changed
        If txt_PROSF_ID.MyText.Trim = "" Then
            txt_PROSF_ID.MyText = 0
            txt_PROSF_ID.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same blank-to-0 rule for the customer code box.
    ''' </summary>
    Private Sub txt_PEL_CIF_Text_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_PEL_CIF.Text_Changed
        If txt_PEL_CIF.MyText.Trim = "" Then
            txt_PEL_CIF.MyText = 0
            txt_PEL_CIF.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same blank-to-0 rule for ARITH_SYMV. Only these four numeric boxes have it; the text and
    ''' date boxes may be left blank.
    ''' </summary>
    Private Sub txt_ARITH_SYMV_Text_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_ARITH_SYMV.Text_Changed
        If txt_ARITH_SYMV.MyText.Trim = "" Then
            txt_ARITH_SYMV.MyText = 0
            txt_ARITH_SYMV.Focus()
        End If
    End Sub
End Class
