' Saves the proposal shown on the form to the database through ADODB on connPROTAS. It first runs
' the form's validation helpers and leaves early with ProceedWithEmail set to False if any of them
' fails. It then picks the key pair PROSF_ID/PROT_ID from the form labels and the highest stored
' PROSF_ID, asking the user when an existing proposal is being saved again. It writes the PROTMAS
' header from controls and form-level totals, then replaces the PROTKAL and PROTEKPEPI detail rows
' for that key with rows rebuilt from the list views. All writes share one transaction: any
' exception rolls back and is rethrown, and on success the labels hold the saved key.
Imports ADODB
Partial Public Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Click handler of the save command. The order is fixed: validate, open the transaction,
    ''' decide the key, write the header, then rewrite the detail tables under the same key, then
    ''' commit.
    ''' </summary>
    Private Sub cmdSAVE_Click(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.C1Command.ClickEventArgs) Handles cmdSAVE.Click


        ' PROT_ID of the row being written; together with tmp_Sf_Protaseis it forms the key used
        ' for the header, both DELETEs and every detail row.
        Dim tmp_Arith_Protasis As Int32
        ' PROSF_ID of the row being written; starts as the highest PROSF_ID found in PROTMAS, or 0
        ' when the table is empty.
        Dim tmp_Sf_Protaseis As Int32
        Dim irow As Int16
        Dim result As DialogResult
        Dim rs As New ADODB.Recordset

        ' Starts as True, and every early exit below (failed validation or a Cancel answer) resets
        ' it to False before leaving. An exception leaves it unchanged.
        ProceedWithEmail = True

        ' ΕΝΗΜΕΡΩΣΗ ΤΩΝ ΔΕΔΟΜΕΝΩΝ ΤΗΣ ΠΡΟΤΑΣΗΣ

        ' ΕΛΕΓΧΟΣ ΗΜΕΡΟΜΗΝΙΩΝ ΕΝΑΡΞΗΣ ΛΗΞΗΣ    -------------

        If Not Validate_CAR_ASF_HM_ENARKS() Then
            ProceedWithEmail = False
            Exit Sub
        End If

        ' Checked only after the start date has passed its own validation, so a failure here
        ' reports only the end-date problem.
        If Not Validate_CAR_ASF_HM_LHKS() Then
            ProceedWithEmail = False
            Exit Sub
        End If

        '
        ' ΕΛΕΓΧΟΣ ΤΙΜΩΝ ΒΑΘΜΟΥ ΜΕΣ. ΦΙΛΑΘΛ.
        '

        If Not Validate_CAR_ASF_HM_BM() Then
            ProceedWithEmail = False
            Exit Sub
        End If

        ' A blank registration number stops the save before any database work, with the reason
        ' shown in lblStatus rather than in a message box.
        If txt_CAR_ASF_ARITH_KYKL.MyText.Trim = "" Then
            lblStatus.Text = "Ο Αριθμός Κυκλοφορίας είναι υποχρεωτικός για την αποθήκευση της Πρότασης!!"
            ProceedWithEmail = False
            Exit Sub
        End If

        '
        ' ΜΕΤΑΤΡΟΠΗ ΑΡΙΘΜΟΥ ΚΥΚΛΟΦΟΡΙΑΣ ΣΕ CUPPER_CHARACTERS
        '
        txt_CAR_ASF_ARITH_KYKL.MyText = MAZEMA_STRING(txt_CAR_ASF_ARITH_KYKL.MyText)

        '
        ' ΕΛΕΓΧΟΣ ΤΙΜΩΝ ΟΛΩΝ ΤΩΝ ΚΕΛΙΩΝ ΠΡΙΝ ΤΗΝ ΕΚΔΟΣΗ ΤΙΜΟΛΟΓΙΟΥ
        '

        If Not Timologisi_OK() Then
            ' Last gate before any database access; nothing has been written yet, so leaving here
            ' needs no rollback.
            ProceedWithEmail = False
            Exit Sub
        End If

        ' A client-side, keyset, optimistic recordset lets the code add and edit rows through
        ' AddNew/Update instead of INSERT/UPDATE statements. The cache and page size of 1 match
        ' the single-row reads below.
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connPROTAS
            .CacheSize = 1
            .PageSize = 1
        End With

        ' The transaction starts before the Try, so the Catch can always roll it back. It covers
        ' the header and both detail tables, so a partial save is undone.
        connPROTAS.BeginTrans()
        Try

        With rs
            ' Reads only the row with the highest PROSF_ID. The recordset stays open on it, so the
            ' AddNew calls in the new-number branches add rows to this same recordset.
            .Open("SELECT TOP 1 * FROM PROTMAS   " & _
                  "ORDER BY PROSF_ID DESC        ")

            ' An empty table gives 0, so the first proposal ever saved gets PROSF_ID 1 after the
            ' increment below.
            If rs.EOF = True Then                 'ΕΙΝΑΙ ΟΝΤΩΣ Ο 1ος ΑΡΙΘΜΟΣ ΠΡΟΤΑΣΗΣ
                tmp_Sf_Protaseis = 0
            Else                                  'ΒΡΕΘΗΚΕ Ο 1ος ΑΡΙΘΜΟΣ ΠΡΟΤΑΣΗΣ
                tmp_Sf_Protaseis = CType(.Fields("PROSF_ID").Value, Int32)
            End If

            ' *********************************************************
            ' ΔΙΟΡΘΩΣΗ ΑΛΥΣΙΔΩΝ ΑΡΙΘΜΗΣΗΣ ΠΡΟΤΑΣΗΣ           *******
            ' *********************************************************
            Call Fix_Arith_Protasis(tmp_Arith_Protasis)
            ' *********************************************************
            ' *********************************************************

            If lblPROTID.Text = "0" And lblPROSFID.Text = "0" Then

                ' ΕΝΑΡΞΗ ΑΠΟΘΗΚΕΥΣΗΣ ΝΕΟΥ ΣΤΑΘΕΡΟΥ  (ΔΕΝ ΥΠΑΡΧΕΙ ΜΕΤΑΦΟΡΑ/ΑΝΤΙΓΡΑΦΗ ΑΠΟ ΑΛΛΗ ΠΡΟΤΑΣΗ)
                ' *********************************************************

                .AddNew()
                ' New proposal with no source: the next free PROSF_ID, e.g. a highest stored value
                ' of 41 gives 42. PROT_ID is one above whatever tmp_Arith_Protasis holds after the
                ' Fix_Arith_Protasis call above.
                tmp_Sf_Protaseis = tmp_Sf_Protaseis + 1
                tmp_Arith_Protasis = tmp_Arith_Protasis + 1


                ' A new number never carries a contract number over; the blank check further down
                ' then stores ARITH_SYMV as 0.
                txtARITHSYMV.MyText = "0"
                .Fields("PROT_SEND").Value = 0 ' ΠΡΣΗ ΜΗ ΕΠΕΞΕΡΓΑΣΜΕΝΗ   (ΔΕΝ ΔΙΑΓΡΑΦΗΚΕ, ΔΕΝ ΣΤΑΛΘΗΚΕ, ΔΕΝ ΜΕΤΑΦΕΡΘΗΚΕ ΤΙΠΟΤΑ)

                Call Fix_Arith_Protasis(0, True)

                ' END                ************************************************
            End If

            ' Copy or transfer from another proposal: the new row keeps the source's PROSF_ID from
            ' lblPROSFID and only PROT_ID advances. The three label tests are mutually exclusive,
            ' because nothing inside the branches changes the labels.
            If lblPROTID.Text = "0" And lblPROSFID.Text <> "0" Then

                ' ΕΝΑΡΞΗ ΑΠΟΘΗΚΕΥΣΗΣ  ΣΤΑΘΕΡΟΥ   (ΥΠΑΡΧΕΙ  ΜΕΤΑΦΟΡΑ/ΑΝΤΙΓΡΑΦΗ ΑΠΟ ΑΛΛΗ ΠΡΟΤΑΣΗ)
                ' *********************************************************

                .AddNew()
                ' For example, lblPROSFID "42" makes the new row join series 42 instead of opening
                ' a new one. The Decimal is narrowed to Int32 on assignment.
                tmp_Sf_Protaseis = CType(lblPROSFID.Text.Trim, Decimal)
                tmp_Arith_Protasis = tmp_Arith_Protasis + 1


                txtARITHSYMV.MyText = "0"
                .Fields("PROT_SEND").Value = 0 ' ΠΡΣΗ ΜΗ ΕΠΕΞΕΡΓΑΣΜΕΝΗ   (ΔΕΝ ΔΙΑΓΡΑΦΗΚΕ, ΔΕΝ ΣΤΑΛΘΗΚΕ, ΔΕΝ ΜΕΤΑΦΕΡΘΗΚΕ ΤΙΠΟΤΑ)

                Call Fix_Arith_Protasis(0, True)


            End If

            ' Only reached when the form already shows a saved proposal, such as after a first
            ' successful save, because the labels are updated at the end.
            If lblPROTID.Text <> "0" Then    ' ΔΙΟΡΘΩΣΗ ΤΡΕΧΟΥΣΑΣ ΠΡΟΤΑΣΗΣ   (ΗΔΗ ΥΠΑΡΧΟΥΣΑ ΔΙΟΡΘΩΣΗ ΛΟΓΩ ΜΕΤΑΦΟΡΑΣ)

                '  *********************************************************

                result = MessageBox.Show("Για αποθήκευση με τον ΙΔΙΟ ΑΡΙΘΜΟ Πρότασης πατήστε 'Ναι'(Yes) " & Chr(13) & Chr(10) & _
                                         "Για αποθήκευση με       ΝΕΟ  ΑΡΙΘΜΟ Πρότασης πατήστε 'Όχι'(No) " & Chr(13) & Chr(10) & _
                                         "Για ΑΚΥΡΩΣΗ της αποθήκευσης πατήστε 'Άκυρο' (Cancel)    ", _
                                         "ΕΠΙΛΟΓΕΣ ΑΠΟΘΗΚΕΥΣΗΣ ΠΡΟΤΑΣΗΣ", _
                                         MessageBoxButtons.YesNoCancel, _
                                         MessageBoxIcon.Question)

                ' Cancel rolls back and closes here, so the Catch is not involved; nothing has
                ' been written at this point.
                If result = DialogResult.Cancel Then
                    connPROTAS.RollbackTrans()
                    .Close()
                    ProceedWithEmail = False

                    Exit Sub

                ElseIf result = DialogResult.Yes Then  ' επιλεγηκε Ναι
                    ' Yes means overwrite: the recordset is reopened on the exact stored row, so
                    ' the later Update edits it in place.
                    .Close()

                    .Open("SELECT TOP 1 * FROM PROTMAS " & _
                                  "                    WHERE  PROSF_ID = " & CType(lblPROSFID.Text, Decimal) & " AND " & _
                                  "   PROT_ID  = " & CType(lblPROTID.Text, Decimal) & " ")

                    ' If the stored row is gone, a new row is added under the same key numbers
                    ' instead of failing.
                    If rs.EOF = True Then                 ' ΔΕΝ ΥΠΑΡΧΕΙ ΠΡΟΤΑΣΗ
                        .AddNew()                         ' ΚΑΝΕ ΝΕΑ ΠΡΟΤΑΣΗ
                    End If
                    ' Both keys come back from the labels, so the detail DELETEs below target the
                    ' same proposal. txtARITHSYMV is left alone on this path, so the contract
                    ' number on screen is kept.
                    tmp_Sf_Protaseis = CType(lblPROSFID.Text, Decimal)
                    tmp_Arith_Protasis = CType(lblPROTID.Text, Decimal)

                Else  ' επιλεγηκε ΟΧΙ  (ΔΗΛΑΖΕΙ ΝΕΑ ΠΡΟΤΑΣΗ)

                    '   ΑΠΟΘΗΚΕΥΣΗ ΜΕ ΝΕΟ ΑΡΙΘΜΟ ΠΡΟΤΑΣΗΣ

                    .AddNew()
                    ' No means save as a new proposal. It is numbered like a brand-new one, from
                    ' the highest PROSF_ID read at the top, not from the proposal on screen.
                    tmp_Sf_Protaseis = tmp_Sf_Protaseis + 1
                    tmp_Arith_Protasis = tmp_Arith_Protasis + 1


                    txtARITHSYMV.MyText = "0"
                    .Fields("PROT_SEND").Value = 0 ' ΠΡΣΗ ΜΗ ΕΠΕΞΕΡΓΑΣΜΕΝΗ   (ΔΕΝ ΔΙΑΓΡΑΦΗΚΕ, ΔΕΝ ΣΤΑΛΘΗΚΕ, ΔΕΝ ΜΕΤΑΦΕΡΘΗΚΕ ΤΙΠΟΤΑ)

                    Call Fix_Arith_Protasis(0, True)

                End If

            End If

            ' END                ************************************************
            '
            '  ΓΕΝΙΚΕΣ ΕΡΕΥΘΕΡΗΣ ΠΡΟΤΑΣΗΣ

            .Fields("PROSF_ID").Value = tmp_Sf_Protaseis             'ΣΤΟΙΧΕΙΑ ΚΕΦΑΛΙΔΑΣ ΠΡΟΤΑΣΗΣ
            ' The keys are written after the branching, so every path that reaches this point
            ' writes the same pair on whichever row is current.
            .Fields("PROT_ID").Value = tmp_Arith_Protasis

            ' A blank contract number is stored as 0 instead of failing the Decimal conversion.
            ' The new-number paths have already set the box to "0".
            If Trim(txtARITHSYMV.MyText) = "" Then
                .Fields("ARITH_SYMV").Value = 0
            Else
                .Fields("ARITH_SYMV").Value = CType(txtARITHSYMV.MyText, Decimal)
            End If


            '
            'ΣΤΟΙΧΕΙΑ ΠΕΛΑΤΗ

            If Trim(txt_PEL_CIF.MyText) = "" Then
                ' Blank numeric boxes are stored as 0 instead of throwing on conversion. The same
                ' pattern is used for PEL_TAXKO, PEL_CODEPAG and CAR_MAS_PRA_SYNERGA.
                .Fields("PEL_CIF").Value = 0
            Else
                .Fields("PEL_CIF").Value = CType(txt_PEL_CIF.MyText, Decimal)
            End If

            .Fields("PEL_EPON").Value = Trim(txt_PEL_EPON.MyText)
            ' The key is built from surname and first name trimmed and joined with no separator,
            ' then passed through COLLATING_SEQUENCE_STRING. Changing either name changes it.
            .Fields("PEL_KEYON").Value = COLLATING_SEQUENCE_STRING(txt_PEL_EPON.MyText.Trim + txt_PEL_ONOM.MyText.Trim)

            .Fields("PEL_ONOM").Value = Trim(txt_PEL_ONOM.MyText)
            .Fields("PEL_PATRON").Value = Trim(txt_PEL_PATRON.MyText)
            .Fields("PEL_ODOS").Value = Trim(txt_PEL_ODOS.MyText)
            .Fields("PEL_ODARI").Value = Trim(txt_PEL_ODARI.MyText)
            .Fields("PEL_POLIS").Value = Trim(txt_PEL_POLIS.MyText)
            .Fields("PEL_PERIOX").Value = Trim(txt_PEL_PERIOX.MyText)

            If txt_PEL_TAXKO.MyText.Trim = "" Then
                .Fields("PEL_TAXKO").Value = 0
            Else
                .Fields("PEL_TAXKO").Value = CType(Trim(txt_PEL_TAXKO.MyText), Decimal)
            End If

            .Fields("PEL_AFM").Value = Trim(txt_PEL_AFM.MyText)
            .Fields("PEL_ADT").Value = Trim(txt_PEL_ADT.MyText)
            .Fields("PEL_DOY_ONOM").Value = Trim(txt_PEL_DOY_ONOM.MyText)

            If txt_PEL_CODEPAG.MyText.Trim = "" Then
                .Fields("PEL_CODEPAG").Value = 0
            Else
                .Fields("PEL_CODEPAG").Value = CType(txt_PEL_CODEPAG.MyText.Trim, Decimal)
            End If

            .Fields("PEL_THLEF").Value = Trim(txt_PEL_THLEF.MyText)
            .Fields("PEL_FAX").Value = Trim(txt_PEL_FAX.MyText)
            .Fields("PEL_MOBILE").Value = Trim(txt_PEL_MOBILE.MyText)
            .Fields("PEL_HMGEN").Value = CTOS(txt_PEL_HMGEN.MyText)

            ' The selected position is stored, not the text. Str puts a leading space before
            ' non-negative numbers, so Trim is needed: index 2 gives " 2", stored as "2". No
            ' selection gives "-1".
            .Fields("PEL_OIK_KATAST").Value = Trim(Str(cmb_PEL_OIK_KATAST.SelectedIndex))
            .Fields("PEL_CODE_TEKN").Value = Trim(Str(cmb_PEL_CODE_TEKN.SelectedIndex))
            .Fields("PEL_FYLO").Value = Trim(Str(cmb_PEL_FYLO.SelectedIndex))
            .Fields("PEL_HM_ADEIAS").Value = CTOS(txt_PEL_HM_ADEIAS.MyText)

            .Fields("PEL_ARI_DIPLOM").Value = Trim(txt_PEL_ARI_DIPLOM.MyText)

            '
            'ΣΤΟΙΧΕΙΑ ΕΙΔΟΥΣ ΑΣΦΑΛΙΣΗΣ (ΚΕΦΑΛΙΔΑ)

            .Fields("CAR_MAS_ETHS").Value = rdb_CAR_ASF_ETHS.Checked
            .Fields("CAR_MAS_EKSAM").Value = rdb_CAR_ASF_EKSAM.Checked
            .Fields("CAR_MAS_TRIM").Value = rdb_CAR_ASF_TRIM.Checked
            .Fields("CAR_MAS_USER_DIARK").Value = rdb_CAR_ASF_USER_DIARK.Checked


            ' ΡΥΘΜΙΣΕΙΣ ΑΣΦΑΛΙΑΣ
            ' -----------------

            .Fields("CAR_MAS_BM_BATH").Value = CType(Trim(cmb_CAR_ASF_BM_BATH.Items(cmb_CAR_ASF_BM_BATH.SelectedIndex)), Decimal)
            .Fields("CAR_MAS_HM_ENARKS").Value = CTOS(txt_CAR_ASF_HM_ENARKS.MyText)
            .Fields("CAR_MAS_HM_LHKS").Value = CTOS(txt_CAR_ASF_HM_LHKS.MyText)
            ' Combo items hold their key at fixed columns. Here it is the first three characters;
            ' other combos use columns 101 to 110, 41 to 50 and 76 to 80.
            .Fields("CAR_MAS_EDRA").Value = CType(Trim(Mid(cmb_CAR_ASF_EDRA.Items(cmb_CAR_ASF_EDRA.SelectedIndex), 1, 3)), Decimal)


            ' These boxes have no blank check, so empty text fails the Decimal conversion and
            ' rolls back the save through the Catch.
            .Fields("CAR_MAS_PROTO_ETOS").Value = CType(Trim(txt_CAR_ASF_PROTO_ETOS.MyText), Decimal)              'ΠΡΩΤΟΣ ΕΤΟΣ ΑΣΦΑΛΙΣΗΣ
            ' The key sits in characters 101 to 110 of the item text and is trimmed before
            ' conversion, so padding around the digits is harmless.
            .Fields("CAR_MAS_XRH_KEY").Value = CType(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10)), Decimal)  'ΧΡΗΣΗ ΚΥΡΙΟ

            .Fields("CAR_MAS_IPPOI").Value = CType(Trim(txt_CAR_ASF_IPPOI.MyText), Decimal)                       ' ΙΠΠΟΙ
            .Fields("CAR_MAS_KYB").Value = CType(Trim(txt_CAR_ASF_KYB.MyText), Decimal)                           ' ΚΥΒΙΚΑ
            .Fields("CAR_MAS_THESEIS").Value = CType(Trim(txt_CAR_ASF_THESEIS.MyText), Decimal)                    ' ΘΕΣΕΙΣ
            ' Uses the control's MyValue rather than MyText, unlike the neighbouring numeric
            ' boxes.
            .Fields("CAR_MAS_COMM_VALUE").Value = CType(Trim(txt_CAR_ASF_COMM_VALUE.MyValue), Decimal)             ' ΕΜΠΟΡΙΚΗ ΑΞΙΑ


            .Fields("CAR_MAS_ARITH_KYKL").Value = Trim(txt_CAR_ASF_ARITH_KYKL.MyText)


            .Fields("CAR_MAS_MARKA").Value = Trim(txt_CAR_ASF_MARKA.MyText)
            .Fields("CAR_MAS_MODEL").Value = Trim(txt_CAR_ASF_MODEL.MyText)

            .Fields("CAR_MAS_XROMA").Value = CType(Trim(Mid(cmb_CAR_ASF_XROMA.Items(cmb_CAR_ASF_XROMA.SelectedIndex), 41, 10)), Decimal)  'ΧΡΩΜΑ 

            .Fields("CAR_MAS_PAKET").Value = chk_CAR_ASF_PAKET.Checked
            ' The package key is read only when the box is ticked; otherwise it is stored as 0
            ' whatever the combo shows.
            If chk_CAR_ASF_PAKET.Checked = True Then
                .Fields("CAR_MAS_PAKET_KEY").Value = CType(Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items(cmb_CAR_ASF_PAKET_KEY.SelectedIndex), 76, 5)), Decimal)  'ΠΑΚΕΤΟ
            Else
                .Fields("CAR_MAS_PAKET_KEY").Value = 0
            End If


            ' These and the totals below are form-level values written as they stand, so they
            ' carry whatever the last calculation left in them.
            .Fields("CAR_MAS_NEOHL").Value = tmpILIKIA_POS
            .Fields("CAR_MAS_NEODH").Value = tmpETHDIPL_POS
            ' TOTALS
            .Fields("CAR_MAS_TOTAL_KATH").Value = tmpTOTAL_KATH
            .Fields("CAR_MAS_TOTAL_DIKEO").Value = tmpTOTAL_DIKEO
            .Fields("CAR_MAS_TOTAL_FKE_DEKA").Value = tmpTOTAL_FKE_DEKA
            .Fields("CAR_MAS_TOTAL_FKE_EIKOSI").Value = tmpTOTAL_FKE_EIKOSI
            .Fields("CAR_MAS_TOTAL_TEO").Value = tmpTOTAL_TEOAY
            .Fields("CAR_MAS_TOTAL_EPIKU").Value = tmpTOTAL_EPIKU
            .Fields("CAR_MAS_TOTAL_XARTO").Value = tmpTOTAL_XARTO
            .Fields("CAR_MAS_TOTAL_OLIKA").Value = tmpTOTAL_OLIKA


            ' The producer key is the trimmed item text, while the name comes from lblPraOnom
            ' rather than the combo.
            .Fields("CAR_MAS_PRA_CIF").Value = CType(Trim(cmb_CAR_ASF_PRA_CIF.Items(cmb_CAR_ASF_PRA_CIF.SelectedIndex)), Decimal)

            .Fields("CAR_MAS_PRA_EPON").Value = lblPraOnom.Text

            If Trim(txt_CAR_ASF_PRA_SYNERGA.MyText) = "" Then
                .Fields("CAR_MAS_PRA_SYNERGA").Value = 0
            Else
                .Fields("CAR_MAS_PRA_SYNERGA").Value = CType(Trim(txt_CAR_ASF_PRA_SYNERGA.MyText), Decimal)
            End If

            ' The same Todays_Date is shown back in txt_TODAYS_DATE after the commit. The Update
            ' that follows writes the header row, whether new or existing.
            .Fields("TODAYS_DATE").Value = Todays_Date


            ' ΕΝΗΜΕΡΩΣΗ ΣΥΓΚΕΚΡΙΜΕΝΗΣ ΕΓΓΡΑΦΗΣ ΤΗΣ ΤΡΕΧΟΥΣΑΣ ΠΡΟΤΑΣΗΣ
            '--------------------------------------------------------------


            .Update()
        End With


        ' ΕΝΗΜΕΡΩΣΗ ΠΡΟΤΑΣΗΣ ΣΤΟΝ ΠΡΑΓΜΑΤΙΚΟ ΔΙΣΚΟ ΚΑΙ ΟΧΙ ΣΤΟΝ ΑΛΛΗΛΕΠΙΔΡΑΣΤΙΚΟ ΔΙΣΚΟ
        '---------------------------------------------
        rs.Close()                                                        'ΑΡΧΙΚΟ CLOSE ΤΗΣ rs 

        ' Existing coverage rows for this key are deleted first, so re-saving replaces the list
        ' instead of adding duplicates. ADO leaves a recordset closed after an action query, so
        ' the next Open can follow directly.
        rs.Open("DELETE * FROM PROTKAL " & _
                "                WHERE  PROSF_ID = " & tmp_Sf_Protaseis & " AND " & _
                "   PROT_ID  = " & tmp_Arith_Protasis & " ")

        ' Opens an updatable recordset on the table only to get its fields for AddNew. The row it
        ' happens to read is never changed.
        rs.Open("SELECT TOP 1 * FROM PROTKAL")

        ' ΕΓΓΡΑΦΕΣ ΣΤΟΝ ΠΙΝΑΚΑ ΚΑΛΥΨΕΩΝ ΑΣΦΑΛΙΣΗΣ

        For irow = 0 To lvw_CAR_ASF_ANAL.Items.Count - 1

            ' List rows with a blank first column are skipped; every other row becomes one PROTKAL
            ' record.
            If lvw_CAR_ASF_ANAL.Items(irow).Text.Trim <> "" Then
                rs.AddNew()
                rs.Fields("PROSF_ID").Value = tmp_Sf_Protaseis
                rs.Fields("PROT_ID").Value = tmp_Arith_Protasis
                rs.Fields("CAR_MASC_KALYPS").Value = CType(Trim(lvw_CAR_ASF_ANAL.Items(irow).Text), Decimal)
                rs.Fields("CAR_MASC_KEFAL").Value = CType(Trim(lvw_CAR_ASF_ANAL.Items(irow).SubItems(2).Text), Decimal)
                rs.Fields("CAR_MASC_APALAG").Value = CType(Trim(lvw_CAR_ASF_ANAL.Items(irow).SubItems(3).Text), Decimal)
                rs.Fields("CAR_MASC_EKPTOS").Value = CType(Trim(lvw_CAR_ASF_ANAL.Items(irow).SubItems(4).Text), Decimal)
                rs.Fields("CAR_MASC_EPIVAR").Value = CType(Trim(lvw_CAR_ASF_ANAL.Items(irow).SubItems(5).Text), Decimal)
                rs.Fields("CAR_MASC_KATH_ASF").Value = CType(Trim(lvw_CAR_ASF_ANAL.Items(irow).SubItems(6).Text), Decimal)
                ' Both the amount and its _YPOL counterpart start from the same column (sub-item
                ' 6).
                rs.Fields("CAR_MASC_KATH_ASF_YPOL").Value = CType(Trim(lvw_CAR_ASF_ANAL.Items(irow).SubItems(6).Text), Decimal)
                If lvw_CAR_ASF_ANAL.Items(irow).SubItems(7).Text.Trim = "" Then
                    rs.Fields("CAR_MASC_PAKET").Value = 0
                Else
                    rs.Fields("CAR_MASC_PAKET").Value = CType(Trim(lvw_CAR_ASF_ANAL.Items(irow).SubItems(7).Text), Decimal)
                End If
                ' The sub-coverage key is carried in the item's Tag, not in a visible column.
                rs.Fields("CAR_MASC_YPKAL").Value = CType(Trim(lvw_CAR_ASF_ANAL.Items(irow).Tag), Decimal)

                rs.Update()
            End If
        Next irow

        ' Closed before reuse on PROTEKPEPI; discounts and surcharges share one table and one
        ' recordset.
        rs.Close()

        ' ΕΓΓΡΑΦΕΣ ΣΤΟΝ ΠΙΝΑΚΑ "PROTEKPEPI" ΙΔΙΟ
        ' ΓΙΑ ΕΚΠΤΩΤΙΚΕΣ ΚΑΤΗΓΟΡΙΕΣ (EKPTWTIKH)
        ' ΚΑΙ ΕΠΙΒΑΡΥΝΤΙΚΟΥΣ ΠΑΡΑΓΟΝΤΕΣ (EPIVARINTIKES)
        '----------------------------------------------------

        rs.Open("DELETE * FROM PROTEKPEPI " & _
                "             WHERE  PROSF_ID = " & tmp_Sf_Protaseis & " AND " & _
                "   PROT_ID  = " & tmp_Arith_Protasis & " ")

        ' Same pattern as the coverage table: delete this key's rows, then open a one-row
        ' recordset only to add new ones.
        rs.Open("SELECT TOP 1 * FROM PROTEKPEPI")

        For irow = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1

            ' Only ticked discount items are saved; unticked ones leave no row.
            If lvw_CAR_ASF_EKPTOS.Items(irow).Checked Then 'ελεγχος αν το τσεκαρισμα εγινε στα εκπτωτικα
                rs.AddNew()
                rs.Fields("PROSF_ID").Value = tmp_Sf_Protaseis
                rs.Fields("PROT_ID").Value = tmp_Arith_Protasis
                rs.Fields("CAR_MASB_EKP_EPI").Value = CType(Trim(lvw_CAR_ASF_EKPTOS.Items(irow).Text), Decimal)
                rs.Fields("CAR_MASB_POSOSTO").Value = CType(Trim(lvw_CAR_ASF_EKPTOS.Items(irow).SubItems(2).Text), Decimal)
                rs.Fields("CAR_MASB_POSO").Value = CType(Trim(lvw_CAR_ASF_EKPTOS.Items(irow).SubItems(3).Text), Decimal)
                ' The expiry is stored as an empty string, and the two flags mark the row as a
                ' discount.
                rs.Fields("CAR_MASB_HM_LHKS").Value = ""
                rs.Fields("CAR_MASB_IS_EKPTOS").Value = True
                rs.Fields("CAR_MASB_IS_EPIVAR").Value = False

                rs.Update()
            End If
        Next irow

        ' Surcharges go to the same table with the flags reversed, which is the only thing telling
        ' the two kinds apart.
        For irow = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1

            If lvw_CAR_ASF_EPIVAR.Items(irow).Checked() Then

                rs.AddNew()
                rs.Fields("PROSF_ID").Value = tmp_Sf_Protaseis
                rs.Fields("PROT_ID").Value = tmp_Arith_Protasis
                rs.Fields("CAR_MASB_EKP_EPI").Value = CType(Trim(lvw_CAR_ASF_EPIVAR.Items(irow).Text), Decimal)
                rs.Fields("CAR_MASB_POSOSTO").Value = CType(Trim(lvw_CAR_ASF_EPIVAR.Items(irow).SubItems(2).Text), Decimal)
                rs.Fields("CAR_MASB_POSO").Value = CType(Trim(lvw_CAR_ASF_EPIVAR.Items(irow).SubItems(3).Text), Decimal)
                rs.Fields("CAR_MASB_HM_LHKS").Value = ""
                rs.Fields("CAR_MASB_IS_EKPTOS").Value = False
                rs.Fields("CAR_MASB_IS_EPIVAR").Value = True

                rs.Update()
            End If
        Next irow

        ' ----  ΤΕΛΟΣ ΣΥΓΚΕΚΡΙΜΕΝΗΣ ΕΓΓΡΑΦΗΣ ΤΡΕΧΟΥΣΑΣ ΠΡΟΤΑΣΗΣ

        Catch
            ' Cancels a pending AddNew before closing so the half-filled row is dropped. The
            ' rollback then undoes the header and any detail rows, and Throw passes the original
            ' error to the caller.
            If rs.State <> ADODB.ObjectStateEnum.adStateClosed Then
                If rs.EditMode <> ADODB.EditModeEnum.adEditNone Then rs.CancelUpdate()
                rs.Close()
            End If
            connPROTAS.RollbackTrans()
            Throw
        End Try

        ' Reached only when the Try finished without an exception.
        connPROTAS.CommitTrans()

        ' Closes the PROTEKPEPI recordset left open by the loops.
        rs.Close()                                                       ' ΤΕΛΙΚΟ CLOSE ΤΗΣ rs 

        ' ****ΤΕΛΟΣ   ΕΝΗΜΕΡΩΣΗ ΠΡΟΤΑΣΗΣ ΣΤΟΝ ΔΙΣΚΟ****
        '-------------------------------------------------------------------

        txt_TODAYS_DATE.MyText = STOC(Todays_Date)

        ' Storing the saved key in the labels makes the next save of this form take the
        ' overwrite/renumber prompt instead of creating another proposal.
        lblPROSFID.Text = tmp_Sf_Protaseis.ToString.Trim
        lblPROTID.Text = tmp_Arith_Protasis.ToString.Trim

        ' Shown only after the commit, so it never appears for a rolled-back save.
        MessageBox.Show("Η πρόταση αποθηκεύτηκε επιτυχώς!", "ΕΠΙΤΥΧΗΣ ΑΠΟΘΗΚΕΥΣΗ ΠΡΟΤΑΣΗΣ", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Information)

    End Sub

End Class
