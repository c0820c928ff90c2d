' Calculates the premium for the covers checked on the form and shows the result. Calculate_Asf
' first validates the form and clears the earlier results. It then gathers the checked rows of the
' cover, discount and surcharge list views into arrays, in list order, and adds scalar values read
' from other controls. It passes all of this to PROT_CAR_CALC_ASFAL.Calculate_Asfalistra and reads
' the outcome back from the result arrays and the form-level tmp* totals. Each result array is
' indexed by a row's position among the checked covers only, so the list views must not change
' between building the arrays and displaying the results.
Partial Public Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form

    Private Function Calculate_Asf() As Boolean
        Dim My_ASFYCVAL As Decimal()
        Dim My_ASFYCASF As Decimal()
        Dim My_EKPTOS() As DECODE_EKDOSH.Ekpt_Rec
        Dim My_EPIVARINSIS() As DECODE_EKDOSH.Epiv_Rec
        Dim My_ASFYDEKATESS() As Short
        Dim My_ASFYCHMAS() As Short
        Dim EKKATH() As Decimal
        Dim ASFALIZOMENH_AJIA() As Decimal
        Dim KATH_ASFAL() As Decimal
        Dim EKPTOSI() As Decimal
        Dim EPIVARINSI() As Decimal

        Dim My_HMER_LHKSHS As String
        Dim My_HMER_ENARKSHS As String
        Dim My_METAV As Decimal
        Dim ARA_TEL As Long()
        Dim My_ASFYCTEL As String
        Dim My_BMPROTO As Short
        Dim My_ASFYDEKATESAR As Short
        Dim My_ASFYCSEKTOR As Short
        Dim My_ASFYCDIARK As Short

        ' The totals labels and the analysis list are emptied before validation, so a failed run
        ' leaves no stale figures on screen.
        lbl_CAR_ASF_PLHTH_KALYPS.Text = ""
        lbl_CAR_ASF_OXHM_OLIKA.Text = ""
        lbl_CAR_ASF_OXHM_KATHARA.Text = ""
        lvw_CAR_ASF_ANAL.Items.Clear()
        ' Returns False with nothing calculated when validation fails, and the caller receives the
        ' same value for every later early exit.
        If Not Validations_ForTimologisi Then
            Calculate_Asf = False
            Exit Function
        End If

        Dim i, j, clcount As Short
        Dim My_BMPLHR As Short


        ' calculate number of checked kalyptres
        clcount = 0
        ' Each ReDim discards the array and makes it one slot larger than the number of checked
        ' items seen so far, so after the loop each array has exactly one slot per checked cover.
        ' If no cover is checked, the arrays stay Nothing and the filling loop below never touches
        ' them.
        For i = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            If lvw_CAR_ASF_KALYPS.Items(i).Checked Then
                ReDim My_ASFYCHMAS(clcount)
                ReDim ARA_TEL(clcount)
                ReDim My_ASFYCVAL(clcount)
                ReDim My_ASFYCASF(clcount)
                ReDim EKKATH(clcount)
                ReDim My_ASFYDEKATESS(clcount)
                clcount = clcount + 1
            End If
        Next
        'calculate number of checked ekptoseis
        clcount = 0
        ' Sizes the discount records the same way: three checked discounts leave My_EKPTOS with
        ' indexes 0 to 2.
        For i = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
            If lvw_CAR_ASF_EKPTOS.Items(i).Checked Then
                ReDim My_EKPTOS(clcount)
                clcount = clcount + 1
            End If
        Next
        'calculate number of checked epivarinseis
        clcount = 0
        For i = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items(i).Checked Then
                ReDim My_EPIVARINSIS(clcount)
                clcount = clcount + 1
            End If
        Next
        'populate arrays
        clcount = 0
        ' clcount restarts at 0, so slot n holds the n-th checked cover, matching the sizes set
        ' above. Every later loop that indexes a result array counts checked rows the same way.
        For i = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            If lvw_CAR_ASF_KALYPS.Items(i).Checked Then
                ' The item text is the cover code, parsed as a decimal and then narrowed to Short.
                ' For example, "17" becomes 17.
                My_ASFYCHMAS(clcount) = Convert.ToInt16(CDec(lvw_CAR_ASF_KALYPS.Items(i).Text))
                ' A checked cover whose column 2 is blank or "0" stops the whole calculation with
                ' False. The labels are already cleared and no call is made.
                If Trim(lvw_CAR_ASF_KALYPS.Items(i).SubItems(2).Text) = "" Or Trim(lvw_CAR_ASF_KALYPS.Items(i).SubItems(2).Text) = "0" Then
                    Calculate_Asf = False
                    Exit Function
                Else
                    ARA_TEL(clcount) = Convert.ToInt64(CDec(lvw_CAR_ASF_KALYPS.Items(i).SubItems(2).Text))
                End If


                ' The value, premium and net arrays start at zero for each cover and are passed to
                ' the calculation with the other inputs.
                My_ASFYCVAL(clcount) = 0
                My_ASFYCASF(clcount) = 0
                EKKATH(clcount) = 0

                ' Column 4 becomes a Short when it holds a non-zero value. A blank entry and "0"
                ' both become 0.
                If Trim(lvw_CAR_ASF_KALYPS.Items(i).SubItems(4).Text) <> "" And Trim(lvw_CAR_ASF_KALYPS.Items(i).SubItems(4).Text) <> "0" Then
                    My_ASFYDEKATESS(clcount) = Convert.ToInt16(CDec(Trim(lvw_CAR_ASF_KALYPS.Items(i).SubItems(4).Text)))
                Else
                    My_ASFYDEKATESS(clcount) = 0
                End If
                clcount = clcount + 1
            End If
        Next

        clcount = 0
        For i = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
            If lvw_CAR_ASF_EKPTOS.Items(i).Checked Then
                ' Each checked discount supplies its code from the item text, a percentage from
                ' column 2 and an amount from column 3.
                My_EKPTOS(clcount).Ekpt_Code = Convert.ToInt16(CDec(lvw_CAR_ASF_EKPTOS.Items(i).Text))
                My_EKPTOS(clcount).Ekpt_Pososto = CDec(lvw_CAR_ASF_EKPTOS.Items(i).SubItems(2).Text)
                My_EKPTOS(clcount).Ekpt_Poso = CDec(lvw_CAR_ASF_EKPTOS.Items(i).SubItems(3).Text)
                ' Every discount record gets the same fixed eight-character string in this field,
                ' whatever the row shows.
                My_EKPTOS(clcount).Ekpt_Hm_Lhks = "00000000"
                clcount = clcount + 1
            End If
        Next

        clcount = 0
        For i = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items(i).Checked Then
                ' Surcharge records are filled from the same column layout as discounts, and they
                ' get the same fixed string.
                My_EPIVARINSIS(clcount).Epiv_Code = Convert.ToInt16(CDec(lvw_CAR_ASF_EPIVAR.Items(i).Text))
                My_EPIVARINSIS(clcount).Epiv_Pososto = CDec(lvw_CAR_ASF_EPIVAR.Items(i).SubItems(2).Text)
                My_EPIVARINSIS(clcount).Epiv_Poso = CDec(lvw_CAR_ASF_EPIVAR.Items(i).SubItems(3).Text)
                My_EPIVARINSIS(clcount).Epiv_Hm_Lhks = "00000000"
                clcount = clcount + 1
            End If
        Next


        ' The duration is 6 or 12 depending on the radio button. If neither is checked it stays 0,
        ' the default for Short.
        If rdb_CAR_ASF_EKSAM.Checked Then
            My_ASFYCDIARK = 6
        End If
        If rdb_CAR_ASF_ETHS.Checked Then
            My_ASFYCDIARK = 12
        End If
        If chk_CAR_ASF_PAKET.Checked Then
            ' Combo items are fixed-width text, and the package key sits in characters 76 to 80.
            ' For example, a 5-character slice of "   12" is trimmed to "12" and becomes 12. With
            ' the check box cleared, 0 is sent instead.
            My_BMPROTO = Convert.ToInt16(CDec(Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items(cmb_CAR_ASF_PAKET_KEY.SelectedIndex), 76, 5))))
        Else
            My_BMPROTO = 0
        End If
        ' An empty combo yields 0. Otherwise the selected item is converted implicitly to Decimal.
        If cmbMETAV_DIKEO.Items.Count = 0 Then
            My_METAV = 0
        Else
            My_METAV = cmbMETAV_DIKEO.Items(cmbMETAV_DIKEO.SelectedIndex)
        End If
        ' The start and end dates, and the driver dates below, are passed through CTOS before
        ' being sent to the calculation.
        My_HMER_ENARKSHS = CTOS(txt_CAR_ASF_HM_ENARKS.MyText)
        My_HMER_LHKSHS = CTOS(txt_CAR_ASF_HM_LHKS.MyText)
        My_BMPLHR = Convert.ToInt16(CDec(cmb_CAR_ASF_BM_BATH.Items(cmb_CAR_ASF_BM_BATH.SelectedIndex)))
        Dim My_HMER_GEN As String = CTOS(txt_ODHG1_HMGEN.MyText)
        Dim My_HMER_ADEIAS As String = CTOS(txt_ODHG1_HM_ADEIAS.MyText)

        ' Reads the slice at characters 41 to 50 of the selected item, and the line below reads
        ' characters 101 to 110 of its own combo, both by the same fixed-width rule as the package
        ' key.
        My_ASFYCSEKTOR = Convert.ToInt16(CDec(Trim(Mid(cmb_CAR_ASF_EDRA.Items(cmb_CAR_ASF_EDRA.SelectedIndex), 41, 10))))
        My_ASFYDEKATESAR = Convert.ToInt16(CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10))))

        ' These text fields are parsed as decimals and narrowed to Int32. Fractional input is
        ' therefore rounded by Convert rather than truncated.
        Dim My_ASFYCIPOI As Int32 = Convert.ToInt32(CDec(txt_CAR_ASF_IPPOI.MyText))
        Dim My_ASFYCKYB As Int32 = Convert.ToInt32(CDec(txt_CAR_ASF_KYB.MyText))
        Dim My_ASFYCTHES As Int32 = Convert.ToInt32(CDec(txt_CAR_ASF_THESEIS.MyText))
        Dim My_ASFYCPRO As String = Trim(txt_CAR_ASF_PROTO_ETOS.MyText)


        ' The caller sends the prepared arrays and scalars. It then reads ASFALIZOMENH_AJIA,
        ' KATH_ASFAL, EKPTOSI, EPIVARINSI, the tmp* totals and My_ASFYSAE, so those are expected
        ' to come back filled. A False result stops everything, and the cover list keeps its
        ' earlier column 3 values.
        If Not PROT_CAR_CALC_ASFAL.Calculate_Asfalistra(My_ASFYCHMAS, My_BMPROTO, My_METAV, My_HMER_ENARKSHS, My_HMER_LHKSHS, My_ASFYCDIARK, My_BMPLHR,
                                          My_HMER_GEN, My_HMER_ADEIAS, My_ASFYCSEKTOR, My_ASFYDEKATESAR, ARA_TEL, My_ASFYCIPOI, My_ASFYCKYB,
                                          My_ASFYCTHES, My_ASFYCPRO, My_ASFYSAE, My_EKPTOS, My_EPIVARINSIS, chk_CAR_ASF_ADASM.Checked, _
                                          My_ASFYCTEL, My_ASFYCVAL, My_ASFYCASF, EKKATH, _
                                          ASFALIZOMENH_AJIA, KATH_ASFAL, EKPTOSI, EPIVARINSI, _
                                          tmpILIKIA_POS, tmpETHDIPL_POS, _
                                          tmpTOTAL_KATH, tmpTOTAL_DIKEO, tmpTOTAL_FKE_DEKA, tmpTOTAL_FKE_EIKOSI, _
                                          tmpTOTAL_TEOAY, tmpTOTAL_EPIKU, tmpTOTAL_XARTO, tmpTOTAL_OLIKA, _
                                          DECODE_EKDOSH.AUT_ASFAL_MODE.EKDOSH_MODE, My_ASFYDEKATESS, 0) Then
            Calculate_Asf = False
            Exit Function
        End If

        ' Each index of -1 means the matching cover code was not among the checked covers.
        Dim index_asf_uper As Short = -1
        Dim index_asf_uper_eidiko As Short = -1
        Dim jj As Short = -1
        j = -1
        ' The adjustment below runs only when My_ASFYSAE equals 1093.
        If My_ASFYSAE = 1093 Then
            If Not IsNothing(ASFALIZOMENH_AJIA) Then
                clcount = 0
                ' Maps cover codes to positions among the checked rows. Codes 2 and 22 share one
                ' index, and 7, 17, 107 and 117 share another, so when several of a group are
                ' checked the one lower in the list wins.
                For i = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                    If lvw_CAR_ASF_KALYPS.Items(i).Checked Then
                        If CDec(lvw_CAR_ASF_KALYPS.Items(i).Text) = 2 Then
                            index_asf_uper = clcount
                        End If
                        If CDec(lvw_CAR_ASF_KALYPS.Items(i).Text) = 22 Then
                            index_asf_uper = clcount
                        End If
                        If CDec(lvw_CAR_ASF_KALYPS.Items(i).Text) = 90 Then
                            jj = clcount
                        End If
                        If CDec(lvw_CAR_ASF_KALYPS.Items(i).Text) = 7 Then
                            index_asf_uper_eidiko = clcount
                        End If
                        If CDec(lvw_CAR_ASF_KALYPS.Items(i).Text) = 17 Then
                            index_asf_uper_eidiko = clcount
                        End If
                        If CDec(lvw_CAR_ASF_KALYPS.Items(i).Text) = 107 Then
                            index_asf_uper_eidiko = clcount
                        End If
                        If CDec(lvw_CAR_ASF_KALYPS.Items(i).Text) = 117 Then
                            index_asf_uper_eidiko = clcount
                        End If
                        If CDec(lvw_CAR_ASF_KALYPS.Items(i).Text) = 11 Then
                            j = clcount
                        End If
                        clcount = clcount + 1
                    End If
                Next
                If index_asf_uper <> -1 And jj <> -1 Then
                    ' Moves the code 90 value into the code 2 or 22 slot and zeroes its own slot.
                    ' For example, 10000 and 2000 become 12000 and 0, so the total shown across
                    ' covers is unchanged.
                    ASFALIZOMENH_AJIA(index_asf_uper) = ASFALIZOMENH_AJIA(index_asf_uper) + ASFALIZOMENH_AJIA(jj)
                    ASFALIZOMENH_AJIA(jj) = 0
                End If
                If index_asf_uper_eidiko <> -1 And j <> -1 Then
                    ' The code 11 cover shows the same net amount as the checked special cover (7,
                    ' 17, 107 or 117). The value is copied, not moved.
                    KATH_ASFAL(j) = KATH_ASFAL(index_asf_uper_eidiko)
                End If
            End If

        End If

        If Not IsNothing(ASFALIZOMENH_AJIA) Then
            clcount = 0
            For i = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                If lvw_CAR_ASF_KALYPS.Items(i).Checked Then
                    ' The calculated value overwrites column 3 of each checked cover, and the
                    ' analysis rows below copy it from there.
                    lvw_CAR_ASF_KALYPS.Items(i).SubItems(3).Text = number_format(ASFALIZOMENH_AJIA(clcount), 2, 10, 1)
                    clcount = clcount + 1
                End If
            Next
            ' This label is set from the checked count of the list view itself, not from clcount.
            lbl_CAR_ASF_PLHTH_KALYPS.Text = lvw_CAR_ASF_KALYPS.CheckedItems.Count
            lbl_CAR_ASF_OXHM_OLIKA.Text = number_format(tmpTOTAL_OLIKA, 2, 11, 1)
            ' Rounding happens after the gross total is shown. When ASFALIZOMENH_AJIA is Nothing
            ' this block is skipped, and the analysis shows the unrounded net total.
            tmpTOTAL_KATH = My_Rounding(tmpTOTAL_KATH, 2, True)
            lbl_CAR_ASF_OXHM_KATHARA.Text = number_format(tmpTOTAL_KATH, 2, 11, 1)
        End If
        lvw_CAR_ASF_ANAL.Items.Clear()
        clcount = 0
        ' Builds one analysis row per checked cover, in the same order and with the same clcount
        ' indexing as the result arrays.
        For i = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            If lvw_CAR_ASF_KALYPS.Items(i).Checked Then
                lvw_CAR_ASF_ANAL.Items.Add(lvw_CAR_ASF_KALYPS.Items(i).Text)
                lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(lvw_CAR_ASF_KALYPS.Items(i).SubItems(1).Text)
                lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(lvw_CAR_ASF_KALYPS.Items(i).SubItems(2).Text)
                ' Subitems are appended in sequence, so if any result array is Nothing its column
                ' is skipped and the later values move one column to the left.
                If Not IsNothing(KATH_ASFAL) Then
                    lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(KATH_ASFAL(clcount), 2, 10, 1))
                End If
                If Not IsNothing(EKPTOSI) Then
                    lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(EKPTOSI(clcount), 2, 7, 1))
                End If
                If Not IsNothing(EPIVARINSI) Then
                    lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(EPIVARINSI(clcount), 2, 7, 1))
                End If
                lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(lvw_CAR_ASF_KALYPS.Items(i).SubItems(3).Text)
                lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(lvw_CAR_ASF_KALYPS.Items(i).SubItems(4).Text)
                ' The Tag is carried across so the analysis row refers to the same object as the
                ' cover row it came from.
                lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).Tag = lvw_CAR_ASF_KALYPS.Items(i).Tag
                clcount = clcount + 1
            End If
        Next

        ' Each summary row has an empty first column and four empty subitems. The label goes in
        ' the sixth column, the amount in the seventh, and an empty eighth column matches the
        ' width of a full cover row. Red text sets these rows apart from the covers.
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΚΑΘΑΡΑ:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_KATH, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = Color.Red

        ' The charge total returned by the calculation, in the same row layout.
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΔΙΚΑΙΩΜΑ:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_DIKEO, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = Color.Red

        ' The 10% tax line, from tmpTOTAL_FKE_DEKA.
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΦΚΕ 10%:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_FKE_DEKA, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = Color.Red

        ' The 20% tax line, from tmpTOTAL_FKE_EIKOSI.
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΦΚΕ 20%:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_FKE_EIKOSI, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = Color.Red

        ' The Τ.Ε.Ο. line, from tmpTOTAL_TEOAY.
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("Τ.Ε.Ο.:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_TEOAY, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = Color.Red

        ' The supplementary charge line, from tmpTOTAL_EPIKU.
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΕΠΙΚΟΥΡΙΚΟ:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_EPIKU, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = Color.Red

        ' The stamp duty line, from tmpTOTAL_XARTO.
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΧΑΡΤΟΣΗΜΟ:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_XARTO, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = Color.Red

        ' The grand total, from tmpTOTAL_OLIKA. It is the same value shown in
        ' lbl_CAR_ASF_OXHM_OLIKA but formatted to width 10 instead of 11.
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΟΛΙΚΑ:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_OLIKA, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = Color.Red

        ' Reached only after validation, input parsing and the calculation have all succeeded.
        ' Every other exit returns False.
        Return True
    End Function
End Class
