' Saves the car insurance quote on this form to the PROTAS database when the Save command is
' clicked. After input checks, one transaction reserves or reuses a quote number (PROSF_ID) in
' PROTMAS and writes the header row from the form's fields and form-level totals. It then replaces
' that quote's cover rows in PROTKAL and its discount and surcharge rows in PROTEKPEPI, with every
' row keyed by PROSF_ID and PROT_ID 0. The number is written back into lblPROSFID, so a later save
' of the same form can overwrite that quote instead of creating another.
Partial Public Class frm_SYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks run in order, and each failure leaves before the database is touched: empty
    ''' registration number, then Validate_YPOXR_KALYPS, then Timologisi_OK. Only the first two
    ''' write a message to lblStatus.
    ''' </summary>
    Private Sub cmdSAVE_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdSAVE.Click
        Dim myiCount As Short
        Dim dlgresult As System.Windows.Forms.DialogResult

        Dim rs_PROTMAC As New ADODB.Recordset
        Dim MyNewProsf As Integer
        Dim MyNEOProt As Integer

        If txt_CAR_ASF_ARITH_KYKL.MyText.Trim = "" Then
            lblStatus.Text = "Ο Αριθμός Κυκλοφορίας είναι υποχρεωτικός για την αποθήκευση της Πρότασης!!"
            Exit Sub
        End If

        If Validate_YPOXR_KALYPS() = False Then
            lblStatus.Text = "Δεν έχουν συμπεριληφθεί οι υποχρεωτικές Καλύψεις!!"
            Exit Sub
        End If
        ' The textbox is replaced by MAZEMA_STRING's result before Timologisi_OK runs, so the
        ' saved CAR_MAS_ARITH_KYKL is that converted text, trimmed.
        txt_CAR_ASF_ARITH_KYKL.MyText = MAZEMA_STRING(txt_CAR_ASF_ARITH_KYKL.MyText)

        If Timologisi_OK() = False Then Exit Sub

        'Δέσμευση Μοναδικού 'PROSF_ID'
        With rs_PROTMAC
            ' A client-side keyset cursor with optimistic locking gives an updatable recordset for
            ' AddNew and Update. The same object is reused for all three tables, one Open at a
            ' time.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connPROTAS
            .CacheSize = 1
            .PageSize = 1
        End With
        ' The transaction starts before Try, so every later exit must commit or roll back. Cancel
        ' rolls back on its own path, and any error rolls back in Catch.
        connPROTAS.BeginTrans()
        Try
        With rs_PROTMAC
            ' Only the highest PROSF_ID is read, and a new quote gets that value plus one. For
            ' example, a highest value of 57 gives 58, and an empty table gives 1.
            .Open("SELECT TOP 1 * FROM PROTMAS " & _
                    "    ORDER BY PROSF_ID DESC          ")
            If .EOF Then
                ' MyNEOProt stays 0 on every path, so every row written here has PROT_ID 0.
                MyNEOProt = 0 : MyNewProsf = 0
            Else
                MyNEOProt = 0
                MyNewProsf = .Fields("PROSF_ID").Value
            End If
            ' A label other than "0" means the form holds a quote already saved. The user then
            ' chooses to overwrite it (Yes), save a copy under a new number (No) or cancel.
            If lblPROSFID.Text <> "0" Then
                dlgresult = MessageBox.Show("Για αποθήκευση με τον ΙΔΙΟ ΑΡΙΘΜΟ Προσφοράς πατήστε 'Ναί'(Yes) " & ControlChars.NewLine & _
                                            "Για αποθήκευση με       ΝΕΟ  ΑΡΙΘΜΟ Προσφοράς πατήστε 'Όχι'(No) " & ControlChars.NewLine & _
                                            "Για ΑΚΥΡΩΣΗ της αποθήκευσης πατήστε 'Άκυρο' (Cancel)    ", "ΕΠΙΛΟΓΕΣ ΑΠΟΘΗΚΕΥΣΗΣ ΠΡΟΣΦΟΡΑΣ", _
                                             MessageBoxButtons.YesNoCancel, _
                                             MessageBoxIcon.Question)
                If dlgresult = System.Windows.Forms.DialogResult.Cancel Then
                    connPROTAS.RollbackTrans()
                    .Close()
                    Exit Sub
                End If
                If dlgresult = System.Windows.Forms.DialogResult.Yes Then
                    'με την ίδια Προσφορά
                    .Close()
                    ' Yes reopens on the existing header row. If that row is found, the
                    ' assignments below edit it in place; if not, a new row is added under the
                    ' same number. For example, a label of "42" saves as PROSF_ID 42 whatever the
                    ' current maximum is.
                    .Open("SELECT TOP 1 * FROM PROTMAS " & _
                          "                    WHERE  PROSF_ID = " & CDec(lblPROSFID.Text) & " AND " & _
                          "   PROT_ID  = 0" & _
                          "                             ")
                    If .EOF Then
                        .AddNew()
                    End If
                    MyNewProsf = CInt(CDec(lblPROSFID.Text))
                Else
                    'με νέα Προσφορά
                    .AddNew() : MyNewProsf += 1
                End If
            Else
                ' A form never saved before (label "0") always gets the next number.
                .AddNew() : MyNewProsf += 1
            End If
            .Fields("PROSF_ID").Value = MyNewProsf
            .Fields("PROT_ID").Value = MyNEOProt

            ' Customer and driver columns are filled with blanks, zeros and "00000000" dates. Only
            ' the holder's birth date and licence date come from the form, through CTOS.
            .Fields("PEL_CIF").Value = 0
            .Fields("PEL_EPON").Value = "" : .Fields("PEL_KEYON").Value = ""
            .Fields("PEL_ONOM").Value = "" : .Fields("PEL_PATRON").Value = ""
            .Fields("PEL_ODOS").Value = "" : .Fields("PEL_ODARI").Value = ""
            .Fields("PEL_POLIS").Value = "" : .Fields("PEL_PERIOX").Value = ""
            .Fields("PEL_TAXKO").Value = 0 : .Fields("PEL_AFM").Value = ""
            .Fields("PEL_ADT").Value = "" : .Fields("PEL_DOY_ONOM").Value = ""
            .Fields("PEL_CODEPAG").Value = 0 : .Fields("PEL_THLEF").Value = "" : .Fields("PEL_FAX").Value = ""
            .Fields("PEL_MOBILE").Value = ""
            .Fields("PEL_HMGEN").Value = CTOS(txt_CAR_ASF_HM_GENN.MyText)
            .Fields("PEL_OIK_KATAST").Value = "0"
            .Fields("PEL_CODE_TEKN").Value = "0" : .Fields("PEL_FYLO").Value = "0"
            .Fields("PEL_HM_ADEIAS").Value = CTOS(txt_CAR_ASF_HM_ADEIAS.MyText)
            .Fields("PEL_ARI_DIPLOM").Value = ""
            .Fields("PEL_ODHG_IDIOS").Value = False
            .Fields("ODHG1_EPON").Value = ""
            .Fields("ODHG1_ONOM").Value = ""
            .Fields("ODHG1_PATRON").Value = ""
            .Fields("ODHG1_HMGEN").Value = "00000000"
            .Fields("ODHG1_OIK_KATAST").Value = "0"
            .Fields("ODHG1_CODE_TEKN").Value = "0" : .Fields("ODHG1_FYLO").Value = "0"
            .Fields("ODHG1_HM_ADEIAS").Value = "00000000"
            .Fields("ODHG1_ARI_DIPLOM").Value = ""
            .Fields("ODHG2_EPON").Value = ""
            .Fields("ODHG2_ONOM").Value = ""
            .Fields("ODHG2_PATRON").Value = ""
            .Fields("ODHG2_HMGEN").Value = "00000000"
            .Fields("ODHG2_OIK_KATAST").Value = "0"
            .Fields("ODHG2_CODE_TEKN").Value = "0" : .Fields("ODHG2_FYLO").Value = "0"
            .Fields("ODHG2_HM_ADEIAS").Value = "00000000"
            .Fields("ODHG2_ARI_DIPLOM").Value = ""
            .Fields("ODHG3_EPON").Value = ""
            .Fields("ODHG3_ONOM").Value = ""
            .Fields("ODHG3_PATRON").Value = ""
            .Fields("ODHG3_HMGEN").Value = "00000000"
            .Fields("ODHG3_OIK_KATAST").Value = "0"
            .Fields("ODHG3_CODE_TEKN").Value = "0" : .Fields("ODHG3_FYLO").Value = "0"
            .Fields("ODHG3_HM_ADEIAS").Value = "00000000"
            .Fields("ODHG3_ARI_DIPLOM").Value = ""

            .Fields("CAR_MAS_ETHS").Value = rdb_CAR_ASF_ETHS.Checked
            .Fields("CAR_MAS_EKSAM").Value = rdb_CAR_ASF_EKSAM.Checked
            .Fields("CAR_MAS_TRIM").Value = False : .Fields("CAR_MAS_USER_DIARK").Value = False
            ' CAR_MAS_BM_BATH converts the whole selected item text after trimming. With no
            ' selection, SelectedIndex is -1 and Items(-1) throws, which lands in Catch and rolls
            ' back.
            .Fields("CAR_MAS_BM_BATH").Value = CDec(Trim(cmb_CAR_ASF_BM_BATH.Items(cmb_CAR_ASF_BM_BATH.SelectedIndex)))
            .Fields("CAR_MAS_HM_ENARKS").Value = CTOS(txt_CAR_ASF_HM_ENARKS.MyText)
            .Fields("CAR_MAS_HM_LHKS").Value = CTOS(txt_CAR_ASF_HM_LHKS.MyText)
            ' Other combos are read at fixed character positions of the selected item:
            ' Mid(...,41,10) takes characters 41 to 50, which are then trimmed and passed to CDec;
            ' the use key below sits at 101 to 110.
            .Fields("CAR_MAS_EDRA").Value = CDec(Trim(Mid(cmb_CAR_ASF_EDRA.Items(cmb_CAR_ASF_EDRA.SelectedIndex), 41, 10)))
            .Fields("CAR_MAS_PROTO_ETOS").Value = CDec(Trim(txt_CAR_ASF_PROTO_ETOS.MyText))
            .Fields("CAR_MAS_XRH_KEY").Value = CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10)))
            .Fields("CAR_MAS_IPPOI").Value = CDec(Trim(txt_CAR_ASF_IPPOI.MyText))
            .Fields("CAR_MAS_KYB").Value = CDec(Trim(txt_CAR_ASF_KYB.MyText))
            .Fields("CAR_MAS_THESEIS").Value = CDec(Trim(txt_CAR_ASF_THESEIS.MyText))
            .Fields("CAR_MAS_COMM_VALUE").Value = CDec(Trim(txt_CAR_ASF_COMM_VALUE.MyValue))
            .Fields("CAR_MAS_ARITH_KYKL").Value = Trim(txt_CAR_ASF_ARITH_KYKL.MyText)
            .Fields("CAR_MAS_MARKA").Value = Trim(txt_CAR_ASF_MARKA.MyText)
            .Fields("CAR_MAS_MODEL").Value = Trim(txt_CAR_ASF_MODEL.MyText)
            .Fields("CAR_MAS_XROMA").Value = CDec(Trim(Mid(cmb_CAR_ASF_XROMA.Items(cmb_CAR_ASF_XROMA.SelectedIndex), 41, 10)))
            .Fields("CAR_MAS_ADASM").Value = chk_CAR_ASF_ADASM.Checked
            .Fields("CAR_MAS_PAKET").Value = chk_CAR_ASF_PAKET.Checked
            If chk_CAR_ASF_PAKET.Checked Then
                ' The package key is read from characters 76 to 80. With the box unchecked, 0 is
                ' stored and the combo is not read.
                .Fields("CAR_MAS_PAKET_KEY").Value = CDec(Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items(cmb_CAR_ASF_PAKET_KEY.SelectedIndex), 76, 5)))
            Else
                .Fields("CAR_MAS_PAKET_KEY").Value = 0
            End If
            ' Age, licence and premium totals are written from the form-level tmp values as they
            ' are at click time; nothing in this method recalculates them.
            .Fields("CAR_MAS_NEOHL").Value = tmpILIKIA_POS
            .Fields("CAR_MAS_NEODH").Value = tmpETHDIPL_POS
            .Fields("CAR_MAS_TOTAL_KATH").Value = tmpTOTAL_KATH
            .Fields("CAR_MAS_TOTAL_DIKEO").Value = tmpTOTAL_DIKEO
            .Fields("CAR_MAS_TOTAL_FKE_DEKA").Value = tmpTOTAL_FKE_DEKA
            .Fields("CAR_MAS_TOTAL_FKE_EIKOSI").Value = tmpTOTAL_FKE_EIKOSI
            .Fields("CAR_MAS_TOTAL_TEO").Value = tmpTOTAL_TEOAY
            .Fields("CAR_MAS_TOTAL_EPIKU").Value = tmpTOTAL_EPIKU
            .Fields("CAR_MAS_TOTAL_XARTO").Value = tmpTOTAL_XARTO
            .Fields("CAR_MAS_TOTAL_OLIKA").Value = tmpTOTAL_OLIKA

            'Κωδ_Ονόμ_Ποσ_Συμμ
            .Fields("CAR_MAS_PRA_CIF").Value = CDec(LicParameters.ASFCODE)
            .Fields("CAR_MAS_PRA_EPON").Value = Trim(LicParameters.ASFEPON)
            .Fields("CAR_MAS_PRA_SYNERGA").Value = 0
            .Fields("TODAYS_DATE").Value = Todays_Date

            ' Writes the header row, as an insert or an edit, still uncommitted.
            .Update()
        End With

        With rs_PROTMAC
            ' This quote's existing cover rows are deleted before the list is written back, so
            ' saving the same number again replaces its covers instead of duplicating them. The
            ' DELETE runs through connPROTAS and is part of the transaction.
            .Close()
            'τα ΠΑΡΑΚΑΛΥΠΤΙΚΑ 11/9/2006
            .Open("DELETE * FROM PROTKAL " & _
                    "                WHERE  PROSF_ID = " & MyNewProsf & " AND " & _
                    "   PROT_ID  = 0" & _
                    "                   ")
            ' Opens a single row only to get an updatable recordset with PROTKAL's columns for
            ' AddNew.
            .Open("SELECT TOP 1 * FROM PROTKAL")

            'αν ΑΣΦΑΛΕΙΕΣ
            For myiCount = 0 To lvw_CAR_ASF_ANAL.Items.Count - 1
                ' Items with blank first-column text are skipped. SubItems(1) is not stored,
                ' column 6 fills both KATH_ASF and KATH_ASF_YPOL, and a blank column 7 stores 0.
                ' The item's Tag supplies CAR_MASC_YPKAL, and any non-numeric cell makes CDec
                ' throw and rolls back the whole save.
                If lvw_CAR_ASF_ANAL.Items(myiCount).Text.Trim <> "" Then
                    .AddNew()
                    .Fields("PROSF_ID").Value = MyNewProsf
                    .Fields("PROT_ID").Value = MyNEOProt
                    .Fields("CAR_MASC_KALYPS").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(myiCount).Text))
                    .Fields("CAR_MASC_KEFAL").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(myiCount).SubItems(2).Text))
                    .Fields("CAR_MASC_APALAG").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(myiCount).SubItems(3).Text))
                    .Fields("CAR_MASC_EKPTOS").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(myiCount).SubItems(4).Text))
                    .Fields("CAR_MASC_EPIVAR").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(myiCount).SubItems(5).Text))
                    .Fields("CAR_MASC_KATH_ASF").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(myiCount).SubItems(6).Text))
                    .Fields("CAR_MASC_KATH_ASF_YPOL").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(myiCount).SubItems(6).Text))
                    If lvw_CAR_ASF_ANAL.Items(myiCount).SubItems(7).Text.Trim = "" Then
                        .Fields("CAR_MASC_PAKET").Value = 0
                    Else
                        .Fields("CAR_MASC_PAKET").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(myiCount).SubItems(7).Text))
                    End If
                    .Fields("CAR_MASC_YPKAL").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(myiCount).Tag))
                    .Update()
                End If
            Next
        End With

        With rs_PROTMAC
            ' PROTEKPEPI follows the same delete-then-insert pattern and holds both the discounts
            ' and the surcharges of the quote.
            .Close()
            'τα ΕΠΙΛ.ΕΞΟΔΑ 12/9/2006
            .Open("DELETE * FROM PROTEKPEPI " & _
                    "             WHERE  PROSF_ID = " & MyNewProsf & " AND " & _
                    "   PROT_ID  = 0" & _
                    "                   ")
            .Open("SELECT TOP 1 * FROM PROTEKPEPI")
            ' Only checked items are written. Discounts get IS_EKPTOS True and IS_EPIVAR False,
            ' and the surcharge loop below does the reverse; these flags are what tell the two
            ' kinds apart in the shared table.
            For myiCount = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
                If lvw_CAR_ASF_EKPTOS.Items(myiCount).Checked = True Then
                    .AddNew()
                    .Fields("PROSF_ID").Value = MyNewProsf
                    .Fields("PROT_ID").Value = MyNEOProt
                    .Fields("CAR_MASB_EKP_EPI").Value = CDec(Trim(lvw_CAR_ASF_EKPTOS.Items(myiCount).Text))
                    .Fields("CAR_MASB_POSOSTO").Value = CDec(Trim(lvw_CAR_ASF_EKPTOS.Items(myiCount).SubItems(2).Text))
                    .Fields("CAR_MASB_POSO").Value = CDec(Trim(lvw_CAR_ASF_EKPTOS.Items(myiCount).SubItems(3).Text))
                    .Fields("CAR_MASB_HM_LHKS").Value = ""
                    .Fields("CAR_MASB_IS_EKPTOS").Value = True
                    .Fields("CAR_MASB_IS_EPIVAR").Value = False
                    .Update()
                End If
            Next
            For myiCount = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
                If lvw_CAR_ASF_EPIVAR.Items(myiCount).Checked = True Then
                    .AddNew()
                    .Fields("PROSF_ID").Value = MyNewProsf
                    .Fields("PROT_ID").Value = MyNEOProt
                    .Fields("CAR_MASB_EKP_EPI").Value = CDec(Trim(lvw_CAR_ASF_EPIVAR.Items(myiCount).Text))
                    .Fields("CAR_MASB_POSOSTO").Value = CDec(Trim(lvw_CAR_ASF_EPIVAR.Items(myiCount).SubItems(2).Text))
                    .Fields("CAR_MASB_POSO").Value = CDec(Trim(lvw_CAR_ASF_EPIVAR.Items(myiCount).SubItems(3).Text))
                    .Fields("CAR_MASB_HM_LHKS").Value = ""
                    .Fields("CAR_MASB_IS_EKPTOS").Value = False
                    .Fields("CAR_MASB_IS_EPIVAR").Value = True
                    .Update()
                End If
            Next
        End With

        ' Commits only after the header and both child tables are written, so a failure at any
        ' step leaves none of them changed.
        connPROTAS.CommitTrans()
        Catch
            connPROTAS.RollbackTrans()
            ' Any pending AddNew or edit is cancelled before Close. The exception is then
            ' rethrown, so the label update and success message below never run after a failure.
            If rs_PROTMAC.State <> ADODB.ObjectStateEnum.adStateClosed Then
                If rs_PROTMAC.EditMode <> ADODB.EditModeEnum.adEditNone Then rs_PROTMAC.CancelUpdate()
                rs_PROTMAC.Close()
            End If
            Throw
        End Try
        ' After commit the recordset is still open on PROTEKPEPI and is closed here. The Cancel
        ' path has already closed it and left.
        rs_PROTMAC.Close()

        ' Shows on the form the same Todays_Date value stored in TODAYS_DATE, converted back
        ' through STOC.
        txt_TODAYS_DATE.MyText = STOC(Todays_Date)
        ' Storing the number back makes the next save of this form offer the Yes/No/Cancel choice.
        ' For example, a first save numbered 58 sets the label to "58", so saving again with Yes
        ' overwrites quote 58.
        lblPROSFID.Text = MyNewProsf.ToString.Trim
        MessageBox.Show("Η προσφορά αποθηκεύτηκε επιτυχώς!", "ΕΠΙΤΥΧΗΣ ΑΠΟΘΗΚΕΥΣΗ ΠΡΟΣΦΟΡΑΣ", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

End Class
