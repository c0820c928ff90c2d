Imports ADODB
Partial Public Class frm_YGEIA_ASF
    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' Loads the coverages of the plan type TyposTimol from YGEIA_PLAN_KALYPS and applies the 1163
    ''' age limits. It then prices the coverages with the checked discounts and surcharges. When
    ''' SaveData is True, it stores report rows tagged with AsfCode. Returns False on failed
    ''' validation, a failed age limit, no coverages, or a failed calculation; otherwise True.
    ''' </summary>
    Private Function Calculate_Asf(ByVal TyposTimol As Short, ByVal AsfCode As Short, ByVal SaveData As Boolean) As Boolean


        ' Result arrays, passed unallocated to Calculate_Asfalistra.
        Dim APROSTHETA_TOTAL_KATH() As Decimal '        ΑΠΡΟΣΘΕΤΑ 
        ' Like APROSTHETA_TOTAL_KATH, this array is only handed to Calculate_Asfalistra; nothing
        ' in this method reads it after the call.
        Dim PROSTHETA_TOTAL_KATH() As Decimal '        ΠΡΟΣΘΕΤΑ
        ' EKPTWTIKA_TOTAL_KATH is passed right after PROSTHETA_TOTAL_KATH in the
        ' Calculate_Asfalistra call, and this method reads neither of them afterwards.
        Dim EKPTWTIKA_TOTAL_KATH() As Decimal '        ΕΚΠΤΩΤΙΚΑ

        ' TOTAL_DIKEO and TOTAL_FKE_DEKA are the per-coverage result arrays. The single totals
        ' this method stores, such as tmpTOTAL_OLIKA, are separate variables that are not declared
        ' in this method.
        Dim TOTAL_DIKEO() As Decimal '  ΑΚΑΘΑΡΙΣΤΟ
        ' Passed directly after TOTAL_DIKEO. Calculate_Asfalistra's argument order must match it
        ' exactly.
        Dim TOTAL_FKE_DEKA() As Decimal '  ΦΚΕ

        ' Sized from the checked discount and surcharge items further down. They stay Nothing when
        ' no item is checked.
        Dim EKDOSH_EKPTOSH() As DECODE_EKDOSH.Ekpt_Rec
        ' Sized by the surcharge pass and filled by the second surcharge pass, the same way as
        ' EKDOSH_EKPTOSH.
        Dim EPIVARINSH() As DECODE_EKDOSH.Epiv_Rec


        ' Parallel arrays: index n of each one belongs to the same loaded coverage.
        Dim arrPYR_KALYPSH() As Short
        ' Capital per coverage, declared Long. Most blocks copy PLAN_KEFAL from the table. The two
        ' DED blocks copy it from a text box, and APA copies p_kefal_APA. Index 0 is the capital
        ' written into the report row.
        Dim arrKEFALAIO() As Long
        ' Starts at 0 while loading. The pricing loop later overwrites it with KEFALAIO_PLAN as
        ' returned for that coverage.
        Dim arrTotKefal() As Decimal
        ' Set to 0 at load time and replaced in the pricing loop with tmpKatavallomena as it
        ' stands after that coverage's lookup.
        Dim arrKatavallomena() As Decimal
        ' Filled from tmpKatavallomenaXreos in the pricing loop, at the same index as
        ' arrKatavallomena.
        Dim arrKatavallomenaXreos() As Decimal
        ' Filled from tmpPososto in the pricing loop. Like the arrays above, Calculate_Asfalistra
        ' receives it together with arrTotKefal.
        Dim arrPososto() As Decimal
        ' arrANAFOR_KATHG, arrANAFOR_EKPTH and arrANAFOR are only ever set to 0 or "" here, once
        ' per loaded row, before being passed to Calculate_Asfalistra.
        Dim arrANAFOR_KATHG() As Short
        ' Kept the same length as arrPYR_KALYPSH so Calculate_Asfalistra sees one entry per
        ' coverage.
        Dim arrANAFOR_EKPTH() As Short
        ' String twin of the two Short arrays above, reset to "" for each loaded row.
        Dim arrANAFOR() As String
        ' Zeroed per row and passed near the end of the Calculate_Asfalistra argument list. This
        ' method does not read it afterwards.
        Dim arrAP_TOTAL_DIKEO() As Decimal

        ' PklCount plays three roles in turn: the loaded-row counter, the checked-item counter for
        ' the two list views, and the loop index of the pricing loop. Each role starts by
        ' resetting it to 0. i is the list-view index; as a Short it caps the index at 32767.
        Dim i, PklCount As Short

        ' tmpKEFALAIO and the other tmp values are declared outside the coverage loop and passed
        ' by reference, so they hold their last values from one coverage to the next.
        Dim tmpKEFALAIO As Long
        ' Updated by Find_PyrKalypsh_Details on each pass and copied into arrKatavallomena at the
        ' same index.
        Dim tmpKatavallomena As Decimal
        Dim tmpKatavallomenaXreos As Decimal
        Dim tmpPososto As Decimal
        ' Used for SkaDikeo only when tmpDikeoApoForma comes back False.
        Dim tmpDikeo As Decimal
        Dim tmpFKE As Decimal
        ' Decides per coverage whether SkaDikeo takes the form value p_dikeo or the looked-up
        ' tmpDikeo.
        Dim tmpDikeoApoForma As Boolean

        ' Filled by FindAsfHlikia. Only the first 1163 check reads it, and only when pp is 0.
        Dim ss As Short
        ' The whole-year figure used by every 1163 age check in the loading blocks.
        Dim pp As Short
        ' Filled by the same FindAsfHlikia call, but nothing in this method reads it.
        Dim kk As Short

        ' Explicit, although a Short local already starts at 0 on each call. ss and kk rely on
        ' that default.
        pp = 0
        ' Ages are computed first because every limit check below reads pp and ss. The date text
        ' goes through CTOS before the call.
        Call FindAsfHlikia(DATE_FUNCTIONS.CTOS(txt_PYR_ASF_HM_AGOR1_YGEIA.MyText), p_hmenarks, pp, ss, kk)


        ' Failing validation returns False before any age message is shown or any plan is loaded.
        If Validations_ForTimologisi() = False Then Return False
        ' Runs only for 1163 and only after validation passes. It runs on every calculation,
        ' including ones that later fail an age check.
        If My_ASFYSAE = 1163 Then AddEkptwseisYpallBRIVELIA()

        ' A client-side, forward-only, read-only recordset: each block reads PLAN_KALYPS and
        ' PLAN_KEFAL once, front to back.
        Dim rsTotalRecords As New ADODB.Recordset
        ' Every .Open below runs on this one recordset, so its settings apply to all the loading
        ' queries. The report rows use rsREPORTDATA instead, which is not set up in this method.
        With rsTotalRecords
            ' With a client-side cursor, the rows of each query are fetched into the recordset
            ' before the Do While loop walks them.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClientBatch
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            ' Set once. Each later .Open passes only SQL text, so all loading queries go to
            ' connSERVER.
            .ActiveConnection = connSERVER
            ' These two settings only concern caching and paging. The loops here move with
            ' MoveNext alone and never use AbsolutePage or PageCount.
            .CacheSize = 1
            ' PageSize affects only page navigation, which nothing in this method uses.
            .PageSize = 1
        End With

        ' Starts the append position for the loaded rows. A second block in the same call, such as
        ' the DED box next to the plain KatEfAsth box, continues at the index the first block
        ' stopped at instead of overwriting it.
        PklCount = 0
        ' Inside this With, .Open, .EOF, .Fields, .MoveNext and .Close all act on rsTotalRecords.
        With rsTotalRecords

            ' Runs only when a plan is picked (index 0 counts as none) and this call is for
            ' TypeNosokom. TyposTimol has one value per call, so only one plan type's blocks load
            ' rows. Only the paired KatEfAsth and KatEfMOA blocks can both add rows in the same
            ' call.
            If cmbNOSOKOM1_YGEIA.SelectedIndex > 0 And TyposTimol = CYDALIO.TypeNosokom Then
                ' Age limits apply only when My_ASFYSAE is 1163; any other value goes straight to
                ' the query. A failed limit shows its message and returns False before any row is
                ' loaded or saved.
                If My_ASFYSAE = 1163 Then
                    ' This lower limit is in months. pp is the whole-year figure and ss is checked
                    ' against the 6-month limit in the message. So pp = 0 with ss = 5 is rejected,
                    ' and pp = 0 with ss = 6 passes.
                    If pp = 0 And ss < 6 Then
                        ' MessageBox.Show waits until the dialog is closed, so the caller gets
                        ' False only after the user has dismissed the message.
                        MessageBox.Show("Προσοχή! Κατώτερη ηλικία ασφάλισης: 6 μηνών!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' This is the first loading block, so no recordset is open yet. Returning
                        ' also skips the SaveData step, so a rejected age leaves no report row.
                        Return False
                    End If
                    ' Item text is fixed-width: characters 1–150 hold the description and 151–153
                    ' the plan code, as the save step also assumes. Example: a description padded
                    ' to 150 characters followed by " 15" trims to "15", which gives plan code 15
                    ' and an upper age of 79.
                    If CDec(Trim(Mid(cmbNOSOKOM1_YGEIA.Items.Item(cmbNOSOKOM1_YGEIA.SelectedIndex), 151, 3))) = 15 Then
                        ' The limit is inclusive: 79 passes, 80 is rejected.
                        If pp > 79 Then
                            ' Example: pp = 80 with plan code 15 shows this message. pp = 79 goes
                            ' on to the query.
                            MessageBox.Show("Προσοχή! Ανώτερη ηλικία ασφάλισης: 79 ετών!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' AddEkptwseisYpallBRIVELIA has already been called for 1163 before
                            ' this return. Only the loading and saving are skipped.
                            Return False
                        End If
                    ElseIf CDec(Trim(Mid(cmbNOSOKOM1_YGEIA.Items.Item(cmbNOSOKOM1_YGEIA.SelectedIndex), 151, 3))) = 18 Or CDec(Trim(Mid(cmbNOSOKOM1_YGEIA.Items.Item(cmbNOSOKOM1_YGEIA.SelectedIndex), 151, 3))) = 19 Then
                        ' Plan codes 18 and 19 allow ages up to 64 inclusive; 65 is rejected.
                        If pp > 64 Then
                            ' The plan code is parsed twice in the ElseIf condition, and both
                            ' parses read the same characters 151–153 of the selected item.
                            MessageBox.Show("Προσοχή! Ανώτερη ηλικία ασφάλισης: 64 ετών!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' Same early exit as the other age checks: no query, no pricing, no
                            ' save.
                            Return False
                        End If
                    Else
                        ' Every other plan code uses MaxEthKatavolwvDed as its inclusive upper
                        ' limit.
                        If pp > MaxEthKatavolwvDed Then
                            ' Example: with pp one year above MaxEthKatavolwvDed, this message
                            ' appears. With pp equal to it, the check passes.
                            MessageBox.Show("Προσοχή! Ανώτερη ηλικία ασφάλισης: 60 ετών!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' Reached for every plan code other than 15, 18 and 19, for example
                            ' plan code 3.
                            Return False
                        End If
                    End If
                End If
                ' rsTotalRecords is reused by every block. It must be closed at the end of each
                ' block, because ADO will not open a recordset that is already open. Single quotes
                ' in the position text are doubled so it stays one SQL literal. The APALL text
                ' goes through CDec, so non-numeric input throws before the query runs.
                .Open("SELECT PLAN_KALYPS,PLAN_KEFAL " & _
                  "FROM   YGEIA_PLAN_KALYPS " & _
                  "WHERE  PLAN_TYPE = " & TypeNosokom & " " & _
                  "AND    PLAN_CODE = " & CDec(Trim(Mid(cmbNOSOKOM1_YGEIA.Items.Item(cmbNOSOKOM1_YGEIA.SelectedIndex), 151, 3))) & " AND    PLAN_THESH= '" & cmbTHESH1_YGEIA.Text.Trim.Replace("'", "''") & "'" & _
                  " AND    PLAN_APALL= " & CDec(cmbAPALL1_YGEIA.Text.Trim) & " " & _
                  "                                                 ")
                ' With no matching rows, .EOF is already True, the body never runs, and PklCount
                ' keeps the value it had before this block.
                Do While Not .EOF

                    ' Every parallel array, including the class-level SkaDikeo and SkaFKE, grows
                    ' by one at the same time so that one index names one coverage. PklCount
                    ' restarts at 0 on each call, so SkaDikeo and SkaFKE end up exactly as long as
                    ' the rows loaded, and values left from a previous call are dropped.
                    ReDim Preserve arrPYR_KALYPSH(PklCount)
                    ' ReDim Preserve builds a larger array and copies the old elements across. On
                    ' the first row of a call the array is still Nothing, so this simply creates
                    ' index 0.
                    ReDim Preserve arrKEFALAIO(PklCount)
                    ReDim Preserve arrTotKefal(PklCount)
                    ReDim Preserve arrKatavallomena(PklCount)
                    ReDim Preserve arrKatavallomenaXreos(PklCount)
                    ReDim Preserve arrPososto(PklCount)
                    ReDim Preserve arrANAFOR_KATHG(PklCount)
                    ReDim Preserve arrANAFOR_EKPTH(PklCount)
                    ReDim Preserve arrANAFOR(PklCount)
                    ReDim Preserve arrAP_TOTAL_DIKEO(PklCount)
                    ' These two are not local, so their length after the call is whatever the last
                    ' loaded row left: PklCount + 1 elements.
                    ReDim Preserve SkaDikeo(PklCount)
                    ReDim Preserve SkaFKE(PklCount)

                    ' A NULL coverage code arrives as DBNull and fails the implicit conversion to
                    ' Short, which throws at this line.
                    arrPYR_KALYPSH(PklCount) = .Fields("PLAN_KALYPS").Value
                    ' The target is Long, so a fractional PLAN_KEFAL would be rounded to a whole
                    ' number during the assignment.
                    arrKEFALAIO(PklCount) = .Fields("PLAN_KEFAL").Value

                    ' These zeros are placeholders. arrTotKefal, arrKatavallomena,
                    ' arrKatavallomenaXreos, arrPososto, SkaDikeo and SkaFKE are overwritten in
                    ' the pricing loop at the same index.
                    arrTotKefal(PklCount) = 0
                    arrKatavallomena(PklCount) = 0
                    arrKatavallomenaXreos(PklCount) = 0
                    arrPososto(PklCount) = 0
                    ' Unlike the placeholders above, the ANAFOR and AP_TOTAL_DIKEO values are not
                    ' written again in this method before Calculate_Asfalistra receives them.
                    arrANAFOR_KATHG(PklCount) = 0
                    arrANAFOR_EKPTH(PklCount) = 0
                    arrANAFOR(PklCount) = ""
                    ' Zeroed for every row, so it has the same length as arrPYR_KALYPSH when it is
                    ' passed on.
                    arrAP_TOTAL_DIKEO(PklCount) = 0
                    SkaDikeo(PklCount) = 0
                    SkaFKE(PklCount) = 0
                    ' After the increment, PklCount equals the number of rows loaded so far.
                    ' Example: after two rows it is 2, and the next row goes to index 2.
                    PklCount = PklCount + 1
                    ' Without MoveNext the loop would read the same row forever, because EOF would
                    ' never become True.
                    .MoveNext()

                Loop
                ' Closed whether or not any row matched, because the Open itself succeeded.
                .Close()
            End If
            ' This block checks no age limits, even under 1163.
            If cmbEKSONOSOKOM1_YGEIA.SelectedIndex > 0 And TyposTimol = CYDALIO.TypeEksoNosokom Then

                ' Only plan type and plan code are filtered, with no capital, position or APALL.
                ' Every coverage row of the chosen plan loads; for example, four table rows give
                ' PklCount = 4.
                .Open("SELECT PLAN_KALYPS,PLAN_KEFAL " & _
                  "FROM   YGEIA_PLAN_KALYPS " & _
                  "WHERE  PLAN_TYPE = " & TypeEksoNosokom & " " & _
                  "AND    PLAN_CODE = " & CDec(Trim(Mid(cmbEKSONOSOKOM1_YGEIA.Items.Item(cmbEKSONOSOKOM1_YGEIA.SelectedIndex), 151, 3))) & " " & _
                  "")
                ' Same row-by-row append as the hospital block. The two blocks never both load in
                ' one call, because TyposTimol differs.
                Do While Not .EOF

                    ' Each grow here keeps the earlier elements, so rows from this block line up
                    ' index for index across all the arrays.
                    ReDim Preserve arrPYR_KALYPSH(PklCount)
                    ReDim Preserve arrKEFALAIO(PklCount)
                    ReDim Preserve arrTotKefal(PklCount)
                    ReDim Preserve arrKatavallomena(PklCount)
                    ReDim Preserve arrKatavallomenaXreos(PklCount)
                    ReDim Preserve arrPososto(PklCount)
                    ReDim Preserve arrANAFOR_KATHG(PklCount)
                    ReDim Preserve arrANAFOR_EKPTH(PklCount)
                    ReDim Preserve arrANAFOR(PklCount)
                    ReDim Preserve arrAP_TOTAL_DIKEO(PklCount)
                    ReDim Preserve SkaDikeo(PklCount)
                    ReDim Preserve SkaFKE(PklCount)

                    ' As in every block except the DED and APA ones, both the code and the capital
                    ' come from the current table row.
                    arrPYR_KALYPSH(PklCount) = .Fields("PLAN_KALYPS").Value
                    arrKEFALAIO(PklCount) = .Fields("PLAN_KEFAL").Value

                    arrTotKefal(PklCount) = 0
                    arrKatavallomena(PklCount) = 0
                    arrKatavallomenaXreos(PklCount) = 0
                    arrPososto(PklCount) = 0
                    arrANAFOR_KATHG(PklCount) = 0
                    arrANAFOR_EKPTH(PklCount) = 0
                    arrANAFOR(PklCount) = ""
                    arrAP_TOTAL_DIKEO(PklCount) = 0
                    SkaDikeo(PklCount) = 0
                    SkaFKE(PklCount) = 0
                    ' PklCount ends at the total number of rows this call has loaded.
                    PklCount = PklCount + 1
                    .MoveNext()

                Loop
                ' Leaves rsTotalRecords closed for the next block's Open.
                .Close()
            End If
            ' Under 1163 this type needs an age from 18 to MaxEthKatavolwvDed, both inclusive: 17
            ' is rejected, while 18 and MaxEthKatavolwvDed itself pass.
            If cmbSOVARES1_YGEIA.SelectedIndex > 0 And TyposTimol = CYDALIO.TypeSovares Then
                ' Both limits here compare pp only. Months are ignored, so 17 years and 11 months
                ' still counts as 17 and is rejected.
                If My_ASFYSAE = 1163 Then
                    ' Example: pp = 17 shows the 18-year message and returns False; pp = 18
                    ' continues.
                    If pp < 18 Then
                        MessageBox.Show("Προσοχή! Κατώτερη ηλικία ασφάλισης: 18 ετών!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                    ' Checked only after the lower limit passes, so an input fails at most one of
                    ' the two messages.
                    If pp > MaxEthKatavolwvDed Then
                        MessageBox.Show("Προσοχή! Ανώτερη ηλικία ασφάλισης: 60 ετών!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' Returning from inside the With leaves rsTotalRecords closed, because the
                        ' previous blocks either closed it or never opened it.
                        Return False
                    End If
                End If
                ' PLAN_KEFAL must equal the amount picked in cmbSOVKEFAL1_YGEIA. If no row stores
                ' that amount, nothing loads, and since only this type runs in the call, the
                ' no-coverages message follows.
                .Open("SELECT PLAN_KALYPS,PLAN_KEFAL " & _
                  "FROM   YGEIA_PLAN_KALYPS " & _
                  "WHERE  PLAN_TYPE = " & TypeSovares & " " & _
                  "AND    PLAN_CODE = " & CDec(Trim(Mid(cmbSOVARES1_YGEIA.Items.Item(cmbSOVARES1_YGEIA.SelectedIndex), 151, 3))) & _
                  " AND    PLAN_KEFAL = " & CDec(cmbSOVKEFAL1_YGEIA.Text) & _
                  " " & _
                  "")
                ' Only rows with the picked capital reach this loop, so every element of
                ' arrKEFALAIO from this block holds the same amount.
                Do While Not .EOF

                    ReDim Preserve arrPYR_KALYPSH(PklCount)
                    ReDim Preserve arrKEFALAIO(PklCount)
                    ReDim Preserve arrTotKefal(PklCount)
                    ReDim Preserve arrKatavallomena(PklCount)
                    ReDim Preserve arrKatavallomenaXreos(PklCount)
                    ReDim Preserve arrPososto(PklCount)
                    ReDim Preserve arrANAFOR_KATHG(PklCount)
                    ReDim Preserve arrANAFOR_EKPTH(PklCount)
                    ReDim Preserve arrANAFOR(PklCount)
                    ReDim Preserve arrAP_TOTAL_DIKEO(PklCount)
                    ReDim Preserve SkaDikeo(PklCount)
                    ReDim Preserve SkaFKE(PklCount)

                    ' The stored capital is copied back from the row, although the query already
                    ' pinned it to the picked value.
                    arrPYR_KALYPSH(PklCount) = .Fields("PLAN_KALYPS").Value
                    arrKEFALAIO(PklCount) = .Fields("PLAN_KEFAL").Value

                    arrTotKefal(PklCount) = 0
                    arrKatavallomena(PklCount) = 0
                    arrKatavallomenaXreos(PklCount) = 0
                    arrPososto(PklCount) = 0
                    arrANAFOR_KATHG(PklCount) = 0
                    arrANAFOR_EKPTH(PklCount) = 0
                    arrANAFOR(PklCount) = ""
                    arrAP_TOTAL_DIKEO(PklCount) = 0
                    SkaDikeo(PklCount) = 0
                    SkaFKE(PklCount) = 0
                    ' Counts this block's rows on top of any earlier ones. Only the paired KatEf
                    ' blocks can actually stack.
                    PklCount = PklCount + 1
                    .MoveNext()

                Loop
                ' Closed before the next type's check so that block can reopen the recordset.
                .Close()
            End If
            ' Only an upper limit applies to this type; there is no minimum age.
            If chk_EPIDOMNOS1_YGEIA.Checked And TyposTimol = CYDALIO.TypeEpidomNos Then
                ' Unlike the combo-driven types, this one is switched on by a check box, and its
                ' plan code is fixed at 1 in the query.
                If My_ASFYSAE = 1163 Then
                    ' No lower bound applies, so even an age of 0 years passes this block.
                    If pp > MaxEthKatavolwvDed Then
                        MessageBox.Show("Προσοχή! Ανώτερη ηλικία ασφάλισης: 60 ετών!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' Rejecting here happens before the query. A capital box left blank is
                        ' never parsed in that case.
                        Return False
                    End If
                End If
                ' The capital comes from cmbEPIDOMNOSKEFAL1_YGEIA. CDec throws on non-numeric text
                ' before the query is sent.
                .Open("SELECT PLAN_KALYPS,PLAN_KEFAL " & _
                  "FROM   YGEIA_PLAN_KALYPS " & _
                  "WHERE  PLAN_TYPE = " & TypeEpidomNos & " " & _
                  "AND    PLAN_CODE = 1 " & _
                  "AND    PLAN_KEFAL = " & CDec(cmbEPIDOMNOSKEFAL1_YGEIA.Text) & _
                  " " & _
                  "")
                ' Every row with plan code 1 and the picked capital loads.
                Do While Not .EOF

                    ReDim Preserve arrPYR_KALYPSH(PklCount)
                    ReDim Preserve arrKEFALAIO(PklCount)
                    ReDim Preserve arrTotKefal(PklCount)
                    ReDim Preserve arrKatavallomena(PklCount)
                    ReDim Preserve arrKatavallomenaXreos(PklCount)
                    ReDim Preserve arrPososto(PklCount)
                    ReDim Preserve arrANAFOR_KATHG(PklCount)
                    ReDim Preserve arrANAFOR_EKPTH(PklCount)
                    ReDim Preserve arrANAFOR(PklCount)
                    ReDim Preserve arrAP_TOTAL_DIKEO(PklCount)
                    ReDim Preserve SkaDikeo(PklCount)
                    ReDim Preserve SkaFKE(PklCount)

                    arrPYR_KALYPSH(PklCount) = .Fields("PLAN_KALYPS").Value
                    ' The capital is taken from the row, which already matches
                    ' cmbEPIDOMNOSKEFAL1_YGEIA.
                    arrKEFALAIO(PklCount) = .Fields("PLAN_KEFAL").Value

                    arrTotKefal(PklCount) = 0
                    arrKatavallomena(PklCount) = 0
                    arrKatavallomenaXreos(PklCount) = 0
                    arrPososto(PklCount) = 0
                    arrANAFOR_KATHG(PklCount) = 0
                    arrANAFOR_EKPTH(PklCount) = 0
                    arrANAFOR(PklCount) = ""
                    arrAP_TOTAL_DIKEO(PklCount) = 0
                    SkaDikeo(PklCount) = 0
                    SkaFKE(PklCount) = 0
                    PklCount = PklCount + 1
                    .MoveNext()

                Loop
                ' Closes the allowance query before the surgical allowance block can open its own.
                .Close()
            End If
            ' As above, only the upper limit applies here.
            If chk_EPIDOMXEIR1_YGEIA.Checked And TyposTimol = CYDALIO.TypeEpidomXeir Then
                ' Same single upper bound as the hospital allowance. There is no 18-year floor for
                ' this type.
                If My_ASFYSAE = 1163 Then
                    ' pp equal to MaxEthKatavolwvDed still passes.
                    If pp > MaxEthKatavolwvDed Then
                        MessageBox.Show("Προσοχή! Ανώτερη ηλικία ασφάλισης: 60 ετών!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End If
                ' Plan code is fixed at 1, and the capital comes from cmbEPIDOMXEIRKEFAL1_YGEIA.
                .Open("SELECT PLAN_KALYPS,PLAN_KEFAL " & _
                  "FROM   YGEIA_PLAN_KALYPS " & _
                  "WHERE  PLAN_TYPE = " & TypeEpidomXeir & " " & _
                  "AND    PLAN_CODE = 1 " & _
                  "AND    PLAN_KEFAL = " & CDec(cmbEPIDOMXEIRKEFAL1_YGEIA.Text) & _
                  " " & _
                  "")
                ' Each matching row becomes one coverage entry at the next free index.
                Do While Not .EOF

                    ReDim Preserve arrPYR_KALYPSH(PklCount)
                    ReDim Preserve arrKEFALAIO(PklCount)
                    ReDim Preserve arrTotKefal(PklCount)
                    ReDim Preserve arrKatavallomena(PklCount)
                    ReDim Preserve arrKatavallomenaXreos(PklCount)
                    ReDim Preserve arrPososto(PklCount)
                    ReDim Preserve arrANAFOR_KATHG(PklCount)
                    ReDim Preserve arrANAFOR_EKPTH(PklCount)
                    ReDim Preserve arrANAFOR(PklCount)
                    ReDim Preserve arrAP_TOTAL_DIKEO(PklCount)
                    ReDim Preserve SkaDikeo(PklCount)
                    ReDim Preserve SkaFKE(PklCount)

                    arrPYR_KALYPSH(PklCount) = .Fields("PLAN_KALYPS").Value
                    arrKEFALAIO(PklCount) = .Fields("PLAN_KEFAL").Value

                    arrTotKefal(PklCount) = 0
                    arrKatavallomena(PklCount) = 0
                    arrKatavallomenaXreos(PklCount) = 0
                    arrPososto(PklCount) = 0
                    arrANAFOR_KATHG(PklCount) = 0
                    arrANAFOR_EKPTH(PklCount) = 0
                    arrANAFOR(PklCount) = ""
                    arrAP_TOTAL_DIKEO(PklCount) = 0
                    SkaDikeo(PklCount) = 0
                    SkaFKE(PklCount) = 0
                    PklCount = PklCount + 1
                    .MoveNext()

                Loop
                ' Keeps the close-before-reopen rule for the following block.
                .Close()
            End If
            ' Personal accident is chosen by combo. Its plan code comes from characters 151–153 of
            ' the selected item, and its capital from cmbPROSKEFAL1_YGEIA.
            If cmbPROS1_YGEIA.SelectedIndex > 0 And TyposTimol = CYDALIO.TypeProswpiko Then
                ' Under 1163 this type applies both bounds, 18 and MaxEthKatavolwvDed.
                If My_ASFYSAE = 1163 Then
                    ' Whole years only: pp = 17 fails even when ss shows 11 months.
                    If pp < 18 Then
                        MessageBox.Show("Προσοχή! Κατώτερη ηλικία ασφάλισης: 18 ετών!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                    ' The upper bound is tested only after the lower one has passed.
                    If pp > MaxEthKatavolwvDed Then
                        MessageBox.Show("Προσοχή! Ανώτερη ηλικία ασφάλισης: 60 ετών!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End If
                ' Filters by plan type, the combo's plan code and the picked capital, so one combo
                ' entry plus one capital selects the coverage rows.
                .Open("SELECT PLAN_KALYPS,PLAN_KEFAL " & _
                  "FROM   YGEIA_PLAN_KALYPS " & _
                  "WHERE  PLAN_TYPE = " & TypeProswpiko & " " & _
                  "AND    PLAN_CODE = " & CDec(Trim(Mid(cmbPROS1_YGEIA.Items.Item(cmbPROS1_YGEIA.SelectedIndex), 151, 3))) & _
                  " AND    PLAN_KEFAL= " & CDec(cmbPROSKEFAL1_YGEIA.Text) & _
                  " " & _
                  "")
                ' Zero rows here leaves PklCount at 0, which later triggers the no-coverages
                ' message.
                Do While Not .EOF

                    ReDim Preserve arrPYR_KALYPSH(PklCount)
                    ReDim Preserve arrKEFALAIO(PklCount)
                    ReDim Preserve arrTotKefal(PklCount)
                    ReDim Preserve arrKatavallomena(PklCount)
                    ReDim Preserve arrKatavallomenaXreos(PklCount)
                    ReDim Preserve arrPososto(PklCount)
                    ReDim Preserve arrANAFOR_KATHG(PklCount)
                    ReDim Preserve arrANAFOR_EKPTH(PklCount)
                    ReDim Preserve arrANAFOR(PklCount)
                    ReDim Preserve arrAP_TOTAL_DIKEO(PklCount)
                    ReDim Preserve SkaDikeo(PklCount)
                    ReDim Preserve SkaFKE(PklCount)

                    arrPYR_KALYPSH(PklCount) = .Fields("PLAN_KALYPS").Value
                    ' Copies the row's capital, which equals the value picked in
                    ' cmbPROSKEFAL1_YGEIA.
                    arrKEFALAIO(PklCount) = .Fields("PLAN_KEFAL").Value

                    arrTotKefal(PklCount) = 0
                    arrKatavallomena(PklCount) = 0
                    arrKatavallomenaXreos(PklCount) = 0
                    arrPososto(PklCount) = 0
                    arrANAFOR_KATHG(PklCount) = 0
                    arrANAFOR_EKPTH(PklCount) = 0
                    arrANAFOR(PklCount) = ""
                    arrAP_TOTAL_DIKEO(PklCount) = 0
                    SkaDikeo(PklCount) = 0
                    SkaFKE(PklCount) = 0
                    PklCount = PklCount + 1
                    .MoveNext()

                Loop
                ' Closed before the loss-of-life check below.
                .Close()
            End If


            ' Check-box driven. Plan code is fixed at 1, and the capital is read from
            ' cmb_PROSAPOLZWHKEFAL1_YGEIA.
            If chk_PROSAPOLZWH1_YGEIA.Checked And TyposTimol = CYDALIO.TypeApolZwh Then
                ' The same 18 to MaxEthKatavolwvDed range as the personal accident type.
                If My_ASFYSAE = 1163 Then
                    If pp < 18 Then
                        MessageBox.Show("Προσοχή! Κατώτερη ηλικία ασφάλισης: 18 ετών!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                    If pp > MaxEthKatavolwvDed Then
                        MessageBox.Show("Προσοχή! Ανώτερη ηλικία ασφάλισης: 60 ετών!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End If
                ' Non-numeric text in cmb_PROSAPOLZWHKEFAL1_YGEIA makes CDec throw here, after the
                ' age checks have passed.
                .Open("SELECT PLAN_KALYPS,PLAN_KEFAL " & _
                  "FROM   YGEIA_PLAN_KALYPS " & _
                  "WHERE  PLAN_TYPE = " & TypeApolZwh & " " & _
                  "AND    PLAN_CODE = 1 " & _
                  "AND    PLAN_KEFAL = " & CDec(cmb_PROSAPOLZWHKEFAL1_YGEIA.Text) & _
                  " " & _
                  "")
                ' Each matching row appends one coverage with the row's code and capital.
                Do While Not .EOF

                    ReDim Preserve arrPYR_KALYPSH(PklCount)
                    ReDim Preserve arrKEFALAIO(PklCount)
                    ReDim Preserve arrTotKefal(PklCount)
                    ReDim Preserve arrKatavallomena(PklCount)
                    ReDim Preserve arrKatavallomenaXreos(PklCount)
                    ReDim Preserve arrPososto(PklCount)
                    ReDim Preserve arrANAFOR_KATHG(PklCount)
                    ReDim Preserve arrANAFOR_EKPTH(PklCount)
                    ReDim Preserve arrANAFOR(PklCount)
                    ReDim Preserve arrAP_TOTAL_DIKEO(PklCount)
                    ReDim Preserve SkaDikeo(PklCount)
                    ReDim Preserve SkaFKE(PklCount)

                    arrPYR_KALYPSH(PklCount) = .Fields("PLAN_KALYPS").Value
                    arrKEFALAIO(PklCount) = .Fields("PLAN_KEFAL").Value

                    arrTotKefal(PklCount) = 0
                    arrKatavallomena(PklCount) = 0
                    arrKatavallomenaXreos(PklCount) = 0
                    arrPososto(PklCount) = 0
                    arrANAFOR_KATHG(PklCount) = 0
                    arrANAFOR_EKPTH(PklCount) = 0
                    arrANAFOR(PklCount) = ""
                    arrAP_TOTAL_DIKEO(PklCount) = 0
                    SkaDikeo(PklCount) = 0
                    SkaFKE(PklCount) = 0
                    PklCount = PklCount + 1
                    .MoveNext()

                Loop
                ' Closes the recordset before the next type's block.
                .Close()
            End If



            ' Combo-driven like personal accident. The plan code comes from the item text and the
            ' capital from cmb_PROSAPOLEISKEFAL1_YGEIA.
            If cmb_PROSAPOLEIS1_YGEIA.SelectedIndex > 0 And TyposTimol = CYDALIO.TypeApolEis Then
                ' Both limits apply under 1163. Any other My_ASFYSAE skips straight to the query.
                If My_ASFYSAE = 1163 Then
                    If pp < 18 Then
                        MessageBox.Show("Προσοχή! Κατώτερη ηλικία ασφάλισης: 18 ετών!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                    If pp > MaxEthKatavolwvDed Then
                        MessageBox.Show("Προσοχή! Ανώτερη ηλικία ασφάλισης: 60 ετών!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End If
                ' The plan code is parsed from characters 151–153 of the selected item, the same
                ' fixed-width layout as the other combos.
                .Open("SELECT PLAN_KALYPS,PLAN_KEFAL " & _
                  "FROM   YGEIA_PLAN_KALYPS " & _
                  "WHERE  PLAN_TYPE = " & TypeApolEis & " " & _
                  "AND    PLAN_CODE = " & CDec(Trim(Mid(cmb_PROSAPOLEIS1_YGEIA.Items.Item(cmb_PROSAPOLEIS1_YGEIA.SelectedIndex), 151, 3))) & _
                  " AND    PLAN_KEFAL= " & CDec(cmb_PROSAPOLEISKEFAL1_YGEIA.Text) & _
                  " " & _
                  "")


                ' Appends each returned coverage in the order the database returns the rows.
                Do While Not .EOF

                    ReDim Preserve arrPYR_KALYPSH(PklCount)
                    ReDim Preserve arrKEFALAIO(PklCount)
                    ReDim Preserve arrTotKefal(PklCount)
                    ReDim Preserve arrKatavallomena(PklCount)
                    ReDim Preserve arrKatavallomenaXreos(PklCount)
                    ReDim Preserve arrPososto(PklCount)
                    ReDim Preserve arrANAFOR_KATHG(PklCount)
                    ReDim Preserve arrANAFOR_EKPTH(PklCount)
                    ReDim Preserve arrANAFOR(PklCount)
                    ReDim Preserve arrAP_TOTAL_DIKEO(PklCount)
                    ReDim Preserve SkaDikeo(PklCount)
                    ReDim Preserve SkaFKE(PklCount)

                    arrPYR_KALYPSH(PklCount) = .Fields("PLAN_KALYPS").Value
                    arrKEFALAIO(PklCount) = .Fields("PLAN_KEFAL").Value

                    arrTotKefal(PklCount) = 0
                    arrKatavallomena(PklCount) = 0
                    arrKatavallomenaXreos(PklCount) = 0
                    arrPososto(PklCount) = 0
                    arrANAFOR_KATHG(PklCount) = 0
                    arrANAFOR_EKPTH(PklCount) = 0
                    arrANAFOR(PklCount) = ""
                    arrAP_TOTAL_DIKEO(PklCount) = 0
                    SkaDikeo(PklCount) = 0
                    SkaFKE(PklCount) = 0
                    PklCount = PklCount + 1
                    .MoveNext()

                Loop
                ' Closed even when the loop found nothing.
                .Close()


            End If

            ' The plain box. Its DED twin below shares the same TyposTimol, so both can load in
            ' one call, this one first.
            If chk_KATAVEFASTH1_YGEIA.Checked And TyposTimol = CYDALIO.TypeKatEfAsth Then
                ' The DED block repeats the same checks, so with both boxes ticked a failing age
                ' is reported by this block first.
                If My_ASFYSAE = 1163 Then
                    If pp < 18 Then
                        MessageBox.Show("Προσοχή! Κατώτερη ηλικία ασφάλισης: 18 ετών!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                    If pp > MaxEthKatavolwvDed Then
                        MessageBox.Show("Προσοχή! Ανώτερη ηλικία ασφάλισης: 60 ετών!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End If
                ' Plan code 1, filtered by the capital in cmb_KATAVEFASTHKEFAL1_YGEIA.
                .Open("SELECT PLAN_KALYPS,PLAN_KEFAL " & _
                  "FROM   YGEIA_PLAN_KALYPS " & _
                  "WHERE  PLAN_TYPE = " & TypeKatEfAsth & " " & _
                  "AND    PLAN_CODE = 1 " & _
                  "AND    PLAN_KEFAL = " & CDec(cmb_KATAVEFASTHKEFAL1_YGEIA.Text) & _
                  " " & _
                  "")
                ' Rows from this block take the lowest indexes. That is why index 0 belongs to
                ' this block when the DED box is also ticked.
                Do While Not .EOF

                    ReDim Preserve arrPYR_KALYPSH(PklCount)
                    ReDim Preserve arrKEFALAIO(PklCount)
                    ReDim Preserve arrTotKefal(PklCount)
                    ReDim Preserve arrKatavallomena(PklCount)
                    ReDim Preserve arrKatavallomenaXreos(PklCount)
                    ReDim Preserve arrPososto(PklCount)
                    ReDim Preserve arrANAFOR_KATHG(PklCount)
                    ReDim Preserve arrANAFOR_EKPTH(PklCount)
                    ReDim Preserve arrANAFOR(PklCount)
                    ReDim Preserve arrAP_TOTAL_DIKEO(PklCount)
                    ReDim Preserve SkaDikeo(PklCount)
                    ReDim Preserve SkaFKE(PklCount)

                    arrPYR_KALYPSH(PklCount) = .Fields("PLAN_KALYPS").Value
                    arrKEFALAIO(PklCount) = .Fields("PLAN_KEFAL").Value

                    arrTotKefal(PklCount) = 0
                    arrKatavallomena(PklCount) = 0
                    arrKatavallomenaXreos(PklCount) = 0
                    arrPososto(PklCount) = 0
                    arrANAFOR_KATHG(PklCount) = 0
                    arrANAFOR_EKPTH(PklCount) = 0
                    arrANAFOR(PklCount) = ""
                    arrAP_TOTAL_DIKEO(PklCount) = 0
                    SkaDikeo(PklCount) = 0
                    SkaFKE(PklCount) = 0
                    PklCount = PklCount + 1
                    .MoveNext()

                Loop
                ' Must close before the DED block opens its TOP 1 query on the same recordset.
                .Close()
            End If

            ' Runs after the plain block, so its single row is appended after any rows that block
            ' loaded.
            If chk_KATAVEFASTH1_YGEIA_DED.Checked And TyposTimol = CYDALIO.TypeKatEfAsth Then
                ' Both age bounds are checked again here, independently of the plain block.
                If My_ASFYSAE = 1163 Then
                    If pp < 18 Then
                        MessageBox.Show("Προσοχή! Κατώτερη ηλικία ασφάλισης: 18 ετών!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                    If pp > MaxEthKatavolwvDed Then
                        MessageBox.Show("Προσοχή! Ανώτερη ηλικία ασφάλισης: 60 ετών!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End If
                ' The capital for this variant comes from txt_KATAVEFASTH1_YGEIA_DED_KEF, not from
                ' the table, so only one coverage code is read. TOP 1 has no ORDER BY, so the
                ' database decides which matching row is returned.
                .Open("SELECT TOP 1 PLAN_KALYPS " & _
                  "FROM   YGEIA_PLAN_KALYPS " & _
                  "WHERE  PLAN_TYPE = " & TypeKatEfAsth & " " & _
                  "AND    PLAN_CODE = 1 " & _
                  " " & _
                  "    ")
                ' With TOP 1 the loop body runs at most once. No match leaves PklCount unchanged.
                Do While Not .EOF

                    ReDim Preserve arrPYR_KALYPSH(PklCount)
                    ReDim Preserve arrKEFALAIO(PklCount)
                    ReDim Preserve arrTotKefal(PklCount)
                    ReDim Preserve arrKatavallomena(PklCount)
                    ReDim Preserve arrKatavallomenaXreos(PklCount)
                    ReDim Preserve arrPososto(PklCount)
                    ReDim Preserve arrANAFOR_KATHG(PklCount)
                    ReDim Preserve arrANAFOR_EKPTH(PklCount)
                    ReDim Preserve arrANAFOR(PklCount)
                    ReDim Preserve arrAP_TOTAL_DIKEO(PklCount)
                    ReDim Preserve SkaDikeo(PklCount)
                    ReDim Preserve SkaFKE(PklCount)

                    ' The coverage code comes from whichever row TOP 1 returned, while the capital
                    ' does not come from the table.
                    arrPYR_KALYPSH(PklCount) = .Fields("PLAN_KALYPS").Value
                    ' CDec throws if the text box holds no numeric value.
                    arrKEFALAIO(PklCount) = CDec(txt_KATAVEFASTH1_YGEIA_DED_KEF.MyValue)

                    arrTotKefal(PklCount) = 0
                    arrKatavallomena(PklCount) = 0
                    arrKatavallomenaXreos(PklCount) = 0
                    arrPososto(PklCount) = 0
                    arrANAFOR_KATHG(PklCount) = 0
                    arrANAFOR_EKPTH(PklCount) = 0
                    arrANAFOR(PklCount) = ""
                    arrAP_TOTAL_DIKEO(PklCount) = 0
                    SkaDikeo(PklCount) = 0
                    SkaFKE(PklCount) = 0
                    PklCount = PklCount + 1
                    .MoveNext()

                Loop
                ' Closed before the periodic-payment check.
                .Close()
            End If

            ' Periodic payment for illness or accident. Plan code 1 and the capital come from
            ' cmb_KATAVPERASTHKEFAL1_YGEIA.
            If chk_KATAVPERASTH1_YGEIA.Checked And TyposTimol = CYDALIO.TypeKatPerAsth Then
                If My_ASFYSAE = 1163 Then
                    If pp < 18 Then
                        MessageBox.Show("Προσοχή! Κατώτερη ηλικία ασφάλισης: 18 ετών!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                    If pp > MaxEthKatavolwvDed Then
                        MessageBox.Show("Προσοχή! Ανώτερη ηλικία ασφάλισης: 60 ετών!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End If
                ' Filters by the picked capital, as the plain KatEfAsth block does, but for
                ' TypeKatPerAsth.
                .Open("SELECT PLAN_KALYPS,PLAN_KEFAL " & _
                  "FROM   YGEIA_PLAN_KALYPS " & _
                  "WHERE  PLAN_TYPE = " & TypeKatPerAsth & " " & _
                  "AND    PLAN_CODE = 1 " & _
                  "AND    PLAN_KEFAL = " & CDec(cmb_KATAVPERASTHKEFAL1_YGEIA.Text) & _
                  " " & _
                  "")
                ' Appends matching rows from index PklCount onward.
                Do While Not .EOF

                    ReDim Preserve arrPYR_KALYPSH(PklCount)
                    ReDim Preserve arrKEFALAIO(PklCount)
                    ReDim Preserve arrTotKefal(PklCount)
                    ReDim Preserve arrKatavallomena(PklCount)
                    ReDim Preserve arrKatavallomenaXreos(PklCount)
                    ReDim Preserve arrPososto(PklCount)
                    ReDim Preserve arrANAFOR_KATHG(PklCount)
                    ReDim Preserve arrANAFOR_EKPTH(PklCount)
                    ReDim Preserve arrANAFOR(PklCount)
                    ReDim Preserve arrAP_TOTAL_DIKEO(PklCount)
                    ReDim Preserve SkaDikeo(PklCount)
                    ReDim Preserve SkaFKE(PklCount)

                    arrPYR_KALYPSH(PklCount) = .Fields("PLAN_KALYPS").Value
                    arrKEFALAIO(PklCount) = .Fields("PLAN_KEFAL").Value

                    arrTotKefal(PklCount) = 0
                    arrKatavallomena(PklCount) = 0
                    arrKatavallomenaXreos(PklCount) = 0
                    arrPososto(PklCount) = 0
                    arrANAFOR_KATHG(PklCount) = 0
                    arrANAFOR_EKPTH(PklCount) = 0
                    arrANAFOR(PklCount) = ""
                    arrAP_TOTAL_DIKEO(PklCount) = 0
                    SkaDikeo(PklCount) = 0
                    SkaFKE(PklCount) = 0
                    PklCount = PklCount + 1
                    .MoveNext()

                Loop
                ' Closes before the MOA blocks.
                .Close()
            End If

            ' The plain MOA box. Like KatEfAsth, it has a DED twin with the same TyposTimol, and
            ' this block loads first.
            If chk_KATAVEFMOA1_YGEIA.Checked And TyposTimol = CYDALIO.TypeKatEfMOA Then
                If My_ASFYSAE = 1163 Then
                    If pp < 18 Then
                        MessageBox.Show("Προσοχή! Κατώτερη ηλικία ασφάλισης: 18 ετών!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                    If pp > MaxEthKatavolwvDed Then
                        MessageBox.Show("Προσοχή! Ανώτερη ηλικία ασφάλισης: 60 ετών!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End If
                ' Plan code 1, with the capital from cmb_KATAVEFMOAKEFAL1_YGEIA.
                .Open("SELECT PLAN_KALYPS,PLAN_KEFAL " & _
                  "FROM   YGEIA_PLAN_KALYPS " & _
                  "WHERE  PLAN_TYPE = " & TypeKatEfMOA & " " & _
                  "AND    PLAN_CODE = 1 " & _
                  "AND    PLAN_KEFAL = " & CDec(cmb_KATAVEFMOAKEFAL1_YGEIA.Text) & _
                  "  " & _
                  "")
                ' When the DED box is also ticked, these rows occupy the low indexes and the DED
                ' row follows.
                Do While Not .EOF

                    ReDim Preserve arrPYR_KALYPSH(PklCount)
                    ReDim Preserve arrKEFALAIO(PklCount)
                    ReDim Preserve arrTotKefal(PklCount)
                    ReDim Preserve arrKatavallomena(PklCount)
                    ReDim Preserve arrKatavallomenaXreos(PklCount)
                    ReDim Preserve arrPososto(PklCount)
                    ReDim Preserve arrANAFOR_KATHG(PklCount)
                    ReDim Preserve arrANAFOR_EKPTH(PklCount)
                    ReDim Preserve arrANAFOR(PklCount)
                    ReDim Preserve arrAP_TOTAL_DIKEO(PklCount)
                    ReDim Preserve SkaDikeo(PklCount)
                    ReDim Preserve SkaFKE(PklCount)

                    arrPYR_KALYPSH(PklCount) = .Fields("PLAN_KALYPS").Value
                    arrKEFALAIO(PklCount) = .Fields("PLAN_KEFAL").Value

                    arrTotKefal(PklCount) = 0
                    arrKatavallomena(PklCount) = 0
                    arrKatavallomenaXreos(PklCount) = 0
                    arrPososto(PklCount) = 0
                    arrANAFOR_KATHG(PklCount) = 0
                    arrANAFOR_EKPTH(PklCount) = 0
                    arrANAFOR(PklCount) = ""
                    arrAP_TOTAL_DIKEO(PklCount) = 0
                    SkaDikeo(PklCount) = 0
                    SkaFKE(PklCount) = 0
                    PklCount = PklCount + 1
                    .MoveNext()

                Loop
                ' Closed so the DED MOA query can open.
                .Close()
            End If
            ' Second block for TypeKatEfMOA. Its row is appended after the plain block's rows.
            If chk_KATAVEFMOA1_YGEIA_DED.Checked And TyposTimol = CYDALIO.TypeKatEfMOA Then
                ' The age checks repeat here, so this box alone is held to the same 18 to
                ' MaxEthKatavolwvDed range.
                If My_ASFYSAE = 1163 Then
                    If pp < 18 Then
                        MessageBox.Show("Προσοχή! Κατώτερη ηλικία ασφάλισης: 18 ετών!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                    If pp > MaxEthKatavolwvDed Then
                        MessageBox.Show("Προσοχή! Ανώτερη ηλικία ασφάλισης: 60 ετών!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End If
                ' As with the KatEfAsth variant, one row is read and its capital comes from
                ' txt_KATAVEFMOA1_YGEIA_DED_KEF. The PLAN_KEFAL column is ignored.
                .Open("SELECT TOP 1 PLAN_KALYPS,PLAN_KEFAL " & _
                  "FROM   YGEIA_PLAN_KALYPS " & _
                  "WHERE  PLAN_TYPE = " & TypeKatEfMOA & " " & _
                  "AND    PLAN_CODE = 1 " & _
                  " " & _
                  "")
                ' At most one pass because of TOP 1.
                Do While Not .EOF

                    ReDim Preserve arrPYR_KALYPSH(PklCount)
                    ReDim Preserve arrKEFALAIO(PklCount)
                    ReDim Preserve arrTotKefal(PklCount)
                    ReDim Preserve arrKatavallomena(PklCount)
                    ReDim Preserve arrKatavallomenaXreos(PklCount)
                    ReDim Preserve arrPososto(PklCount)
                    ReDim Preserve arrANAFOR_KATHG(PklCount)
                    ReDim Preserve arrANAFOR_EKPTH(PklCount)
                    ReDim Preserve arrANAFOR(PklCount)
                    ReDim Preserve arrAP_TOTAL_DIKEO(PklCount)
                    ReDim Preserve SkaDikeo(PklCount)
                    ReDim Preserve SkaFKE(PklCount)

                    ' PLAN_KALYPS comes from the single TOP 1 row. Which row that is depends on
                    ' the database.
                    arrPYR_KALYPSH(PklCount) = .Fields("PLAN_KALYPS").Value
                    ' CDec parses the text box value, and the assignment to the Long array then
                    ' rounds any fraction.
                    arrKEFALAIO(PklCount) = CDec(txt_KATAVEFMOA1_YGEIA_DED_KEF.MyValue)

                    arrTotKefal(PklCount) = 0
                    arrKatavallomena(PklCount) = 0
                    arrKatavallomenaXreos(PklCount) = 0
                    arrPososto(PklCount) = 0
                    arrANAFOR_KATHG(PklCount) = 0
                    arrANAFOR_EKPTH(PklCount) = 0
                    arrANAFOR(PklCount) = ""
                    arrAP_TOTAL_DIKEO(PklCount) = 0
                    SkaDikeo(PklCount) = 0
                    SkaFKE(PklCount) = 0
                    PklCount = PklCount + 1
                    .MoveNext()

                Loop
                ' Closed before the periodic MOA block.
                .Close()
            End If

            ' Periodic payment for MOA. Plan code 1 and the capital come from
            ' cmb_KATAVPERMOAKEFAL1_YGEIA.
            If chk_KATAVPERMOA1_YGEIA.Checked And TyposTimol = CYDALIO.TypeKatPerMOA Then
                If My_ASFYSAE = 1163 Then
                    If pp < 18 Then
                        MessageBox.Show("Προσοχή! Κατώτερη ηλικία ασφάλισης: 18 ετών!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                    If pp > MaxEthKatavolwvDed Then
                        MessageBox.Show("Προσοχή! Ανώτερη ηλικία ασφάλισης: 60 ετών!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                End If
                ' Same shape as the periodic KatPerAsth query, for TypeKatPerMOA.
                .Open("SELECT PLAN_KALYPS,PLAN_KEFAL " & _
                  "FROM   YGEIA_PLAN_KALYPS " & _
                  "WHERE  PLAN_TYPE = " & TypeKatPerMOA & " " & _
                  "AND    PLAN_CODE = 1 " & _
                  "AND    PLAN_KEFAL = " & CDec(cmb_KATAVPERMOAKEFAL1_YGEIA.Text) & _
                  "  " & _
                  "")
                ' Each row is appended at PklCount.
                Do While Not .EOF

                    ReDim Preserve arrPYR_KALYPSH(PklCount)
                    ReDim Preserve arrKEFALAIO(PklCount)
                    ReDim Preserve arrTotKefal(PklCount)
                    ReDim Preserve arrKatavallomena(PklCount)
                    ReDim Preserve arrKatavallomenaXreos(PklCount)
                    ReDim Preserve arrPososto(PklCount)
                    ReDim Preserve arrANAFOR_KATHG(PklCount)
                    ReDim Preserve arrANAFOR_EKPTH(PklCount)
                    ReDim Preserve arrANAFOR(PklCount)
                    ReDim Preserve arrAP_TOTAL_DIKEO(PklCount)
                    ReDim Preserve SkaDikeo(PklCount)
                    ReDim Preserve SkaFKE(PklCount)

                    arrPYR_KALYPSH(PklCount) = .Fields("PLAN_KALYPS").Value
                    arrKEFALAIO(PklCount) = .Fields("PLAN_KEFAL").Value

                    arrTotKefal(PklCount) = 0
                    arrKatavallomena(PklCount) = 0
                    arrKatavallomenaXreos(PklCount) = 0
                    arrPososto(PklCount) = 0
                    arrANAFOR_KATHG(PklCount) = 0
                    arrANAFOR_EKPTH(PklCount) = 0
                    arrANAFOR(PklCount) = ""
                    arrAP_TOTAL_DIKEO(PklCount) = 0
                    SkaDikeo(PklCount) = 0
                    SkaFKE(PklCount) = 0
                    PklCount = PklCount + 1
                    .MoveNext()

                Loop
                ' Closed before the APA block.
                .Close()
            End If


            ' APA checks no age limits, even under 1163, and goes straight to its query.
            If chk_APA1_YGEIA.Checked And TyposTimol = CYDALIO.TypeAPA Then
                ' -1 means no APA plan code was chosen. In that case every TypeAPA coverage is
                ' loaded.
                If p_plan_code_APA = -1 Then
                    ' Without a PLAN_CODE filter, every coverage row of TypeAPA across all plan
                    ' codes loads.
                    .Open("SELECT PLAN_KALYPS " & _
                      "FROM   YGEIA_PLAN_KALYPS " & _
                      "WHERE  PLAN_TYPE = " & TypeAPA & " " & _
                      " " & _
                      "    ")

                Else

                    ' CInt turns p_plan_code_APA into a whole number before it is placed in the
                    ' SQL text.
                    .Open("SELECT PLAN_KALYPS " & _
                   "FROM   YGEIA_PLAN_KALYPS " & _
                   "WHERE  PLAN_TYPE = " & TypeAPA & " " & _
                   "AND    PLAN_CODE = " & CInt(p_plan_code_APA) & " " & _
                   "    ")
                End If


                ' Each APA row appends one coverage, all sharing the capital set just below.
                Do While Not .EOF

                    ReDim Preserve arrPYR_KALYPSH(PklCount)
                    ReDim Preserve arrKEFALAIO(PklCount)
                    ReDim Preserve arrTotKefal(PklCount)
                    ReDim Preserve arrKatavallomena(PklCount)
                    ReDim Preserve arrKatavallomenaXreos(PklCount)
                    ReDim Preserve arrPososto(PklCount)
                    ReDim Preserve arrANAFOR_KATHG(PklCount)
                    ReDim Preserve arrANAFOR_EKPTH(PklCount)
                    ReDim Preserve arrANAFOR(PklCount)
                    ReDim Preserve arrAP_TOTAL_DIKEO(PklCount)
                    ReDim Preserve SkaDikeo(PklCount)
                    ReDim Preserve SkaFKE(PklCount)

                    ' Only PLAN_KALYPS is selected in both APA queries, so this is the only field
                    ' read from the row.
                    arrPYR_KALYPSH(PklCount) = .Fields("PLAN_KALYPS").Value
                    ' Every APA coverage gets the same capital, p_kefal_APA.
                    arrKEFALAIO(PklCount) = CDec(p_kefal_APA)

                    arrTotKefal(PklCount) = 0
                    arrKatavallomena(PklCount) = 0
                    arrKatavallomenaXreos(PklCount) = 0
                    arrPososto(PklCount) = 0
                    arrANAFOR_KATHG(PklCount) = 0
                    arrANAFOR_EKPTH(PklCount) = 0
                    arrANAFOR(PklCount) = ""
                    arrAP_TOTAL_DIKEO(PklCount) = 0
                    SkaDikeo(PklCount) = 0
                    SkaFKE(PklCount) = 0
                    PklCount = PklCount + 1
                    .MoveNext()

                Loop
                ' Closes the last loading query. The recordset is not used again in this method.
                .Close()
            End If




        End With

        ' Reached when no block matched TyposTimol or every query returned no rows. Returning here
        ' also keeps the UBound loop below from running on an unallocated array.
        If PklCount = 0 Then
            ' MsgBox waits for the user, then the method returns False. No pricing or saving has
            ' happened.
            MsgBox("ΔΕΝ έχετε Συμπεριλάβει Καλύψεις!", MsgBoxStyle.OkOnly, "ΑΝΥΠΑΡΚΤΕΣ ΚΑΛΥΨΕΙΣ")
            ' AddEkptwseisYpallBRIVELIA may already have been called for 1163 before this return.
            Return False
        End If


        ' From here on PklCount is only a counter for the checked list items. The coverage count
        ' is no longer needed, because UBound gives it.
        PklCount = 0

        ' ReDim without Preserve inside this loop only sizes the array. After the loop it has one
        ' slot per checked discount, e.g. three checked items give indexes 0 to 2. The slots are
        ' filled by a second pass further down, so both passes must see the same checked items in
        ' the same order. With nothing checked the array stays Nothing and is passed on that way.
        For i = 0 To lvw_PYR_ASF_EKPTOS.Items.Count - 1
            ' Unchecked items are skipped and do not advance PklCount.
            If lvw_PYR_ASF_EKPTOS.Items(i).Checked = True Then
                ' Each checked item reallocates the array one slot larger without keeping values.
                ' That is harmless here because the slots are filled only in the second pass.
                ReDim EKDOSH_EKPTOSH(PklCount)
                ' After the loop, PklCount equals the number of checked discounts.
                PklCount = PklCount + 1
            End If
        Next i

        ' Restarts the counter so the surcharge sizing starts at slot 0.
        PklCount = 0
        ' Same sizing pass for the checked surcharges.
        For i = 0 To lvw_PYR_ASF_EPIVAR.Items.Count - 1
            ' Uses the same Checked test as the fill pass further down.
            If lvw_PYR_ASF_EPIVAR.Items(i).Checked = True Then
                ' Example: two checked surcharges out of five items give EPIVARINSH indexes 0 and
                ' 1.
                ReDim EPIVARINSH(PklCount)
                ' Counts checked surcharges. The count itself is not used after this loop.
                PklCount = PklCount + 1
            End If
        Next i


        ' Walks every loaded coverage in load order. One index is shared by all the parallel
        ' arrays, so arrTotKefal(n), arrPososto(n), SkaDikeo(n) and SkaFKE(n) always belong to
        ' arrPYR_KALYPSH(n). UBound never meets an unallocated array here, because the method
        ' already returned when nothing was loaded.
        For PklCount = 0 To UBound(arrPYR_KALYPSH)
            ' Every coverage is looked up under the same branch, YGIAKLADOS, whatever plan type
            ' loaded it.
            Dim PYR_KALYPSH_KLADOS As Integer = YGIAKLADOS ' PYROKALYPSH
            ' The coverage code loaded at this index is the key Find_PyrKalypsh_Details is called
            ' with.
            Dim PYR_KALYPSH_CODE As Short = arrPYR_KALYPSH(PklCount) ' PYROKALYPSH
            ' Every Dim in this block has an initializer, so each pass starts these locals from
            ' "", 0 or False. Only the tmp variables declared outside the loop carry values over.
            Dim HMEN_ARXH_KALYPSHS As String = ""
            Dim HMEN_LHXH_KALYPSHS As String = ""
            ' Of all the arguments passed to Find_PyrKalypsh_Details, the loop reads back only
            ' KEFALAIO_PLAN and the tmp values. The other locals are reset each pass and then
            ' dropped.
            Dim KEFALAIO_KALYPSHS As Long = 0
            Dim TELIKO_KEFALAIO As Long = 0
            Dim HMEN_NO_DIARKEIA_KATHG As Long = 0
            Dim PLAN_PERIORISMOS As String = ""
            Dim APOK_POS_PERIOR As Decimal = 0
            Dim APOK_POSO_PERIOR As Decimal = 0
            ' KEFALAIO_PLAN starts from tmpKEFALAIO, and tmpKEFALAIO still holds what
            ' Find_PyrKalypsh_Details returned for the previous coverage. The first coverage
            ' starts from 0. Moving the tmpKEFALAIO declaration into this loop would change what
            ' every later coverage receives.
            Dim KEFALAIO_PLAN As Decimal = tmpKEFALAIO
            ' Passed between KEFALAIO_PLAN and the rate fields. It is not read after the call.
            Dim NPROV_KATHG As String = ""
            Dim PLAN_DIKEO_KATHG As Decimal = 0
            Dim ANAPR_DIKEO_KATHG As Decimal = 0
            Dim NPROV_XARTH_KATHG As String = ""
            Dim PLAN_XARTH_KATHG As Decimal = 0
            Dim PLAN_ANAPR_XARTH_KATHG As Decimal = 0
            Dim PLAN_SX_NCD As String = ""
            Dim APOK_POS_NCD As Decimal = 0
            Dim APOK_POSO_NCD As Decimal = 0
            ' These reference fields go into the call and are discarded with the other per-pass
            ' locals.
            Dim ANAF_EKD_EKDOSHS As Short = 0
            Dim ANAF_ENT_EKDOSHS As Short = 0
            Dim ANAF_GON_EKDOSHS As Short = 0
            Dim ANAPR_ANAF_GON As Boolean = False
            Dim ΑΝΑΦΟΡΑ_ΚΕΦΑΛΑΙΟΥ As String = ""
            Dim ΑΝΑΦΟΡΑ_ΗΜΕΡΗΣΙΩΝ As String = ""
            ' Flags and codes from here down are only argument slots. Their values after the call
            ' have no effect on this method's result.
            Dim RYTHMOS_CHECKED As Boolean = False
            Dim ANAF_RYTHMOU As Short = 0
            Dim ANAF_FRON_TEXN_EKDOSHS As Integer = 0
            Dim KATAV_ANAFOR As Boolean = False
            Dim ANAF_KATAV As Short = 0
            Dim FORDIK_ANAFOR As Boolean = False
            Dim MONIMH_OLIKH As Decimal = 0
            Dim ANAF_MONIMH_OLIKH As Short = 0
            Dim ANAF_MONIMH_MERIKH As Short = 0
            Dim MONIMH_OLIKH_MERIKH As Boolean = False
            Dim MONIMH_MERIKH_E As Boolean = False
            Dim ΔΙΑΡΚΕΙΑ_ΕΠ_ΑΣΘΕΝΕΙΑΣ As Boolean = False
            Dim MONIMH_MERIKH As Decimal = 0
            Dim MH_DIARKHS_ΕΠ_ΑΣΘΕΝΕΙΑΣ As Boolean = False
            Dim Προτασσόμενο_Κεφάλαιο As Boolean = False
            Dim Προκαθορισμένο_Κεφάλαιο As Boolean = False
            Dim Συνολικό_Ποσό_ΠΙΝΑΚΑΣ As Boolean = False
            Dim BAREIA_ANAPIRIA_E As Boolean = False
            Dim EKPTOSH_PER_DIKAIOMA_SYMF_1 As Boolean = False
            Dim DIKAIOMA_SYMF_1 As Boolean = False
            Dim EKPTOSH_PER_KEFALAIO_SYMF_1 As Boolean = False
            Dim KEFAL_PER_DIAR As Boolean = False
            Dim PROKATABLETEA_ANAFOREA As Boolean = False
            Dim BAREIA_ANAPIRIA As Boolean = False
            Dim EΠΙΠΛΕΟΝ_ΕΚΤΟΣ_ΑΝΑΠΡΟΣΑΡΜΟΓΗΣ_ΕΚΤΑΚΤΗΣ_ΣΥΜΒΑΣΗΣ As Boolean = False

            ' The position of each argument must match Find_PyrKalypsh_Details exactly. The tmp
            ' variables sit between the plain locals, so a shifted argument would fill the wrong
            ' array.
            DECODE_EKDOSH.Find_PyrKalypsh_Details(PYR_KALYPSH_KLADOS, PYR_KALYPSH_CODE, HMEN_ARXH_KALYPSHS, HMEN_LHXH_KALYPSHS, KEFALAIO_KALYPSHS, TELIKO_KEFALAIO, HMEN_NO_DIARKEIA_KATHG, PLAN_PERIORISMOS, APOK_POS_PERIOR, APOK_POSO_PERIOR, _
            KEFALAIO_PLAN, NPROV_KATHG, PLAN_DIKEO_KATHG, ANAPR_DIKEO_KATHG, tmpKatavallomena, NPROV_XARTH_KATHG, PLAN_XARTH_KATHG, PLAN_ANAPR_XARTH_KATHG, tmpKatavallomenaXreos, PLAN_SX_NCD, APOK_POS_NCD, APOK_POSO_NCD, tmpPososto, _
            ANAF_EKD_EKDOSHS, ANAF_ENT_EKDOSHS, ANAF_GON_EKDOSHS, ANAPR_ANAF_GON, tmpDikeoApoForma, tmpDikeo, tmpFKE, ΑΝΑΦΟΡΑ_ΚΕΦΑΛΑΙΟΥ, ΑΝΑΦΟΡΑ_ΗΜΕΡΗΣΙΩΝ, RYTHMOS_CHECKED, ANAF_RYTHMOU, ANAF_FRON_TEXN_EKDOSHS, _
            KATAV_ANAFOR, ANAF_KATAV, FORDIK_ANAFOR, MONIMH_OLIKH, ANAF_MONIMH_OLIKH, ANAF_MONIMH_MERIKH, MONIMH_OLIKH_MERIKH, MONIMH_MERIKH_E, ΔΙΑΡΚΕΙΑ_ΕΠ_ΑΣΘΕΝΕΙΑΣ, MONIMH_MERIKH, _
            MH_DIARKHS_ΕΠ_ΑΣΘΕΝΕΙΑΣ, Προτασσόμενο_Κεφάλαιο, Προκαθορισμένο_Κεφάλαιο, Συνολικό_Ποσό_ΠΙΝΑΚΑΣ, BAREIA_ANAPIRIA_E, EKPTOSH_PER_DIKAIOMA_SYMF_1, DIKAIOMA_SYMF_1, EKPTOSH_PER_KEFALAIO_SYMF_1, KEFAL_PER_DIAR, PROKATABLETEA_ANAFOREA, BAREIA_ANAPIRIA, EΠΙΠΛΕΟΝ_ΕΚΤΟΣ_ΑΝΑΠΡΟΣΑΡΜΟΓΗΣ_ΕΚΤΑΚΤΗΣ_ΣΥΜΒΑΣΗΣ)

            ' This value is written back so that the next coverage starts from it, as well as
            ' being stored as this coverage's total capital.
            tmpKEFALAIO = KEFALAIO_PLAN
            ' Example: if the first coverage's lookup leaves KEFALAIO_PLAN at 5000, arrTotKefal(0)
            ' is 5000 and the second coverage's lookup starts from 5000.
            arrTotKefal(PklCount) = tmpKEFALAIO
            ' Copied as it stands after the call. If the call leaves tmpKatavallomena unchanged
            ' for this coverage, the previous coverage's amount is stored here.
            arrKatavallomena(PklCount) = tmpKatavallomena
            arrKatavallomenaXreos(PklCount) = tmpKatavallomenaXreos
            ' Same carry-over rule as tmpKatavallomena.
            arrPososto(PklCount) = tmpPososto
            ' When tmpDikeoApoForma comes back True, the rate entered on the form (p_dikeo)
            ' replaces the one returned for this coverage. SkaFKE always takes the returned value.
            If tmpDikeoApoForma Then
                ' p_dikeo is a single value for the whole form, so every coverage whose flag comes
                ' back True gets the same rate.
                SkaDikeo(PklCount) = p_dikeo
            Else
                SkaDikeo(PklCount) = tmpDikeo
            End If
            ' The FKE value is stored at the same index as the rate, so Calculate_Asfalistra pairs
            ' them per coverage.
            SkaFKE(PklCount) = tmpFKE
        Next

        ' Restarts the slot index for the discount fill pass.
        PklCount = 0
        ' Fills the discount slots sized earlier, in the same order. The item text goes to
        ' Ekpt_Code, SubItems(2) to Ekpt_Pososto, SubItems(3) to Ekpt_Poso, and SubItems(4)
        ' through CTOS to Ekpt_Hm_Lhks. A non-numeric cell makes CDec throw here.
        For i = 0 To lvw_PYR_ASF_EKPTOS.Items.Count - 1
            ' The same Checked test as the sizing pass. A check state changed between the two
            ' passes would break the slot count.
            If lvw_PYR_ASF_EKPTOS.Items(i).Checked = True Then
                ' The item's own text is the discount code. SubItems(1) is never read.
                EKDOSH_EKPTOSH(PklCount).Ekpt_Code = CDec(lvw_PYR_ASF_EKPTOS.Items(i).Text)
                EKDOSH_EKPTOSH(PklCount).Ekpt_Pososto = CDec(lvw_PYR_ASF_EKPTOS.Items(i).SubItems(2).Text)
                EKDOSH_EKPTOSH(PklCount).Ekpt_Poso = CDec(lvw_PYR_ASF_EKPTOS.Items(i).SubItems(3).Text)
                ' The expiry text in SubItems(4) goes through the same CTOS call that is used for
                ' the purchase date text.
                EKDOSH_EKPTOSH(PklCount).Ekpt_Hm_Lhks = DATE_FUNCTIONS.CTOS(lvw_PYR_ASF_EKPTOS.Items(i).SubItems(4).Text)
                PklCount = PklCount + 1
            End If
        Next i

        ' Restarts the slot index for the surcharge fill pass.
        PklCount = 0
        ' Same fill for surcharges. The columns map the same way onto the Epiv_ fields.
        For i = 0 To lvw_PYR_ASF_EPIVAR.Items.Count - 1
            If lvw_PYR_ASF_EPIVAR.Items(i).Checked = True Then
                ' Slot PklCount exists because the sizing pass counted exactly the same checked
                ' items.
                EPIVARINSH(PklCount).Epiv_Code = CDec(lvw_PYR_ASF_EPIVAR.Items(i).Text)
                EPIVARINSH(PklCount).Epiv_Pososto = CDec(lvw_PYR_ASF_EPIVAR.Items(i).SubItems(2).Text)
                EPIVARINSH(PklCount).Epiv_Poso = CDec(lvw_PYR_ASF_EPIVAR.Items(i).SubItems(3).Text)
                ' A non-numeric code, percentage or amount cell throws in CDec above before this
                ' date is read.
                EPIVARINSH(PklCount).Epiv_Hm_Lhks = DATE_FUNCTIONS.CTOS(lvw_PYR_ASF_EPIVAR.Items(i).SubItems(4).Text)
                PklCount = PklCount + 1
            End If
        Next i

        ' p_diarkeia reaches Calculate_Asfalistra as the duration argument through this local.
        Dim tmpDIARKEIA As Short = p_diarkeia
        ' The local FYLO passed to Calculate_Asfalistra stays 0. The value derived from the combo
        ' goes to PYR_TIMOL_ASSIST.tmpFYLO instead.
        Dim FYLO As Short = 0
        ' Set by exactly one of the two branches below before it is passed on.
        Dim N_KATHGORIA As Short
        ' Only filled in the Else branch, by get_epage_perigr. Nothing reads it afterwards.
        Dim PYR_APOZ_PERIGRAFH As String
        ' When cmb_PYR_ASF_KATHG_KIN1_YGEIA is at index 0, the category is the 3-character code at
        ' position 151 of cmb_KATHG1_YGEIA. Otherwise get_epage_perigr resolves it from the
        ' 4-character code at position 151 of the other list's item.
        If cmb_PYR_ASF_KATHG_KIN1_YGEIA.SelectedIndex = 0 Then
            ' Three characters are parsed here, while the other branch reads four. The two lists
            ' use different code widths.
            N_KATHGORIA = CDec(Mid(cmb_KATHG1_YGEIA.Items.Item(cmb_KATHG1_YGEIA.SelectedIndex), 151, 3).Trim)
        Else
            ' get_epage_perigr receives the numeric code and fills both the description and
            ' N_KATHGORIA.
            Call get_epage_perigr(CDec(Trim(Mid(cmb_PYR_ASF_KATHG_KIN1_YGEIA.Items.Item(cmb_PYR_ASF_KATHG_KIN1_YGEIA.SelectedIndex), 151, 4))), PYR_APOZ_PERIGRAFH, N_KATHGORIA)
        End If
        ' Example: SelectedIndex 0 gives 1 and SelectedIndex 1 gives 2. With nothing selected, the
        ' index is -1 and the result is 0.
        PYR_TIMOL_ASSIST.tmpFYLO = cmb_PYR_ASF_PLASTO1_YGEIA.SelectedIndex + 1
        ' Receives the whole-year figure from FindAsfHlikia and is then passed to
        ' Calculate_Asfalistra.
        Dim arrTimNO_DIARKEIA_KATHG As Short = 0
        ' Rebuilt from the same text box as the first age call, so it gives the same date text.
        Dim INS_KEIMENO1 As String = DATE_FUNCTIONS.CTOS(txt_PYR_ASF_HM_AGOR1_YGEIA.MyText)
        ' The same start date that was passed as the second argument to the first age call.
        Dim INS_KEIMENO2 As String = p_hmenarks

        ' The same date pair as the call that set pp, so this gives the same whole-year figure.
        Call FindAsfHlikia(INS_KEIMENO1, INS_KEIMENO2, arrTimNO_DIARKEIA_KATHG, 0, 0)

        ' A zero year count is raised to 1, so a span of, for example, 8 months is priced as one
        ' year.
        If arrTimNO_DIARKEIA_KATHG = 0 Then
            ' The figure passed to Calculate_Asfalistra is therefore at least 1.
            arrTimNO_DIARKEIA_KATHG = 1
        End If
        ' A False result returns before any report row is written. On success, tmpTOTAL_OLIKA
        ' holds the total stored in every report row below.
        If Not Calculate_Asfalistra(YGIAKLADOS, "ΥΓΕΙΑΣ", arrPYR_KALYPSH, FYLO, SkaDikeo, SkaFKE, p_hmenarks, p_hmlhks, tmpDIARKEIA, N_KATHGORIA, arrTimNO_DIARKEIA_KATHG, 0, arrKEFALAIO, My_ASFYSAE, EKDOSH_EKPTOSH, EPIVARINSH, p_hmlhks, arrTotKefal _
        , arrKatavallomena, arrKatavallomenaXreos, arrPososto, APROSTHETA_TOTAL_KATH, PROSTHETA_TOTAL_KATH, EKPTWTIKA_TOTAL_KATH, TOTAL_DIKEO, TOTAL_FKE_DEKA, _
        tmpTOTAL_KATH, tmpTOTAL_DIKEO, tmpTOTAL_FKE_DEKA, tmpTOTAL_FKE_DPENTE, tmpTOTAL_FKE_EIKOSI, tmpTOTAL_XARTO, tmpTOTAL_OLIKA, DECODE_EKDOSH.AUT_ASFAL_MODE.EKDOSH_MODE, False, 0, "", "", _
        arrANAFOR_KATHG, arrANAFOR_EKPTH, arrANAFOR, Nothing, 0, arrAP_TOTAL_DIKEO, 0, 0, 0, 0, 0, 0, "", False) Then Return False


        ' When SaveData is False, the method still calculates and returns True without writing
        ' anything.
        If SaveData = True Then
            ' Each save condition repeats the matching loading condition, so a report row is
            ' written only for the type whose rows were just priced.
            If cmbNOSOKOM1_YGEIA.SelectedIndex > 0 And TyposTimol = CYDALIO.TypeNosokom Then
                ' rsREPORTDATA is a separate recordset from rsTotalRecords. Each save block opens
                ' it and closes it again around a single AddNew.
                With rsREPORTDATA

                    ' Defaults to the first loaded coverage. The loop below replaces it with the
                    ' first coverage whose code is in 76–90 or 340–354, and keeps the default if
                    ' none is.
                    Dim CURRENT_PAR As Short = arrPYR_KALYPSH(0)
                    ' The capital stays paired with the chosen coverage code, because both read
                    ' the same index.
                    Dim CURRENT_KEF11 As Decimal = arrKEFALAIO(0)
                    ' Walks the loaded coverages in load order, so an earlier match takes
                    ' precedence over a later one.
                    For ii As Short = 0 To UBound(arrPYR_KALYPSH)
                        If arrPYR_KALYPSH(ii) = 76 Or arrPYR_KALYPSH(ii) = 77 Or arrPYR_KALYPSH(ii) = 78 Or arrPYR_KALYPSH(ii) = 79 Or arrPYR_KALYPSH(ii) = 80 Or arrPYR_KALYPSH(ii) = 81 Or arrPYR_KALYPSH(ii) = 82 Or arrPYR_KALYPSH(ii) = 83 Or arrPYR_KALYPSH(ii) = 84 Or arrPYR_KALYPSH(ii) = 85 Or arrPYR_KALYPSH(ii) = 86 Or arrPYR_KALYPSH(ii) = 87 Or arrPYR_KALYPSH(ii) = 88 Or arrPYR_KALYPSH(ii) = 89 Or arrPYR_KALYPSH(ii) = 90 Or arrPYR_KALYPSH(ii) = 340 Or arrPYR_KALYPSH(ii) = 341 Or arrPYR_KALYPSH(ii) = 342 Or arrPYR_KALYPSH(ii) = 343 Or arrPYR_KALYPSH(ii) = 344 Or arrPYR_KALYPSH(ii) = 345 Or arrPYR_KALYPSH(ii) = 346 Or arrPYR_KALYPSH(ii) = 347 Or arrPYR_KALYPSH(ii) = 348 Or arrPYR_KALYPSH(ii) = 349 Or arrPYR_KALYPSH(ii) = 350 Or arrPYR_KALYPSH(ii) = 351 Or arrPYR_KALYPSH(ii) = 352 Or arrPYR_KALYPSH(ii) = 353 Or arrPYR_KALYPSH(ii) = 354 Then
                            ' Example: loaded codes 12, 80 and 341 give CURRENT_PAR = 80 and the
                            ' capital at index 1.
                            CURRENT_PAR = arrPYR_KALYPSH(ii)
                            CURRENT_KEF11 = arrKEFALAIO(ii)
                            ' Stops at the first match, so a second matching code such as 341 is
                            ' ignored.
                            Exit For
                        End If
                    Next ii
                    ' SELECT TOP 1 * only gives AddNew the table's columns; the row it reads is
                    ' left unchanged. PROSF_ID and PROT_ID are always written as 0.
                    .Open("SELECT TOP 1 * FROM  YGEIA_REP_ASF_KALYPSEIS  ")
                    ' AddNew starts a blank row. Its fields are filled below and stored only when
                    ' Update runs.
                    .AddNew()
                    ' Both IDs are written as 0 in every save block of this method.
                    .Fields("PROSF_ID").Value = 0
                    .Fields("PROT_ID").Value = 0
                    ' AsfCode tags the row, which is how rows from different Calculate_Asf calls
                    ' are told apart.
                    .Fields("ASF_CODE").Value = AsfCode
                    ' TyposTimol is stored as the plan type. The loading query used the constant
                    ' TypeNosokom, which has the same value when this branch runs.
                    .Fields("PLAN_TYPE").Value = TyposTimol
                    ' Reads the code from .Text, whereas loading read it from
                    ' Items(SelectedIndex). The two agree as long as the shown text is the
                    ' selected item.
                    .Fields("PLAN_CODE").Value = CDec(Mid(cmbNOSOKOM1_YGEIA.Text, 151, 3).Trim)
                    .Fields("PLAN_KALYPS").Value = CURRENT_PAR
                    ' Characters 1–150 of the item are the description; characters 151–153 are the
                    ' plan code written just above.
                    .Fields("PLAN_KAL_PER").Value = Mid(cmbNOSOKOM1_YGEIA.Text, 1, 150).Trim
                    ' No quote doubling is needed here, because the value goes into the Field
                    ' object and not into SQL text.
                    .Fields("PLAN_THESH").Value = cmbTHESH1_YGEIA.Text.Trim
                    ' Parsed again from the same text that the loading query used.
                    .Fields("PLAN_APALL").Value = CDec(cmbAPALL1_YGEIA.Text.Trim)
                    .Fields("PLAN_KEFAL").Value = CURRENT_KEF11
                    ' tmpTOTAL_OLIKA is the total that the Calculate_Asfalistra call above
                    ' returned successfully.
                    .Fields("PLAN_OLIKA").Value = tmpTOTAL_OLIKA
                    ' Update writes the new row to YGEIA_REP_ASF_KALYPSEIS.
                    .Update()
                    ' Closing is required before the next save block, or SaveEfapaxPerKatavPinak's
                    ' caller, can reopen rsREPORTDATA.
                    .Close()
                End With

            End If

            ' Same condition as the out-of-hospital loading block, so arrays hold that type's rows
            ' when this runs.
            If cmbEKSONOSOKOM1_YGEIA.SelectedIndex > 0 And TyposTimol = CYDALIO.TypeEksoNosokom Then
                ' This type has no position or APALL value, so "" and 0 are stored in their place.
                With rsREPORTDATA
                    ' The TOP 1 read only supplies the column layout for AddNew.
                    .Open("SELECT TOP 1 * FROM  YGEIA_REP_ASF_KALYPSEIS  ")
                    .AddNew()
                    .Fields("PROSF_ID").Value = 0
                    .Fields("PROT_ID").Value = 0
                    .Fields("ASF_CODE").Value = AsfCode
                    .Fields("PLAN_TYPE").Value = TyposTimol

                    ' The plan code comes from characters 151–153 of the combo text, the same
                    ' field width as the loading query used.
                    .Fields("PLAN_CODE").Value = CDec(Mid(cmbEKSONOSOKOM1_YGEIA.Text, 151, 3).Trim)
                    ' Only one report row is written per plan type. It records the first loaded
                    ' coverage and its capital, while PLAN_OLIKA gets the total over all
                    ' coverages.
                    .Fields("PLAN_KALYPS").Value = arrPYR_KALYPSH(0)
                    ' Characters 1–150 hold the description. Trim removes the padding.
                    .Fields("PLAN_KAL_PER").Value = Mid(cmbEKSONOSOKOM1_YGEIA.Text, 1, 150).Trim
                    ' An empty position is stored, because this type's query had no position
                    ' filter.
                    .Fields("PLAN_THESH").Value = ""
                    .Fields("PLAN_APALL").Value = 0
                    ' This is the capital of the first loaded coverage only, even when the plan
                    ' loaded several rows with different capitals.
                    .Fields("PLAN_KEFAL").Value = arrKEFALAIO(0)
                    .Fields("PLAN_OLIKA").Value = tmpTOTAL_OLIKA
                    .Update()
                    .Close()
                End With

            End If


            ' Mirrors the loading condition for TypeSovares.
            If cmbSOVARES1_YGEIA.SelectedIndex > 0 And TyposTimol = CYDALIO.TypeSovares Then
                With rsREPORTDATA
                    .Open("SELECT TOP 1 * FROM  YGEIA_REP_ASF_KALYPSEIS  ")
                    .AddNew()
                    .Fields("PROSF_ID").Value = 0
                    .Fields("PROT_ID").Value = 0
                    .Fields("ASF_CODE").Value = AsfCode
                    .Fields("PLAN_TYPE").Value = TyposTimol

                    ' The plan code comes from the combo text, as for the other combo-driven
                    ' types.
                    .Fields("PLAN_CODE").Value = CDec(Mid(cmbSOVARES1_YGEIA.Text, 151, 3).Trim)
                    .Fields("PLAN_KALYPS").Value = arrPYR_KALYPSH(0)
                    .Fields("PLAN_KAL_PER").Value = Mid(cmbSOVARES1_YGEIA.Text, 1, 150).Trim
                    .Fields("PLAN_THESH").Value = ""
                    .Fields("PLAN_APALL").Value = 0
                    ' Every row of this type was filtered to the picked capital, so index 0 holds
                    ' that amount.
                    .Fields("PLAN_KEFAL").Value = arrKEFALAIO(0)
                    .Fields("PLAN_OLIKA").Value = tmpTOTAL_OLIKA
                    .Update()
                    .Close()
                End With
            End If

            ' Check-box type with no description list, so a fixed description is written below.
            If chk_EPIDOMNOS1_YGEIA.Checked And TyposTimol = CYDALIO.TypeEpidomNos Then
                With rsREPORTDATA
                    .Open("SELECT TOP 1 * FROM  YGEIA_REP_ASF_KALYPSEIS  ")
                    .AddNew()
                    .Fields("PROSF_ID").Value = 0
                    .Fields("PROT_ID").Value = 0
                    .Fields("ASF_CODE").Value = AsfCode
                    .Fields("PLAN_TYPE").Value = TyposTimol

                    ' Matches the fixed PLAN_CODE = 1 used in the loading query.
                    .Fields("PLAN_CODE").Value = 1
                    .Fields("PLAN_KALYPS").Value = arrPYR_KALYPSH(0)
                    ' A fixed Greek description, the hospital and convalescence daily allowance,
                    ' is stored.
                    .Fields("PLAN_KAL_PER").Value = "Νοσοκομειακό Επίδομα & Επίδομα Ανάρρωσης (Ημερησίως)"
                    .Fields("PLAN_THESH").Value = ""
                    .Fields("PLAN_APALL").Value = 0
                    .Fields("PLAN_KEFAL").Value = arrKEFALAIO(0)
                    .Fields("PLAN_OLIKA").Value = tmpTOTAL_OLIKA
                    .Update()
                    .Close()
                End With
            End If

            ' Mirrors the surgical allowance loading condition.
            If chk_EPIDOMXEIR1_YGEIA.Checked And TyposTimol = CYDALIO.TypeEpidomXeir Then
                With rsREPORTDATA
                    .Open("SELECT TOP 1 * FROM  YGEIA_REP_ASF_KALYPSEIS  ")
                    .AddNew()
                    .Fields("PROSF_ID").Value = 0
                    .Fields("PROT_ID").Value = 0
                    .Fields("ASF_CODE").Value = AsfCode
                    .Fields("PLAN_TYPE").Value = TyposTimol

                    ' Fixed plan code 1, matching the loading query.
                    .Fields("PLAN_CODE").Value = 1
                    .Fields("PLAN_KALYPS").Value = arrPYR_KALYPSH(0)
                    ' A fixed Greek description, the surgical allowance, is stored.
                    .Fields("PLAN_KAL_PER").Value = "Χειρουργικό Επίδομα"
                    .Fields("PLAN_THESH").Value = ""
                    .Fields("PLAN_APALL").Value = 0
                    .Fields("PLAN_KEFAL").Value = arrKEFALAIO(0)
                    .Fields("PLAN_OLIKA").Value = tmpTOTAL_OLIKA
                    .Update()
                    .Close()
                End With
            End If

            ' Combo-driven personal accident save. It mirrors the loading condition.
            If cmbPROS1_YGEIA.SelectedIndex > 0 And TyposTimol = CYDALIO.TypeProswpiko Then

                With rsREPORTDATA
                    .Open("SELECT TOP 1 * FROM  YGEIA_REP_ASF_KALYPSEIS  ")
                    .AddNew()
                    .Fields("PROSF_ID").Value = 0
                    .Fields("PROT_ID").Value = 0
                    .Fields("ASF_CODE").Value = AsfCode
                    .Fields("PLAN_TYPE").Value = TyposTimol

                    ' Parsed from the combo text at characters 151–153.
                    .Fields("PLAN_CODE").Value = CDec(Mid(cmbPROS1_YGEIA.Text, 151, 3).Trim)
                    .Fields("PLAN_KALYPS").Value = arrPYR_KALYPSH(0)
                    .Fields("PLAN_KAL_PER").Value = Mid(cmbPROS1_YGEIA.Text, 1, 150).Trim
                    .Fields("PLAN_THESH").Value = ""
                    .Fields("PLAN_APALL").Value = 0
                    .Fields("PLAN_KEFAL").Value = arrKEFALAIO(0)
                    .Fields("PLAN_OLIKA").Value = tmpTOTAL_OLIKA
                    .Update()
                    .Close()

                End With

            End If

            ' Loss-of-life save. The plan code and description are both fixed.
            If chk_PROSAPOLZWH1_YGEIA.Checked And TyposTimol = CYDALIO.TypeApolZwh Then

                With rsREPORTDATA
                    .Open("SELECT TOP 1 * FROM  YGEIA_REP_ASF_KALYPSEIS  ")
                    .AddNew()
                    .Fields("PROSF_ID").Value = 0
                    .Fields("PROT_ID").Value = 0
                    .Fields("ASF_CODE").Value = AsfCode
                    .Fields("PLAN_TYPE").Value = TyposTimol

                    ' Matches the fixed plan code of its query.
                    .Fields("PLAN_CODE").Value = 1
                    .Fields("PLAN_KALYPS").Value = arrPYR_KALYPSH(0)
                    .Fields("PLAN_KAL_PER").Value = "Απώλεια Ζωής και ΜΟΑ ή ΜΜΑ από Ατύχημα"
                    .Fields("PLAN_THESH").Value = ""
                    .Fields("PLAN_APALL").Value = 0
                    .Fields("PLAN_KEFAL").Value = arrKEFALAIO(0)
                    .Fields("PLAN_OLIKA").Value = tmpTOTAL_OLIKA
                    .Update()
                    .Close()
                End With


            End If

            ' Mirrors the loading condition for TypeApolEis.
            If cmb_PROSAPOLEIS1_YGEIA.SelectedIndex > 0 And TyposTimol = CYDALIO.TypeApolEis Then
                With rsREPORTDATA
                    .Open("SELECT TOP 1 * FROM  YGEIA_REP_ASF_KALYPSEIS  ")
                    .AddNew()
                    .Fields("PROSF_ID").Value = 0
                    .Fields("PROT_ID").Value = 0
                    .Fields("ASF_CODE").Value = AsfCode
                    .Fields("PLAN_TYPE").Value = TyposTimol

                    ' Parsed from the combo text, the same fixed-width layout as the query used.
                    .Fields("PLAN_CODE").Value = CDec(Mid(cmb_PROSAPOLEIS1_YGEIA.Text, 151, 3).Trim)
                    .Fields("PLAN_KALYPS").Value = arrPYR_KALYPSH(0)
                    .Fields("PLAN_KAL_PER").Value = Mid(cmb_PROSAPOLEIS1_YGEIA.Text, 1, 150).Trim
                    .Fields("PLAN_THESH").Value = ""
                    .Fields("PLAN_APALL").Value = 0
                    .Fields("PLAN_KEFAL").Value = arrKEFALAIO(0)
                    .Fields("PLAN_OLIKA").Value = tmpTOTAL_OLIKA
                    .Update()
                    .Close()
                End With

            End If

            ' Plain KatEfAsth row. When the DED box is also ticked, a second row follows in the
            ' next block.
            If chk_KATAVEFASTH1_YGEIA.Checked And TyposTimol = CYDALIO.TypeKatEfAsth Then

                With rsREPORTDATA
                    .Open("SELECT TOP 1 * FROM  YGEIA_REP_ASF_KALYPSEIS  ")
                    .AddNew()
                    .Fields("PROSF_ID").Value = 0
                    .Fields("PROT_ID").Value = 0
                    .Fields("ASF_CODE").Value = AsfCode
                    .Fields("PLAN_TYPE").Value = TyposTimol

                    ' Fixed plan code 1, matching both KatEfAsth queries.
                    .Fields("PLAN_CODE").Value = 1
                    .Fields("PLAN_KALYPS").Value = arrPYR_KALYPSH(0)
                    .Fields("PLAN_KAL_PER").Value = "Απώλεια Ζωής από Ασθένεια ή Ατύχημα"
                    .Fields("PLAN_THESH").Value = ""
                    .Fields("PLAN_APALL").Value = 0
                    .Fields("PLAN_KEFAL").Value = arrKEFALAIO(0)
                    .Fields("PLAN_OLIKA").Value = tmpTOTAL_OLIKA
                    .Update()
                    .Close()
                End With

            End If

            ' Both KatEfAsth boxes can be ticked, which produces two report rows in one call. Both
            ' rows are built from arrPYR_KALYPSH(0).
            If chk_KATAVEFASTH1_YGEIA_DED.Checked And TyposTimol = CYDALIO.TypeKatEfAsth Then

                ' Writes the DED row for KatEfAsth before its table is built by
                ' SaveEfapaxPerKatavPinak.
                With rsREPORTDATA
                    .Open("SELECT TOP 1 * FROM  YGEIA_REP_ASF_KALYPSEIS  ")
                    .AddNew()
                    .Fields("PROSF_ID").Value = 0
                    .Fields("PROT_ID").Value = 0
                    .Fields("ASF_CODE").Value = AsfCode
                    .Fields("PLAN_TYPE").Value = TyposTimol

                    .Fields("PLAN_CODE").Value = 1
                    .Fields("PLAN_KALYPS").Value = arrPYR_KALYPSH(0)
                    ' The same description as the plain row. Unless cmbKATAVKEF is at index 1, the
                    ' two rows written in one call are identical in every field.
                    .Fields("PLAN_KAL_PER").Value = "Απώλεια Ζωής από Ασθένεια ή Ατύχημα"
                    ' With cmbKATAVKEF at index 1, the duration in years from
                    ' cmb_KATAV_YGEIA_DED_ETH is appended to the description on a new line.
                    If cmbKATAVKEF.SelectedIndex = 1 Then .Fields("PLAN_KAL_PER").Value = .Fields("PLAN_KAL_PER").Value & vbNewLine & "  (Μειούμενου Κεφαλαίου ΔΙΑΡΚΕΙΑ " & cmb_KATAV_YGEIA_DED_ETH.Text & "έτη )"
                    ' The position and APALL placeholders are the same as in the other
                    ' non-hospital rows.
                    .Fields("PLAN_THESH").Value = ""
                    .Fields("PLAN_APALL").Value = 0
                    .Fields("PLAN_KEFAL").Value = arrKEFALAIO(0)
                    .Fields("PLAN_OLIKA").Value = tmpTOTAL_OLIKA
                    .Update()
                    .Close()
                End With


                'Δημιουργία αυτόματου πίνακα για τις περιπτώσεις που


                Dim YEARAR, MINARAR, tmpYEARAR As Short

                ' Reset explicitly, although each Dim in this block already starts these at 0.
                tmpYEARAR = 0
                YEARAR = 0
                MINARAR = 0


                ' The same two dates as the call that set pp, so this gives the same whole-year
                ' figure.
                Call FindAsfHlikia(DATE_FUNCTIONS.CTOS(txt_PYR_ASF_HM_AGOR1_YGEIA.MyText), p_hmenarks, tmpYEARAR, 0, 0)
                ' YEARAR is the starting age passed to SaveEfapaxPerKatavPinak. tmpYEARAR is used
                ' again in the end-age sum.
                YEARAR = tmpYEARAR


                ' Gives the last age of the table, inclusive. Example: an age of 40 with a 10-year
                ' duration gives 40 + 10 - 1 = 49, so the table covers ages 40 to 49. If the
                ' duration text is not numeric, CDec throws after the report row above is already
                ' stored.
                MINARAR = tmpYEARAR + CDec(cmb_KATAV_YGEIA_DED_ETH.Text) - 1

                ' arrKEFALAIO(0) is the first loaded coverage. When the plain KatEfAsth box is
                ' also ticked, its block loads before this one, so index 0 holds that block's
                ' capital rather than the text-box amount.
                SaveEfapaxPerKatavPinak(AsfCode, TyposTimol, arrKEFALAIO(0), YEARAR, MINARAR)

            End If

            ' Periodic KatPerAsth save. It mirrors its loading condition.
            If chk_KATAVPERASTH1_YGEIA.Checked And TyposTimol = CYDALIO.TypeKatPerAsth Then

                With rsREPORTDATA
                    .Open("SELECT TOP 1 * FROM  YGEIA_REP_ASF_KALYPSEIS  ")
                    .AddNew()
                    .Fields("PROSF_ID").Value = 0
                    .Fields("PROT_ID").Value = 0
                    .Fields("ASF_CODE").Value = AsfCode
                    .Fields("PLAN_TYPE").Value = TyposTimol

                    ' Fixed plan code 1, matching the loading query.
                    .Fields("PLAN_CODE").Value = 1
                    .Fields("PLAN_KALYPS").Value = arrPYR_KALYPSH(0)
                    .Fields("PLAN_KAL_PER").Value = "Περιοδική Καταβολή Κεφαλαίου Λόγω Ασθένειας ή Ατυχήματος"
                    .Fields("PLAN_THESH").Value = ""
                    .Fields("PLAN_APALL").Value = 0
                    .Fields("PLAN_KEFAL").Value = arrKEFALAIO(0)
                    .Fields("PLAN_OLIKA").Value = tmpTOTAL_OLIKA
                    .Update()
                    .Close()
                End With


            End If

            ' Plain KatEfMOA row. The DED MOA row and its table follow when that box is ticked
            ' too.
            If chk_KATAVEFMOA1_YGEIA.Checked And TyposTimol = CYDALIO.TypeKatEfMOA Then

                With rsREPORTDATA
                    .Open("SELECT TOP 1 * FROM  YGEIA_REP_ASF_KALYPSEIS  ")
                    .AddNew()
                    .Fields("PROSF_ID").Value = 0
                    .Fields("PROT_ID").Value = 0
                    .Fields("ASF_CODE").Value = AsfCode
                    .Fields("PLAN_TYPE").Value = TyposTimol

                    .Fields("PLAN_CODE").Value = 1
                    .Fields("PLAN_KALYPS").Value = arrPYR_KALYPSH(0)
                    ' A fixed Greek description for permanent total disability is stored.
                    .Fields("PLAN_KAL_PER").Value = "Μόνιμη Ολική Ανικανότητα  από Ασθένεια ή Ατύχημα"
                    .Fields("PLAN_THESH").Value = ""
                    .Fields("PLAN_APALL").Value = 0
                    .Fields("PLAN_KEFAL").Value = arrKEFALAIO(0)
                    .Fields("PLAN_OLIKA").Value = tmpTOTAL_OLIKA
                    .Update()
                    .Close()
                End With

            End If

            ' Writes the DED MOA row. Its age table follows below.
            If chk_KATAVEFMOA1_YGEIA_DED.Checked And TyposTimol = CYDALIO.TypeKatEfMOA Then

                With rsREPORTDATA
                    .Open("SELECT TOP 1 * FROM  YGEIA_REP_ASF_KALYPSEIS  ")
                    .AddNew()
                    .Fields("PROSF_ID").Value = 0
                    .Fields("PROT_ID").Value = 0
                    .Fields("ASF_CODE").Value = AsfCode
                    .Fields("PLAN_TYPE").Value = TyposTimol

                    .Fields("PLAN_CODE").Value = 1
                    .Fields("PLAN_KALYPS").Value = arrPYR_KALYPSH(0)
                    ' The same description as the plain MOA row. Only the appended duration line
                    ' can make them differ.
                    .Fields("PLAN_KAL_PER").Value = "Μόνιμη Ολική Ανικανότητα  από Ασθένεια ή Ατύχημα"
                    ' Same appended duration line as for the KatEfAsth variant.
                    If cmbKATAVKEF.SelectedIndex = 1 Then .Fields("PLAN_KAL_PER").Value = .Fields("PLAN_KAL_PER").Value & vbNewLine & "  (Μειούμενου Κεφαλαίου ΔΙΑΡΚΕΙΑ " & cmb_KATAV_YGEIA_DED_ETH.Text & "έτη )"
                    .Fields("PLAN_THESH").Value = ""
                    .Fields("PLAN_APALL").Value = 0
                    .Fields("PLAN_KEFAL").Value = arrKEFALAIO(0)
                    .Fields("PLAN_OLIKA").Value = tmpTOTAL_OLIKA
                    .Update()
                    .Close()
                End With

                'Δημιουργία αυτόματου πίνακα για τις περιπτώσεις που


                Dim YEARAR, MINARAR, tmpYEARAR As Short

                ' Explicit resets of Short locals that already start at 0.
                tmpYEARAR = 0
                YEARAR = 0
                MINARAR = 0


                ' Same date pair as the call that set pp, so it gives the same whole-year age.
                Call FindAsfHlikia(DATE_FUNCTIONS.CTOS(txt_PYR_ASF_HM_AGOR1_YGEIA.MyText), p_hmenarks, tmpYEARAR, 0, 0)
                ' Becomes the first age of the MOA table.
                YEARAR = tmpYEARAR


                ' Same inclusive range as the KatEfAsth table: an age of 35 with 20 years gives
                ' 54.
                MINARAR = tmpYEARAR + CDec(cmb_KATAV_YGEIA_DED_ETH.Text) - 1

                ' As with the KatEfAsth table, index 0 comes from the plain KatEfMOA block when
                ' that box is also ticked.
                SaveEfapaxPerKatavPinak(AsfCode, TyposTimol, arrKEFALAIO(0), YEARAR, MINARAR)

            End If

            ' Periodic MOA save. It mirrors its loading condition.
            If chk_KATAVPERMOA1_YGEIA.Checked And TyposTimol = CYDALIO.TypeKatPerMOA Then

                With rsREPORTDATA
                    .Open("SELECT TOP 1 * FROM  YGEIA_REP_ASF_KALYPSEIS  ")
                    .AddNew()
                    .Fields("PROSF_ID").Value = 0
                    .Fields("PROT_ID").Value = 0
                    .Fields("ASF_CODE").Value = AsfCode
                    .Fields("PLAN_TYPE").Value = TyposTimol

                    ' Fixed plan code 1, matching the loading query.
                    .Fields("PLAN_CODE").Value = 1
                    .Fields("PLAN_KALYPS").Value = arrPYR_KALYPSH(0)
                    .Fields("PLAN_KAL_PER").Value = "Περιοδική Καταβολή Κεφαλαίου Λόγω ΜΟΑ"
                    .Fields("PLAN_THESH").Value = ""
                    .Fields("PLAN_APALL").Value = 0
                    .Fields("PLAN_KEFAL").Value = arrKEFALAIO(0)
                    .Fields("PLAN_OLIKA").Value = tmpTOTAL_OLIKA
                    .Update()
                    .Close()
                End With

            End If
            ' APA save. One row is written however many APA coverages were loaded.
            If chk_APA1_YGEIA.Checked And TyposTimol = CYDALIO.TypeAPA Then
                With rsREPORTDATA
                    .Open("SELECT TOP 1 * FROM  YGEIA_REP_ASF_KALYPSEIS  ")
                    .AddNew()
                    .Fields("PROSF_ID").Value = 0
                    .Fields("PROT_ID").Value = 0
                    .Fields("ASF_CODE").Value = AsfCode
                    .Fields("PLAN_TYPE").Value = TyposTimol

                    ' PLAN_CODE is stored as 1 whatever p_plan_code_APA was, including -1.
                    .Fields("PLAN_CODE").Value = 1
                    ' When all APA coverages were loaded, only the first one's code is recorded
                    ' here.
                    .Fields("PLAN_KALYPS").Value = arrPYR_KALYPSH(0)
                    .Fields("PLAN_KAL_PER").Value = "Απαλλαγή Πληρωμής Ασφαλίστρων"
                    .Fields("PLAN_THESH").Value = ""
                    .Fields("PLAN_APALL").Value = 0
                    ' For APA every element of arrKEFALAIO was set to p_kefal_APA, so index 0 is
                    ' that value.
                    .Fields("PLAN_KEFAL").Value = arrKEFALAIO(0)
                    .Fields("PLAN_OLIKA").Value = tmpTOTAL_OLIKA
                    .Update()
                    .Close()
                End With
            End If

        End If

        ' Reached after a successful calculation, whether or not SaveData caused any rows to be
        ' written.
        Return True

    End Function
End Class
