' Prints a motor insurance quote and handles the form's panel, menu and date-field events.
' cmdPrint_Click can first run Timologisi_OK, then, inside one transaction on connSERVER, empties
' and refills REP_PROTMAS with one header row, REP_PROTKAL with the coverage lines and
' REP_PROTEKPEPI with the checked discounts and surcharges, and only after commit opens
' frm_PRINT_SYNTOMH_NEW modally. The date validators report problems through lblStatus, and when
' chk_AUT_CALC is checked they rerun Arrange_Kalypseis and then Calculate_Asf, so the coverages
' and premium follow the new dates.
Option Strict Off
Option Explicit On
Imports C1.Win.C1FlexGrid
Partial Public Class frm_SYNTOMH_NEW
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Yes prints only if Timologisi_OK returns True. No prints what the form already holds.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.C1Command.ClickEventArgs) Handles cmdPRINT.Click
        Dim rs As New ADODB.Recordset

        Dim K As Short
        Dim tmpPerigrafiKal As String
        Dim tmpProsf_ID As Integer
        Dim tmpProt_ID As Integer
        Dim tmpPerigrafiEkp As String
        Dim Response As DialogResult
        Dim tmpEpil_Print As Boolean
        Dim tmpPerigrafiKalBig As String
        Dim tmpEdraPerigr As String
        Dim tmpxromaperigr As String

        Response = MessageBox.Show("Για να γίνει τιμολόγηση πριν την εκτύπωση πατήστε Ναί(Yes)-(Προτείνεται για καινούργιες προτάσεις)! " & vbCrLf & _
        "Για να εκτυπώσετε χωρίς τιμολόγηση πατήστε Όχι (No)-(Προτείνεται για παλιές προτάσεις)!" & vbCrLf & _
        "Για να ακυρώσετε την ενέργεια εκτύπωσης πατήστε Άκυρο (Cancel)!", "ΤΙΜΟΛΟΓΗΣΗ ΠΡΙΝ ΤΗΝ ΕΚΤΥΠΩΣΗ", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If Response = DialogResult.Yes Then
            tmpEpil_Print = Timologisi_OK()
            If tmpEpil_Print = False Then
                Exit Sub
            End If
        ElseIf Response <> DialogResult.No Then
            Exit Sub
        End If

        ' One client-side, keyset, optimistic recordset is reused for all three tables. The
        ' settings make AddNew and Update possible on the SELECT results.
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With

        '----------------------------------------
        connSERVER.BeginTrans()
        ' Every delete and insert below runs in the transaction begun just above. A failure
        ' anywhere rolls all of them back, so the report tables are never left half-filled.
        Try
        '----------------------------------------


        '--------------REP_PROTMAS-----------------------------------
        With rs
            ' An action query passed to Open runs the statement and returns no rows, so the
            ' recordset can be opened again on the next line.
            .Open("DELETE  * FROM  REP_PROTMAS         ")

            ' The TOP 1 select is only there to get an updatable recordset for AddNew. After the
            ' delete it finds no rows, and tmpProt_ID is 0 in every row this method writes.
            .Open("SELECT TOP 1 * FROM REP_PROTMAS     ")

            If .EOF Then
                tmpProt_ID = 0
                tmpProsf_ID = 0
            End If

            ' A label of "0" leaves the offer id at 0. Otherwise the text is parsed through CDec
            ' and then CInt, so "125" gives 125.
            If Not lblPROSFID.Text.Trim = "0" Then
                tmpProsf_ID = CInt(CDec(lblPROSFID.Text.Trim))
            End If


            .AddNew()

            'ΠΡΟΣΦΟΡΑ
            .Fields("PROSF_ID").Value = tmpProsf_ID
            .Fields("PROT_ID").Value = tmpProt_ID

            '1 - ΠΡΟΣΩΠΙΚΑ ΣΤΟΙΧΕΙΑ ΑΣΦΑΛΙΣΜΕΝΟΥ
            .Fields("CAR_MAS_ETHS").Value = Me.rdb_CAR_ASF_ETHS.Checked
            .Fields("CAR_MAS_EKSAM").Value = Me.rdb_CAR_ASF_EKSAM.Checked

            ' The bonus-malus item text is itself the number. A combo with no selection
            ' (SelectedIndex -1) makes Items throw, which triggers the rollback.
            .Fields("CAR_MAS_BM_BATH").Value = CDec(Trim(Me.cmb_CAR_ASF_BM_BATH.Items(Me.cmb_CAR_ASF_BM_BATH.SelectedIndex)))
            .Fields("CAR_MAS_HM_ENARKS").Value = CTOS(txt_CAR_ASF_HM_ENARKS.MyText)
            .Fields("CAR_MAS_HM_LHKS").Value = CTOS(txt_CAR_ASF_HM_LHKS.MyText)

            ' Combo items are fixed-width text. Mid(…, 41, 10) takes characters 41 to 50, where
            ' the code sits. If the first 40 characters hold the description and the next ten hold
            ' "        12", the code is 12. The same code is passed to get_edra_perigr, and its
            ' second argument is then stored as the description.
            .Fields("CAR_MAS_EDRA").Value = CDec(Trim(Mid(Me.cmb_CAR_ASF_EDRA.Items(Me.cmb_CAR_ASF_EDRA.SelectedIndex), 41, 10)))
            get_edra_perigr(CInt(CDec(Trim(Mid(Me.cmb_CAR_ASF_EDRA.Items(Me.cmb_CAR_ASF_EDRA.SelectedIndex), 41, 10)))), tmpEdraPerigr)
            .Fields("CAR_MAS_EDRA_PERIGR").Value = tmpEdraPerigr

            .Fields("CAR_MAS_PROTO_ETOS").Value = CDec(Trim(Me.txt_CAR_ASF_PROTO_ETOS.MyText))

            '2 - ΣΤΟΙΧΕΙΑ ΟΧΗΜΑΤΟΣ
            .Fields("CAR_MAS_XRH_KEY").Value = CDec(Trim(Mid(Me.cmb_CAR_ASF_XRH_KEY.Items(Me.cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10)))
            get_xrh_perigr(CShort(CDec(Trim(Mid(Me.cmb_CAR_ASF_XRH_KEY.Items(Me.cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10)))), tmpPerigrafiKal)
            .Fields("CAR_MAS_XRH_PERIG").Value = tmpPerigrafiKal

            .Fields("CAR_MAS_IPPOI").Value = CDec(Trim(txt_CAR_ASF_IPPOI.MyText))
            .Fields("CAR_MAS_KYB").Value = CDec(Trim(txt_CAR_ASF_KYB.MyText))
            .Fields("CAR_MAS_THESEIS").Value = CDec(Trim(txt_CAR_ASF_THESEIS.MyText))
            .Fields("CAR_MAS_COMM_VALUE").Value = CDec(Trim(txt_CAR_ASF_COMM_VALUE.MyValue))

            .Fields("CAR_MAS_ARITH_KYKL").Value = Trim(txt_CAR_ASF_ARITH_KYKL.MyText)
            .Fields("CAR_MAS_MARKA").Value = Trim(txt_CAR_ASF_MARKA.MyText)
            .Fields("CAR_MAS_MODEL").Value = Trim(txt_CAR_ASF_MODEL.MyText)

            ' Colour items use the same layout as the seat combo, with the code at characters 41
            ' to 50.
            .Fields("CAR_MAS_XROMA").Value = CDec(Trim(Mid(Me.cmb_CAR_ASF_XROMA.Items(Me.cmb_CAR_ASF_XROMA.SelectedIndex), 41, 10)))
            get_xroma_perigr(CShort(CDec(Trim(Mid(Me.cmb_CAR_ASF_XROMA.Items(Me.cmb_CAR_ASF_XROMA.SelectedIndex), 41, 10)))), tmpxromaperigr)
            .Fields("CAR_MAS_XROMA_PERIGR").Value = tmpxromaperigr

            '3 - ΣΤΟΙΧΕΙΑ ΠΡΟΣΘΕΤΩΝ ΚΑΛΥΨΕΩΝ
            .Fields("CAR_MAS_ADASM").Value = chk_CAR_ASF_ADASM.Checked

            '4 - ΣΤΟΙΧΕΙΑ ΠΑΚΕΤΟΥ
            .Fields("CAR_MAS_PAKET").Value = chk_CAR_ASF_PAKET.Checked

            ' A package key is read, from characters 76 to 80, only while the package box is
            ' checked. Otherwise 0 is stored, so an unused package combo is never parsed.
            If Me.chk_CAR_ASF_PAKET.Checked Then
                .Fields("CAR_MAS_PAKET_KEY").Value = CDec(Trim(Mid(Me.cmb_CAR_ASF_PAKET_KEY.Items(Me.cmb_CAR_ASF_PAKET_KEY.SelectedIndex), 76, 5)))
            Else
                .Fields("CAR_MAS_PAKET_KEY").Value = 0
            End If

            '5 - ΣΤΟΙΧΕΙΑ ΑΣΦΑΛΙΣΤΡΟΥ ΚΑΘΑΡΟΥ
            .Fields("CAR_MAS_NEOHL").Value = Me.tmpILIKIA_POS
            .Fields("CAR_MAS_NEODH").Value = Me.tmpETHDIPL_POS

            '6 - ΣΤΟΙΧΕΙΑ ΑΝΑΛΥΣΗΣ ΚΑΛΥΨΕΩΝ
            .Fields("CAR_MAS_TOTAL_KATH").Value = Me.tmpTOTAL_KATH
            .Fields("CAR_MAS_TOTAL_DIKEO").Value = Me.tmpTOTAL_DIKEO
            .Fields("CAR_MAS_TOTAL_FKE_DEKA").Value = Me.tmpTOTAL_FKE_DEKA
            .Fields("CAR_MAS_TOTAL_FKE_EIKOSI").Value = Me.tmpTOTAL_FKE_EIKOSI
            .Fields("CAR_MAS_TOTAL_TEO").Value = Me.tmpTOTAL_TEOAY
            .Fields("CAR_MAS_TOTAL_EPIKU").Value = Me.tmpTOTAL_EPIKU
            .Fields("CAR_MAS_TOTAL_XARTO").Value = Me.tmpTOTAL_XARTO
            .Fields("CAR_MAS_TOTAL_OLIKA").Value = Me.tmpTOTAL_OLIKA

            .Fields("CAR_MAS_PRA_EPON").Value = Trim(LicParameters.ASFEPON)

            .Fields("TODAYS_DATE").Value = CTOS(txt_TODAYS_DATE.MyText)

            ' Update writes the single header row. Close frees the recordset for the next table.
            .Update()

            .Close()
        End With

        '--------------REP_PROTKAL----------------------------------
        With rs

            .Open("DELETE * FROM REP_PROTKAL")
            .Open("SELECT * FROM REP_PROTKAL")

            ' One row is written per list line whose first column is not blank. Columns 2 to 7 map
            ' in order, column 1 is not written, and the item's Tag supplies CAR_MASC_YPKAL. Each
            ' of these must be numeric text, or CDec throws and everything rolls back.
            For K = 0 To lvw_CAR_ASF_ANAL.Items.Count - 1
                If lvw_CAR_ASF_ANAL.Items(K).Text.Trim <> "" Then
                    .AddNew()

                    'ΠΡΟΣΦΟΡΑ
                    .Fields("PROSF_ID").Value = tmpProsf_ID
                    .Fields("PROT_ID").Value = tmpProt_ID

                    .Fields("CAR_MASC_KALYPS").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(K).Text))

                    ' The coverage code is narrowed to Short for the description lookup, with 0 as
                    ' its third argument.
                    Call get_kalyps_perigr_big(CShort(CDec(Trim(lvw_CAR_ASF_ANAL.Items(K).Text))), tmpPerigrafiKalBig, 0)
                    .Fields("CAR_MASC_PERIG_BIG").Value = tmpPerigrafiKalBig

                    .Fields("CAR_MASC_KEFAL").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(K).SubItems(2).Text))
                    .Fields("CAR_MASC_APALAG").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(K).SubItems(3).Text))

                    .Fields("CAR_MASC_EKPTOS").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(K).SubItems(4).Text))
                    .Fields("CAR_MASC_EPIVAR").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(K).SubItems(5).Text))
                    .Fields("CAR_MASC_KATH_ASF").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(K).SubItems(6).Text))
                    ' KATH_ASF and KATH_ASF_YPOL both receive column 6, so the two start out
                    ' equal.
                    .Fields("CAR_MASC_KATH_ASF_YPOL").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(K).SubItems(6).Text))

                    ' A blank package column is stored as 0, because CDec("") would throw.
                    If lvw_CAR_ASF_ANAL.Items(K).SubItems(7).Text.Trim = "" Then
                        .Fields("CAR_MASC_PAKET").Value = 0
                    Else
                        .Fields("CAR_MASC_PAKET").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(K).SubItems(7).Text))
                    End If

                    .Fields("CAR_MASC_YPKAL").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(K).Tag))

                    .Update()
                End If
            Next K
            .Close()
        End With

        '------------REP_PROTEKPEPI---------------------------------------
        With rs

            .Open("DELETE * FROM REP_PROTEKPEPI")
            .Open("SELECT * FROM REP_PROTEKPEPI")

            ' Discounts and surcharges share one table. Only checked items are written, and each
            ' row's IS_EKPTOS and IS_EPIVAR flags tell which list it came from.
            For K = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
                If lvw_CAR_ASF_EKPTOS.Items(K).Checked Then
                    .AddNew()

                    'ΠΡΟΣΦΟΡΑ
                    .Fields("PROSF_ID").Value = tmpProsf_ID
                    .Fields("PROT_ID").Value = tmpProt_ID


                    .Fields("CAR_MASB_EKP_EPI").Value = CDec(Trim(lvw_CAR_ASF_EKPTOS.Items(K).Text))
                    Call get_ekpepi_onom(CShort(CDec(Trim(lvw_CAR_ASF_EKPTOS.Items(K).Text))), tmpPerigrafiEkp)
                    .Fields("CAR_MASB_ONOM").Value = tmpPerigrafiEkp

                    .Fields("CAR_MASB_POSOSTO").Value = CDec(Trim(lvw_CAR_ASF_EKPTOS.Items(K).SubItems(2).Text))    ' Posostosi yolipsis
                    .Fields("CAR_MASB_POSO").Value = CDec(Trim(lvw_CAR_ASF_EKPTOS.Items(K).SubItems(3).Text))        'Apoli Posso
                    ' The end date is always written as an empty string for these rows.
                    .Fields("CAR_MASB_HM_LHKS").Value = ""
                    .Fields("CAR_MASB_IS_EKPTOS").Value = True   '' Eksairesi
                    .Fields("CAR_MASB_IS_EPIVAR").Value = False  ''Epibari
                    .Update()
                End If
            Next K

            ' This loop mirrors the discount loop for the surcharge list and sets the opposite
            ' flags.
            For K = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
                If lvw_CAR_ASF_EPIVAR.Items(K).Checked Then
                    .AddNew()

                    'ΠΡΟΣΦΟΡΑ
                    .Fields("PROSF_ID").Value = tmpProsf_ID
                    .Fields("PROT_ID").Value = tmpProt_ID


                    .Fields("CAR_MASB_EKP_EPI").Value = CDec(Trim(lvw_CAR_ASF_EPIVAR.Items(K).Text))
                    Call get_ekpepi_onom(CShort(CDec(Trim(lvw_CAR_ASF_EPIVAR.Items(K).Text))), tmpPerigrafiEkp)
                    .Fields("CAR_MASB_ONOM").Value = tmpPerigrafiEkp

                    .Fields("CAR_MASB_POSOSTO").Value = CDec(Trim(lvw_CAR_ASF_EPIVAR.Items(K).SubItems(2).Text))     ' Posostosi Epivarinsis
                    .Fields("CAR_MASB_POSO").Value = CDec(Trim(lvw_CAR_ASF_EPIVAR.Items(K).SubItems(3).Text))        'Apoli Posso
                    .Fields("CAR_MASB_HM_LHKS").Value = ""
                    .Fields("CAR_MASB_IS_EKPTOS").Value = False   '' Eksairesi
                    .Fields("CAR_MASB_IS_EPIVAR").Value = True  ''Epibari
                    .Update()
                End If
            Next K

        End With
        ' The commit happens only after all three tables are filled.
        connSERVER.CommitTrans()
        Catch
            ' On failure the rollback restores the earlier table contents. If the recordset is
            ' still open, a pending AddNew is cancelled before closing, and the original exception
            ' is rethrown, so the print form never opens.
            connSERVER.RollbackTrans()
            If rs.State <> ADODB.ObjectStateEnum.adStateClosed Then
                If rs.EditMode <> ADODB.EditModeEnum.adEditNone Then rs.CancelUpdate()
                rs.Close()
            End If
            Throw
        End Try

        ' The recordset is still open after the last section, and it is closed here on the success
        ' path.
        rs.Close()

        ' The print form is shown only after a successful commit, and it is disposed once its
        ' modal dialog closes.
        Dim FORM_PRINT As New frm_PRINT_SYNTOMH_NEW()
        FORM_PRINT.ShowDialog()
        FORM_PRINT.Dispose()

    End Sub
	Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.C1Command.ClickEventArgs) Handles cmdEXIT.Click
        Me.Close()
    End Sub

	Private Sub cmdAnalytika_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAnalytika.Click
		
		' frm_ANAL is shown on top of the tabs, and tabMASTER is disabled until cmdOK hides the
		' panel again.
		frm_ANAL.Visible = True
		frm_ANAL.BringToFront()
		tabMASTER.Enabled = False
	End Sub


    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' This reverses cmdAnalytika_Click: it hides and lowers the panel and re-enables the tabs.
        frm_ANAL.Visible = False
        frm_ANAL.SendToBack()
        tabMASTER.Enabled = True
    End Sub
	
    Private Sub lvw_CAR_ASF_KALYPS_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvw_CAR_ASF_KALYPS.DoubleClick
        ' A double-click on the coverage list recomputes the premium through Calculate_Asf.
        Call Calculate_Asf()
    End Sub

    Private Sub cmdC1Ypol_Click(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.C1Command.ClickEventArgs) Handles cmdC1Ypol.Click
        ' The menu-bar commands here forward to the existing button handlers, so both paths share
        ' one implementation.
        Call cmdArrangeKalypseis_Click(eventSender, eventArgs)
    End Sub

    Private Sub cmdC1AsfKef_Click(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.C1Command.ClickEventArgs) Handles cmdC1AsfKef.Click
        Call cmdCAR_ASF_CHANGE_KEFAL_Click(eventSender, eventArgs)
    End Sub

    Private Sub cmdC1Anal_Click(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.C1Command.ClickEventArgs) Handles cmdC1Anal.Click
        Call cmdAnalytika_Click(eventSender, eventArgs)
    End Sub

    Private Sub txt_CAR_ASF_HM_ENARKS_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_HM_ENARKS.Validating
        ' The Boolean result is discarded and e.Cancel is not set. Focus can still leave the box,
        ' and the only feedback is the lblStatus text.
        Call Validate_CAR_ASF_HM_ENARKS()
    End Sub
    ''' <summary>
    ''' The checks run in order: a valid date, a start later than today, then the end date, then an
    ''' existing bonus-malus step. The first failure sets the message and returns False, and the
    ''' recalculation runs only when everything passes.
    ''' </summary>
    Private Function Validate_CAR_ASF_HM_ENARKS() As Boolean

        lblStatus.Text = ""


        Dim tmp_BM_Pososto As Long
        Dim XX, YY, ZZ As Short

        If Not check_date(txt_CAR_ASF_HM_ENARKS.MyText) Then
            lblStatus.Text = "Λάθος Ημερομηνία Έναρξης Ασφάλιστηρίου!"
            Validate_CAR_ASF_HM_ENARKS = False
            Exit Function
        End If

        ' CTOS yields yyyyMMdd text, as the Mid calls below show, so string comparison follows
        ' date order. A start equal to today is rejected.
        If CTOS(txt_CAR_ASF_HM_ENARKS.MyText) <= Todays_Date Then
            lblStatus.Text = "Η ημερομηνία έναρξης ασφάλισης πρέπει να είναι μεγαλύτερη από την σημερινή ημερομηνία !"
            Validate_CAR_ASF_HM_ENARKS = False
            Exit Function
        End If

        ' The end date is the start plus 12 months for an annual policy or 6 for a half-year one,
        ' computed by Calculate_HM_LHKSHS from the form fields tmpmeres and tmpet_mer.
        If rdb_CAR_ASF_ETHS.Checked Then
            txt_CAR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(12, tmpmeres, tmpet_mer))
        End If
        If rdb_CAR_ASF_EKSAM.Checked Then
            txt_CAR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(6, tmpmeres, tmpet_mer))
        End If


        ' The year and month come from the yyyyMMdd text, so "20240315" gives XX = 2024 and YY =
        ' 3. ZZ is the selected bonus-malus step, and only Find_BM_Pososto's success is used here,
        ' not the percentage it returns.
        XX = CShort(CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 1, 4)))
        YY = CShort(CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 5, 2)))

        ZZ = CShort(CDec(cmb_CAR_ASF_BM_BATH.Items(cmb_CAR_ASF_BM_BATH.SelectedIndex)))
        If Not Find_BM_Pososto(XX, YY, ZZ, tmp_BM_Pososto) Then
            lblStatus.Text = "Ανύπαρκτη βαθμίδα BONUS/MALUS !"
            Validate_CAR_ASF_HM_ENARKS = False
            Exit Function
        Else

            Validate_CAR_ASF_HM_ENARKS = True
            If chk_AUT_CALC.Checked Then
                Call Arrange_Kalypseis()
                Call Calculate_Asf()
            End If

        End If

    End Function
    Private Sub txt_CAR_ASF_HM_GENN_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_HM_GENN.Validating
        Call Validate_CAR_ASF_HM_GENN()
    End Sub
    Private Function Validate_CAR_ASF_HM_GENN() As Boolean

        lblStatus.Text = ""

        ' An all-zero date counts as an accepted entry. It skips the remaining checks but still
        ' triggers the recalculation.
        If CTOS(txt_CAR_ASF_HM_GENN.MyText) = "00000000" Then
            Validate_CAR_ASF_HM_GENN = True
            If chk_AUT_CALC.Checked Then
                Call Arrange_Kalypseis()
                Call Calculate_Asf()
            End If

            Exit Function
        End If

        If Not check_date(txt_CAR_ASF_HM_GENN.MyText) Then
            lblStatus.Text = "Λάθος Ημερομηνία Γέννησης!"
            Validate_CAR_ASF_HM_GENN = False
            Exit Function
        End If

        ' Only the years are compared. With today in 2024, birth years after 2008 are rejected,
        ' while a birth in late 2008 passes even before the sixteenth birthday.
        If Val(Trim(Mid(CTOS(txt_CAR_ASF_HM_GENN.MyText), 1, 4).ToString)) > Val(Trim(Mid(Todays_Date, 1, 4).ToString)) - 16 Then
            lblStatus.Text = "Ο Πελάτης Πρέπει να είναι Μεγαλύτερος των 16 ετών !"
            Validate_CAR_ASF_HM_GENN = False
            Exit Function
        End If

        Validate_CAR_ASF_HM_GENN = True
        If chk_AUT_CALC.Checked Then
            Call Arrange_Kalypseis()
            Call Calculate_Asf()
        End If

    End Function
	
    ''' <summary>
    ''' As with the other date fields, the validator's result is not used to cancel the event.
    ''' </summary>
    Private Sub txt_CAR_ASF_HM_ADEIAS_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_HM_ADEIAS.Validating
        Call Validate_CAR_ASF_HM_ADEIAS()
    End Sub
End Class
