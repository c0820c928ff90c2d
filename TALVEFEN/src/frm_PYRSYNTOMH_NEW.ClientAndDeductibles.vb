' Builds the deductibles text for the checked covers, resets the form's entry fields for a new
' record, copies client details into the insured-party fields, and writes client records to the
' PELCIF table. GET_APALLAG reads from connSERVER through one ADODB Recordset that it reuses for
' every query. It appends texts from PYRKALYPS, PYRPAKETAA and OMAD_EKTYP into
' rchtxt_PYR_ASFAL_APALLAG in that order. cmdSAVEPEL_Click runs the validate_ functions before it
' opens a transaction on connPROTAS, so a missing code, a missing surname or a rejected AFM stops
' the save with a message in lblStatus. The Validating handlers call the same functions, and
' validate_PEL_CIF also loads the client's details when a code is present.
Imports ADODB
Imports C1.Win.C1Command

Partial Public Class frm_PYRSYNTOMH_NEW
    Inherits System.Windows.Forms.Form


    '**************************************
    'ΥΠΟΛΟΓΙΣΜΟΣ ΑΠΑΛΛΑΓΩΝ ΑΣΦΑΛΙΣΗΣ
    '**************************************
    Private Sub GET_APALLAG()

        Dim kk As Short
        ' rsKALYPS and rsOMADES are both assigned the single object created in rsAPALLAG, so each
        ' query must be closed before the next Open on any of the three names.
        Dim rsAPALLAG, rsKALYPS, rsOMADES As Recordset
        Dim SQL_STR_IN_KLAUS As String
        Dim varOMADES_EKTYP As String

        ' The box is emptied before the early exit below, so with no checked cover it stays blank
        ' instead of showing the previous result.
        rsAPALLAG = New Recordset
        rchtxt_PYR_ASFAL_APALLAG.Text = ""
        rchtxt_PYR_ASFAL_APALLAG.Rtf = ""
        '**************************************************************************
        'ΔΕΝ ΕΛΕΓΧΟΥΜΕ ΑΝ ΥΠΑΡΧΟΥΝ ΕΠΙΛΕΓΜΕΝΕΣ ΚΑΛΥΨΕΙΣ ΣΤΗΝ CONTROL ΤΟΥ ΠΑΚΕΤΟΥ
        'ΜΗΠΩΣ ΚΑΙ ΤΟ ΕΧΟΥΜΕ ΑΦΑΙΡΕΣΕΙ. ΕΛΕΓΧΟΥΜΕ ΜΗΠΩΣ ΥΠΑΡΧΕΙ ΕΠΙΛΕΓΜΕΝΗ ΚΑΛΥΨΗ
        'ΜΕΣΑ ΣΤΟ LIST DIAGRAMS ΓΙΑ ΝΑ ΑΦΑΙΡΕΘΕΙ ΚΑΙ ΑΠΟ ΤΙΣ ΕΠΙΛΕΓΜΕΝΕΣ
        '**************************************************************************
        If lvw_PYR_ASF_KALYPS.CheckedItems.Count = 0 Then Exit Sub

        '***************************************
        'ΑΝΟΙΓΟΥΜΕ RECORDSET ΓΙΑ PYRKALYPS
        '***************************************
        rsKALYPS = rsAPALLAG
        ' These are a forward-only, read-only client cursor. The settings stay on the object
        ' across Close and Open, so the package query below reuses them without setting them
        ' again.
        With rsKALYPS
            .CursorLocation = CursorLocationEnum.adUseClientBatch
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With

        '***************************************
        'ΔΙΑΒΑΖΩ ΤΑ ΥΠΟΛΟΙΠΑ ΔΙΑΓΡΑΜΜΑΤΑ
        '***************************************
        For kk = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1

            '**************************************************************************
            'ΔΕΝ ΜΠΑΙΝΟΥΜΕ ΣΤΟΝ ΥΠΟΛΟΓΙΣΜΟ ΑΝ ΕΙΝΑΙ ΗΔΗ ΥΠΕΡΑΣΦΑΛΙΣΜΕΝΟ (10)
            If lvw_PYR_ASF_KALYPS.Items(kk).Checked = True And _
                (Trim(lvw_PYR_ASF_KALYPS.Items(kk).SubItems(10).Text) = "" Or _
                Trim(lvw_PYR_ASF_KALYPS.Items(kk).SubItems(10).Text) = "0") _
                Then
                '**************************************************************************
                With rsKALYPS
                    ' One query runs for each checked row whose subitem 10 is blank or "0". For
                    ' example, checked codes 3 and 7 give two lookups. The row Text goes through
                    ' CDec, so a non-numeric cover code raises an exception here.
                    .Open("SELECT   TOP 1 SKA_KALYPS, SKA_PERIG, SKA_APALLAG " & _
                                            "FROM     PYRKALYPS                                " & _
                                            "WHERE    SKA_KLADOS = " & DIAFKLADOS & _
                                            "           AND      SKA_KALYPS = " & CDec(Trim(lvw_PYR_ASF_KALYPS.Items(kk).Text)) & " ")
                    ' A missing row, a Null value or a blank value adds nothing. Each text that is
                    ' found is followed by two line breaks, so entries appear separated by an
                    ' empty line.
                    If Not .EOF Then
                        If Not IsDBNull(.Fields("SKA_APALLAG").Value) Then
                            If Trim(.Fields("SKA_APALLAG").Value) <> "" Then
                                rchtxt_PYR_ASFAL_APALLAG.Text = rchtxt_PYR_ASFAL_APALLAG.Text & .Fields("SKA_APALLAG").Value & _
                                                                vbCrLf & _
                                                                vbCrLf
                            End If
                        End If
                    End If
                    ' Closing is required because the next loop pass opens the same Recordset
                    ' again.
                    .Close()
                End With
            End If
        Next kk

        '***************************************
        'ΑΝ ΕΠΕΛΕΞΑΝ ΠΑΚΕΤΟ ΜΗΠΩΣ ΚΑΙ ΔΩΣΑΝ ΑΠΑΛΛΑΓΕΣ
        '***************************************
        If cmb_PYR_ASF_PAKETO.SelectedIndex > 0 Then
            With rsKALYPS
                ' Index 0 of the package combo counts as no package. The package code is taken
                ' from the combo item's string at characters 205 to 209 (Mid is 1-based). For
                ' example, "   12" in those positions gives CDec("12") = 12.
                .Open("SELECT   TOP 1 PYRSPA_APALLAG                      " & _
                         "FROM     PYRPAKETAA                                " & _
                         "WHERE    PYRSPA_KLADOS = " & DIAFKLADOS & _
                         "         AND      PYRSPA_PAKET = " & CDec(Trim(Mid(CStr(cmb_PYR_ASF_PAKETO.Items(cmb_PYR_ASF_PAKETO.SelectedIndex)), 205, 5))) & " ")
                If Not .EOF Then
                    If Not IsDBNull(.Fields("PYRSPA_APALLAG").Value) Then
                        If Trim(.Fields("PYRSPA_APALLAG").Value) <> "" Then
                            rchtxt_PYR_ASFAL_APALLAG.Text = rchtxt_PYR_ASFAL_APALLAG.Text & .Fields("PYRSPA_APALLAG").Value & _
                                                            vbCrLf & _
                                                            vbCrLf
                        End If
                    End If
                End If
                .Close()
            End With
        End If
        ' Only this variable is released; rsAPALLAG still holds the same object, which rsOMADES
        ' takes up next.
        rsKALYPS = Nothing

        '***************************************
        'ΜΑΖΕΥΩ ΤΑ ΕΠΙΛΕΓΜΕΝΑ ΣΕ STR_IN
        '***************************************
        SQL_STR_IN_KLAUS = ""
        ' The list is rebuilt from every checked row, including rows skipped above because subitem
        ' 10 held a value.
        varOMADES_EKTYP = ""
        For kk = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
            If lvw_PYR_ASF_KALYPS.Items(kk).Checked = True Then
                ' Each checked code is added with a trailing comma. For example, codes 3 and 7
                ' give "3,7,".
                SQL_STR_IN_KLAUS = SQL_STR_IN_KLAUS & CDec(Trim(lvw_PYR_ASF_KALYPS.Items(kk).Text)) & ","
            End If
        Next kk
        ' The last comma is stripped, so "3,7," becomes "3,7". The early exit guarantees at least
        ' one checked row, so the IN list is not empty.
        If Mid(SQL_STR_IN_KLAUS, Len(SQL_STR_IN_KLAUS), 1) = "," Then SQL_STR_IN_KLAUS = Mid(SQL_STR_IN_KLAUS, 1, Len(SQL_STR_IN_KLAUS) - 1)

        '***************************************
        'ΑΝΟΙΓΟΥΜΕ RECORDSET ΓΙΑ PYRKALYPS (ΟΜΑΔΟ ΕΚΤΥΠΩΣΗΣ ΚΑΛΥΨΗΣ 1 OMAD_EKTYP)
        '***************************************
        rsOMADES = rsAPALLAG
        ' The same cursor settings are applied again to the same object; the values do not change.
        With rsOMADES
            .CursorLocation = CursorLocationEnum.adUseClientBatch
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With
        With rsOMADES
            ' Returns each distinct print group of the checked covers in this branch. If there is
            ' none, the method ends with only the cover and package texts in the box.
            .Open("SELECT   DISTINCT SKA_OMAD_EKTYP            " & _
                     "FROM     PYRKALYPS                          " & _
                     "WHERE    SKA_KLADOS  = " & DIAFKLADOS & _
                     "    AND      SKA_KALYPS IN (" & SQL_STR_IN_KLAUS & ")  ")
            If .EOF Then
                .Close()
                Exit Sub
            Else
                While Not .EOF
                    ' Group codes are joined unquoted, exactly as read, because they become the IN
                    ' list of the next query.
                    varOMADES_EKTYP = varOMADES_EKTYP & .Fields("SKA_OMAD_EKTYP").Value & ","
                    .MoveNext()
                End While
                .Close()
            End If
        End With
        ' Strips the trailing comma in the same way as the cover list. For example, "2,5," becomes
        ' "2,5".
        If Mid(varOMADES_EKTYP, Len(varOMADES_EKTYP), 1) = "," Then varOMADES_EKTYP = Mid(varOMADES_EKTYP, 1, Len(varOMADES_EKTYP) - 1)

        '***************************************
        'ΕΛΕΓΧΩ ΜΗΠΩΣ ΕΧΟΥΝ ΟΜΑΔΕΣ ΕΚΤΥΠΩΣΗΣ ΑΠΑΛΛΑΓΕΣ
        '***************************************
        With rsOMADES
            ' There is no ORDER BY, so the print-group texts are appended in whatever order the
            ' server returns the rows.
            .Open("SELECT   OME_APALLAG                    " & _
                            "FROM     OMAD_EKTYP                     " & _
                            "WHERE    OME_CODE IN (" & varOMADES_EKTYP & ")   ")
            Do While Not .EOF
                If IsDBNull(.Fields("OME_APALLAG").Value) Then
                    ' A Null text jumps straight to MoveNext, so that row is skipped and the loop
                    ' continues.
                    GoTo EMPTY_APALLAG
                End If
                If Trim(.Fields("OME_APALLAG").Value) <> "" Then
                    rchtxt_PYR_ASFAL_APALLAG.Text = rchtxt_PYR_ASFAL_APALLAG.Text & .Fields("OME_APALLAG").Value & _
                                                    vbCrLf & _
                                                    vbCrLf
                End If
EMPTY_APALLAG:
                .MoveNext()
            Loop
            .Close()
        End With
        rsOMADES = Nothing

    End Sub


    ''' <summary>
    ''' Column 1 is shown at 290 pixels, and columns 2 to 9 and 11 are hidden by zero width. Columns
    ''' 0 and 10 keep their width, and column 10 is the subitem that GET_APALLAG tests.
    ''' </summary>
    Private Sub FixKalypseisWidth()

        Try

        Catch MyError As System.Exception
        End Try

        lvw_PYR_ASF_KALYPS.Columns(1).Width = 290
        lvw_PYR_ASF_KALYPS.Columns(2).Width = 0
        lvw_PYR_ASF_KALYPS.Columns(3).Width = 0
        lvw_PYR_ASF_KALYPS.Columns(4).Width = 0
        lvw_PYR_ASF_KALYPS.Columns(5).Width = 0
        lvw_PYR_ASF_KALYPS.Columns(6).Width = 0
        lvw_PYR_ASF_KALYPS.Columns(7).Width = 0
        lvw_PYR_ASF_KALYPS.Columns(8).Width = 0
        lvw_PYR_ASF_KALYPS.Columns(9).Width = 0
        lvw_PYR_ASF_KALYPS.Columns(11).Width = 0

    End Sub

    Private Sub cmdFULLPROTASH_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdFULLPROTASH.Click

        ' Removing and then adding the page puts it last in tabMASTER and makes sure it is in the
        ' collection before it is selected.
        tabMASTER.TabPages.Remove(tab_PYR_ASF_LOIPA)
        tabMASTER.TabPages.Add(tab_PYR_ASF_LOIPA)
        tabMASTER.SelectedTab = tab_PYR_ASF_LOIPA
        cmb_PYR_ASF_EIDKATAS.Focus()

    End Sub

    Private Sub cmdNEW_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdNEW.Click

        ' A new record starts by resetting every field through init_details.
        init_details()
        If My_ASFYSAE = 1163 Then
        End If

    End Sub

    '----------------------------------------------------------------------

    Private Sub init_details()

        ' The Load_ calls run first, before any field on the form is reset.
        Load_Kalypseis()
        Load_Ekptoseis()
        Load_Epivarinseis()
        Load_Paketa()
        Load_Praktores()

        lblPROSFID.Text = "0"
        lblPROTID.Text = "0"

        ' A client code of "0" is what validate_PEL_CIF and cmdSAVEPEL_Click treat as no code
        ' given.
        txt_PEL_CIF.MyText = "0"
        txt_PYR_ASF_KEFAL.MyValue = 0
        txt_PYR_ASF_COMM_VALUE.MyValue = 0
        txt_PYR_ASF_PER_COMM_VALUE.MyValue = 0
        txt_PYR_ASF_ETOS_KATAS.MyText = "0"
        txt_PYR_ASF_SQM.MyText = "0"
        lvw_PYR_ASF_ANAL.Items.Clear()
        lbl_PYR_ASF_PLHTH_KALYPS.Text = ""
        lbl_PYR_ASF_OXHM_OLIKA.Text = ""
        lbl_PYR_ASF_OXHM_KATHARA.Text = ""
        txt_PYR_ASF_OROF.MyValue = 0
        txt_PYR_ASF_PLITH_OROF.MyValue = 0
        txt_PYR_ASF_ODOS.MyText = ""
        txt_PYR_ASF_ODOARI.MyText = ""
        txt_PYR_ASF_TAXKO.MyText = ""
        txt_PYR_ASF_PERIOX.MyText = ""

        cmb_PYR_ASF_DIARK.Focus()
        tabMASTER.SelectedTab = tab_PYR_ASF_BAS


        'ΠΕΡΙΕΧΟΜΕΝΑ ΠΕΛΑΤΗ
        txt_PEL_EPON.MyText = ""
        txt_PEL_ONOM.MyText = ""
        txt_PEL_ODOS.MyText = ""
        txt_PEL_ODARI.MyText = ""
        txt_PEL_POLIS.MyText = ""
        txt_PEL_PERIOX.MyText = ""
        txt_PEL_TAXKO.MyText = ""
        txt_PEL_AFM.MyText = ""
        txt_PEL_ADT.MyText = ""
        txt_PEL_DOY_ONOM.MyText = ""
        txt_PEL_THLEF.MyText = ""

        ' If the box was checked, unchecking it raises CheckedChanged, which also blanks the
        ' insured fields cleared below.
        chk_ASF_IDIOS.Checked = False

        'ΠΕΡΙΕΧΟΜΕΝΑ ΑΣΦΑΛΙΖΟΜΕΝΟΥ
        txt_ASF_EPON.MyText = ""
        txt_ASF_ONOM.MyText = ""
        txt_ASF_ODOS.MyText = ""
        txt_ASF_ODARI.MyText = ""
        txt_ASF_POLIS.MyText = ""
        txt_ASF_PERIOX.MyText = ""
        txt_ASF_TAXKO.MyText = ""
        txt_ASF_AFM.MyText = ""
        txt_ASF_ADT.MyText = ""
        txt_ASF_DOY_ONOM.MyText = ""
        txt_ASF_THLEF.MyText = ""

        'ΔΙΑΦΟΡΑ
        chk_SYNAGE_APL.Checked = False
        chk_SYNAGE_SEC.Checked = False
        chk_ROLLAS_KAG.Checked = False
        txt_PYR_ASF_MAIN_ENG_AKSIA.MyValue = 0
        txt_PYR_ASF_EKSOPL_AKSIA.MyValue = 0
        txt_PYR_ASF_PRANT_AKSIA.MyValue = 0
        txt_PYR_ASF_LEMB_AKSIA.MyValue = 0


    End Sub

    Private Sub chk_ASF_IDIOS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_ASF_IDIOS.CheckedChanged

        ' Values are copied at the moment of checking, so later edits to the client fields are not
        ' mirrored. Unchecking blanks the insured fields; it does not restore what was typed
        ' before.
        If chk_ASF_IDIOS.Checked = True Then
            txt_ASF_EPON.MyText = txt_PEL_EPON.MyText
            txt_ASF_ONOM.MyText = txt_PEL_ONOM.MyText
            txt_ASF_ODOS.MyText = txt_PEL_ODOS.MyText
            txt_ASF_ODARI.MyText = txt_PEL_ODARI.MyText
            txt_ASF_POLIS.MyText = txt_PEL_POLIS.MyText
            txt_ASF_PERIOX.MyText = txt_PEL_PERIOX.MyText
            txt_ASF_TAXKO.MyText = txt_PEL_TAXKO.MyText
            txt_ASF_AFM.MyText = txt_PEL_AFM.MyText
            txt_ASF_ADT.MyText = txt_PEL_ADT.MyText
            txt_ASF_DOY_ONOM.MyText = txt_PEL_DOY_ONOM.MyText
            txt_ASF_THLEF.MyText = txt_PEL_THLEF.MyText
        Else
            txt_ASF_EPON.MyText = ""
            txt_ASF_ONOM.MyText = ""
            txt_ASF_ODOS.MyText = ""
            txt_ASF_ODARI.MyText = ""
            txt_ASF_POLIS.MyText = ""
            txt_ASF_PERIOX.MyText = ""
            txt_ASF_TAXKO.MyText = ""
            txt_ASF_AFM.MyText = ""
            txt_ASF_ADT.MyText = ""
            txt_ASF_DOY_ONOM.MyText = ""
            txt_ASF_THLEF.MyText = ""
        End If

    End Sub

    Private Sub cmdC1Ypol_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdC1Ypol.Click

        ' Forwards the same sender and arguments, so this button behaves exactly like
        ' cmdArrangeKalypseis.
        Call cmdArrangeKalypseis_Click(sender, e)

    End Sub

    Private Sub cmdC1AsfKef_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdC1AsfKef.Click

        ' Forwards to the capital-change handler with the same sender and arguments.
        Call cmdPYR_ASF_CHANGE_KEFAL_Click(sender, e)

    End Sub

    Private Sub cmdSAVEPEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSAVEPEL.Click

        Dim varMESSAGE As DialogResult
        Dim rsPELCIF As New Recordset

        ' The code is checked here directly, not through validate_PEL_CIF, so saving does not run
        ' load_PEL_details.
        If Trim(txt_PEL_CIF.MyText) = "" Or Trim(txt_PEL_CIF.MyText) = "0" Then
            lblStatus.Text = "Δώστε Κωδικό Πελάτη"
            Exit Sub
        End If

        If validate_PEL_EPON() = False Then
            txt_PEL_EPON.Focus()
            Exit Sub
        End If

        If validate_PEL_AFM() = False Then
            txt_PEL_AFM.Focus()
            Exit Sub
        End If

        ' The transaction begins only after all checks pass, so a failed check leaves no
        ' transaction open.
        connPROTAS.BeginTrans()
        Try

        'ΕΛΕΓΧΩ ΜΗΠΩΣ ΥΠΑΡΧΕΙ Ο ΠΕΛΑΤΗΣ ΜΕ ΑΥΤΟ ΤΟ CIF
        '-----------------------------------------------------
        With rsPELCIF
            .CursorLocation = CursorLocationEnum.adUseClientBatch
            ' A keyset cursor with optimistic locking lets the row that is found be edited in
            ' place, and lets AddNew insert a row when nothing is found.
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockOptimistic
            .ActiveConnection = connPROTAS
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PELCIF                               " & _
                     "WHERE  PEL_CIF  = " & CDec(Trim(txt_PEL_CIF.MyText)) & " ")
        End With
        If Not rsPELCIF.EOF Then
            ' Answering No rolls back and closes without touching the existing row. Answering Yes
            ' goes on to overwrite it.
            varMESSAGE = MessageBox.Show("Ο Πελάτης με αυτό τον Κωδικό υπάρχει ήδη. Θέλετε να γίνει μεταβολή των στοιχείων του;", "ΣΤΟΙΧΕΙΑ ΠΕΛΑΤΗ", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If varMESSAGE = Windows.Forms.DialogResult.No Then
                connPROTAS.RollbackTrans()
                rsPELCIF.Close()
                Exit Sub
            End If
        End If

        ' On EOF a new row is added, which sets EditMode to adEditAdd. The checks below rely on
        ' that to set fields only for new clients.
        If rsPELCIF.EOF Then
            rsPELCIF.AddNew()
        End If
        rsPELCIF.Fields("PEL_CIF").Value = txt_PEL_CIF.MyText
        rsPELCIF.Fields("PEL_EPON").Value = Trim(txt_PEL_EPON.MyText)
        ' The key is built from the trimmed surname immediately followed by the trimmed first
        ' name, with no separator.
        rsPELCIF.Fields("PEL_KEYON").Value = COLLATING_SEQUENCE.COLLATING_SEQUENCE_STRING(txt_PEL_EPON.MyText.Trim & txt_PEL_ONOM.MyText.Trim)
        rsPELCIF.Fields("PEL_ONOM").Value = Trim(txt_PEL_ONOM.MyText)
        If rsPELCIF.EditMode = EditModeEnum.adEditAdd Then
            rsPELCIF.Fields("PEL_PATRON").Value = ""
        End If
        rsPELCIF.Fields("PEL_ODOS").Value = Trim(txt_PEL_ODOS.MyText)
        rsPELCIF.Fields("PEL_ODARI").Value = Trim(txt_PEL_ODARI.MyText)
        rsPELCIF.Fields("PEL_POLIS").Value = Trim(txt_PEL_POLIS.MyText)
        rsPELCIF.Fields("PEL_PERIOX").Value = Trim(txt_PEL_PERIOX.MyText)
        ' A blank postal code is stored as "0". Non-numeric text fails in CDec and lands in the
        ' Catch block.
        If txt_PEL_TAXKO.MyText.Trim = "" Then
            rsPELCIF.Fields("PEL_TAXKO").Value = "0"
        Else
            rsPELCIF.Fields("PEL_TAXKO").Value = CDec(Trim(txt_PEL_TAXKO.MyText))
        End If
        rsPELCIF.Fields("PEL_AFM").Value = Trim(txt_PEL_AFM.MyText)
        rsPELCIF.Fields("PEL_ADT").Value = Trim(txt_PEL_ADT.MyText)
        rsPELCIF.Fields("PEL_DOY_ONOM").Value = Trim(txt_PEL_DOY_ONOM.MyText)
        If rsPELCIF.EditMode = EditModeEnum.adEditAdd Then
            rsPELCIF.Fields("PEL_CODEPAG").Value = 0
        End If
        rsPELCIF.Fields("PEL_THLEF").Value = Trim(txt_PEL_THLEF.MyText)
        If rsPELCIF.EditMode = EditModeEnum.adEditAdd Then
            rsPELCIF.Fields("PEL_FAX").Value = ""
            rsPELCIF.Fields("PEL_MOBILE").Value = ""
            ' Fields that the form does not show are filled with blanks, zeros or zero-filled
            ' dates only when a new customer is added, so an update keeps what an existing
            ' customer had.
            rsPELCIF.Fields("PEL_HMGEN").Value = "00000000"
            rsPELCIF.Fields("PEL_OIK_KATAST").Value = 0
            rsPELCIF.Fields("PEL_CODE_TEKN").Value = 0
            rsPELCIF.Fields("PEL_FYLO").Value = 0
            rsPELCIF.Fields("PEL_HM_ADEIAS").Value = "00000000"
            rsPELCIF.Fields("PEL_ARI_DIPLOM").Value = ""
            rsPELCIF.Fields("PEL_SYSTINON").Value = ""
            rsPELCIF.Fields("PEL_SXOLIA").Value = ""
        End If
        rsPELCIF.Update()

        Catch ex As Exception
            ' On any error the transaction is rolled back, a pending edit is cancelled and the
            ' Recordset is closed. The exception is then rethrown, so CommitTrans and the success
            ' message are skipped.
            connPROTAS.RollbackTrans()
            If rsPELCIF.State = ObjectStateEnum.adStateOpen Then
                If rsPELCIF.EditMode <> EditModeEnum.adEditNone Then rsPELCIF.CancelUpdate()
                rsPELCIF.Close()
            End If
            Throw
        End Try

        ' The commit sits after the Try block, so it runs only when Update succeeded.
        connPROTAS.CommitTrans()
        rsPELCIF.Close()
        MessageBox.Show("Ο Πελάτης αποθηκεύτηκε επιτυχώς!", "ΣΤΟΙΧΕΙΑ ΠΕΛΑΤΗ", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

#Region "CIF PELATH"

    Private Sub txt_PEL_CIF_F4Pressed() Handles txt_PEL_CIF.F4Pressed
        Dim frm As New frm_TPELCIF
        ' varClipboard passes the current code into frm_TPELCIF and carries the chosen code back.
        ' It is cleared afterwards so a later lookup does not see a stale value.
        varClipboard = Trim(txt_PEL_CIF.MyText)
        frm.ShowDialog()
        frm.Dispose()
        If Trim(varClipboard) <> "" Then
            ' The returned code goes through CDec, so leading zeros are dropped; "0012" becomes
            ' 12. A blank return leaves the field unchanged.
            txt_PEL_CIF.MyText = CDec(varClipboard)
        End If
        varClipboard = ""
    End Sub

    Private Sub txt_PEL_CIF_Text_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_PEL_CIF.Text_Changed
        If txt_PEL_CIF.MyText.Trim = "" Then
            ' An emptied code field is refilled with 0 and keeps focus, so the field is not left
            ' blank.
            txt_PEL_CIF.MyText = 0
            txt_PEL_CIF.Focus()
        End If
    End Sub

    Private Sub txt_PEL_CIFKey_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_CIF.Validating
        ' The result is ignored and e.Cancel is not set, so focus can leave an invalid field; only
        ' lblStatus reports the problem.
        validate_PEL_CIF()
    End Sub

    '**************************************
    'ΕΛΕΓΧΟΣ ΕΓΚΥΡΟΤΗΤΑΣ ΚΩΔΙΚΟΥ ΠΕΛΑΤΗ
    '**************************************
    Private Function validate_PEL_CIF() As Boolean

        ' Clearing the status first means the label shows only the outcome of this check.
        lblStatus.Text = ""
        txt_PEL_CIF.MyText = Trim(txt_PEL_CIF.MyText)
        If Trim(txt_PEL_CIF.MyText) = "" Or Trim(txt_PEL_CIF.MyText) = "0" Then
            lblStatus.Text = "Δώστε Κωδικό Πελάτη"
            Return False
        Else
            ' Only a code other than blank or "0" triggers load_PEL_details.
            load_PEL_details()
            Return True
        End If

    End Function

#End Region

#Region "EPWNYMO PELATH"

    Private Sub txt_PEL_EPON_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_EPON.Validating

        validate_PEL_EPON()

    End Sub

    '**************************************
    'ΕΛΕΓΧΟΣ ΕΓΚΥΡΟΤΗΤΑΣ ΕΠΩΝΥΜΟΥ ΠΕΛΑΤΗ
    '**************************************
    Private Function validate_PEL_EPON() As Boolean

        lblStatus.Text = ""
        ' The trimmed text is written back into the field, so stray spaces are removed before the
        ' emptiness test and before saving.
        txt_PEL_EPON.MyText = Trim(txt_PEL_EPON.MyText)
        If Trim(txt_PEL_EPON.MyText) = "" Then
            lblStatus.Text = "Δώστε Επίθετο"
            Return False
        Else
            Return True
        End If

    End Function

#End Region

    Private Sub txt_PEL_AFM_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_AFM.Validating

        validate_PEL_AFM()

    End Sub

    '**************************************
    'ΕΛΕΓΧΟΣ ΕΓΚΥΡΟΤΗΤΑΣ ΑΦΜ ΠΕΛΑΤΗ
    '**************************************
    Private Function validate_PEL_AFM() As Boolean

        lblStatus.Text = ""
        txt_PEL_AFM.MyText = Trim(txt_PEL_AFM.MyText)
        ' A blank or "0" AFM counts as not given and passes. Any other value must pass
        ' AFM_CHECK.CHECK_AFM.
        If txt_PEL_AFM.MyText = "" Or txt_PEL_AFM.MyText = "0" Then
            Return True
        Else
            If AFM_CHECK.CHECK_AFM(txt_PEL_AFM.MyText) = False Then
                lblStatus.Text = "Δώστε Σωστό Α.Φ.Μ"
                Return False
            End If
            Return True
        End If

    End Function

End Class
