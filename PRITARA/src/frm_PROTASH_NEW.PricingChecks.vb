' Validates a motor pricing request against the form's coverage, discount and surcharge lists
' before pricing runs. It also prunes linked discounts and surcharges that no longer match the
' ticked coverages. Validations_ForTimologisi runs a fixed sequence of checks and returns False
' after showing a message at the first hard failure. A few reminders, such as linked coverages and
' missing dates, only inform and let it go on to True. Both methods grow Int16 arrays of checked
' item codes with ReDim Preserve while scanning the list views. RemoveUnusedAutomEkptosEpivar
' joins the ticked coverage codes into a comma list, reads linked keys from KALYPS_EKPTOS and
' KALYPS_EPIVAR over connSERVER, and unticks any checked entry whose key is absent.
Partial Public Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns True only when every blocking check passes. Order matters because the later
    ''' three-month check reuses myKalyp_ListOfSelectedItems, which is filled only while scanning
    ''' the checked coverages.
    ''' </summary>
    Private Function Validations_ForTimologisi() As Boolean

        Dim i As Int16
        Dim j As Int16
        Dim i_Kalypseis As Int16
        Dim i_Selected_Kalypseis As Int16
        Dim myEkpt_ListOfSelectedItems() As Int16
        Dim myEpiv_ListOfSelectedItems() As Int16
        Dim myKalyp_ListOfSelectedItems() As Int16

        ' A value above two in txt_PLITH_ZHM stops pricing at once, before any list is inspected.
        If txt_PLITH_ZHM.MyValue > 2 Then
            MessageBox.Show("ΓΙΑ ΤΗΝ ΤΙΜΟΛΟΓΗΣΗ ΤΟΥ ΣΥΓΚΕΚΡΙΜΕΝΟΥ ΚΙΝΔΥΝΟΥ ΕΠΙΚΟΙΝΩΝΗΣΤΕ ΜΕ ΤΗΝ ΕΤΑΙΡΙΑ !", "ΕΠΙΚΟΙΝΩΝΙΑ ΜΕ ΕΤΑΙΡΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return False
        End If

        If lvw_CAR_ASF_KALYPS.Items.Count = 0 Then
            MsgBox("ΑΝΥΠΑΡΚΤΕΣ ΚΑΛΥΨΕΙΣ! ", MsgBoxStyle.OkOnly, "ΑΝΥΠΑΡΚΤΕΣ ΚΑΛΥΨΕΙΣ")
            Return False
        End If

        ' The package checkbox must be ticked here, even though the package combo itself is
        ' examined later and only when it is visible.
        If Not chk_CAR_ASF_PAKET.Checked Then
            MsgBox("ΕΠΙΛΕΞΤΕ ΕΠΙΘΥΜΗΤΟ ΠΡΟΓΡΑΜΜΑ ΑΣΦΑΛΙΣΗΣ! ", MsgBoxStyle.Critical, "ΠΡΟΓΡΑΜΜΑ ΑΣΦΑΛΙΣΗΣ")
            Return False
        End If


        ' Constitute array with Selected Kalypseis
        If lvw_CAR_ASF_KALYPS.CheckedItems.Count = 0 Then
            MsgBox("ΜΑΛΛΟΝ ΞΕΧΑΣΑΤΕ ΤΙΣ ΚΑΛΥΨΕΙΣ! ", MsgBoxStyle.OkOnly, "ΜΗ ΕΠΙΛΕΓΜΕΝΕΣ ΚΑΛΥΨΕΙΣ")
            Return False
        Else

            'Check for Ypoxrewtikes Kalyjeis
            If Validate_YPOXR_KALYPS() = False Then
                MsgBox("ΔΕΝ ΕΧΕΤΕ ΣΥΜΠΕΡΙΛΑΒΕΙ ΤΙΣ ΥΠΟΧΡΕΩΤΙΚΕΣ ΚΑΛΥΨΕΙΣ!", vbOKOnly + vbOKOnly, "ΜΗ ΕΠΙΛΕΓΜΕΝΕΣ ΥΠΟΧΡΩΤΙΚΕΣ ΚΑΛΥΨΕΙΣ")
                Return False
            End If

            'Collect Selected Kalypseis in array for Binded Kalypseis
            i_Selected_Kalypseis = 0
            ' Each checked coverage gets the linked-coverage reminder, the capital check and the
            ' package-only check, then is appended to the selected list. Unchecked rows are
            ' skipped entirely.
            For i = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                If lvw_CAR_ASF_KALYPS.Items(i).Checked = True Then
                    Dim VKalyp_BindedForCheck As String = ""
                    Dim VBindedKalypseis() As Int16 = Nothing
                    ' BindedKalypseisFound fills VBindedKalypseis with the codes tied to this
                    ' coverage. The resulting reminder is shown but never blocks pricing.
                    If BindedKalypseisFound(lvw_CAR_ASF_KALYPS.Items.Item(i).Text, VBindedKalypseis) Then
                        For j = 0 To UBound(VBindedKalypseis)
                            ' Builds a dash-joined list for the message. For example, codes 12 and
                            ' 15 give "12-15-", and the next line drops the trailing dash to leave
                            ' "12-15".
                            VKalyp_BindedForCheck = VKalyp_BindedForCheck & VBindedKalypseis(j) & "-"
                        Next j
                        VKalyp_BindedForCheck = Mid(VKalyp_BindedForCheck, 1, Len(VKalyp_BindedForCheck) - 1)
                        For j = 0 To UBound(VBindedKalypseis)
                            ' Compares each linked code with every row's trimmed text as a number,
                            ' so " 12 " matches 12. A match on an unchecked row triggers the
                            ' reminder.
                            For i_Kalypseis = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                                If CDec(lvw_CAR_ASF_KALYPS.Items(i_Kalypseis).Text.Trim) = VBindedKalypseis(j) And lvw_CAR_ASF_KALYPS.Items(i_Kalypseis).Checked = False Then
                                    MsgBox("ΥΠΕΝΘΥΜΙΣΗ: " & vbCrLf & "Η Κάλυψη " & lvw_CAR_ASF_KALYPS.Items(i).Text & "-" & lvw_CAR_ASF_KALYPS.Items(i).SubItems(1).Text & _
                                           " πρέπει να συμπεριληφθεί μαζί ή με μία από τις Καλύψεις: " & VKalyp_BindedForCheck & vbCrLf & _
                                           " (Η ΤΙΜΟΛΟΓΗΣΗ ΘΑ ΠΡΟΧΩΡΗΣΕΙ ΚΑΝΟΝΙΚΑ! )", vbOKOnly + vbOKOnly, "ΥΠΕΝΘΥΜΙΣΗ ΑΛΛΗΛΕΝΔΕΤΩΝ ΚΑΛΥΨΕΩΝ")
                                    ' Setting j to its upper bound and then Exit For ends both
                                    ' loops, so at most one reminder appears per checked coverage.
                                    j = UBound(VBindedKalypseis)
                                    Exit For
                                End If
                            Next
                        Next
                    End If

                    ' Some Kalypseis must have a KEFALAIO
                    If Trim(lvw_CAR_ASF_KALYPS.Items(i).SubItems.Item(2).Text) = "" Then
                        MsgBox("Η Κάλυψη " & lvw_CAR_ASF_KALYPS.Items(i).SubItems(1).Text & "δεν έχει κεφάλαιο!", vbOKOnly + vbOKOnly, "ΚΕΦΑΛΑΙΟ ΚΑΛΥΨΗΣ")
                        Return False
                    End If

                    ' Some Kalypseis can only be included in a specific Paket
                    If KalypshOnlyInPaket(System.Convert.ToInt16(lvw_CAR_ASF_KALYPS.Items(i).Text)) And Trim(lvw_CAR_ASF_KALYPS.Items(i).SubItems.Item(4).Text) = "" Then
                        MsgBox("Η Κάλυψη " & lvw_CAR_ASF_KALYPS.Items(i).SubItems(1).Text & " συμπεριλαμβάνεται μόνο με Πρόγραμμα Ασφάλισης!", vbOKOnly + vbOKOnly, "ΚΑΛΥΨΗ ΜΟΝΟ ΣΕ ΠΡΟΓΡΑΜΜΑ ΑΣΦΑΛΙΣΗΣ")
                        Return False
                    End If


                    ' Grows the array by one element per checked coverage while keeping the codes
                    ' already stored. The item text is converted to Int16 on assignment.
                    ReDim Preserve myKalyp_ListOfSelectedItems(i_Selected_Kalypseis)
                    myKalyp_ListOfSelectedItems(i_Selected_Kalypseis) = lvw_CAR_ASF_KALYPS.Items(i).Text
                    i_Selected_Kalypseis = i_Selected_Kalypseis + 1

                End If
            Next

            ' Checking for Paket
            If chk_CAR_ASF_PAKET.Checked And cmb_CAR_ASF_PAKET_KEY.Visible = True Then
                ' The loop stops at the first checked row with a non-blank column 4. If there is
                ' none, the For counter finishes at Items.Count, which the next test detects. For
                ' example, with 5 rows and no package coverage ticked, i ends as 5.
                For i = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                    If lvw_CAR_ASF_KALYPS.Items(i).Checked = True AndAlso Not lvw_CAR_ASF_KALYPS.Items(i).SubItems(4).Text.Trim = "" Then Exit For
                Next
                If i = lvw_CAR_ASF_KALYPS.Items.Count Then
                    MsgBox("ΕΧΕΤΕ ΚΑΝΕΙ ΕΠΙΛΟΓΗ ΠΡΟΓΡΑΜΜΑΤΟΣ ΑΣΦΑΛΙΣΗΣ ΧΩΡΙΣ ΝΑ ΕΧΕΤΕ ΣΥΜΠΕΡΙΛΑΒΕΙ " & _
                           "ΤΙΣ ΚΑΛΥΨΕΙΣ ΤΟΥ! ", MsgBoxStyle.OkOnly, "ΚΑΛΥΨΕΙΣ ΠΡΟΓΡΑΜΜΑΤΟΣ ΑΣΦΑΛΙΣΗΣ")
                    Return False
                End If
            End If

            ' Check for Duplicate Kalypseis
            If Not myKalyp_ListOfSelectedItems Is Nothing Then
                ' The single-line If returns False only when the group check on DECODE_EKDOSH
                ' reports True for the collected coverage codes.
                If DECODE_EKDOSH.Car_Kal_Omad_Has_Duplicates(myKalyp_ListOfSelectedItems) = True Then MsgBox("Έχετε Συμπεριλάβει Καλύψεις που Ανήκουν στη Ίδια Ομάδα!", vbOKOnly + vbOKOnly, "ΟΜΟΕΙΔΕΙΣ ΚΑΛΥΨΕΙΣ") : Return False
            End If


        End If

        ' Constitute array with Selected Ekptoseis
        i_Selected_Kalypseis = 0
        ' The coverage counter, reset to zero just above, serves as the fill index for discounts
        ' here and then again for surcharges.
        For i = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
            If lvw_CAR_ASF_EKPTOS.Items(i).Checked = True Then
                ReDim Preserve myEkpt_ListOfSelectedItems(i_Selected_Kalypseis)
                myEkpt_ListOfSelectedItems(i_Selected_Kalypseis) = lvw_CAR_ASF_EKPTOS.Items(i).Text
                i_Selected_Kalypseis = i_Selected_Kalypseis + 1
            End If
        Next

        ' Check for Duplicate Ekptoseis
        If Not myEkpt_ListOfSelectedItems Is Nothing Then
            ' Discounts and surcharges are checked per group with pubKLADOS passed along, while
            ' coverages use a separate routine without it.
            If DECODE_EKDOSH.EkpEpi_Omad_Has_Duplicates(myEkpt_ListOfSelectedItems, pubKLADOS) = True Then MsgBox("Έχετε Συμπεριλάβει Εκπτώσεις που Ανήκουν στη Ίδια Ομάδα!", vbOKOnly + vbOKOnly, "ΟΜΟΕΙΔΕΙΣ ΕΚΠΤΩΣΕΙΣ") : Return False
        End If


        ' Constitute array with Selected Epibarunseis
        i_Selected_Kalypseis = 0
        For i = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items(i).Checked = True Then
                ReDim Preserve myEpiv_ListOfSelectedItems(i_Selected_Kalypseis)
                myEpiv_ListOfSelectedItems(i_Selected_Kalypseis) = lvw_CAR_ASF_EPIVAR.Items(i).Text
                i_Selected_Kalypseis = i_Selected_Kalypseis + 1
            End If
        Next

        ' Check for Duplicate Epibarunseis
        If Not myEpiv_ListOfSelectedItems Is Nothing Then
            If DECODE_EKDOSH.EkpEpi_Omad_Has_Duplicates(myEpiv_ListOfSelectedItems, pubKLADOS) = True Then MsgBox("Έχετε Συμπεριλάβει Επιβαρύνσεις που Ανήκουν στη Ίδια Ομάδα!", vbOKOnly + vbOKOnly, "ΟΜΟΕΙΔΕΙΣ ΕΠΙΒΑΡΥΝΣΕΙΣ") : Return False
        End If

        ' Checking for Paket and Xrhsh for CAR
        If My_ASFYSAE = 1163 Then

            If chk_CAR_ASF_PAKET.Checked And cmb_CAR_ASF_PAKET_KEY.Visible = True Then

                ' Takes five characters starting at position 76 of the selected package entry,
                ' trims them and converts the result to a number. Only the values 544 or 545 lead
                ' on to the usage test.
                If CDec(Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items.Item(cmb_CAR_ASF_PAKET_KEY.SelectedIndex), 76, 5))) = 544 Or _
                   CDec(Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items.Item(cmb_CAR_ASF_PAKET_KEY.SelectedIndex), 76, 5))) = 545 Then

                    ' Reads ten characters from position 101 of the selected usage entry in the
                    ' same way. Any value other than 400, 402 or 403 rejects pricing.
                    If CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items.Item(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10))) <> 400 And _
                       CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items.Item(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10))) <> 402 And _
                       CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items.Item(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10))) <> 403 Then
                        MsgBox("Το Πρόγραμμα Ασφάλισης μπορεί να τιμολογηθεί με μία από τις Χρήσεις 400 ή 402 ή 403!", vbOKOnly + vbOKOnly, "ΛΑΘΟΣ ΕΠΙΛΟΓΗ ΧΡΗΣΗΣ-ΠΡΟΓΡΑΜΜΑΤΟΣ ΑΣΦΑΛΙΣΗΣ")
                        Return False
                    End If
                End If
            End If

            ' For a three-month duration, coverage 479 or 488 blocks pricing like the checks above.
            If rdb_CAR_ASF_TRIM.Checked = True Then
                If Not myKalyp_ListOfSelectedItems Is Nothing Then
                    ' Scans the codes gathered in the coverage loop, so only checked coverages are
                    ' considered.
                    For j = 0 To UBound(myKalyp_ListOfSelectedItems)
                        If myKalyp_ListOfSelectedItems(j) = 479 Or myKalyp_ListOfSelectedItems(j) = 488 Then
                            MessageBox.Show("Δεν επιτρέπεται η επιλογή της κάλυψης [479] ή [488] για τρίμηνη διάρκεια.", "ΜΗ ΕΠΙΤΡΕΠΟΜΕΝΗ ΔΙΑΡΚΕΙΑΣ ΚΑΛΥΨΗΣ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Return False
                        End If
                    Next
                End If
            End If
        End If

        ' When CTOS of the birth date text gives "00000000", a message is shown but validation
        ' carries on. The licence date below is handled the same way.
        If CTOS(txt_PEL_HMGEN.MyText) = "00000000" Then
            MessageBox.Show("Η ημερομηνία γέννησης αποτελεί στοιχείο διαφοροποίησης της τιμολόγησης!                 " & vbCrLf & _
                            "Η μη συμπλήρωσή της ενδέχεται να προκαλέσει διαφορά ασφαλίστρων με ενδεχόμενο συμβόλαιο!" & vbCrLf & _
                            "(Η τιμολόγηση θα προχωρήσει κανονικά!)", _
                            "ΗΜ.ΓΕΝΝΗΣΗΣ", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        If CTOS(txt_PEL_HM_ADEIAS.MyText) = "00000000" Then
            MessageBox.Show("Η ημερομηνία διπλώματος αποτελεί στοιχείο διαφοροποίησης της τιμολόγησης!                 " & vbCrLf & _
                            "Η μη συμπλήρωσή της ενδέχεται να προκαλέσει διαφορά ασφαλίστρων με ενδεχόμενο συμβόλαιο!" & vbCrLf & _
                            "(Η τιμολόγηση θα προχωρήσει κανονικά!)", _
                            "ΗΜ.ΔΙΜΠΛΩΜΑΤΟΣ", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Reached only after every blocking check has passed. The reminders shown along the way do
        ' not change the result.
        Return True

    End Function


    ''' <summary>
    ''' Unticks checked discounts and surcharges that are not linked to any currently ticked
    ''' coverage, reading the links from two tables. It changes only Checked flags and shows no
    ''' messages.
    ''' </summary>
    Private Sub RemoveUnusedAutomEkptosEpivar()

        Dim j, i As Int16
        Dim myEkpt_ListOfSelectedItems() As Int16
        Dim myEpiv_ListOfSelectedItems() As Int16
        Dim myKalyp_ListOfSelectedItems() As Int16
        Dim myQr_Kalypseis_Ekptoseis() As Int16
        Dim myQr_Kalypseis_Epikarsioys() As Int16
        Dim QR_Lvw_Flag As Boolean
        Dim i_Selected_Kalypsies As Int16
        Dim rec As New ADODB.Recordset
        Dim rec1 As New ADODB.Recordset

        'Constitute array with Selected Ekptoseis
        i_Selected_Kalypsies = 0

        For i = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
            If lvw_CAR_ASF_EKPTOS.Items(i).Checked = True Then
                ReDim Preserve myEkpt_ListOfSelectedItems(i_Selected_Kalypsies)
                myEkpt_ListOfSelectedItems(i_Selected_Kalypsies) = lvw_CAR_ASF_EKPTOS.Items(i).Text
                i_Selected_Kalypsies = i_Selected_Kalypsies + 1
            End If
        Next

        'Constitute array with Selected Epikarsioys
        i_Selected_Kalypsies = 0
        For i = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items(i).Checked = True Then
                ReDim Preserve myEpiv_ListOfSelectedItems(i_Selected_Kalypsies)
                myEpiv_ListOfSelectedItems(i_Selected_Kalypsies) = lvw_CAR_ASF_EPIVAR.Items(i).Text
                i_Selected_Kalypsies = i_Selected_Kalypsies + 1
            End If
        Next

        'Constitute array with Selected Kalypseis
        i_Selected_Kalypsies = 0
        ' Only this coverage array feeds the queries below.
        For i = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            If lvw_CAR_ASF_KALYPS.Items(i).Checked = True Then
                ReDim Preserve myKalyp_ListOfSelectedItems(i_Selected_Kalypsies)
                myKalyp_ListOfSelectedItems(i_Selected_Kalypsies) = lvw_CAR_ASF_KALYPS.Items(i).Text
                i_Selected_Kalypsies = i_Selected_Kalypsies + 1
            End If
        Next

        Dim VStrKalyp As String = ""
        ' Joins the codes with leading commas, so 101 and 205 give ",101,205". The Mid call from
        ' position 2 then leaves "101,205" for the IN list.
        For j = 0 To UBound(myKalyp_ListOfSelectedItems)
            VStrKalyp = VStrKalyp & "," & myKalyp_ListOfSelectedItems(j).ToString
        Next j
        VStrKalyp = Mid(VStrKalyp, 2, Len(VStrKalyp))

        'GET SKA_SYM_KEY of the kalypseies inside query as  myQr_Kalypseis_Ekptoseis
        i_Selected_Kalypsies = 0
        With rec1
            ' A server-side, forward-only, read-only cursor fits the single pass that copies keys
            ' into the array.
            .CursorLocation = ADODB.CursorLocationEnum.adUseServer
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' DISTINCT keeps each linked key once, however many ticked coverages share it.
            .Open("SELECT DISTINCT EKP_EPI_KEY " & _
                  "FROM   KALYPS_EKPTOS " & _
                  "WHERE  SKA_KALYPS IN (" & VStrKalyp & ") ")
            ' With no linked discounts, the key list stays empty, so every checked discount is
            ' unticked below.
            If .EOF Then myQr_Kalypseis_Ekptoseis = New Int16() {} Else .MoveFirst()
            Do Until .EOF
                ReDim Preserve myQr_Kalypseis_Ekptoseis(i_Selected_Kalypsies)
                myQr_Kalypseis_Ekptoseis(i_Selected_Kalypsies) = .Fields("EKP_EPI_KEY").Value
                i_Selected_Kalypsies = i_Selected_Kalypsies + 1
                .MoveNext()
            Loop
            .Close()
        End With

        QR_Lvw_Flag = False
        ' The array is empty when the query returned no rows. A checked discount
        ' stays checked only if its key appears among the keys linked to the coverages.
        For j = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
            ' Unchecked discounts are left alone. A checked one is compared with each linked key
            ' using the numeric value of its text.
            If lvw_CAR_ASF_EKPTOS.Items(j).Checked Then
                For i_Selected_Kalypsies = 0 To UBound(myQr_Kalypseis_Ekptoseis)
                    If CDec(lvw_CAR_ASF_EKPTOS.Items(j).SubItems(0).Text) = myQr_Kalypseis_Ekptoseis(i_Selected_Kalypsies) Then
                        QR_Lvw_Flag = True
                        Exit For
                    End If
                Next
                If Not QR_Lvw_Flag Then
                    lvw_CAR_ASF_EKPTOS.Items(j).Checked = False
                End If
            End If
            ' The flag is reset after every row, so a match on one discount cannot keep the next
            ' one ticked.
            QR_Lvw_Flag = False
        Next


        'GET SKA_SYM_KEY of the kalypseies inside query as  myQr_Kalypseis_Epikarsioys
        i_Selected_Kalypsies = 0
        With rec
            .CursorLocation = ADODB.CursorLocationEnum.adUseServer
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Repeats the same steps for surcharges against KALYPS_EPIVAR, reusing the coverage
            ' list built once above.
            .Open("SELECT DISTINCT EKP_EPI_KEY " & _
                  "FROM   KALYPS_EPIVAR " & _
                  "WHERE  SKA_KALYPS IN (" & VStrKalyp & ")  ")
            ' With no linked surcharges, the key list stays empty, so every checked surcharge is
            ' unticked below.
            If .EOF Then myQr_Kalypseis_Epikarsioys = New Int16() {} Else .MoveFirst()
            Do Until .EOF
                ReDim Preserve myQr_Kalypseis_Epikarsioys(i_Selected_Kalypsies)
                myQr_Kalypseis_Epikarsioys(i_Selected_Kalypsies) = .Fields("EKP_EPI_KEY").Value
                i_Selected_Kalypsies = i_Selected_Kalypsies + 1
                .MoveNext()
            Loop
            .Close()
        End With

        QR_Lvw_Flag = False
        ' Mirrors the discount loop: a checked surcharge whose key is not among the linked keys is
        ' unticked.
        For j = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items(j).Checked Then
                For i_Selected_Kalypsies = 0 To UBound(myQr_Kalypseis_Epikarsioys)
                    If CDec(lvw_CAR_ASF_EPIVAR.Items(j).SubItems(0).Text) = myQr_Kalypseis_Epikarsioys(i_Selected_Kalypsies) Then
                        QR_Lvw_Flag = True
                        Exit For
                    End If
                Next
                If Not QR_Lvw_Flag Then
                    lvw_CAR_ASF_EPIVAR.Items(j).Checked = False
                End If
            End If
            QR_Lvw_Flag = False
        Next

    End Sub


End Class
