' Computes the premium for every checked cover in the form's cover list, writes the results back
' into that list, and builds a per-cover analysis list with a block of totals at its end.
' Calculate_Asf first validates the form and then packs the checked cover, discount and surcharge
' rows into arrays. Position k in each array belongs to the k-th checked row, so every loop below
' must skip unchecked rows in the same order for positions to line up. Per-cover right and FKE
' amounts go into the class fields SkaDikeo and SkaFKE, and the rest is passed to
' Calculate_Asfalistra. The arrays and tmpTOTAL_* totals it fills back are then shown in the cover
' list, the total labels and the analysis list.
Imports SYSARIX.PROT_COMMON

Partial Public Class frm_PYRSYNTOMH_NEW
    Inherits System.Windows.Forms.Form

#Region "Calcualte Asfalistra"
    ''' <summary>
    ''' Returns False when validation or the premium calculation fails, and True once the cover
    ''' list, labels and analysis list have been refreshed. The results stay on the form, in
    ''' SkaDikeo, SkaFKE and the tmpTOTAL_* fields, for other code to read.
    ''' </summary>
    Private Function Calculate_Asf() As Boolean
        ' The result labels and the analysis list are emptied before validation, so a failed run
        ' never leaves figures from an earlier calculation on screen.
        lbl_PYR_ASF_PLHTH_KALYPS.Text = "" : lbl_PYR_ASF_OXHM_OLIKA.Text = "" : lbl_PYR_ASF_OXHM_KATHARA.Text = ""
        lvw_PYR_ASF_ANAL.Items.Clear()
        ' Each a_* and i_* array below is sized to the number of checked cover rows. Element k
        ' holds the values of the k-th checked row, not of list row k.
        Dim a_Oxhm_MhKn() As Long
        Dim a_In_Olika() As Decimal
        Dim a_In_Pososto() As Decimal
        Dim i_EtosArc As Short
        Dim i2 As Short
        Dim a_In_Kathari() As Decimal
        Dim a_In_Fke() As Decimal
        Dim a_Ekptoseis() As DECODE_EKDOSH.Ekpt_Rec
        Dim a_Epivarinseis() As DECODE_EKDOSH.Epiv_Rec
        Dim i As Short
        Dim i_lenmhn() As Short
        Dim a_Kathysteriseis() As Decimal
        Dim a_Oxhm_Olika() As Decimal
        Dim a_Oxhm_Pososto() As Decimal
        Dim a_Oxhm_Kathari() As Decimal
        Dim a_Fkes20() As Decimal
        Dim i_Paketa() As Short
        Dim i_Fortia() As Short
        Dim a_Y_Eidos_Hm_Apodoxhs() As String
        Dim a_Y_Poso() As Decimal
        ' Filled by Find_PyrKalypsh_Details for each cover and copied into SkaDikeo and SkaFKE.
        Dim la_dikeo As Decimal, la_fke As Decimal
        Dim l_rythms_katav As Boolean
        Dim i_Deikths_paketou As Short


        ' Validation runs before any array is sized, so a rejected form returns False with nothing
        ' passed on to the calculation.
        If Not Validations_ForTimologisi() Then Return False

        ' Each ReDim drops the previous array, so once the loop ends each array has one element
        ' per checked row. For example, 3 checked rows leave upper bound 2. With no checked row
        ' the arrays stay Nothing. The values are filled in by the later loop.
        i = 0
        For i2 = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
            If lvw_PYR_ASF_KALYPS.Items(i2).Checked Then
                ReDim i_lenmhn(i)
                ReDim a_Oxhm_MhKn(i)
                ReDim a_In_Olika(i)
                ReDim a_In_Pososto(i)
                ReDim a_In_Kathari(i)
                ReDim a_In_Fke(i)
                ReDim i_Paketa(i)
                ReDim i_Fortia(i)
                ReDim a_Y_Eidos_Hm_Apodoxhs(i)
                ReDim a_Y_Poso(i)
                ' SkaDikeo and SkaFKE are class fields rather than locals, so they are resized
                ' here and the values written below outlive this call.
                ReDim SkaDikeo(i)
                ReDim SkaFKE(i)
                i = i + 1
            End If
        Next

        '----- ΚΑΝΕ REDIM TOUS ΠΙΝΑΚΕΣ ΓΙΑ ΕΚΠΤΩΣΕΙΣ ΠΟΥ ΔΗΜΙΟΥΡΓΗΘΗΚΑΝ
        i = 0
        ' Sizes the discount array to the number of checked discount rows in the same way. With
        ' none checked it stays Nothing and is passed on as Nothing.
        For i2 = 0 To lvw_PYR_ASF_EKPTOS.Items.Count - 1
            If lvw_PYR_ASF_EKPTOS.Items(i2).Checked Then
                ReDim a_Ekptoseis(i)
                i = i + 1
            End If
        Next

        '----- ΚΑΝΕ REDIM TOUS ΠΙΝΑΚΕΣ ΓΙΑ ΕΠΙΒΑΡΥΝΣΕΙΣ ΠΟΥ ΔΗΜΙΟΥΡΓΗΘΗΚΑΝ
        i = 0
        ' Sizes the surcharge array to the number of checked surcharge rows. With none checked it
        ' stays Nothing and is passed on as Nothing.
        For i2 = 0 To lvw_PYR_ASF_EPIVAR.Items.Count - 1
            If lvw_PYR_ASF_EPIVAR.Items(i2).Checked Then
                ReDim a_Epivarinseis(i)
                i = i + 1
            End If
        Next

        '----- ΔΗΜΙΟΥΡΓΗΣΕ TA a_ ΓΙΑ ΤΙΣ ΕΠΙΛΕΓΜΕΝΕΣ ΚΑΛΥΨΕΙΣ
        i = 0
        ' i counts only checked rows and i2 walks every row, so a_*(i) lines up with the arrays
        ' sized above.
        For i2 = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
            If lvw_PYR_ASF_KALYPS.Items(i2).Checked Then
                ' The row's main text is the cover code. It is parsed through Decimal and then
                ' narrowed to Short, so "12" gives 12.
                i_lenmhn(i) = CShort(CDec(lvw_PYR_ASF_KALYPS.Items(i2).Text))
                a_Oxhm_MhKn(i) = CLng(CDec(lvw_PYR_ASF_KALYPS.Items(i2).SubItems.Item(4).Text))
                ' Columns 5 to 8 hold gross, percentage, net and FKE. They are converted
                ' implicitly from their text, and they are the same columns this method overwrites
                ' with computed values further down. A second run therefore starts from the
                ' previous results.
                a_In_Olika(i) = lvw_PYR_ASF_KALYPS.Items(i2).SubItems.Item(5).Text
                a_In_Pososto(i) = lvw_PYR_ASF_KALYPS.Items(i2).SubItems.Item(6).Text
                a_In_Kathari(i) = lvw_PYR_ASF_KALYPS.Items(i2).SubItems.Item(7).Text
                a_In_Fke(i) = lvw_PYR_ASF_KALYPS.Items(i2).SubItems.Item(8).Text

                a_Y_Eidos_Hm_Apodoxhs(i) = ""
                a_Y_Poso(i) = 0
                ' A description whose first character is "!" marks the cover. Only then is the
                ' amount typed in column 9 passed as a_Y_Poso. Every other cover passes an empty
                ' mark and 0.
                If Trim(Mid(lvw_PYR_ASF_KALYPS.Items(i2).SubItems.Item(1).Text, 1, 1)) = "!" Then
                    a_Y_Eidos_Hm_Apodoxhs(i) = "!"
                    If lvw_PYR_ASF_KALYPS.Items(i2).SubItems.Item(9).Text.Trim <> "" Then
                        a_Y_Poso(i) = lvw_PYR_ASF_KALYPS.Items(i2).SubItems.Item(9).Text.Trim
                    End If
                End If

                ' These locals are reset for each cover and filled by Find_PyrKalypsh_Details. Of
                ' them, only l_rythms_katav, la_dikeo and la_fke are used afterwards in this
                ' method.
                Dim ls_Perigr As String = ""
                Dim ls_Plat As String = ""
                Dim l_plat_code As Long = 0
                Dim l_asf_sy_ma_ce As Long = 0
                Dim l_kind_plish As Long = 0
                Dim ls_code_st_syn As String = ""
                Dim l_kind_apth As Decimal = 0
                Dim l_kind_fzm As Decimal = 0
                Dim l_kind_fgp As Decimal = 0
                Dim ls_code_lfpa As String = ""
                Dim la_oxhmata As Decimal = 0
                Dim la_plhroma As Decimal = 0
                Dim l_pososto_exc As Decimal = 0
                Dim ls_pososto_exc As String = ""
                Dim l_pososto_eleft As Decimal = 0
                Dim l_posostofpa As Decimal = 0
                Dim l_pososto_epit As Decimal = 0
                Dim ls_code_epit As String = ""
                Dim l_posostoeleft As Decimal = 0
                Dim l_poso_epit As Decimal = 0
                Dim l_deductible As Decimal = 0
                Dim ln_deduct_ekp As Short = 0
                Dim l_ex_perif As Short = 0
                Dim l_idiot_xaraktir As Short = 0
                Dim lb_espa_nosip As Boolean = False
                Dim ls_hm_enarksis As String = ""
                Dim ls_Afm As String = ""
                Dim l_periodik As Boolean = False
                Dim l_die_paral_kyrioys_sk As Short = 0
                Dim l_ar_prakt_dikeo As Integer = 0
                Dim l_low_limit As Boolean = False
                Dim l_ar_diavithm As Short = 0
                Dim l_reserves As Boolean = False
                Dim l_pososto_eleften As Decimal = 0
                Dim l_tropos_plhr As Short = 0
                Dim l_ar_doseon As Short = 0
                Dim l_deik_mikto_skafos As Boolean = False
                Dim l_desmos_mikto_skafos As Boolean = False
                Dim l_koef_prosaugkr As Boolean = False
                Dim la_pososto_voith As Decimal = 0
                Dim l_k1_teliko As Boolean = False
                Dim l_k2_teliko As Boolean = False
                Dim l_k1_comp As Boolean = False
                Dim l_k1_coll As Boolean = False
                Dim l_calculate_k1 As Boolean = False
                Dim l_calculate_k2 As Boolean = False
                Dim l_diakina_lv_hull As Boolean = False
                Dim l_ektos_orion As Boolean = False
                Dim l_prosthetos As Boolean = False
                Dim l_oloklhrwsh As Boolean = False
                Dim l_ypologismos As Boolean = False
                Dim l_epanalhpsh As Boolean = False

                ' Looks up the stored settings of this cover code for DIAFKLADOS. The call reads
                ' the code again from the row text rather than from i_lenmhn(i).
                Find_PyrKalypsh_Details(DIAFKLADOS, CShort(CDec(lvw_PYR_ASF_KALYPS.Items(i2).Text)), ls_Perigr, ls_Plat, l_plat_code, l_asf_sy_ma_ce, l_kind_plish, _
                                        ls_code_st_syn, l_kind_apth, l_kind_fzm, l_kind_fgp, ls_code_lfpa, la_oxhmata, la_plhroma, _
                                        l_pososto_exc, ls_pososto_exc, l_pososto_eleft, l_posostofpa, l_pososto_epit, ls_code_epit, l_posostoeleft _
                                        , l_poso_epit, l_deductible, ln_deduct_ekp, l_ex_perif, l_idiot_xaraktir, lb_espa_nosip, l_rythms_katav, la_dikeo, la_fke _
                                        , ls_hm_enarksis, ls_Afm, l_periodik, l_die_paral_kyrioys_sk, l_ar_prakt_dikeo, l_low_limit, _
                                        l_ar_diavithm, l_reserves, l_pososto_eleften, l_tropos_plhr, l_ar_doseon, l_deik_mikto_skafos _
                                        , l_desmos_mikto_skafos, l_koef_prosaugkr, la_pososto_voith, l_k1_teliko, l_k2_teliko, l_k1_comp, l_k1_coll _
                                        , l_calculate_k1, l_calculate_k2, l_diakina_lv_hull, l_ektos_orion, l_prosthetos, l_oloklhrwsh, l_ypologismos, l_epanalhpsh)

                ' When the returned flag is set, the right amount comes from the form's text box
                ' for every such cover. Otherwise it comes from the value stored for the cover.
                If l_rythms_katav Then
                    SkaDikeo(i) = txt_PYR_ASF_PRA_BAS_DIKEO.MyValue
                Else
                    SkaDikeo(i) = la_dikeo
                End If
                SkaFKE(i) = la_fke
                i = i + 1
            End If
        Next
        '----- ΦΤΙΆΞΕ ΤΗΝ ΤΑΞΙΝΟΜΗΜΕΝΗ ΣΕΙΡΑ ΤΩΝ ΠΙΝΑΚΩΝ ΤΗΣ DR_DECLARE
        i = 0
        For i2 = 0 To lvw_PYR_ASF_EKPTOS.Items.Count - 1
            If lvw_PYR_ASF_EKPTOS.Items(i2).Checked Then
                ' Discount code from the row text. The percentage and amount pass through CDec and
                ' back through CStr, so a non-numeric cell raises an error here instead of
                ' reaching the calculation. The expiry date in column 4 is converted with CTOS.
                a_Ekptoseis(i).Ekpt_Code = CShort(CDec(lvw_PYR_ASF_EKPTOS.Items(i2).Text))
                a_Ekptoseis(i).Ekpt_Pososto = CStr(CDec(lvw_PYR_ASF_EKPTOS.Items(i2).SubItems.Item(2).Text))
                a_Ekptoseis(i).Ekpt_Poso = CStr(CDec(lvw_PYR_ASF_EKPTOS.Items(i2).SubItems.Item(3).Text))
                a_Ekptoseis(i).Ekpt_Hm_Lhks = CTOS(lvw_PYR_ASF_EKPTOS.Items(i2).SubItems.Item(4).Text)
                i = i + 1
            End If
        Next
        i = 0
        For i2 = 0 To lvw_PYR_ASF_EPIVAR.Items.Count - 1
            If lvw_PYR_ASF_EPIVAR.Items(i2).Checked Then
                ' Surcharge rows are packed the same way as discounts: code, percentage and amount
                ' from columns 2 and 3, expiry date from column 4 through CTOS.
                a_Epivarinseis(i).Epiv_Code = CShort(CDec(lvw_PYR_ASF_EPIVAR.Items(i2).Text))
                a_Epivarinseis(i).Epiv_Pososto = CStr(CDec(lvw_PYR_ASF_EPIVAR.Items(i2).SubItems.Item(2).Text))
                a_Epivarinseis(i).Epiv_Poso = CStr(CDec(lvw_PYR_ASF_EPIVAR.Items(i2).SubItems.Item(3).Text))
                a_Epivarinseis(i).Epiv_Hm_Lhks = CTOS(lvw_PYR_ASF_EPIVAR.Items(i2).SubItems.Item(4).Text)
                i = i + 1
            End If
        Next

        '------ ΒΡΕΣ TO ΔΙΑΡΚΕΣ ΑΣΦΑΛΕΙΑΣ (PRIN 1999)
        If cmb_PYR_ASF_DIARK.SelectedIndex < 6 Then
            i_EtosArc = CShort(CDec(Mid(cmb_PYR_ASF_DIARK.Text.Trim, 1, 2)))
        Else
            i_EtosArc = 0
        End If

        '---- ANAHTHRIWSE TON DEIKTH PAKETOU GIA PERAIOTERW XEIRISMO TOYS STH EKTYPWSH
        If chk_PYR_ASF_PAKETO.Checked Then
            ' The package number is read from the fixed-width string of the selected package item,
            ' characters 205 to 209, trimmed and converted. With the package box unchecked, 0 is
            ' sent.
            i_Deikths_paketou = CShort(CDec(Trim(Mid(CStr(cmb_PYR_ASF_PAKETO.Items(cmb_PYR_ASF_PAKETO.SelectedIndex)), 205, 5))))
        Else
            i_Deikths_paketou = 0
        End If
        '--- ΥΠΟΛΟΓΙΣΕ ΤΟ ΑΣΦΑΛΙΣΤΡΟ

        If Not Calculate_Asfalistra(DIAFKLADOS, "ΤΕΧΝΙΚΩΝ ΑΣΦΑΛΙΣΕΩΝ", i_lenmhn, i_Deikths_paketou, SkaDikeo, _
                                          SkaFKE, CTOS(txt_PYR_ASF_HM_ENARKS.MyText), CTOS(txt_PYR_ASF_HM_LHKS.MyText), i_EtosArc, 0, 0, 0, _
                                          a_Oxhm_MhKn, My_ASFYSAE, a_Ekptoseis, a_Epivarinseis, CTOS(txt_PYR_ASF_HM_LHKS.MyText), _
                                          a_In_Olika, a_In_Pososto, a_In_Kathari, a_In_Fke, a_Kathysteriseis, _
                                          a_Oxhm_Olika, a_Oxhm_Pososto, a_Oxhm_Kathari, a_Fkes20, _
                                          tmpTOTAL_KATH, tmpTOTAL_DIKEO, _
                                          tmpTOTAL_FKE_DEKA, tmpTOTAL_FKE_DPENTE, tmpTOTAL_FKE_EIKOSI, tmpTOTAL_XARTO, tmpTOTAL_OLIKA, _
                                          DECODE_EKDOSH.AUT_ASFAL_MODE.EKDOSH_MODE, False, 0, "", "", i_Paketa, _
                                          i_Fortia, a_Y_Eidos_Hm_Apodoxhs, Nothing, 0, a_Y_Poso, 0, 0, 0, 0, 0, 0, "", False) Then Return False

        ' Column 9 gets each cover's net premium (0 if none came back). The totals and the minimum
        ' warning are refreshed only when a_Kathysteriseis came back.
        If Not IsNothing(a_Kathysteriseis) Then
            i = 0
            For i2 = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
                If lvw_PYR_ASF_KALYPS.Items(i2).Checked Then
                    Try
                        ' If a_Kathysteriseis has no element for this position, or formatting
                        ' fails, the cell is set to 0 instead of aborting the refresh.
                        lvw_PYR_ASF_KALYPS.Items(i2).SubItems.Item(9).Text = number_format(a_Kathysteriseis(i), 2, 10, 1)
                    Catch ex As Exception
                        lvw_PYR_ASF_KALYPS.Items(i2).SubItems.Item(9).Text = 0
                    End Try
                    i = i + 1
                End If
            Next
            ' Shows the number of checked covers, which is also the number of elements in each
            ' result array.
            lbl_PYR_ASF_PLHTH_KALYPS.Text = lvw_PYR_ASF_KALYPS.CheckedItems.Count
            lbl_PYR_ASF_OXHM_OLIKA.Text = number_format(tmpTOTAL_OLIKA, 2, 14, 1)
            ' The net total is rounded to 2 decimals in place, so the ΚΑΘΑΡΑ row built further
            ' down shows this rounded figure too.
            tmpTOTAL_KATH = My_Rounding(tmpTOTAL_KATH, 2, True)
            lbl_PYR_ASF_OXHM_KATHARA.Text = number_format(tmpTOTAL_KATH, 2, 11, 1)

            lblMINASF.Visible = False
            ' The notice appears only when the gross total is below 200. For example, 180 shows it
            ' and 200 hides it.
            If tmpTOTAL_OLIKA < 200 Then
                lblMINASF.Visible = True

            End If
        End If
        '----- Ta VAZW STIS GRAMMES POU AFORANE KALYPSEIS
        If Not IsNothing(a_Oxhm_Olika) Then
            i = 0
            For i2 = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
                If lvw_PYR_ASF_KALYPS.Items(i2).Checked Then
                    lvw_PYR_ASF_KALYPS.Items(i2).SubItems.Item(5).Text = number_format(a_Oxhm_Olika(i), 2, 10, 1)
                    i = i + 1
                End If
            Next
        End If

        If Not IsNothing(a_Oxhm_Pososto) Then
            i = 0
            For i2 = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
                If lvw_PYR_ASF_KALYPS.Items(i2).Checked Then
                    lvw_PYR_ASF_KALYPS.Items(i2).SubItems.Item(6).Text = number_format(a_Oxhm_Pososto(i), 5, 10, 1)
                    i = i + 1
                End If
            Next
        End If

        If Not IsNothing(a_Oxhm_Kathari) Then
            i = 0
            For i2 = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
                If lvw_PYR_ASF_KALYPS.Items(i2).Checked Then
                    lvw_PYR_ASF_KALYPS.Items(i2).SubItems.Item(7).Text = number_format(a_Oxhm_Kathari(i), 2, 7, 1)
                    i = i + 1
                End If
            Next
        End If


        If Not IsNothing(a_Fkes20) Then
            i = 0
            For i2 = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
                If lvw_PYR_ASF_KALYPS.Items(i2).Checked Then
                    lvw_PYR_ASF_KALYPS.Items(i2).SubItems.Item(8).Text = number_format(a_Fkes20(i), 2, 7, 1)
                    i = i + 1
                End If
            Next
        End If


        '------ GEMISE LVPAKETO
        If Not IsNothing(i_Paketa) And Not IsNothing(i_Fortia) Then
            i = 0
            For i2 = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
                If lvw_PYR_ASF_KALYPS.Items(i2).Checked Then
                    lvw_PYR_ASF_KALYPS.Items(i2).SubItems.Item(2).Text = NUMERIC_FUNCTIONS.STRZERO(i_Paketa(i), 2, "") & "/" & NUMERIC_FUNCTIONS.STRZERO(i_Fortia(i), 4, "")
                    i = i + 1
                End If
            Next
        End If

        ' Called after every result column of the cover list has been rewritten.
        FixKalypseisWidth()

        ' The analysis list is rebuilt from scratch, one row per checked cover followed by the
        ' totals rows.
        lvw_PYR_ASF_ANAL.Items.Clear()
        i = 0

        ' Each row holds code, description, column 4, then gross, net and FKE when those arrays
        ' exist, then columns 9 and 10 and the cover row's Tag. If an array is Nothing its cell is
        ' skipped, and every later value sits one column further left.
        For i2 = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
            If lvw_PYR_ASF_KALYPS.Items(i2).Checked Then
                lvw_PYR_ASF_ANAL.Items.Add(lvw_PYR_ASF_KALYPS.Items(i2).Text)
                lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add(lvw_PYR_ASF_KALYPS.Items(i2).SubItems.Item(1).Text)
                lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add(lvw_PYR_ASF_KALYPS.Items(i2).SubItems.Item(4).Text)
                If Not IsNothing(a_Oxhm_Olika) Then
                    lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(a_Oxhm_Olika(i), 2, 10, 1))
                End If
                If Not IsNothing(a_Oxhm_Kathari) Then
                    lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(a_Oxhm_Kathari(i), 2, 7, 1))
                End If
                If Not IsNothing(a_Fkes20) Then
                    lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(a_Fkes20(i), 2, 7, 1))
                End If
                lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add(lvw_PYR_ASF_KALYPS.Items(i2).SubItems.Item(9).Text)
                lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add(lvw_PYR_ASF_KALYPS.Items(i2).SubItems.Item(10).Text)
                lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).Tag = lvw_PYR_ASF_KALYPS.Items(i2).Tag
                i = i + 1
            End If
        Next

        ' Each totals row has five empty cells, a label in column 5 and the amount in column 6.
        ' Column 6 is where each cover row shows its column 9 value, so totals sit under the
        ' per-cover net premiums. The rows are coloured red to set them apart from the covers.
        lvw_PYR_ASF_ANAL.Items.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΚΑΘΑΡΑ:")
        ' tmpTOTAL_KATH was already rounded to 2 decimals above whenever a_Kathysteriseis came
        ' back.
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_KATH, 2, 10, 1))
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red

        lvw_PYR_ASF_ANAL.Items.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΔΙΚΑΙΩΜΑ:")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_DIKEO, 2, 10, 1))
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red

        lvw_PYR_ASF_ANAL.Items.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        ' The three FKE rows show the 10%, 15% and 20% totals separately, each from its own
        ' tmpTOTAL_FKE_* field as filled by Calculate_Asfalistra.
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΦΚΕ 10%:")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_FKE_DEKA, 2, 10, 1))
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red

        lvw_PYR_ASF_ANAL.Items.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΦΚΕ 15%:")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_FKE_DPENTE, 2, 10, 1))
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red

        lvw_PYR_ASF_ANAL.Items.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΦΚΕ 20%:")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_FKE_EIKOSI, 2, 10, 1))
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red

        lvw_PYR_ASF_ANAL.Items.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΧΑΡΤΟΣΗΜΟ:")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_XARTO, 2, 10, 1))
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red

        lvw_PYR_ASF_ANAL.Items.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        ' The gross total shown here is the same figure checked against 200 for the
        ' minimum-premium notice.
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΟΛΙΚΑ:")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_OLIKA, 2, 10, 1))
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_PYR_ASF_ANAL.Items(lvw_PYR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red

        ' True is reached only after the cover list, labels and analysis list are fully refreshed.
        Calculate_Asf = True
    End Function
#End Region

End Class
