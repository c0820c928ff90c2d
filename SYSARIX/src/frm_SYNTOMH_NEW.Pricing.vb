' Works out a car insurance premium from what the user has set on the form and writes the result
' back to the screen. Calculate_Asf reads the checked rows of the coverage, discount and surcharge
' lists, along with the period, packet, vehicle and driver fields, into parallel arrays. It passes
' them to PROT_CAR_CALC_ASFAL.Calculate_Asfalistra. For ASFYSAE 1093 it then moves some amounts
' between coverage codes. Finally it fills the coverage list, the total labels and a breakdown
' list that ends in red summary rows. The form-level tmpTOTAL_* fields go into that call, and
' whatever they hold afterwards is what the labels and summary rows show.
Partial Public Class frm_SYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False when validation fails, when a checked coverage has no chosen amount, or when
    ''' the calculation call fails. Any exception from a bad conversion reaches the caller. Returns
    ''' True only after both lists have been rebuilt.
    ''' </summary>
    Private Function Calculate_Asf() As Boolean

        ' Per-coverage amounts that only the calculation call can set. It is still Nothing before
        ' the call, which is why later code checks it with IsNothing.
        Dim p_Total_Prosaukshs() As Decimal
        Dim p_Me_MHN As Short
        Dim p_Me_EKPT_REC() As DECODE_EKDOSH.Ekpt_Rec
        Dim p_Me_PROMH_PRIMES() As Decimal
        Dim p_Me_Expiver() As DECODE_EKDOSH.Epiv_Rec
        Dim p_me_KALYPSEIS() As Short
        Dim p_me_VARHKALYP() As Short
        ' Holds the chosen amount of each checked coverage, in the same order as p_me_KALYPSEIS.
        Dim p_me_KALYPSEIS_EPIL() As Long
        Dim p_me_ASF_KALYPSHS() As Decimal
        Dim p_me_ASF_KALYPSHS_DECODE() As Decimal
        Dim p_me_ASF_OLIKA_KALYPSHS() As Decimal
        Dim p_me_ASF_KATH_KALYPSHS() As Decimal
        Dim p_me_ASF_DIKEO_KALYPSHS() As Decimal
        Dim p_Me_GROUP_DESCRIPTION As String
        Dim tmpIdx As Short
        Dim tmpIdx_2 As Short
        Dim i_ASF_PACKET As Short
        Dim n As Short
        Dim mdx As Short


        ' Outputs are cleared before validation, so a False result leaves the labels and the
        ' breakdown list empty rather than stale.
        lbl_CAR_ASF_PLHTH_KALYPS.Text = ""
        lbl_CAR_ASF_OXHM_OLIKA.Text = ""
        lbl_CAR_ASF_OXHM_KATHARA.Text = ""
        lvw_CAR_ASF_ANAL.Items.Clear()

        If Not Validations_ForTimologisi() Then Return False
        'Εάν η ασφαλιστικός είναι ΕΦΚΑ
        If PROT_COMMON.My_ASFYSAE = 1093 Then
            ' Runs before any list is read, so whatever it changes on the form is picked up by the
            ' collection loops below.
            FixEpiOriwnYdrog()
        End If
        n = 0

        ' Each ReDim without Preserve discards the array and allocates it again. The last one
        ' decides the size: with 3 checked rows the final ReDim(2) gives 3 slots. With no checked
        ' rows the arrays stay Nothing.
        For tmpIdx = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            If lvw_CAR_ASF_KALYPS.Items(tmpIdx).Checked = True Then
                ReDim p_me_KALYPSEIS(n)
                ReDim p_me_KALYPSEIS_EPIL(n)
                ReDim p_Me_PROMH_PRIMES(n)
                ReDim p_me_ASF_KALYPSHS(n)
                ReDim p_me_ASF_KALYPSHS_DECODE(n)
                ReDim p_me_VARHKALYP(n)
                n = n + 1
            End If
        Next
        n = 0
        ' Sizes the discount array to the number of checked discount rows, in the same way as the
        ' coverage loop above.
        For tmpIdx = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
            If lvw_CAR_ASF_EKPTOS.Items(tmpIdx).Checked = True Then
                ReDim p_Me_EKPT_REC(n)
                n = n + 1
            End If
        Next

        n = 0
        ' Sizes the surcharge array to the number of checked surcharge rows.
        For tmpIdx = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items(tmpIdx).Checked = True Then
                ReDim p_Me_Expiver(n)
                n = n + 1
            End If
        Next

        n = 0
        ' n counts only checked rows, so index n in every coverage array refers to the same
        ' coverage.
        For tmpIdx = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            If lvw_CAR_ASF_KALYPS.Items(tmpIdx).Checked = True Then
                ' The item text is the coverage code. CDec result is narrowed to Short implicitly,
                ' and non-numeric text throws.
                p_me_KALYPSEIS(n) = CDec(lvw_CAR_ASF_KALYPS.Items(tmpIdx).Text)

                ' A checked coverage whose chosen-amount column is blank or "0" stops the whole
                ' calculation with False, and no message is shown here.
                If Trim(lvw_CAR_ASF_KALYPS.Items(tmpIdx).SubItems(2).Text) = "" Or Trim(lvw_CAR_ASF_KALYPS.Items(tmpIdx).SubItems(2).Text) = "0" Then
                    Return False
                Else
                    p_me_KALYPSEIS_EPIL(n) = CDec(lvw_CAR_ASF_KALYPS.Items(tmpIdx).SubItems(2).Text)
                End If
                ' Result slots are zeroed before the calculation call.
                p_Me_PROMH_PRIMES(n) = 0
                p_me_ASF_KALYPSHS(n) = 0
                p_me_ASF_KALYPSHS_DECODE(n) = 0
                ' Column 4 is optional: blank or "0" both become 0.
                If Trim(lvw_CAR_ASF_KALYPS.Items(tmpIdx).SubItems(4).Text) = "" Or Trim(lvw_CAR_ASF_KALYPS.Items(tmpIdx).SubItems(4).Text) = "0" Then
                    p_me_VARHKALYP(n) = 0
                Else
                    p_me_VARHKALYP(n) = CDec(Trim(lvw_CAR_ASF_KALYPS.Items(tmpIdx).SubItems(4).Text))
                End If
                n = n + 1
            End If
        Next

        n = 0
        For tmpIdx = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
            If lvw_CAR_ASF_EKPTOS.Items(tmpIdx).Checked = True Then
                ' Discount row columns are code (text), percentage (column 2) and amount (column
                ' 3).
                p_Me_EKPT_REC(n).Ekpt_Code = CDec(lvw_CAR_ASF_EKPTOS.Items(tmpIdx).Text)
                p_Me_EKPT_REC(n).Ekpt_Pososto = CDec(lvw_CAR_ASF_EKPTOS.Items(tmpIdx).SubItems(2).Text)
                p_Me_EKPT_REC(n).Ekpt_Poso = CDec(lvw_CAR_ASF_EKPTOS.Items(tmpIdx).SubItems(3).Text)
                ' Every discount record gets the same fixed eight-character Ekpt_Hm_Lhks string
                ' instead of a value from the list.
                p_Me_EKPT_REC(n).Ekpt_Hm_Lhks = "00000000"
                n = n + 1
            End If
        Next

        n = 0
        For tmpIdx = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items(tmpIdx).Checked = True Then

                ' Surcharge rows use the same column layout as discounts.
                p_Me_Expiver(n).Epiv_Code = CDec(lvw_CAR_ASF_EPIVAR.Items(tmpIdx).Text)
                p_Me_Expiver(n).Epiv_Pososto = CDec(lvw_CAR_ASF_EPIVAR.Items(tmpIdx).SubItems(2).Text)
                p_Me_Expiver(n).Epiv_Poso = CDec(lvw_CAR_ASF_EPIVAR.Items(tmpIdx).SubItems(3).Text)
                ' Every surcharge record gets the same fixed eight-character Epiv_Hm_Lhks string.
                p_Me_Expiver(n).Epiv_Hm_Lhks = "00000000"

                n = n + 1

            End If

        Next

        ' The period is 6 for the half-year option and 12 for the annual one. If neither radio is
        ' checked, p_Me_MHN keeps its default of 0.
        If rdb_CAR_ASF_EKSAM.Checked = True Then
            p_Me_MHN = 6
        End If
        If rdb_CAR_ASF_ETHS.Checked = True Then
            p_Me_MHN = 12
        End If

        If chk_CAR_ASF_PAKET.Checked = True Then
            ' The packet key is cut from the selected combo text at character 76, five characters
            ' long, Mid being 1-based. It needs a valid SelectedIndex.
            i_ASF_PACKET = CDec(Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items(cmb_CAR_ASF_PAKET_KEY.SelectedIndex), 76, 5)))
        Else
            i_ASF_PACKET = 0
        End If

        Dim p_Me_KYLINDROMENH_AX As Decimal
        ' An empty combo gives 0. When it has items, SelectedIndex must be 0 or higher, or the
        ' indexer throws.
        If cmbMETAV_DIKEO.Items.Count = 0 Then
            p_Me_KYLINDROMENH_AX = 0
        Else
            p_Me_KYLINDROMENH_AX = CDec(cmbMETAV_DIKEO.Items(cmbMETAV_DIKEO.SelectedIndex))
        End If


        ' Dates go through DATE_FUNCTIONS.CTOS before they are passed on as strings.
        Dim p_CAR_HM_ENARKS_I As String = DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText)
        Dim p_CAR_HM_LHKS_I As String = DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_LHKS.MyText)
        Dim p_CAR_NO_CLAIM_I As Short = CDec(cmb_CAR_ASF_BM_BATH.Items(cmb_CAR_ASF_BM_BATH.SelectedIndex))
        Dim p_CAR_HM_GENN_I As String = DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_GENN.MyText)
        Dim p_CAR_HM_ADEIAS_I As String = DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ADEIAS.MyText)
        ' The value is taken from characters 41 to 50 of the selected combo text.
        Dim p_CAR_AGE_B_I As Short = CDec(Trim(Mid(cmb_CAR_ASF_EDRA.Items(cmb_CAR_ASF_EDRA.SelectedIndex), 41, 10)))
        ' The value is taken from characters 101 to 110 of the selected combo text.
        Dim p_CAR_CATEGORY_I As Short = CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10)))


        ' Text goes through CDec and is then narrowed to Int32 implicitly. Blank or non-numeric
        ' text throws.
        Dim p_CAR_IPPOI_I As Int32 = CDec(txt_CAR_ASF_IPPOI.MyText)
        Dim p_CAR_KYB_I As Int32 = CDec(txt_CAR_ASF_KYB.MyText)
        Dim p_CAR_SEATS_I As Int32 = CDec(txt_CAR_ASF_THESEIS.MyText)
        ' The first year is passed as trimmed text, with no numeric conversion.
        Dim p_PROTO_YEAR_I As String = Trim(txt_CAR_ASF_PROTO_ETOS.MyText)

        '***********************************************************
        '     Αναλυτικά των Υπολογισμών Καλύψεων Ανά Ασφαλ/στρα
        '***********************************************************

        If Not PROT_CAR_CALC_ASFAL.Calculate_Asfalistra(p_me_KALYPSEIS, i_ASF_PACKET, p_Me_KYLINDROMENH_AX, p_CAR_HM_ENARKS_I _
                                     , p_CAR_HM_LHKS_I, p_Me_MHN, p_CAR_NO_CLAIM_I, p_CAR_HM_GENN_I _
                                     , p_CAR_HM_ADEIAS_I, p_CAR_AGE_B_I, p_CAR_CATEGORY_I, p_me_KALYPSEIS_EPIL _
                                     , p_CAR_IPPOI_I, p_CAR_KYB_I, p_CAR_SEATS_I, p_PROTO_YEAR_I, PROT_COMMON.My_ASFYSAE, p_Me_EKPT_REC _
                                     , p_Me_Expiver, chk_CAR_ASF_ADASM.Checked, p_Me_GROUP_DESCRIPTION _
                                     , p_Me_PROMH_PRIMES, p_me_ASF_KALYPSHS, p_me_ASF_KALYPSHS_DECODE _
                                     , p_Total_Prosaukshs _
                                     , p_me_ASF_OLIKA_KALYPSHS, p_me_ASF_KATH_KALYPSHS, p_me_ASF_DIKEO_KALYPSHS _
                                     , tmpILIKIA_POS, tmpETHDIPL_POS _
                                     , tmpTOTAL_KATH, tmpTOTAL_DIKEO, tmpTOTAL_FKE_DEKA, tmpTOTAL_FKE_EIKOSI _
                                     , tmpTOTAL_TEOAY, tmpTOTAL_EPIKU, tmpTOTAL_XARTO, tmpTOTAL_OLIKA _
                                     , DECODE_EKDOSH.AUT_ASFAL_MODE.EKDOSH_MODE, p_me_VARHKALYP, 0) Then Return False


        'Εάν η ασφαλιστικός είναι ΕΦΚΑ
        Dim My_rth_Pos As Short
        ' Each of these positions starts at -1, meaning that code is not among the checked
        ' coverages.
        Dim My_fati_Pos As Short
        ' This one will hold the position of coverage 7, 17, 107 or 117.
        My_rth_Pos = -1
        ' This one will hold the position of coverage 11.
        My_fati_Pos = -1
        ' tmpIdx_2 will hold the position of coverage 2 or 22.
        tmpIdx_2 = -1
        ' mdx will hold the position of coverage 90.
        mdx = -1
        If PROT_COMMON.My_ASFYSAE = 1093 Then
            ' The remapping only runs when the calculation returned per-coverage amounts.
            If IsNothing(p_Total_Prosaukshs) = False Then
                n = 0
                ' n counts checked rows only, so each position found here is an index into the
                ' calculation's arrays. If two matching codes are checked, the later row's
                ' position wins.
                For tmpIdx = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                    If lvw_CAR_ASF_KALYPS.Items(tmpIdx).Checked = True Then

                        If CDec(lvw_CAR_ASF_KALYPS.Items(tmpIdx).Text) = 2 Then
                            tmpIdx_2 = n
                        End If
                        If CDec(lvw_CAR_ASF_KALYPS.Items(tmpIdx).Text) = 22 Then
                            tmpIdx_2 = n
                        End If
                        If CDec(lvw_CAR_ASF_KALYPS.Items(tmpIdx).Text) = 90 Then
                            mdx = n
                        End If

                        If CDec(lvw_CAR_ASF_KALYPS.Items(tmpIdx).Text) = 7 Then
                            My_rth_Pos = n
                        End If
                        If CDec(lvw_CAR_ASF_KALYPS.Items(tmpIdx).Text) = 17 Then
                            My_rth_Pos = n
                        End If
                        If CDec(lvw_CAR_ASF_KALYPS.Items(tmpIdx).Text) = 107 Then
                            My_rth_Pos = n
                        End If
                        If CDec(lvw_CAR_ASF_KALYPS.Items(tmpIdx).Text) = 117 Then
                            My_rth_Pos = n
                        End If
                        If CDec(lvw_CAR_ASF_KALYPS.Items(tmpIdx).Text) = 11 Then
                            My_fati_Pos = n
                        End If
                        n = n + 1
                    End If
                Next tmpIdx
                ' When coverage 2 or 22 and coverage 90 are both checked, 90's amount is folded
                ' into the other and then zeroed. For example, 50.00 at position 0 and 12.00 at
                ' position 3 become 62.00 and 0.00.
                If (tmpIdx_2 = -1) = False And (mdx = -1) = False Then
                    p_Total_Prosaukshs(tmpIdx_2) = p_Total_Prosaukshs(tmpIdx_2) + p_Total_Prosaukshs(mdx)
                    p_Total_Prosaukshs(mdx) = 0
                End If
                ' When coverage 11 and one of 7, 17, 107 or 117 are both checked, coverage 11
                ' takes that coverage's overall amount. This is a copy, not a move: both rows then
                ' show the same value.
                If (My_rth_Pos = -1) = False And (My_fati_Pos = -1) = False Then
                    p_me_ASF_OLIKA_KALYPSHS(My_fati_Pos) = p_me_ASF_OLIKA_KALYPSHS(My_rth_Pos)
                End If
            End If
        End If

        '********************************************************************
        '     Εμφάνιση στην ΟΘΟΝΗ - Πινάκα 2 Επιλεγμένες Καλύψεις    ....
        '********************************************************************

        If Not (IsNothing(p_Total_Prosaukshs)) Then
            n = 0
            ' Each checked coverage row gets its calculated amount in column 3. Column 3 is read
            ' again below when the breakdown is built, so it shows the new value.
            For tmpIdx = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                If lvw_CAR_ASF_KALYPS.Items(tmpIdx).Checked = True Then
                    lvw_CAR_ASF_KALYPS.Items(tmpIdx).SubItems(3).Text = NUMERIC_FUNCTIONS.number_format(p_Total_Prosaukshs(n), 2, 10, 1)
                    n = n + 1
                End If
            Next tmpIdx
            ' CheckedItems.Count equals the number of entries in the arrays, because both come
            ' from the same checked rows.
            lbl_CAR_ASF_PLHTH_KALYPS.Text = CStr(lvw_CAR_ASF_KALYPS.CheckedItems.Count)
            lbl_CAR_ASF_OXHM_OLIKA.Text = NUMERIC_FUNCTIONS.number_format(tmpTOTAL_OLIKA, 2, 11, 1)
            ' The rounded value is stored back into the form field, so the net summary row below
            ' also shows the rounded figure. When p_Total_Prosaukshs is Nothing this rounding is
            ' skipped.
            tmpTOTAL_KATH = NUMERIC_FUNCTIONS.My_Rounding(tmpTOTAL_KATH, 2, True)
            lbl_CAR_ASF_OXHM_KATHARA.Text = NUMERIC_FUNCTIONS.number_format(tmpTOTAL_KATH, 2, 11, 1)
        End If

        '********************************************************************
        '     Εμφάνιση στην ΟΘΟΝΗ - Πινάκα 1 Αναλυτικά Καλύψεων  ....
        '********************************************************************

        lvw_CAR_ASF_ANAL.Items.Clear()

        n = 0
        ' Builds one breakdown row per checked coverage: code, column 1, chosen amount, up to
        ' three calculated amounts, then columns 3 and 4 of the coverage row.
        For tmpIdx = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            If lvw_CAR_ASF_KALYPS.Items(tmpIdx).Checked = True Then
                lvw_CAR_ASF_ANAL.Items.Add(CStr(lvw_CAR_ASF_KALYPS.Items(tmpIdx).Text))
                lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(CStr(lvw_CAR_ASF_KALYPS.Items(tmpIdx).SubItems(1).Text))
                lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(CStr(lvw_CAR_ASF_KALYPS.Items(tmpIdx).SubItems(2).Text))
                ' If any calculated array is Nothing its cell is left out, and the later cells of
                ' that row move one column to the left.
                If Not (IsNothing(p_me_ASF_OLIKA_KALYPSHS)) Then
                    lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(p_me_ASF_OLIKA_KALYPSHS(n), 2, 10, 1))
                End If
                If Not (IsNothing(p_me_ASF_KATH_KALYPSHS)) Then
                    lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(p_me_ASF_KATH_KALYPSHS(n), 2, 7, 1))
                End If
                If Not (IsNothing(p_me_ASF_DIKEO_KALYPSHS)) Then
                    lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(p_me_ASF_DIKEO_KALYPSHS(n), 2, 7, 1))
                End If
                lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(CStr(lvw_CAR_ASF_KALYPS.Items(tmpIdx).SubItems(3).Text))
                lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(CStr(lvw_CAR_ASF_KALYPS.Items(tmpIdx).SubItems(4).Text))
                ' Copying the Tag lets other code match a breakdown row to its source coverage
                ' row.
                lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).Tag = lvw_CAR_ASF_KALYPS.Items(tmpIdx).Tag
                n = n + 1
            End If
        Next tmpIdx

        ' Each summary row has blank cells in columns 0 to 4, a label in column 5, an amount in
        ' column 6 and a blank in column 7. The amount therefore lines up under the per-coverage
        ' amount column when all three calculated arrays are present.
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΚΑΘΑΡΑ:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(tmpTOTAL_KATH, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red

        ' The second row carries the tmpTOTAL_DIKEO amount.
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΔΙΚΑΙΩΜΑ:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(tmpTOTAL_DIKEO, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red

        ' The next two rows carry the tmpTOTAL_FKE_DEKA and tmpTOTAL_FKE_EIKOSI amounts.
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΦΚΕ 10%:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(tmpTOTAL_FKE_DEKA, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red

        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΦΚΕ 20%:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(tmpTOTAL_FKE_EIKOSI, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red

        ' Rows for tmpTOTAL_TEOAY, tmpTOTAL_EPIKU and tmpTOTAL_XARTO follow the same layout.
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("Τ.Ε.Ο.:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(tmpTOTAL_TEOAY, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red


        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΕΠΙΚΟΥΡΙΚΟ:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(tmpTOTAL_EPIKU, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red

        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΧΑΡΤΟΣΗΜΟ:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(tmpTOTAL_XARTO, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red




        ' The overall total row comes last, with the same tmpTOTAL_OLIKA value as
        ' lbl_CAR_ASF_OXHM_OLIKA.
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΟΛΙΚΑ:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(tmpTOTAL_OLIKA, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red

        ' Assigning to the function name sets the result that is returned when the function ends.
        Calculate_Asf = True

    End Function

End Class
