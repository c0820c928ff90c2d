' Event handlers that keep the coverage list lvw_CAR_ASF_KALYPS and the two adjustment lists
' lvw_CAR_ASF_EKPTOS and lvw_CAR_ASF_EPIVAR in step with user actions: changing one coverage's
' capital, turning package mode on or off, applying a chosen package, and ticking adjustment
' entries. A coverage row holds its code in Text, its capital in SubItems(2), a value in
' SubItems(3) that is reset to a formatted zero whenever a package changes the row, and its owning
' package code in SubItems(4). Its Tag is "1" when a package set the row and "2" when a package
' cleared it. Details come from shared lookups such as Find_Kalypsh_Details and
' Find_EkptEpiv_Details, and package rows are read from PAKETAB over connSERVER through ADODB.
' Every handler that changes data recalculates through Arrange_Kalypseis and/or Calculate_Asf only
' when chk_AUT_CALC is ticked.
Imports adodb
Partial Public Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the capital of one selected, ticked coverage with a value checked by
    ''' ValidateChangeASF_KEF. It refuses the change when the row belongs to a package whose rules
    ''' lock that coverage's capital.
    ''' </summary>
    Private Sub cmdCAR_ASF_CHANGE_KEFAL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdASFKEF.Click
        Dim Indx, Xind As Short
        Dim ikal As Short
        Dim AntikKalypshs As Long
        Dim Asfmin, Asfmax As Long
        Dim flgue_in_katigoria As String
        Dim npr, ipr As Short
        Dim Asf_Kef_New As Long


        lblStatus.Text = ""
        ' ChangeKalypsMeKef is form-level state, so it is cleared on every click and set again
        ' only for coverages whose category flag calls for a non-zero capital.
        ChangeKalypsMeKef = False

        ' Selecting a row and ticking it are separate in a ListView, so both are checked: the
        ' first here and the second in the loop below.
        If lvw_CAR_ASF_KALYPS.SelectedItems.Count = 0 Then
            lblStatus.Text = "Παρακαλώ επιλέξτε πρώτα την Κάλυψη για αλλαγή κεφαλαίου!"
            Exit Sub
        End If

        ' Only the first selected row is used, and the loop stops there. Indx stays 0 if the loop
        ' ends without a match, but the count check above rules that out.
        For Xind = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            If lvw_CAR_ASF_KALYPS.Items(Xind).Selected = True Then
                If lvw_CAR_ASF_KALYPS.Items(Xind).Checked = False Then
                    lblStatus.Text = "Παρακαλώ επιλέξτε πρώτα την Κάλυψη για αλλαγή κεφαλαίου![2]"
                    Exit Sub
                Else
                    Indx = Xind
                End If
                Exit For
            End If
        Next Xind
        ' The package lock is checked only in package mode and only for rows that carry a
        ' non-empty, non-zero package code in SubItems(4). A row added by hand therefore skips
        ' this check.
        If chk_CAR_ASF_PAKET.Checked Then
            If Not Trim(lvw_CAR_ASF_KALYPS.Items(Indx).SubItems(4).Text) = "" Then
                If Not CDec(Trim(lvw_CAR_ASF_KALYPS.Items(Indx).SubItems(4).Text)) = 0 Then
                    ipr = CDec(Trim(lvw_CAR_ASF_KALYPS.Items(Indx).SubItems(4).Text))
                    npr = CDec(Trim(lvw_CAR_ASF_KALYPS.Items(Indx).Text))
                    ' Paket_Kalyps_Autkef receives the package code and the coverage code. A True
                    ' result means this coverage's capital may not be changed inside that package.
                    If Paket_Kalyps_Autkef(ipr, npr) Then
                        lblStatus.Text = "ΔΕΝ ΕΠΙΤΡΕΠΕΤΑΙ Η ΑΛΛΑΓΗ ΚΕΦΑΛΑΙΟΥ ΣΤΗΝ ΣΥΓΚΕΡΙΜΕΝΗ ΚΑΛΥΨΗ !"
                        Exit Sub
                    End If
                End If
            End If
        End If

        ikal = CDec(lvw_CAR_ASF_KALYPS.Items(Indx).Text)
        Dim katmax As String = ""
        Dim parab As String = ""
        Dim preqasfall As Decimal = 0
        Dim preqasfalmax As Decimal = 0
        Dim preqasfpaket As Decimal = 0
        Dim flgprq As String = ""
        Dim preqekrmax As Decimal = 0
        Dim preqekrall1 As Decimal = 0
        Dim preqekrall2 As Decimal = 0
        Dim flgekr As String = ""
        Dim preqekrefmax As Decimal = 0
        Dim preqekrefall1 As Decimal = 0
        Dim preqekrefall2 As Decimal = 0
        Dim flgekref As String = ""
        Dim preqbs As Decimal = 0
        Dim preqarch As Decimal = 0
        Dim preqnet As Decimal = 0
        Dim ierr As Short = 0
        Dim kodka As Short = 0
        Dim flgrismphas As String = ""
        Dim flgheap As Boolean = False
        Dim flgdism As Boolean = False
        Dim preqrism As Decimal = 0
        Dim preqphas As Decimal = 0
        Dim pmso As Decimal = 0
        Dim pmfora As Decimal = 0
        Dim völίdism As String = ""
        Dim flaption As Boolean = False
        Dim flgue_premiumapo As Boolean = False
        Dim flgue_premiumeos As Boolean = False
        Dim flgue_aytodikeos As Boolean = False
        Dim prod As Short = 0
        Dim flgue_vlavesfora As Boolean = False
        Dim kep As Short = 0

        Dim flgexoflisi As Boolean = False
        Dim flgeuri As Boolean = False
        Dim flgsoma As Boolean = False
        Dim flgellash As Boolean = False
        Dim flgetairia_aytokin As Boolean = False
        Dim flgetairia_lipomenon As Boolean = False
        Dim flgtheseistran As Boolean = False
        Dim flgptvseis As Boolean = False
        Dim flgscholes As Boolean = False
        Dim flgmath As Boolean = False
        Dim flgkat As Boolean = False
        Dim flgprotimisi As Boolean = False

        Dim flgetar As Long = 0
        Dim flgetarpe, flgetarxe As Decimal
        Dim flgcategmath As Boolean = False
        Dim flgcat_conv As Short = 0

        ' Most outputs are unused here. This handler reads only flgue_in_katigoria, Asfmin, Asfmax
        ' and AntikKalypshs from the result.
        Call Find_Kalypsh_Details(ikal, katmax, flgue_in_katigoria, Asfmin, Asfmax, AntikKalypshs, parab, preqasfall, preqasfalmax, preqasfpaket, flgprq, preqekrmax, preqekrall1, preqekrall2, flgekr, preqekrefmax, preqekrefall1, preqekrefall2, flgekref, preqbs, preqarch, preqnet, ierr, kodka, flgrismphas, flgheap, flgdism, preqrism, preqphas, pmso, pmfora, völίdism, flaption, flgue_premiumapo, flgue_premiumeos, flgue_aytodikeos, prod, flgue_vlavesfora, kep, flgexoflisi, flgeuri, flgsoma, flgellash, flgetairia_aytokin, flgetairia_lipomenon, flgtheseistran, flgptvseis, flgscholes, flgmath, flgkat, flgprotimisi, flgetar, flgetarpe, flgetarxe, flgcategmath, flgcat_conv)
        ' Category flags "1" and "3" mark coverages whose capital follows the entered vehicle
        ' capital. For these, a zero in txt_CAR_ASF_KEFAL is rejected below before validation
        ' runs.
        If (flgue_in_katigoria = "1") Or (flgue_in_katigoria = "3") Then ChangeKalypsMeKef = True

        If ChangeKalypsMeKef = True Then
            If txt_CAR_ASF_KEFAL.MyValue = 0 Then
                lblStatus.Text = "Η ΚΑΛΥΨΗ ΕΧΕΙ ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!"
                txt_CAR_ASF_KEFAL.Focus()
                Exit Sub
            End If
        End If

        ' ValidateChangeASF_KEF checks the new value against the Asfmin..Asfmax range and
        ' AntikKalypshs, and returns it through Asf_Kef_New. On failure the row is left unchanged
        ' and focus goes back to the input box.
        If Not ValidateChangeASF_KEF(AntikKalypshs, Asfmin, Asfmax, Asf_Kef_New) Then
            txt_CAR_ASF_KEFAL.Focus()
            Exit Sub
        End If


        ' Only the capital column is rewritten. The recalculation below refreshes the dependent
        ' values.
        lvw_CAR_ASF_KALYPS.Items(Indx).SubItems(2).Text = number_format(Asf_Kef_New, 0, 10, 1)

        If chk_AUT_CALC.Checked = True Then Call Calculate_Asf()

    End Sub
    ''' <summary>
    ''' Switches package mode. Turning it on applies the first package in the combo. Turning it off
    ''' removes every package-owned coverage and reloads the coverages for the current usage.
    ''' </summary>
    Private Sub chk_CAR_ASF_PAKET_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_CAR_ASF_PAKET.Click

        lblStatus.Text = ""

        If chk_CAR_ASF_PAKET.Checked = True Then
            cmb_CAR_ASF_PAKET_KEY.Visible = True
            ' Setting SelectedIndex to 0 raises no change event when the index is already 0, so
            ' the package handler is also called directly to make sure the package is applied.
            If cmb_CAR_ASF_PAKET_KEY.Items.Count > 0 Then
                cmb_CAR_ASF_PAKET_KEY.SelectedIndex = 0
                cmb_CAR_ASF_PAKETO_SelectedIndexChanged(sender, e)
            End If
            If chk_AUT_CALC.Checked = True Then
                Call Arrange_Kalypseis()
                Call Calculate_Asf()
            End If
        Else
            cmb_CAR_ASF_PAKET_KEY.Visible = False
            ' A row counts as package-owned when SubItems(4) is neither blank nor "0". Only those
            ' rows are unticked, cleared and tagged "2", and rows added by hand are kept.
            For Index As Short = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                If Trim(lvw_CAR_ASF_KALYPS.Items(Index).SubItems(4).Text) <> "" And Trim(lvw_CAR_ASF_KALYPS.Items(Index).SubItems(4).Text) <> "0" Then
                    lvw_CAR_ASF_KALYPS.Items(Index).Checked = False
                    lvw_CAR_ASF_KALYPS.Items(Index).ForeColor = System.Drawing.Color.Black
                    lvw_CAR_ASF_KALYPS.Items(Index).SubItems(2).Text = ""
                    lvw_CAR_ASF_KALYPS.Items(Index).SubItems(3).Text = number_format(0, 2, 7, 1)
                    lvw_CAR_ASF_KALYPS.Items(Index).SubItems(4).Text = ""
                    lvw_CAR_ASF_KALYPS.Items(Index).Tag = "2"
                End If
            Next
            ' Re-running the usage handler rebuilds the usage-dependent coverages once the package
            ' rows have been cleared.
            cmb_CAR_ASF_OXHM_XRHSH_SelectedIndexChanged(sender, e)
            Call Arrange_Kalypseis()
            If chk_AUT_CALC.Checked = True Then Call Calculate_Asf()
        End If
    End Sub

    ''' <summary>
    ''' Applies the selected package to the coverage list. It first checks that the package is
    ''' allowed for the vehicle's base usage and for the chosen bonus/malus level. It then ticks and
    ''' sets capital on every coverage listed in PAKETAB for that package, and clears rows left over
    ''' from any other package.
    ''' </summary>
    Private Sub cmb_CAR_ASF_PAKETO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_CAR_ASF_PAKET_KEY.SelectedIndexChanged
        Dim PAKET_BM_EOS As Short

        Dim prodbasxrh As Short
        Dim antikbasxrh As Short
        Dim perigrafh_xrhshs As String
        Dim Asfmin, Asfmax As Long
        Dim kodka As Short
        Dim Variomeno_kef As Decimal

        Dim paket As Short
        Dim Kefalaio As Long
        Dim Asfalia As Decimal
        Dim kal1 As Short
        Dim katmax1 As String
        Dim flgue_in_katigoria1 As String
        Dim AntikKalypshs As Long
        Dim parab1 As String
        Dim preqasfall1 As Decimal
        Dim preqasfalmax1 As Decimal
        Dim preqasfpaket1 As Decimal
        Dim flgprq1 As String
        Dim preqekrmax1 As Decimal
        Dim preqekrall11 As Decimal
        Dim preqekrall21 As Decimal
        Dim flgekr1 As String
        Dim preqekrefmax1 As Decimal
        Dim preqekrefall11 As Decimal
        Dim preqekrefall21 As Decimal
        Dim flgekref1 As String
        Dim preqbs1 As Decimal
        Dim preqarch1 As Decimal
        Dim preqnet1 As Decimal
        Dim ierr As Short
        Dim flgrismphas1 As String
        Dim flgheap1 As Boolean
        Dim flgdism1 As Boolean
        Dim preqrism1 As Decimal
        Dim preqphas1 As Decimal
        Dim pmso1 As Decimal
        Dim pmfora As Decimal
        Dim völίdism1 As String
        Dim flaption As Boolean
        Dim flgue_premiumapo As Boolean
        Dim flgue_premiumeos As Boolean
        Dim flgue_aytodikeos As Boolean
        Dim prod As Short
        Dim flgue_vlavesfora As Boolean
        Dim kep As Short
        Dim eos1 As Short

        Dim flgexoflisi As Boolean
        Dim flgeuri As Boolean
        Dim flgsoma As Boolean
        Dim flgellash As Boolean
        Dim flgetairia_aytokin As Boolean
        Dim flgetairia_lipomenon As Boolean
        Dim flgtheseistran As Boolean
        Dim flgptvseis As Boolean
        Dim flgscholes As Boolean
        Dim flgmath As Boolean
        Dim flgkat As Boolean
        Dim flgprotimisi As Boolean

        Dim flgetar As Long
        Dim flgetarpe As Decimal
        Dim flgcategmath As Boolean
        Dim flgcat_conv As Short

        Dim REC_PAKETO As New adodb.Recordset
        ' Programmatic loads set EventWasRaisedByLoadDetails so that filling the combo does not
        ' re-apply a package over stored data.
        If EventWasRaisedByLoadDetails Then Exit Sub
        lblStatus.Text = ""

        ' The usage combo items are fixed-width strings, and the usage code sits at characters
        ' 101–110. The package code is read the same way from characters 76–80 of the package
        ' combo item.
        prodbasxrh = CDec(Mid(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10))

        Dim cXrhsh As String = ""
        Dim dXrhsh As Short = 0
        Dim cAsfPaketo As String = ""
        Dim flgmathpak As String = ""
        Dim oxim_poso As Decimal = 0
        Dim arithmos_pak_alloy As Short = 0
        Dim dPaketo As Short = 0
        Dim usecar_asf_category As Boolean = False
        Call Find_Xrhsh_Details(prodbasxrh, cXrhsh, dXrhsh, cAsfPaketo, antikbasxrh, perigrafh_xrhshs, flgmathpak, oxim_poso, arithmos_pak_alloy, dPaketo, usecar_asf_category)
        ' When the package is not allowed, every row with any package code is unticked and
        ' cleared. Unlike the other clearing paths, Tag is not changed here.
        If Paketo_Not_Allowed_InBasXrh(antikbasxrh, CDec(Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items(cmb_CAR_ASF_PAKET_KEY.SelectedIndex), 76, 5)))) = True Then 'ΔΕΝ ΑΝΗΚΕΙ ΣΤΙΣ ΕΠΙΤΡΕΠΟΜΕΝΕΣ ΚΑΛΥΨΕΙΣ ΤΗΣ ΒΑΣΗΣ
            lblStatus.Text = "Το Πακέτο Αυτό δεν Επιτρέπεται στην Χρήση αυτή!"
            For Index As Short = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                If Not Trim(lvw_CAR_ASF_KALYPS.Items(Index).SubItems(4).Text) = "" Then
                    lvw_CAR_ASF_KALYPS.Items(Index).Checked = False
                    lvw_CAR_ASF_KALYPS.Items(Index).ForeColor = System.Drawing.Color.Black
                    lvw_CAR_ASF_KALYPS.Items(Index).SubItems(2).Text = ""
                    lvw_CAR_ASF_KALYPS.Items(Index).SubItems(3).Text = number_format(0, 2, 7, 1)
                    lvw_CAR_ASF_KALYPS.Items(Index).SubItems(4).Text = ""
                End If
            Next
            Exit Sub
        End If

        paket = CDec(Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items(cmb_CAR_ASF_PAKET_KEY.SelectedIndex), 76, 5)))
        eos1 = 0
        Call Find_Paketo_BM_Eos(paket, PAKET_BM_EOS, eos1)
        ' Packages carry an upper bonus/malus level from Find_Paketo_BM_Eos. If the selected level
        ' is above it, the whole package is rejected and the list is left as it was.
        If CDec(cmb_CAR_ASF_BM_BATH.Items(cmb_CAR_ASF_BM_BATH.SelectedIndex)) > PAKET_BM_EOS Then
            lblStatus.Text = "Το BONUS/MALUS είναι Μεγαλύτερο από το επιτρεπόμενο BONUS/MALUS του Πακέτου!"
            Exit Sub
        End If
        ' Load_KalypPackXrhOptional runs only when My_ASFYSAE has this one configured value.
        If My_ASFYSAE = 1163 Then
            Call Load_KalypPackXrhOptional()
        End If

        With REC_PAKETO
            ' A client-side cursor is used. ADO turns a client cursor into a static one, so
            ' RecordCount and the MoveFirst calls below work even though forward-only is
            ' requested.
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT * FROM PAKETAB  WHERE    SPAB_PAKET  = " & CDec(Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items(cmb_CAR_ASF_PAKET_KEY.SelectedIndex), 76, 5))) & " ORDER    BY SPAB_KALYPS ASC  ")

        End With
        ' For each list row the recordset is rewound and scanned in full, so the cost is rows ×
        ' package lines. A coverage that appears in the package more than once is overwritten by
        ' each of its lines in turn.
        For Xind As Short = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1

            If REC_PAKETO.RecordCount > 0 Then
                REC_PAKETO.MoveFirst()
            End If

            Do While Not REC_PAKETO.EOF
                If CDec(lvw_CAR_ASF_KALYPS.Items(Xind).Text) = REC_PAKETO.Fields("SPAB_KALYPS").Value Then
                    kal1 = REC_PAKETO.Fields("SPAB_KALYPS").Value()
                    ' The lookup outputs are passed ByRef, so they are reset before each call to
                    ' stop values from the previous coverage from carrying over.
                    katmax1 = ""
                    flgue_in_katigoria1 = ""
                    AntikKalypshs = 0
                    parab1 = ""
                    preqasfall1 = 0
                    preqasfalmax1 = 0
                    preqasfpaket1 = 0
                    flgprq1 = ""
                    preqekrmax1 = 0
                    preqekrall11 = 0
                    preqekrall21 = 0
                    flgekr1 = ""
                    preqekrefmax1 = 0
                    preqekrefall11 = 0
                    preqekrefall21 = 0
                    flgekref1 = ""
                    preqbs1 = 0
                    preqarch1 = 0
                    preqnet1 = 0
                    ierr = 0
                    flgrismphas1 = ""
                    flgheap1 = False
                    flgdism1 = False
                    preqrism1 = 0
                    preqphas1 = 0
                    pmso1 = 0
                    pmfora = 0
                    völίdism1 = ""
                    flaption = False
                    flgue_premiumapo = False
                    flgue_premiumeos = False
                    flgue_aytodikeos = False
                    prod = 0
                    flgue_vlavesfora = False
                    kep = 0

                    flgexoflisi = False
                    flgeuri = False
                    flgsoma = False
                    flgellash = False
                    flgetairia_aytokin = False
                    flgetairia_lipomenon = False
                    flgtheseistran = False
                    flgptvseis = False
                    flgscholes = False
                    flgmath = False
                    flgkat = False
                    flgprotimisi = False

                    flgetar = 0
                    flgetarpe = 0
                    flgcategmath = False
                    flgcat_conv = 0

                    ' Here the second-to-last output is Variomeno_kef, a percentage of the vehicle
                    ' capital. The other handler passes flgetarxe in that position.
                    Call Find_Kalypsh_Details(kal1, katmax1, flgue_in_katigoria1, Asfmin, Asfmax, AntikKalypshs, parab1, preqasfall1, preqasfalmax1, preqasfpaket1, flgprq1, preqekrmax1, preqekrall11, preqekrall21, flgekr1, preqekrefmax1, preqekrefall11, preqekrefall21, flgekref1, preqbs1, preqarch1, preqnet1, ierr, kodka, flgrismphas1, flgheap1, flgdism1, preqrism1, preqphas1, pmso1, pmfora, völίdism1, flaption, flgue_premiumapo, flgue_premiumeos, flgue_aytodikeos, prod, flgue_vlavesfora, kep, flgexoflisi, flgeuri, flgsoma, flgellash, flgetairia_aytokin, flgetairia_lipomenon, flgtheseistran, flgptvseis, flgscholes, flgmath, flgkat, flgprotimisi, flgetar, flgetarpe, Variomeno_kef, flgcategmath, flgcat_conv)

                    ' Percentage case, for example: vehicle capital 20000 with Variomeno_kef 25
                    ' gives Asfalia 5000. A zero percentage means the full vehicle capital is
                    ' used.
                    If Variomeno_kef <> 0 Then
                        Asfalia = txt_CAR_ASF_KEFAL.MyValue * Variomeno_kef / 100
                    Else
                        Asfalia = txt_CAR_ASF_KEFAL.MyValue
                    End If
                    ' SPAB_KEF = 0 means the package gives no fixed capital, so Asfalia is clamped
                    ' into Asfmin..Asfmax. For example, 5000 with a range of 1000..3000 gives
                    ' 3000. Any non-zero SPAB_KEF is used as it stands, without clamping.
                    If REC_PAKETO.Fields("SPAB_KEF").Value = 0 Then
                        If Asfalia < Asfmin Then
                            Kefalaio = Asfmin
                        ElseIf Asfalia > Asfmax Then
                            Kefalaio = Asfmax
                        Else : Kefalaio = CDec(Asfalia)
                        End If
                    Else : Kefalaio = REC_PAKETO.Fields("SPAB_KEF").Value
                    End If
                    lvw_CAR_ASF_KALYPS.Items(Xind).SubItems(2).Text = number_format(Kefalaio, 0, 10, 1)
                    lvw_CAR_ASF_KALYPS.Items(Xind).SubItems(3).Text = number_format(0, 2, 7, 1)
                    ' Storing the package code marks the row as owned by this package. The cleanup
                    ' loop below relies on that mark, and so do the package-lock check and
                    ' package-mode switch-off.
                    lvw_CAR_ASF_KALYPS.Items(Xind).SubItems(4).Text = REC_PAKETO.Fields("SPAB_PAKET").Value
                    lvw_CAR_ASF_KALYPS.Items(Xind).Tag = "1"
                    lvw_CAR_ASF_KALYPS.Items(Xind).Checked = True


                End If
                REC_PAKETO.MoveNext()
            Loop
        Next Xind
        REC_PAKETO.Close()
        REC_PAKETO = Nothing
        ' Rows still carrying a different package code came from an earlier package and are not
        ' part of this one, so they are cleared, tagged "2" and unticked. The string-to-number
        ' comparison works because VB converts both sides to numbers.
        For Xind As Short = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            If Not Trim(lvw_CAR_ASF_KALYPS.Items(Xind).SubItems(4).Text) = "" Then
                If Not Trim(lvw_CAR_ASF_KALYPS.Items(Xind).SubItems(4).Text) = CDec(Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items(cmb_CAR_ASF_PAKET_KEY.SelectedIndex), 76, 5))) Then
                    lvw_CAR_ASF_KALYPS.Items(Xind).SubItems(2).Text = ""
                    lvw_CAR_ASF_KALYPS.Items(Xind).SubItems(3).Text = number_format(0, 2, 7, 1)
                    lvw_CAR_ASF_KALYPS.Items(Xind).SubItems(4).Text = ""
                    lvw_CAR_ASF_KALYPS.Items(Xind).Tag = "2"
                    lvw_CAR_ASF_KALYPS.Items(Xind).Checked = False
                End If
            End If
        Next Xind
        ' Rearranging always runs, even without auto-calculation, so the list order reflects the
        ' new package.
        Call Arrange_Kalypseis()
        If chk_AUT_CALC.Checked = True Then Call Calculate_Asf()

    End Sub

    ''' <summary>
    ''' When an adjustment entry is ticked or unticked, its two amounts are reloaded from
    ''' Find_EkptEpiv_Details for the current pubKLADOS. ItemCheck fires before the item's Checked
    ''' property changes, so the new state is available only in e.NewValue.
    ''' </summary>
    Private Sub lvw_CAR_ASF_EKPTOS_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvw_CAR_ASF_EKPTOS.ItemCheck
        Dim ikal As Short
        Dim fr_amt, str_amt As Decimal
        Dim flag As Boolean
        Dim flgupoxreotikh As Boolean
        Dim flgempliko_sox As Boolean
        Dim flgsxetiko_bm As Boolean
        Dim cetos As String, perigraf As String = ""
        Dim posostosos As Decimal = 0
        Dim bmeospos As Decimal = 0

        ' UseSynValues suppresses this handler while values are filled in by code.
        If UseSynValues = True Then Exit Sub

        ' The colour is reset to black for both Checked and Unchecked. Indeterminate leaves the
        ' colour unchanged.
        If e.NewValue = CheckState.Checked Then lvw_CAR_ASF_EKPTOS.Items(e.Index).ForeColor = System.Drawing.Color.Black
        If e.NewValue = CheckState.Unchecked Then lvw_CAR_ASF_EKPTOS.Items(e.Index).ForeColor = System.Drawing.Color.Black

        ' The row's Text holds the numeric code of the discount or surcharge, and CDec fails if it
        ' is not numeric.
        ikal = CDec(lvw_CAR_ASF_EKPTOS.Items(e.Index).Text)
        Call Find_EkptEpiv_Details(ikal, pubKLADOS, flag, flgsxetiko_bm, flgupoxreotikh, cetos, perigraf, posostosos, bmeospos, str_amt, fr_amt, flgempliko_sox)

        ' SubItems(2) receives str_amt and SubItems(3) receives fr_amt, each passed through
        ' number_format with its own arguments.
        lvw_CAR_ASF_EKPTOS.Items(e.Index).SubItems(2).Text = number_format(str_amt, 2, 7, 1)
        lvw_CAR_ASF_EKPTOS.Items(e.Index).SubItems(3).Text = number_format(fr_amt, 0, 10, 1)
        ' Unlike the single-capital change, the coverages are also rearranged before the total is
        ' recalculated.
        If chk_AUT_CALC.Checked = True Then
            Call Arrange_Kalypseis()
            Call Calculate_Asf()
        End If


    End Sub
    ''' <summary>
    ''' Entering the list selects its first item, so keyboard navigation starts from a current item.
    ''' </summary>
    Private Sub lvw_CAR_ASF_EKPTOS_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvw_CAR_ASF_EKPTOS.Enter
        If lvw_CAR_ASF_EKPTOS.Items.Count > 0 Then lvw_CAR_ASF_EKPTOS.Items(0).Selected = True
    End Sub
    ''' <summary>
    ''' Mirrors the lvw_CAR_ASF_EKPTOS handler for the lvw_CAR_ASF_EPIVAR list, with the same
    ''' lookup, columns and recalculation. A change in one usually needs the same change in the
    ''' other.
    ''' </summary>
    Private Sub lvw_CAR_ASF_EPIVAR_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvw_CAR_ASF_EPIVAR.ItemCheck
        Dim ikal As Short
        Dim fr_amt, str_amt As Decimal
        Dim flag As Boolean
        Dim flgupoxreotikh As Boolean
        Dim flgempliko_sox As Boolean
        Dim flgsxetiko_bm As Boolean
        Dim cetos As String, perigraf As String = ""
        Dim posostosos As Decimal = 0
        Dim bmeospos As Decimal = 0

        If UseSynValues = True Then Exit Sub

        If e.NewValue = CheckState.Checked Then lvw_CAR_ASF_EPIVAR.Items(e.Index).ForeColor = System.Drawing.Color.Black
        If e.NewValue = CheckState.Unchecked Then lvw_CAR_ASF_EPIVAR.Items(e.Index).ForeColor = System.Drawing.Color.Black
        ikal = CDec(lvw_CAR_ASF_EPIVAR.Items(e.Index).Text)
        Call Find_EkptEpiv_Details(ikal, pubKLADOS, flag, flgsxetiko_bm, flgupoxreotikh, cetos, perigraf, posostosos, bmeospos, str_amt, fr_amt, flgempliko_sox)
        lvw_CAR_ASF_EPIVAR.Items(e.Index).SubItems(2).Text = number_format(str_amt, 2, 7, 1)
        lvw_CAR_ASF_EPIVAR.Items(e.Index).SubItems(3).Text = number_format(fr_amt, 0, 10, 1)
        If chk_AUT_CALC.Checked = True Then
            Call Arrange_Kalypseis()
            Call Calculate_Asf()
        End If

    End Sub
    ''' <summary>
    ''' Selects the first item on entry, the same as the other adjustment list.
    ''' </summary>
    Private Sub lvw_CAR_ASF_EPIVAR_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvw_CAR_ASF_EPIVAR.Enter
        If lvw_CAR_ASF_EPIVAR.Items.Count > 0 Then lvw_CAR_ASF_EPIVAR.Items(0).Selected = True
    End Sub

End Class
