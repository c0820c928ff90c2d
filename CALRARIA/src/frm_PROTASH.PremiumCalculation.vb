' Reads the coverage, discount and surcharge lists and the other inputs on the form, runs one
' calculation call, and writes the results back to the form. Calculate_Asf turns each checked list
' row into parallel arrays whose positions follow the order of checked rows. It passes these
' arrays to PROT_CAR_CALC_ASFAL.Calculate_Asfalistra, along with values cut from fixed-width combo
' item text. It then reads back per-coverage amounts and totals and makes code-specific
' adjustments when PROT_COMMON.My_ASFYSAE is 1093. Last, it rebuilds lvw_CAR_ASF_ANAL: one row per
' checked coverage, then eight red summary rows.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports ADODB

Partial Public Class frm_PROTASH
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False and stops early when validation fails, when a checked coverage has no capital,
    ''' or when the calculation call fails; otherwise it fills the labels and the analysis list and
    ''' returns True. In every case the outputs are cleared first, so a failed run shows no results.
    ''' </summary>
    Private Function Calculate_Asf() As Boolean
        Dim tmpKALYPS_POSO1() As Decimal
        Dim tmpDIARKEIA As Short
        Dim tmpKALYPS_POSO2() As Decimal
        Dim tmpEKPTOSEIS() As DECODE_EKDOSH.Ekpt_Rec
        Dim tmpKALYPS_POSO3() As Decimal
        Dim tmpEPIVARYNSEIS() As DECODE_EKDOSH.Epiv_Rec
        Dim tmpKALYPS_EPILOGH() As Short
        Dim tmpKALYPS_CODE() As Short
        Dim tmpASF_KALYPS() As Decimal
        Dim tmpKATH_KALYPS() As Decimal
        Dim tmpPOSOSTO1() As Decimal
        Dim tmpPOSOSTO2() As Decimal
        Dim tmpMHNYMA As String
        Dim tmpKALYPS_KEFALAIO() As Long
        Dim intPos2 As Short
        Dim intPos90 As Short
        Dim intI As Short
        Dim intPos7 As Short
        Dim intPos11 As Short
        Dim intN As Short
        Dim tmpMETAV_DIKEO As Decimal
        Dim tmpPAKETO As Short

        ' Clearing here, before any early return, stops figures from an earlier run from staying
        ' on screen when this run fails.
        lbl_CAR_ASF_PLHTH_KALYPS.Text = ""
        lbl_CAR_ASF_OXHM_OLIKA.Text = ""
        lbl_CAR_ASF_OXHM_KATHARA.Text = ""
        lvw_CAR_ASF_ANAL.Items.Clear()

        ' Validations_ForTimologisi runs before any list or combo is read, so a failed check exits
        ' before the conversions below are tried.
        If Not Validations_ForTimologisi() Then
            Return False
        End If

        ' For this value of My_ASFYSAE, FixEpiOriwnYdrog runs before the lists are read, so any
        ' change it makes to them is included in this calculation.
        If PROT_COMMON.My_ASFYSAE = 1093 Then
            FixEpiOriwnYdrog()
        End If

        ' Sizes each coverage array to the number of checked rows. ReDim without Preserve runs
        ' once per checked row, and the last one leaves an upper bound of count-1 (for example 3
        ' checked rows give bounds 0..2). With no checked rows the arrays stay Nothing.
        intN = 0
        For intI = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            If lvw_CAR_ASF_KALYPS.Items(intI).Checked Then
                ReDim tmpKALYPS_CODE(intN)
                ReDim tmpKALYPS_KEFALAIO(intN)
                ReDim tmpKALYPS_POSO1(intN)
                ReDim tmpKALYPS_POSO2(intN)
                ReDim tmpKALYPS_POSO3(intN)
                ReDim tmpKALYPS_EPILOGH(intN)
                intN += 1
            End If
        Next

        ' Sizes the discount array the same way: one element per checked discount row, or Nothing
        ' if none is checked.
        intN = 0
        For intI = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
            If lvw_CAR_ASF_EKPTOS.Items(intI).Checked Then
                ReDim tmpEKPTOSEIS(intN)
                intN += 1
            End If
        Next

        ' Sizes the surcharge array the same way from the checked surcharge rows.
        intN = 0
        For intI = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items(intI).Checked Then
                ReDim tmpEPIVARYNSEIS(intN)
                intN += 1
            End If
        Next

        ' Fills the arrays in checked-row order, so index intN matches the intN-th checked row.
        ' The result arrays read back later are indexed by the same counting.
        intN = 0
        For intI = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            If lvw_CAR_ASF_KALYPS.Items(intI).Checked Then
                tmpKALYPS_CODE(intN) = CShort(CDec(lvw_CAR_ASF_KALYPS.Items(intI).Text))
                ' A checked coverage whose capital column is blank or "0" ends the method with
                ' False before the calculation runs. The labels and the analysis list stay empty.
                If Trim(lvw_CAR_ASF_KALYPS.Items(intI).SubItems(2).Text) = "" Or Trim(lvw_CAR_ASF_KALYPS.Items(intI).SubItems(2).Text) = "0" Then
                    Return False
                End If
                ' The capital is parsed as Decimal and then converted to Long, so a fractional
                ' entry is rounded to a whole number.
                tmpKALYPS_KEFALAIO(intN) = CLng(CDec(lvw_CAR_ASF_KALYPS.Items(intI).SubItems(2).Text))
                tmpKALYPS_POSO1(intN) = 0
                tmpKALYPS_POSO2(intN) = 0
                tmpKALYPS_POSO3(intN) = 0
                ' A blank or "0" option column becomes 0; otherwise the trimmed text is parsed as
                ' a Short.
                If Not Trim(lvw_CAR_ASF_KALYPS.Items(intI).SubItems(4).Text) = "" And Not Trim(lvw_CAR_ASF_KALYPS.Items(intI).SubItems(4).Text) = "0" Then
                    tmpKALYPS_EPILOGH(intN) = CShort(CDec(Trim(lvw_CAR_ASF_KALYPS.Items(intI).SubItems(4).Text)))
                Else
                    tmpKALYPS_EPILOGH(intN) = 0
                End If
                intN += 1
            End If
        Next

        ' Each checked discount row supplies its code, percentage and amount. The percentage and
        ' amount are parsed as Decimal and then stored back as strings, so badly formed text fails
        ' here rather than inside the calculation.
        intN = 0
        For intI = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
            If lvw_CAR_ASF_EKPTOS.Items(intI).Checked Then
                tmpEKPTOSEIS(intN).Ekpt_Code = CShort(CDec(lvw_CAR_ASF_EKPTOS.Items(intI).Text))
                tmpEKPTOSEIS(intN).Ekpt_Pososto = CStr(CDec(lvw_CAR_ASF_EKPTOS.Items(intI).SubItems(2).Text))
                tmpEKPTOSEIS(intN).Ekpt_Poso = CStr(CDec(lvw_CAR_ASF_EKPTOS.Items(intI).SubItems(3).Text))
                ' Every entry gets the same eight-character expiry string; the list has no column
                ' for it.
                tmpEKPTOSEIS(intN).Ekpt_Hm_Lhks = "00000000"
                intN += 1
            End If
        Next

        ' Surcharges are built exactly like discounts, from the same column positions.
        intN = 0
        For intI = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items(intI).Checked Then
                tmpEPIVARYNSEIS(intN).Epiv_Code = CShort(CDec(lvw_CAR_ASF_EPIVAR.Items(intI).Text))
                tmpEPIVARYNSEIS(intN).Epiv_Pososto = CStr(CDec(lvw_CAR_ASF_EPIVAR.Items(intI).SubItems(2).Text))
                tmpEPIVARYNSEIS(intN).Epiv_Poso = CStr(CDec(lvw_CAR_ASF_EPIVAR.Items(intI).SubItems(3).Text))
                tmpEPIVARYNSEIS(intN).Epiv_Hm_Lhks = "00000000"
                intN += 1
            End If
        Next

        ' If neither duration radio button is checked, tmpDIARKEIA keeps its default of 0 and that
        ' value is passed on.
        If rdb_CAR_ASF_EKSAM.Checked Then
            tmpDIARKEIA = 6
        End If
        If rdb_CAR_ASF_ETHS.Checked Then
            tmpDIARKEIA = 12
        End If

        ' The package key is taken from characters 76 to 80 of the selected item text (Mid is
        ' 1-based), so the combo items must be fixed-width with the key in that slot. With the box
        ' unchecked, 0 is sent.
        If chk_CAR_ASF_PAKET.Checked Then
            tmpPAKETO = CShort(CDec(Trim(Mid(CStr(cmb_CAR_ASF_PAKET_KEY.Items(cmb_CAR_ASF_PAKET_KEY.SelectedIndex)), 76, 5))))
        Else
            tmpPAKETO = 0
        End If

        ' An empty combo gives 0. Otherwise the selected item is read, so a selection is expected
        ' whenever the list has items.
        If cmbMETAV_DIKEO.Items.Count = 0 Then
            tmpMETAV_DIKEO = 0
        Else
            tmpMETAV_DIKEO = CDec(cmbMETAV_DIKEO.Items(cmbMETAV_DIKEO.SelectedIndex))
        End If

        ' Dates are converted with CTOS. The location and usage keys are cut from characters 41–50
        ' and 101–110 of their combo items. The arrays and tmpTOTAL_* values listed after the
        ' inputs are read back below as the results. The tmpILIKIA_POS, tmpETHDIPL_POS and
        ' tmpTOTAL_* names are not declared in this method. A False result ends the method with
        ' the outputs still cleared.
        If Not PROT_CAR_CALC_ASFAL.Calculate_Asfalistra(tmpKALYPS_CODE, tmpPAKETO, tmpMETAV_DIKEO,
                DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText),
                DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_LHKS.MyText),
                tmpDIARKEIA,
                CShort(CDec(cmb_CAR_ASF_BM_BATH.Items(cmb_CAR_ASF_BM_BATH.SelectedIndex))),
                DATE_FUNCTIONS.CTOS(txt_ODHG1_HMGEN.MyText),
                DATE_FUNCTIONS.CTOS(txt_ODHG1_HM_ADEIAS.MyText),
                CShort(CDec(Trim(Mid(CStr(cmb_CAR_ASF_EDRA.Items(cmb_CAR_ASF_EDRA.SelectedIndex)), 41, 10)))),
                CShort(CDec(Trim(Mid(CStr(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex)), 101, 10)))),
                tmpKALYPS_KEFALAIO,
                CInt(CDec(txt_CAR_ASF_IPPOI.MyText)),
                CInt(CDec(txt_CAR_ASF_KYB.MyText)),
                CInt(CDec(txt_CAR_ASF_THESEIS.MyText)),
                Trim(txt_CAR_ASF_PROTO_ETOS.MyText),
                PROT_COMMON.My_ASFYSAE,
                tmpEKPTOSEIS, tmpEPIVARYNSEIS,
                chk_CAR_ASF_ADASM.Checked,
                tmpMHNYMA,
                tmpKALYPS_POSO1, tmpKALYPS_POSO2, tmpKALYPS_POSO3,
                tmpASF_KALYPS, tmpKATH_KALYPS, tmpPOSOSTO1, tmpPOSOSTO2,
                tmpILIKIA_POS, tmpETHDIPL_POS, tmpTOTAL_KATH, tmpTOTAL_DIKEO,
                tmpTOTAL_FKE_DEKA, tmpTOTAL_FKE_EIKOSI, tmpTOTAL_TEOAY, tmpTOTAL_EPIKU,
                tmpTOTAL_XARTO, tmpTOTAL_OLIKA,
                DECODE_EKDOSH.AUT_ASFAL_MODE.EKDOSH_MODE,
                tmpKALYPS_EPILOGH, 0D) Then
            Return False
        End If

        ' -1 means the code group was not found among the checked rows.
        intPos7 = -1
        intPos11 = -1
        intPos2 = -1
        intPos90 = -1

        ' Finds the positions of particular coverage codes, counting only checked rows, so each
        ' position indexes the result arrays directly. Codes 2 and 22 share one slot, and so do 7,
        ' 17, 107 and 117. If more than one code of a group is checked, the later row wins.
        If PROT_COMMON.My_ASFYSAE = 1093 AndAlso Not IsNothing(tmpASF_KALYPS) Then
            intN = 0
            For intI = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                If lvw_CAR_ASF_KALYPS.Items(intI).Checked Then
                    If CDec(lvw_CAR_ASF_KALYPS.Items(intI).Text) = 2 Then
                        intPos2 = intN
                    End If
                    If CDec(lvw_CAR_ASF_KALYPS.Items(intI).Text) = 22 Then
                        intPos2 = intN
                    End If
                    If CDec(lvw_CAR_ASF_KALYPS.Items(intI).Text) = 90 Then
                        intPos90 = intN
                    End If
                    If CDec(lvw_CAR_ASF_KALYPS.Items(intI).Text) = 7 Then
                        intPos7 = intN
                    End If
                    If CDec(lvw_CAR_ASF_KALYPS.Items(intI).Text) = 17 Then
                        intPos7 = intN
                    End If
                    If CDec(lvw_CAR_ASF_KALYPS.Items(intI).Text) = 107 Then
                        intPos7 = intN
                    End If
                    If CDec(lvw_CAR_ASF_KALYPS.Items(intI).Text) = 117 Then
                        intPos7 = intN
                    End If
                    If CDec(lvw_CAR_ASF_KALYPS.Items(intI).Text) = 11 Then
                        intPos11 = intN
                    End If
                    intN += 1
                End If
            Next
            ' When both the 2/22 group and code 90 are present, code 90's amount is added into the
            ' 2/22 row and code 90 is set to zero. Example: checked codes 2, 5, 90 with amounts
            ' 100, 30, 20 become 120, 30, 0.
            If Not (intPos2 = -1) And Not (intPos90 = -1) Then
                tmpASF_KALYPS(intPos2) = tmpASF_KALYPS(intPos2) + tmpASF_KALYPS(intPos90)
                tmpASF_KALYPS(intPos90) = 0
            End If
            ' When both the 7 group and code 11 are checked, code 11's net amount is overwritten
            ' with the value from the 7-group row.
            If Not (intPos7 = -1) And Not (intPos11 = -1) Then
                tmpKATH_KALYPS(intPos11) = tmpKATH_KALYPS(intPos7)
            End If
        End If

        ' Writes each coverage's amount into column 3 of its own checked row. This must happen
        ' before the analysis list is built, because that list copies column 3. If the array is
        ' Nothing, column 3 keeps its earlier text.
        If Not IsNothing(tmpASF_KALYPS) Then
            intN = 0
            For intI = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                If lvw_CAR_ASF_KALYPS.Items(intI).Checked Then
                    lvw_CAR_ASF_KALYPS.Items(intI).SubItems(3).Text = NUMERIC_FUNCTIONS.number_format(tmpASF_KALYPS(intN), 2, 10, 1)
                    intN += 1
                End If
            Next
            lbl_CAR_ASF_PLHTH_KALYPS.Text = CStr(lvw_CAR_ASF_KALYPS.CheckedItems.Count)
            lbl_CAR_ASF_OXHM_OLIKA.Text = NUMERIC_FUNCTIONS.number_format(tmpTOTAL_OLIKA, 2, 11, 1)
            ' The net total is rounded and stored back in tmpTOTAL_KATH, so the label and the
            ' summary row both show the rounded figure. This happens only when tmpASF_KALYPS is
            ' not Nothing.
            tmpTOTAL_KATH = NUMERIC_FUNCTIONS.My_Rounding(tmpTOTAL_KATH, 2, True)
            lbl_CAR_ASF_OXHM_KATHARA.Text = NUMERIC_FUNCTIONS.number_format(tmpTOTAL_KATH, 2, 11, 1)
        End If

        ' Each checked coverage becomes one analysis row with these columns: code, description,
        ' capital, net, two percentages, amount, option. The Tag is copied so each analysis row
        ' stays linked to its coverage row.
        lvw_CAR_ASF_ANAL.Items.Clear()
        intN = 0
        For intI = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            If lvw_CAR_ASF_KALYPS.Items(intI).Checked Then
                lvw_CAR_ASF_ANAL.Items.Add(lvw_CAR_ASF_KALYPS.Items(intI).Text)
                lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(lvw_CAR_ASF_KALYPS.Items(intI).SubItems(1).Text)
                lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(lvw_CAR_ASF_KALYPS.Items(intI).SubItems(2).Text)
                ' If one of these result arrays is Nothing, its column is skipped, and every later
                ' value in that row moves one column to the left.
                If Not IsNothing(tmpKATH_KALYPS) Then
                    lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(tmpKATH_KALYPS(intN), 2, 10, 1))
                End If
                If Not IsNothing(tmpPOSOSTO1) Then
                    lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(tmpPOSOSTO1(intN), 2, 7, 1))
                End If
                If Not IsNothing(tmpPOSOSTO2) Then
                    lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(tmpPOSOSTO2(intN), 2, 7, 1))
                End If
                ' Column 3 of the coverage row already holds the amount written above, so both
                ' lists show the same formatted figure.
                lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(lvw_CAR_ASF_KALYPS.Items(intI).SubItems(3).Text)
                lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(lvw_CAR_ASF_KALYPS.Items(intI).SubItems(4).Text)
                lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).Tag = lvw_CAR_ASF_KALYPS.Items(intI).Tag
                intN += 1
            End If
        Next

        ' Summary rows follow, each with four blank columns after the empty first cell. The
        ' caption lands in column 5 (the second percentage column) and the value in column 6 (the
        ' amount column), so each total sits under the per-coverage amounts.
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΚΑΘΑΡΑ:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(tmpTOTAL_KATH, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = Color.Red

        ' The tmpTOTAL_DIKEO row, labelled "ΔΙΚΑΙΩΜΑ:", has the same layout as the row above.
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΔΙΚΑΙΩΜΑ:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(tmpTOTAL_DIKEO, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = Color.Red

        ' The tmpTOTAL_FKE_DEKA row, labelled "ΦΚΕ 10%:", uses the same column layout.
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΦΚΕ 10%:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(tmpTOTAL_FKE_DEKA, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = Color.Red

        ' The tmpTOTAL_FKE_EIKOSI row, labelled "ΦΚΕ 20%:", uses the same column layout.
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΦΚΕ 20%:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(tmpTOTAL_FKE_EIKOSI, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = Color.Red

        ' The tmpTOTAL_TEOAY row, labelled "Τ.Ε.Ο.:", uses the same column layout.
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("Τ.Ε.Ο.:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(tmpTOTAL_TEOAY, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = Color.Red

        ' The tmpTOTAL_EPIKU row, labelled "ΕΠΙΚΟΥΡΙΚΟ:", uses the same column layout.
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΕΠΙΚΟΥΡΙΚΟ:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(tmpTOTAL_EPIKU, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = Color.Red

        ' The tmpTOTAL_XARTO row, labelled "ΧΑΡΤΟΣΗΜΟ:", uses the same column layout.
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΧΑΡΤΟΣΗΜΟ:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(tmpTOTAL_XARTO, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = Color.Red

        ' tmpTOTAL_OLIKA appears here and in lbl_CAR_ASF_OXHM_OLIKA, without the rounding step
        ' used for the net total.
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΟΛΙΚΑ:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(tmpTOTAL_OLIKA, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = Color.Red

        ' True is returned only after the calculation succeeded and both lists and all labels have
        ' been rewritten.
        Return True
    End Function

End Class
