' Computes the premium for the vehicle coverages ticked on this form and lays out a per-coverage
' and totals breakdown. Calculate_Asf validates the form. For one value of My_ASFYSAE it also adds
' automatic discounts and looks up the vehicle's group by make, model and horsepower. It then
' copies the checked rows of the coverage, discount and surcharge lists into parallel arrays and
' passes them to PROT_CAR_CALC_ASFAL.Calculate_Asfalistra, whose output arrays and tmpTOTAL_
' figures are read back afterwards. Every later step finds a coverage's slot by counting checked
' rows in list order, so the checked set must stay the same for the whole call; any failure jumps
' to Handle_Error and returns False.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports adodb
Partial Public Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when every step through the final summary rows has run, and each GoTo
    ''' Handle_Error leaves it False. The real results are not in the return value: they land in
    ''' column 3 of lvw_CAR_ASF_KALYPS, in the three total labels and in lvw_CAR_ASF_ANAL.
    ''' </summary>
    Private Function Calculate_Asf() As Boolean
        Dim Arxiko_Ilikia_Metrhths() As Decimal
        Dim Etos_Hm_Adeias_Odhghshs As Short
        Dim Arxiko_Ilikia_Dikeo() As Decimal
        ' One record per checked discount row, filled below with Ekpt_Code, Ekpt_Pososto,
        ' Ekpt_Poso and Ekpt_Hm_Lhks.
        Dim Ekptwseis_Asfal() As DECODE_EKDOSH.Ekpt_Rec
        Dim Arxiko_epiv_asfal_poso() As Decimal
        Dim Epiv_Asfal() As DECODE_EKDOSH.Epiv_Rec
        Dim epiv_asfal_poso() As Decimal
        Dim Ilikia_Dikeo() As Decimal
        Dim Ilikia_Metrhths() As Decimal

        ' asf_katigories and the Arxiko_ arrays are parallel: slot n belongs to the n-th checked
        ' row of lvw_CAR_ASF_KALYPS, counted from the top of the list.
        Dim asf_katigories() As Short
        Dim wrong_asf_katigories() As Short

        Dim Poso_Eksoflhshs() As Decimal
        ' Declared Long, unlike the Decimal arrays around it, so the amount text from column 2 is
        ' held as a whole number.
        Dim Arxiko_Poso_Eksoflhshs() As Long
        Dim mhnyma_Ypologismou As String

        Dim b, i As Short

        Dim paketoKalypsewn As Short

        Dim total_DOM_X_kalyptomena_DIKE As Decimal
        Dim total_axreiasto As Decimal

        Dim OxhmGroupID As Integer
        Dim OxhmBasikoKeyBM As Short

        Dim marka_aytos As String
        Dim montelo_aytos As String
        Dim ippoi_aytos As Decimal

        Dim hmGenAskis As String
        Dim hmLhksGenAskis As String
        Dim OxhmBaskey As Short
        Dim hmEgkrishs_Boithmatos As String
        Dim nomos_Boithmatos As Short
        Dim apofash_Boithmatos As String

        Dim can_go_next As Boolean

        ' The labels and the breakdown are cleared first, so a run that stops at Handle_Error
        ' leaves them blank rather than showing the previous result.
        With lbl_CAR_ASF_PLHTH_KALYPS : .Text = "" : End With
        With lbl_CAR_ASF_OXHM_OLIKA : .Text = "" : End With
        With lbl_CAR_ASF_OXHM_KATHARA : .Text = "" : End With

        lvw_CAR_ASF_ANAL.Items.Clear()

        ' No message is shown here when validation fails; the method just returns False.
        If Not Validations_ForTimologisi() Then
            Calculate_Asf = False
            GoTo Handle_Error
        End If

        ' The automatic discounts and the vehicle group lookup happen only when My_ASFYSAE is
        ' 1163. For any other value, control goes straight to Continue1.
        If My_ASFYSAE = 1163 Then
            ' These calls come before the discount and surcharge lists are read further down, so
            ' any rows they check or add take part in this same calculation.
            AytomEkptosEpivar("DIARK")
            AytomEkptosEpivar("KAUS")
            AytomEkptosEpivar("ILIKIAOXHM")
            AytomEkptosEpivar("IDIOT")
            AddEkptwseisYpallBRIVELIA()

            OxhmGroupID = 0
            total_axreiasto = 0
            marka_aytos = ""
            montelo_aytos = ""
            ippoi_aytos = 0
            ' Combo items are fixed-width text, and characters 101 to 110 hold the key. The slice
            ' is trimmed and converted to Short implicitly, which Option Strict Off allows; a
            ' slice that is not numeric throws.
            OxhmBasikoKeyBM = Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items.Item(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10))

            ' nomos_Boithmatos has no assignment before this call and is tested right after it, so
            ' the make and model checks below depend on what this call leaves in it.
            Call DECODE_EKDOSH.Find_Xrhsh_Details(OxhmBasikoKeyBM, "", 0, "", _
                                                   nomos_Boithmatos, "", "", 0, 0, 0, False)
            ' Called first with 0, 0 so this step runs even when the group lookup is skipped. A
            ' successful lookup calls it again below with the found ncap and esp values.
            AddEkptwseisNcapEspBRIVELIA(0, 0)
            If nomos_Boithmatos = 1 Then
                ' An empty make or model combo stops the run with a message and False.
                If cmb_CAR_ASF_MARKA.Items.Count = 0 Then
                    MessageBox.Show("Δεν έχετε επιλέξει έγκυρη Μάρκα Οχήματος!", "ΜΗ ΕΓΚΥΡΗ ΜΑΡΚΑ Ε.Ι.Χ.", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Calculate_Asf = False
                    GoTo Handle_Error
                End If
                If cmb_CAR_ASF_MODEL.Items.Count = 0 Then
                    MessageBox.Show("Δεν έχετε επιλέξει έγκυρο Μοντέλο Οχήματος!", "ΜΗ ΕΓΚΥΡΟ ΜΟΝΤΕΛΟ Ε.Ι.Χ.", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Calculate_Asf = False
                    GoTo Handle_Error
                End If
                ' Selecting the last model entry skips the group lookup and leaves total_axreiasto
                ' at 0. For example, with 12 models, SelectedIndex 11 takes this path.
                If cmb_CAR_ASF_MODEL.SelectedIndex = cmb_CAR_ASF_MODEL.Items.Count - 1 Then
                    total_axreiasto = 0
                Else
                    marka_aytos = cmb_CAR_ASF_MARKA.Text.Trim
                    montelo_aytos = cmb_CAR_ASF_MODEL.Text.Trim
                    ippoi_aytos = txt_CAR_ASF_IPPOI.MyText
                    ' The lookup key is the trimmed make and model texts plus the horsepower from
                    ' txt_CAR_ASF_IPPOI. On True, OxhmGroupID carries the group into the next
                    ' lookup.
                    If DECODE_EKDOSH.FindCarGroupID(marka_aytos, montelo_aytos, ippoi_aytos, OxhmGroupID) = True Then
                        Dim OxhmBasikoPaketoKeyBM As Short = 0

                        ' The package key, characters 76 to 80 of the selected package item,
                        ' narrows the group data lookup; 0 means no package.
                        If chk_CAR_ASF_PAKET.Checked = True Then
                            OxhmBasikoPaketoKeyBM = Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items.Item(cmb_CAR_ASF_PAKET_KEY.SelectedIndex), 76, 5))
                        Else
                            OxhmBasikoPaketoKeyBM = 0
                        End If
                        ' On True, ippoi_aytos as left by this call is written back to the
                        ' horsepower box. The engine call below reads that box through CInt.
                        If DECODE_EKDOSH.FindCarDataWithGroupID(OxhmGroupID, OxhmBasikoPaketoKeyBM, total_axreiasto, "", "", ippoi_aytos, 0, 0) = True Then
                            txt_CAR_ASF_IPPOI.MyText = ippoi_aytos
                            Dim ncap As Short = 0
                            Dim esp As Short = 0
                            FindNcapEspWithGroupIDPROT(OxhmGroupID, ncap, esp)
                            AddEkptwseisNcapEspBRIVELIA(ncap, esp)
                            ' The label sits right after these End Ifs, so this jump lands where
                            ' falling through would.
                            GoTo Continue1
                        Else
                            MessageBox.Show("Δεν βρέθηκαν ίπποι Ε.Ι.Χ. με αυτά τα δεδομένα!", "ΜΗ ΕΓΚΥΡΟ Ε.Ι.Χ. [1]", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                            Calculate_Asf = False
                            GoTo Handle_Error
                        End If
                    Else
                        MessageBox.Show("Δεν βρέθηκε Κωδικός Ε.Ι.Χ. με αυτά τα δεδομένα!", "ΜΗ ΕΓΚΥΡΟ Ε.Ι.Χ.[2]", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Calculate_Asf = False
                        GoTo Handle_Error
                    End If
                End If
            End If
        End If
Continue1:

        ' The three counting loops only size the arrays. Each ReDim without Preserve replaces the
        ' previous array, so only the last one counts, and its upper bound is the number of
        ' checked rows minus one. With three checked coverages the bounds go 0, 1, 2, ending with
        ' three slots; with none checked, the arrays stay Nothing.
        Dim count_asfalistres As Short
        count_asfalistres = 0
        For b = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            If lvw_CAR_ASF_KALYPS.Items.Item(b).Checked = True Then
                ReDim asf_katigories(count_asfalistres)
                ReDim Arxiko_Poso_Eksoflhshs(count_asfalistres)
                ReDim Arxiko_Ilikia_Dikeo(count_asfalistres)
                ReDim Arxiko_Ilikia_Metrhths(count_asfalistres)
                ReDim Arxiko_epiv_asfal_poso(count_asfalistres)
                ReDim wrong_asf_katigories(count_asfalistres)
                count_asfalistres = count_asfalistres + 1
            End If
        Next b

        Dim count_ekptoseis As Short
        count_ekptoseis = 0
        For b = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
            If lvw_CAR_ASF_EKPTOS.Items.Item(b).Checked = True Then
                ReDim Ekptwseis_Asfal(count_ekptoseis)
                count_ekptoseis = count_ekptoseis + 1
            End If
        Next b

        Dim count_epivarinseis As Short
        count_epivarinseis = 0
        For b = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items.Item(b).Checked = True Then
                ReDim Epiv_Asfal(count_epivarinseis)
                count_epivarinseis = count_epivarinseis + 1
            End If
        Next b

        ' The counter is reset so that this second pass fills slots in the same checked order the
        ' sizing pass counted.
        count_asfalistres = 0
        ' --------------------------------------------------------
        ' ΜΗΤΡΩΟ ΑΣΦΑΛΙΣΤΡΩΝ ΠΕΡΙΠΤΩΣΕΩΝ
        ' --------------------------------------------------------
        For b = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            If lvw_CAR_ASF_KALYPS.Items.Item(b).Checked = True Then
                asf_katigories(count_asfalistres) = lvw_CAR_ASF_KALYPS.Items.Item(b).Text
                ' Under My_ASFYSAE 1163, these six coverage codes have column 2 overwritten with a
                ' fixed amount. The higher amount is used when the start date text compares at or
                ' above the eight-digit literal, and any value there before is replaced.
                If My_ASFYSAE = 1163 Then
                    If lvw_CAR_ASF_KALYPS.Items.Item(b).Text = 101 Or lvw_CAR_ASF_KALYPS.Items.Item(b).Text = 131 Or _
                        lvw_CAR_ASF_KALYPS.Items.Item(b).Text = 102 Or lvw_CAR_ASF_KALYPS.Items.Item(b).Text = 132 Or _
                        lvw_CAR_ASF_KALYPS.Items.Item(b).Text = 201 Or lvw_CAR_ASF_KALYPS.Items.Item(b).Text = 202 Then
                        lvw_CAR_ASF_KALYPS.Items.Item(b).SubItems(2).Text = number_format(1000000, 0, 10, 1)   ' 1 ΕΚΑΤΟΜΜΥΡΙΟ ΕΥΡΩ
                        If CTOS(txt_CAR_ASF_HM_ENARKS.MyText) >= "20170101" Then
                            lvw_CAR_ASF_KALYPS.Items.Item(b).SubItems(2).Text = number_format(1220000, 0, 10, 1)   ' 1,22 ΕΚΑΤΟΜΜΥΡΙΑ ΕΥΡΩ
                        End If
                    End If
                End If

                ' A blank or "0" amount ends the calculation with False and no message. Any column
                ' 2 amounts already rewritten above stay on screen.
                If Trim(lvw_CAR_ASF_KALYPS.Items.Item(b).SubItems(2).Text) = "" Or Trim(lvw_CAR_ASF_KALYPS.Items.Item(b).SubItems(2).Text) = "0" Then
                    Calculate_Asf = False
                    GoTo Handle_Error
                Else
                    Arxiko_Poso_Eksoflhshs(count_asfalistres) = lvw_CAR_ASF_KALYPS.Items.Item(b).SubItems(2).Text
                End If
                Arxiko_Ilikia_Dikeo(count_asfalistres) = 0
                Arxiko_Ilikia_Metrhths(count_asfalistres) = 0
                Arxiko_epiv_asfal_poso(count_asfalistres) = 0
                ' The slot gets the column 4 code only when that column is non-blank and non-zero.
                ' Otherwise it gets 0, so the engine sees 0 for every coverage without a code.
                If Not Trim(lvw_CAR_ASF_KALYPS.Items.Item(b).SubItems(4).Text) = "" And Not Trim(lvw_CAR_ASF_KALYPS.Items.Item(b).SubItems(4).Text) = "0" Then
                    wrong_asf_katigories(count_asfalistres) = Trim(lvw_CAR_ASF_KALYPS.Items.Item(b).SubItems(4).Text)
                Else
                    wrong_asf_katigories(count_asfalistres) = 0
                End If
                count_asfalistres = count_asfalistres + 1
            End If
        Next b

        ' Discount rows are read only now, after the automatic additions above. Every discount is
        ' stored with "00000000" as its end date.
        count_ekptoseis = 0
        For b = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
            If lvw_CAR_ASF_EKPTOS.Items.Item(b).Checked = True Then
                Ekptwseis_Asfal(count_ekptoseis).Ekpt_Code = lvw_CAR_ASF_EKPTOS.Items.Item(b).Text
                ' Columns 2 and 3 go through CDec, so they must hold numeric text.
                Ekptwseis_Asfal(count_ekptoseis).Ekpt_Pososto = CDec(lvw_CAR_ASF_EKPTOS.Items.Item(b).SubItems(2).Text)
                Ekptwseis_Asfal(count_ekptoseis).Ekpt_Poso = CDec(lvw_CAR_ASF_EKPTOS.Items.Item(b).SubItems(3).Text)
                Ekptwseis_Asfal(count_ekptoseis).Ekpt_Hm_Lhks = "00000000"
                count_ekptoseis = count_ekptoseis + 1
            End If
        Next b

        ' Surcharges use the same layout as discounts: the code is in the item text, columns 2 and
        ' 3 are converted with CDec, and the end date is "00000000".
        count_epivarinseis = 0
        For b = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items.Item(b).Checked = True Then
                Epiv_Asfal(count_epivarinseis).Epiv_Code = lvw_CAR_ASF_EPIVAR.Items.Item(b).Text
                Epiv_Asfal(count_epivarinseis).Epiv_Pososto = CDec(lvw_CAR_ASF_EPIVAR.Items.Item(b).SubItems(2).Text)
                Epiv_Asfal(count_epivarinseis).Epiv_Poso = CDec(lvw_CAR_ASF_EPIVAR.Items.Item(b).SubItems(3).Text)
                Epiv_Asfal(count_epivarinseis).Epiv_Hm_Lhks = "00000000"
                count_epivarinseis = count_epivarinseis + 1
            End If
        Next b

        ' The value is three, six or twelve depending on the selected period button. If none of
        ' the three is checked, it stays at the Short default of 0.
        If rdb_CAR_ASF_TRIM.Checked = True Then Etos_Hm_Adeias_Odhghshs = 3
        If rdb_CAR_ASF_EKSAM.Checked = True Then Etos_Hm_Adeias_Odhghshs = 6
        If rdb_CAR_ASF_ETHS.Checked = True Then Etos_Hm_Adeias_Odhghshs = 12

        ' Same key slice as the package lookup above. It is read again here because that lookup
        ' runs only for My_ASFYSAE 1163.
        If chk_CAR_ASF_PAKET.Checked = True Then
            paketoKalypsewn = Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items.Item(cmb_CAR_ASF_PAKET_KEY.SelectedIndex), 76, 5))
        Else
            paketoKalypsewn = 0
        End If
        ' With no items the figure is 0; otherwise the selected item's text is converted
        ' implicitly to Decimal.
        If cmbMETAV_DIKEO.Items.Count = 0 Then
            total_DOM_X_kalyptomena_DIKE = 0
        Else
            total_DOM_X_kalyptomena_DIKE = cmbMETAV_DIKEO.Items.Item(cmbMETAV_DIKEO.SelectedIndex)
        End If

        ' Runs after every discount and surcharge row has been copied into the arrays. Whatever it
        ' changes in the lists therefore no longer affects what this call sends to the engine.
        Call RemoveUnusedAutomEkptosEpivar()
        hmGenAskis = CTOS(txt_CAR_ASF_HM_ENARKS.MyText)
        hmLhksGenAskis = CTOS(txt_CAR_ASF_HM_LHKS.MyText)
        OxhmBaskey = cmb_CAR_ASF_BM_BATH.Items.Item(cmb_CAR_ASF_BM_BATH.SelectedIndex)
        hmEgkrishs_Boithmatos = CTOS(txt_PEL_HMGEN.MyText)
        apofash_Boithmatos = CTOS(txt_PEL_HM_ADEIAS.MyText)
        ' nomos_Boithmatos is overwritten here with the first three characters of the selected
        ' cmb_CAR_ASF_EDRA item. The value used for the make and model checks above therefore
        ' never reaches the engine.
        nomos_Boithmatos = Trim(Mid(cmb_CAR_ASF_EDRA.Items.Item(cmb_CAR_ASF_EDRA.SelectedIndex), 1, 3))
        ' Recomputed because the earlier assignment happens only in the 1163 branch.
        OxhmBasikoKeyBM = Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items.Item(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10))

        ' The engine receives the parallel input arrays, the period, the keys and the vehicle
        ' figures taken from the text boxes with CInt. After it returns, Poso_Eksoflhshs,
        ' epiv_asfal_poso, Ilikia_Dikeo, Ilikia_Metrhths and the tmpTOTAL_ values (none declared
        ' in this method) are read. Any result other than True ends the run with False.
        If PROT_CAR_CALC_ASFAL.Calculate_Asfalistra(asf_katigories, paketoKalypsewn, total_DOM_X_kalyptomena_DIKE, hmGenAskis, hmLhksGenAskis, Etos_Hm_Adeias_Odhghshs, _
                OxhmBaskey, hmEgkrishs_Boithmatos, apofash_Boithmatos, nomos_Boithmatos, OxhmBasikoKeyBM, Arxiko_Poso_Eksoflhshs, _
                CInt(txt_CAR_ASF_IPPOI.MyText), CInt(txt_CAR_ASF_KYB.MyText), CInt(txt_CAR_ASF_THESEIS.MyText), Trim(txt_CAR_ASF_PROTO_ETOS.MyText), _
                My_ASFYSAE, Ekptwseis_Asfal, _
                Epiv_Asfal, _
                can_go_next, _
                mhnyma_Ypologismou, Arxiko_Ilikia_Dikeo, Arxiko_Ilikia_Metrhths, Arxiko_epiv_asfal_poso, _
                Poso_Eksoflhshs, epiv_asfal_poso, Ilikia_Dikeo, Ilikia_Metrhths, tmpILIKIA_POS, tmpETHDIPL_POS, _
                tmpTOTAL_KATH, tmpTOTAL_DIKEO, tmpTOTAL_FKE_DEKA, tmpTOTAL_FKE_EIKOSI, tmpTOTAL_TEOAY, tmpTOTAL_EPIKU, tmpTOTAL_XARTO, tmpTOTAL_OLIKA, _
                DECODE_EKDOSH.AUT_ASFAL_MODE.EKDOSH_MODE, _
                wrong_asf_katigories, total_axreiasto) <> True Then
            Calculate_Asf = False
            GoTo Handle_Error
        End If
        Dim AUTOKINHTA_AF1_k2 As Short
        Dim AUTOKINHTA_AF1_k90 As Short
        Dim AUTOKINHTA_AF1_k7 As Short
        Dim AUTOKINHTA_AF1_k11 As Short
        AUTOKINHTA_AF1_k2 = -1
        AUTOKINHTA_AF1_k90 = -1
        AUTOKINHTA_AF1_k7 = -1
        AUTOKINHTA_AF1_k11 = -1
        ' Amounts are regrouped among fixed coverage codes only for My_ASFYSAE 1093, and only when
        ' Poso_Eksoflhshs was filled.
        If My_ASFYSAE = 1093 Then
            If Not IsNothing(Poso_Eksoflhshs) Then
                count_asfalistres = 0
                For b = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                    If lvw_CAR_ASF_KALYPS.Items.Item(b).Checked = True Then
                        ' The k variables hold slots of the engine's arrays, counted over the
                        ' checked coverages. Codes 2 and 22 share one slot, as do 7, 17, 107 and 117.
                        If lvw_CAR_ASF_KALYPS.Items.Item(b).Text = 2 Then AUTOKINHTA_AF1_k2 = count_asfalistres
                        ' When more than one code of a group is checked, the later row in list
                        ' order wins. For example, checked rows 7 at slot 1 and 117 at slot 4
                        ' leave AUTOKINHTA_AF1_k7 at 4.
                        If lvw_CAR_ASF_KALYPS.Items.Item(b).Text = 22 Then AUTOKINHTA_AF1_k2 = count_asfalistres
                        If lvw_CAR_ASF_KALYPS.Items.Item(b).Text = 90 Then AUTOKINHTA_AF1_k90 = count_asfalistres
                        If lvw_CAR_ASF_KALYPS.Items.Item(b).Text = 7 Then AUTOKINHTA_AF1_k7 = count_asfalistres
                        If lvw_CAR_ASF_KALYPS.Items.Item(b).Text = 17 Then AUTOKINHTA_AF1_k7 = count_asfalistres
                        If lvw_CAR_ASF_KALYPS.Items.Item(b).Text = 107 Then AUTOKINHTA_AF1_k7 = count_asfalistres
                        If lvw_CAR_ASF_KALYPS.Items.Item(b).Text = 117 Then AUTOKINHTA_AF1_k7 = count_asfalistres
                        If lvw_CAR_ASF_KALYPS.Items.Item(b).Text = 11 Then AUTOKINHTA_AF1_k11 = count_asfalistres
                        count_asfalistres = count_asfalistres + 1
                    End If
                Next b
                ' The -1 start values mark codes not found. When both are checked, coverage 90's
                ' amount is folded into the 2/22 coverage, and 90 is then shown as zero.
                If Not AUTOKINHTA_AF1_k2 = -1 And Not AUTOKINHTA_AF1_k90 = -1 Then
                    ' For example, 120.00 in the 2/22 slot and 30.00 in the 90 slot become 150.00
                    ' and 0.00, so the sum across the two slots is unchanged.
                    Poso_Eksoflhshs(AUTOKINHTA_AF1_k2) = Poso_Eksoflhshs(AUTOKINHTA_AF1_k2) + Poso_Eksoflhshs(AUTOKINHTA_AF1_k90)
                    Poso_Eksoflhshs(AUTOKINHTA_AF1_k90) = 0
                End If
                ' The surcharge is copied only when both codes are checked.
                If Not AUTOKINHTA_AF1_k7 = -1 And Not AUTOKINHTA_AF1_k11 = -1 Then
                    ' The 11 slot's own surcharge is replaced, not added to.
                    epiv_asfal_poso(AUTOKINHTA_AF1_k11) = epiv_asfal_poso(AUTOKINHTA_AF1_k7)
                End If
            End If
        End If
        Dim AUTOKINHTA_AF1_k106 As Short
        Dim AUTOKINHTA_AF1_k116 As Short
        AUTOKINHTA_AF1_k106 = -1
        AUTOKINHTA_AF1_k116 = -1
        ' Same pattern for 1163. Codes 106 to 111 share one slot, with the last checked of them
        ' winning, and that slot's surcharge replaces coverage 116's when both are present.
        If My_ASFYSAE = 1163 Then
            If Not IsNothing(Poso_Eksoflhshs) Then
                count_asfalistres = 0
                For b = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                    If lvw_CAR_ASF_KALYPS.Items.Item(b).Checked = True Then
                        If lvw_CAR_ASF_KALYPS.Items.Item(b).Text = 106 Then AUTOKINHTA_AF1_k106 = count_asfalistres
                        If lvw_CAR_ASF_KALYPS.Items.Item(b).Text = 107 Then AUTOKINHTA_AF1_k106 = count_asfalistres
                        If lvw_CAR_ASF_KALYPS.Items.Item(b).Text = 108 Then AUTOKINHTA_AF1_k106 = count_asfalistres
                        If lvw_CAR_ASF_KALYPS.Items.Item(b).Text = 109 Then AUTOKINHTA_AF1_k106 = count_asfalistres
                        If lvw_CAR_ASF_KALYPS.Items.Item(b).Text = 110 Then AUTOKINHTA_AF1_k106 = count_asfalistres
                        If lvw_CAR_ASF_KALYPS.Items.Item(b).Text = 111 Then AUTOKINHTA_AF1_k106 = count_asfalistres
                        If lvw_CAR_ASF_KALYPS.Items.Item(b).Text = 116 Then AUTOKINHTA_AF1_k116 = count_asfalistres
                        count_asfalistres = count_asfalistres + 1
                    End If
                Next b
                If Not AUTOKINHTA_AF1_k106 = -1 And Not AUTOKINHTA_AF1_k116 = -1 Then
                    epiv_asfal_poso(AUTOKINHTA_AF1_k116) = epiv_asfal_poso(AUTOKINHTA_AF1_k106)
                End If
            End If
        End If

        ' Each engine amount is written into column 3 of its checked row, matched by checked
        ' order.
        If Not IsNothing(Poso_Eksoflhshs) Then
            count_asfalistres = 0
            For b = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                If lvw_CAR_ASF_KALYPS.Items.Item(b).Checked = True Then
                    ' If indexing or formatting fails, for example when the engine array has fewer
                    ' slots than there are checked rows, the cell shows 0 and the run goes on.
                    Try
                        lvw_CAR_ASF_KALYPS.Items.Item(b).SubItems(3).Text = number_format(Poso_Eksoflhshs(count_asfalistres), 2, 10, 1)
                    Catch ex As Exception
                        lvw_CAR_ASF_KALYPS.Items.Item(b).SubItems(3).Text = 0
                    End Try
                    count_asfalistres = count_asfalistres + 1
                End If
            Next b
            ' -----------------------------------------------------------------------------
            ' ------------ ΜΕΙΩΣΗ ΤΟΥ ΚΑΘΑΡΟΥ ΠΟΣΟΥ, ΕΦΟΣΟΝ ΥΠΑΡΧΟΥΝ ΣΥΓΚΕΚΡΙΜΕΝΕΣ ΠΕΡΙΠΤΩΣΕΙΣ ΚΑΛΥΨΗΣ -----------
            ' -----------------------------------------------------------------------------
            If My_ASFYSAE = 1163 Then
                If Not IsNothing(Poso_Eksoflhshs) Then
                    Dim el_affordable As Short
                    Dim tot_axr As Decimal
                    el_affordable = 0
                    tot_axr = 0
                    ' The loop runs over the engine's array but reads asf_katigories with the same
                    ' index, so both must have one slot per checked coverage.
                    For i = 0 To UBound(Poso_Eksoflhshs)
                        Call DECODE_EKDOSH.Find_Kalypsh_Details(asf_katigories(i), _
                                                                "", "", 0, 0, 0, _
                                                                "", 0, 0, 0, _
                                                                "", 0, 0, 0, _
                                                                "", 0, 0, 0, _
                                                                "", 0, 0, 0, _
                                                                0, 0, "", _
                                                                False, False, 0, 0, 0, 0, "", _
                                                                False, False, False, False, 0, False, 0, _
                                                                False, False, False, False, False, False, _
                                                                False, False, False, False, False, False, _
                                                                0, 0, 0, False, _
                                                                el_affordable)
                        If el_affordable <> 0 Then
                            tot_axr = tot_axr + Poso_Eksoflhshs(i)
                        End If
                    Next
                    tmpTOTAL_KATH = tmpTOTAL_KATH - tot_axr
                End If
            End If


            ' --------------------------------------------------
            lbl_CAR_ASF_PLHTH_KALYPS.Text = lvw_CAR_ASF_KALYPS.CheckedItems.Count
            lbl_CAR_ASF_OXHM_OLIKA.Text = number_format(tmpTOTAL_OLIKA, 2, 11, 1)
            tmpTOTAL_KATH = My_Rounding(tmpTOTAL_KATH, 2, True)
            lbl_CAR_ASF_OXHM_KATHARA.Text = number_format(tmpTOTAL_KATH, 2, 11, 1)
        End If

        ' Runs after column 3 has received its new amounts.
        Call FixKalypseisWidth()

        ' ---------------------------
        ' ΕΚΤΥΠΩΣΗ ΑΝΑΛΥΤΙΚΟΥ ΚΟΣΤΟΥΣ
        ' ---------------------------
        lvw_CAR_ASF_ANAL.Items.Clear()
        count_asfalistres = 0
        For b = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            If lvw_CAR_ASF_KALYPS.Items.Item(b).Checked = True Then
                lvw_CAR_ASF_ANAL.Items.Add(lvw_CAR_ASF_KALYPS.Items.Item(b).Text)
                lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(lvw_CAR_ASF_KALYPS.Items.Item(b).SubItems(1).Text)
                lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(lvw_CAR_ASF_KALYPS.Items.Item(b).SubItems(2).Text)
                If Not IsNothing(epiv_asfal_poso) Then
                    lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(epiv_asfal_poso(count_asfalistres), 2, 10, 1))
                End If
                If Not IsNothing(Ilikia_Dikeo) Then
                    lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(Ilikia_Dikeo(count_asfalistres), 2, 7, 1))
                End If
                If Not IsNothing(Ilikia_Metrhths) Then
                    lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(Ilikia_Metrhths(count_asfalistres), 2, 7, 1))
                End If
                ' The column 3 amount and column 4 code come last. Copying the Tag keeps each
                ' breakdown row tied to the same tag as its source row.
                lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(lvw_CAR_ASF_KALYPS.Items.Item(b).SubItems(3).Text)
                lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(lvw_CAR_ASF_KALYPS.Items.Item(b).SubItems(4).Text)
                lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).Tag = lvw_CAR_ASF_KALYPS.Items.Item(b).Tag
                count_asfalistres = count_asfalistres + 1
            End If
        Next b
        ' Seven summary rows follow. Each has five blank cells, a caption, a two-decimal value and
        ' a trailing blank, so the value lands in the column that holds each coverage's amount
        ' when all three optional columns are present.
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΚΑΘΑΡΑ:")
        ' Uses the net total after the reduction and rounding above. The other summary values are
        ' shown as the engine left them.
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_KATH, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = Color.Black
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΔΙΚΑΙΩΜΑ:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_DIKEO, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = Color.Black
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΦΚΕ 10%:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_FKE_DEKA, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = Color.Black
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΦΚΕ 20%:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_FKE_EIKOSI, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = Color.Black
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("Τ.Ε.Ο.:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_TEOAY, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = Color.Black
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΕΠΙΚΟΥΡΙΚΟ:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_EPIKU, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = Color.Black
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΧΑΡΤΟΣΗΜΟ:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_XARTO, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = Color.Black
        lvw_CAR_ASF_ANAL.Items.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("ΟΛΙΚΑ:")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(number_format(tmpTOTAL_OLIKA, 2, 10, 1))
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add("")
        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = Color.Black

        ' Reached only after the whole breakdown has been built.
        Calculate_Asf = True

' Every jump here comes before any totals are shown and with the return value already False. A
' failed run therefore leaves the three labels and the breakdown empty, while whatever the earlier
' calls changed on the form stays.
Handle_Error:

    End Function

End Class
