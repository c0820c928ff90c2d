''' <summary>
''' The members that this form calls and its handlers, taken from the same form in CALRARIA
''' (frm_PROTASH_NEW.DiscountLists.vb, .CoverList.vb, .NewProposal.vb).
''' </summary>
Partial Public Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the use combo from XRHSEIS in key order. Each item is the key to three places, a dash,
    ''' the description to 96 places, then the key again to ten places. The handlers below read the
    ''' key back with Mid(item, 101, 10), so the parts before it must span exactly 3 + 1 + 96 = 100
    ''' characters. For example, key 7 gives "007-", then the description, then "0000000007" at
    ''' position 101.
    ''' </summary>
    Private Sub Load_Xrhseis()

        Dim rsASF_XRH As New ADODB.Recordset
        With rsASF_XRH
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' A forward-only, read-only client cursor is enough, because the rows are read once
            ' from first to last and then closed.
            .Open("SELECT XRH_KEY,XRH_ANAL FROM   XRHSEIS " & _
                    "         ORDER BY XRH_KEY  ASC   " & _
                  "")
            ' The combo is cleared first, so calling this again replaces the items rather than
            ' adding a second copy of them.
            cmb_CAR_ASF_XRH_KEY.Items.Clear()
            Do While Not .EOF
                cmb_CAR_ASF_XRH_KEY.Items.Add(STRZERO(CLng(.Fields("XRH_KEY").Value), 3, "") & "-" & _
                                                str_size(CStr(.Fields("XRH_ANAL").Value), 96) & STRZERO(CLng(.Fields("XRH_KEY").Value), 10, ""))
                .MoveNext()
            Loop
            .Close()
        End With

    End Sub

    ''' <summary>
    ''' Fills the package combo from PAKETAA, leaving out rows whose SPA_ADRAN is 1. Items follow
    ''' the same pattern with other widths: 3 + 1 + 71 = 75 characters, then the key to five places.
    ''' This is why cmdNEW_Click reads the package key with Mid(item, 76, 5). For example, package
    ''' 12 ends in "00012" at positions 76 to 80.
    ''' </summary>
    Private Sub Load_Paketa()

        Dim rsASF_PAK As New ADODB.Recordset
        With rsASF_PAK
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT SPA_PAKET,SPA_PERIG FROM   PAKETAA " & _
                  "            WHERE SPA_ADRAN <> 1 " & _
                  "      ORDER BY SPA_PAKET  ASC    " & _
                  "")
            cmb_CAR_ASF_PAKET_KEY.Items.Clear()
            Do While Not .EOF
                cmb_CAR_ASF_PAKET_KEY.Items.Add(STRZERO(CLng(.Fields("SPA_PAKET").Value), 3, "") & "-" & _
                                                str_size(CStr(.Fields("SPA_PERIG").Value), 71) & STRZERO(CLng(.Fields("SPA_PAKET").Value), 5, ""))
                .MoveNext()
            Loop
            .Close()
        End With

    End Sub

    ''' <summary>
    ''' Shows the METAV_DIKEO choice only when the licence enables it and the range gives at least
    ''' one value. The label and combo are hidden and emptied first, so a licence without it leaves
    ''' them hidden.
    ''' </summary>
    Private Sub Load_Metav_Dikeo()

        Dim j As Integer

        lblMETAV_DIKEO.Visible = False
        cmbMETAV_DIKEO.Visible = False
        cmbMETAV_DIKEO.Items.Clear()

        If LicParameters.METAV_DIKEO Then
            ' The range is inclusive. For example, MIN 0 and MAX 3 give the items 0, 1, 2 and 3.
            ' If MIN is above MAX, nothing is added and the controls stay hidden.
            For j = LicParameters.MIN_METAV_DIKEO To LicParameters.MAX_METAV_DIKEO
                cmbMETAV_DIKEO.Items.Add(j)
            Next j
            If cmbMETAV_DIKEO.Items.Count > 0 Then
                ' Preselects the item equal to AUT_METAV_DIKEO, so AUT 2 in the example above
                ' selects index 2. If no item matches, nothing is selected, but the combo is still
                ' shown.
                For j = 0 To cmbMETAV_DIKEO.Items.Count - 1
                    If CDec(cmbMETAV_DIKEO.Items.Item(j)) = LicParameters.AUT_METAV_DIKEO Then
                        cmbMETAV_DIKEO.SelectedIndex = j : Exit For
                    End If
                Next j
                lblMETAV_DIKEO.Visible = True
                cmbMETAV_DIKEO.Visible = True
            End If
        End If

    End Sub

	''' <summary>
	''' Lists the agent codes in PRAKTORESB whose PRAKT_ID matches the licence's ASFCODE, and
	''' selects the first one when any are found.
	''' </summary>
	Private Sub Load_Praktores()


        Dim rs As New ADODB.Recordset

		With rs
			.CursorLocation = ADODB.CursorLocationEnum.adUseClient
			.CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
			.LockType = ADODB.LockTypeEnum.adLockReadOnly
			.ActiveConnection = connSERVER
			.CacheSize = 1
			.PageSize = 1
			' Str puts a leading space before a positive number, and Trim removes it, so ASFCODE
			' 12 becomes '12' in the filter. Ordering by PRAKT_ID first has no effect here, since
			' every row has the same PRAKT_ID; in effect the list is in PRAKT_CODE order.
			.Open("SELECT * FROM PRAKTORESB " & _
					"                        WHERE PRAKT_ID = '" & Trim(Str(CDec(LicParameters.ASFCODE))) & "' ORDER BY PRAKT_ID ASC, PRAKT_CODE ASC            " & _
				  "")
			cmb_CAR_ASF_PRA_CIF.Items.Clear()
			Do While Not .EOF
				cmb_CAR_ASF_PRA_CIF.Items.Add(.Fields("PRAKT_CODE").Value)
				.MoveNext()
			Loop
			.Close()
			' With no matching agent, SelectedIndex stays at -1 and the combo is left empty.
			If cmb_CAR_ASF_PRA_CIF.Items.Count > 0 Then cmb_CAR_ASF_PRA_CIF.SelectedIndex = 0
		End With

	End Sub

    ''' <summary>
    ''' Reorders the surcharge list: ticked rows come first, then unticked ones, each group in
    ''' ascending code order. Ticked rows are green and unticked rows red. For example, codes 5
    ''' (ticked), 2 (unticked) and 3 (ticked) come back as 3 and 5 in green, then 2 in red.
    ''' </summary>
    Private Sub Arrange_Epivarinseis()

        Dim EPIVAR1(), EPIVAR0() As Epiv_Rec
        Dim TA1(), TA0() As Int16
        Dim XA, XA1 As Int16

        ' Each group gets an array sized to its count. A count of zero gives ReDim x(-1), an empty
        ' array, so the loops below simply skip that group.
        ReDim EPIVAR1(lvw_CAR_ASF_EPIVAR.CheckedItems.Count - 1)
        ReDim TA1(lvw_CAR_ASF_EPIVAR.CheckedItems.Count - 1)
        ReDim EPIVAR0(lvw_CAR_ASF_EPIVAR.Items.Count - lvw_CAR_ASF_EPIVAR.CheckedItems.Count - 1)
        ReDim TA0(lvw_CAR_ASF_EPIVAR.Items.Count - lvw_CAR_ASF_EPIVAR.CheckedItems.Count - 1)

        XA1 = 0
        ' TA1 and TA0 hold each row's code as a number, in step with the records. Each row's text
        ' must convert through CDec and then CShort, or the conversion throws. Percent and amount
        ' are carried as text, unchanged.
        For XA = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items(XA).Checked Then
                TA1(XA1) = CShort(CDec(lvw_CAR_ASF_EPIVAR.Items(XA).Text))
                EPIVAR1(XA1).Epiv_Code = CShort(CDec(lvw_CAR_ASF_EPIVAR.Items(XA).Text))
                EPIVAR1(XA1).Epiv_Perigr = lvw_CAR_ASF_EPIVAR.Items(XA).SubItems(1).Text
                EPIVAR1(XA1).Epiv_Pososto = lvw_CAR_ASF_EPIVAR.Items(XA).SubItems(2).Text
                EPIVAR1(XA1).Epiv_Poso = lvw_CAR_ASF_EPIVAR.Items(XA).SubItems(3).Text
                XA1 += 1
            End If
        Next XA

        XA1 = 0
        For XA = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items(XA).Checked = False Then
                TA0(XA1) = CShort(CDec(lvw_CAR_ASF_EPIVAR.Items(XA).Text))
                EPIVAR0(XA1).Epiv_Code = CShort(CDec(lvw_CAR_ASF_EPIVAR.Items(XA).Text))
                EPIVAR0(XA1).Epiv_Perigr = lvw_CAR_ASF_EPIVAR.Items(XA).SubItems(1).Text
                EPIVAR0(XA1).Epiv_Pososto = lvw_CAR_ASF_EPIVAR.Items(XA).SubItems(2).Text
                EPIVAR0(XA1).Epiv_Poso = lvw_CAR_ASF_EPIVAR.Items(XA).SubItems(3).Text
                XA1 += 1
            End If
        Next XA

        ' The rows are copied into the arrays before the list is cleared. Clearing earlier would
        ' lose them.
        lvw_CAR_ASF_EPIVAR.Items.Clear()

        ' Array.Sort(keys, items) sorts the records by the matching code in the key array. Sorting
        ' the codes numerically puts 10 after 9, where sorting by text would put it before.
        Array.Sort(TA1, EPIVAR1)
        Array.Sort(TA0, EPIVAR0)

        For XA = 0 To EPIVAR1.Length - 1
            lvw_CAR_ASF_EPIVAR.Items.Add(CStr(EPIVAR1(XA).Epiv_Code))
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(EPIVAR1(XA).Epiv_Perigr)
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(EPIVAR1(XA).Epiv_Pososto)
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(EPIVAR1(XA).Epiv_Poso)
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).Checked = True
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).ForeColor = System.Drawing.Color.Green
        Next XA

        For XA = 0 To EPIVAR0.Length - 1
            lvw_CAR_ASF_EPIVAR.Items.Add(CStr(EPIVAR0(XA).Epiv_Code))
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(EPIVAR0(XA).Epiv_Perigr)
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(EPIVAR0(XA).Epiv_Pososto)
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(EPIVAR0(XA).Epiv_Poso)
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).Checked = False
            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).ForeColor = System.Drawing.Color.Red
        Next XA

    End Sub

    ''' <summary>
    ''' Runs when the vehicle use changes. It takes the use key from characters 101 to 110 of the
    ''' chosen item, looks up the base cover set with Find_Xrhsh_Details, and replaces the base
    ''' cover rows (Tag "0") with that set's covers. It then re-applies the package if one is
    ''' ticked, arranges the rows, removes duplicates and recalculates when automatic calculation is
    ''' on.
    ''' </summary>
    Private Sub cmb_CAR_ASF_OXHM_XRHSH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_CAR_ASF_XRH_KEY.SelectedIndexChanged
        Dim KALYPSH_NAME As String, Next_Kalypsh As Short, NEXT_KALYPSH_KEY As String
        Dim Next_KEFALAIO As Decimal
        Dim Adoxrha As New ADODB.Recordset, IND_KIV2 As Short, KALYPSH_KEY As Short
        KALYPSH_KEY = CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10)))
        'βρίσκω την αντίστοιχη βασική κάλυψη της εκδόσης που επέλεξα και τη βάζω στο πρώτο πλαίσιο
        Call Find_Xrhsh_Details(KALYPSH_KEY, "", 0, "", Next_Kalypsh, KALYPSH_NAME, "", 0, 0, 0, False)
        Adoxrha.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Adoxrha.CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
        Adoxrha.LockType = ADODB.LockTypeEnum.adLockReadOnly
        Adoxrha.ActiveConnection = connSERVER
        Adoxrha.CacheSize = 1
        Adoxrha.PageSize = 1
        ' The query selects the BASXRHB rows of the set whose key is Next_Kalypsh, as
        ' Find_Xrhsh_Details leaves it. The key is put into the SQL text as a number.
        Adoxrha.Open("SELECT * FROM BASXRHA, BASXRHB " & _
                        "        WHERE BASXRHA_KEY = BASXRHB_KEY  " & _
                        "      AND   BASXRHA_KEY = " & Next_Kalypsh & "  ")
        ' When the use has no base coverages, the rows from the previous use are still cleared
        ' below and no new base rows are added.
        If My_ASFYSAE <> 1029 Then
L40:
            ' Removes every base row. Each removal shifts the later indexes, while the For bound
            ' stays as it was when the loop started. The GoTo therefore restarts the scan from
            ' index 0 after each removal, until a full pass finds no row tagged "0".
            For IND_KIV2 = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                If Trim(lvw_CAR_ASF_KALYPS.Items(IND_KIV2).Tag) = "0" Then 'ΒΑΣΙΚΗΣ
                    lvw_CAR_ASF_KALYPS.Items.RemoveAt(IND_KIV2)
                    GoTo L40
                End If
            Next
        End If       ' End of If

        If My_ASFYSAE = 1029 Then
            ' For My_ASFYSAE 1029, the rows are not removed here. Load_KalypseisFromXrhsh is
            ' called instead.
            Call Load_KalypseisFromXrhsh()
        End If

        'Πρώτα αρχικοποιώ όλα τα τετραγωνάκια της ListView
        For IND_KIV2 = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            ' Every remaining row gets a premium of zero. A row whose column 4 holds any text,
            ' even "0", is tagged "1" and keeps that column. A blank row is tagged "2" and is left
            ' for the calculation to work out. A column 4 holding only a space counts as blank
            ' because of the Trim.
            lvw_CAR_ASF_KALYPS.Items(IND_KIV2).SubItems(3).Text = number_format(0, 2, 7, 1)
            If Trim(lvw_CAR_ASF_KALYPS.Items(IND_KIV2).SubItems(4).Text) <> "" Then
                'εαν είναι έστω και μηδενικό αποτέλεσμα δεν το αγγίζω 
                lvw_CAR_ASF_KALYPS.Items(IND_KIV2).Tag = "1"
            Else
                'αλλιώς δεν έχει υπολογιστεί ακόμα για αυτά θα κάνει άμεσα και από τα παρακάτω
                lvw_CAR_ASF_KALYPS.Items(IND_KIV2).Tag = "2"
            End If
        Next

        ' Each cover of the chosen set is added as a ticked green row tagged "0". It gets its
        ' description and capital from Find_Kalypsh_Details, a zero premium and a blank column 4.
        ' These Tag "0" rows are the ones that the next change of use, or cmdNEW_Click, removes
        ' again.
        While Adoxrha.EOF = False
            Call Find_Kalypsh_Details _
            (Adoxrha.Fields("BASXRHB_KALYPS").Value, NEXT_KALYPSH_KEY, "", 0, 0, Next_KEFALAIO, "", 0, 0, 0, "", _
             0, 0, 0, "", 0, 0, 0, "", 0, 0, 0, _
             0, 0, "", False, False, 0, 0, 0, 0, "", False, False, False, False, 0, False, 0, _
             False, False, False, False, False, False, False, False, False, False, False, False, _
             0, 0, 0, False, 0)
            lvw_CAR_ASF_KALYPS.Items.Add(Trim(Str$(Adoxrha.Fields("BASXRHB_KALYPS").Value)))
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Checked = True
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).ForeColor = Color.Green
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(NEXT_KALYPSH_KEY)
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(number_format(Next_KEFALAIO, 0, 10, 1))
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(number_format(0, 2, 7, 1))
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Tag = "0"
            'Όλες οι παραπάνω καλύψεις είναι βασικές...
            Adoxrha.MoveNext()
        End While
        If chk_CAR_ASF_PAKET.Checked = True Then
            ' The package handler is run again after the new base rows are in, so that the
            ' package's covers are applied to the rebuilt list.
            cmb_CAR_ASF_PAKETO_SelectedIndexChanged(sender, e)
        End If
        ' Arranging comes before Eliminate_Duplicate_Kalypseis, and both run before the
        ' calculation, so the premium is worked out on the final, de-duplicated list.
        Call Arrange_Kalypseis()
        Adoxrha.Close()
        Adoxrha = Nothing
        Call Eliminate_Duplicate_Kalypseis()
        If chk_AUT_CALC.Checked Then Call Calculate_Asf()
    End Sub

    ''' <summary>
    ''' When the seat changes and automatic calculation is on, the rows are arranged and the premium
    ''' is recalculated. The tooltip then shows the first 40 characters of the chosen seat. Any
    ''' error while setting it is swallowed, so a tooltip failure never stops the handler.
    ''' </summary>
    Private Sub cmb_CAR_ASF_OXHM_EDRA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_CAR_ASF_EDRA.SelectedIndexChanged
        'εαν αλλάξει η εκδοση υπολογίζει αυτόματα ό,τι είναι επιλεγμένο
        If chk_AUT_CALC.Checked Then
            Call Arrange_Kalypseis()
            Call Calculate_Asf()
        End If
        Try
            If cmb_CAR_ASF_EDRA.SelectedIndex <> -1 Then
                ToolTip1.SetToolTip(cmb_CAR_ASF_EDRA, Mid$(cmb_CAR_ASF_EDRA.Text, 1, 40))
            End If
        Catch
        End Try

    End Sub

    Private Sub lvw_CAR_ASF_KALYPS_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvw_CAR_ASF_KALYPS.ItemCheck
        ' Checks set from code while another control has focus return here at once, so the package
        ' and vehicle use handlers can tick or clear rows without this validation running. A refused
        ' check is also taken back once the event is over, since Mono's ListView keeps the tick
        ' whatever NewValue holds.
        If Me.ActiveControl.Name <> lvw_CAR_ASF_KALYPS.Name Then Exit Sub
        ' Unticking a row whose column 4 holds a nonzero number while the package is ticked drops
        ' the whole package. The package is unticked and its combo hidden, and every row with a
        ' non-blank column 4 other than "0" is unticked, turned red, given a zero premium, cleared
        ' and tagged "2".
        Dim Kalypsh_Index As Short
        'ΕΠΙΛΕΞΤΗ ΚΑΛΥΨΗ ΠΡΙΝ ΑΠΟ ΜΕΤΑΒΟΛΗ 
        If e.NewValue = System.Windows.Forms.CheckState.Unchecked Then
            'πλαίσιο παροχών
            If Trim(lvw_CAR_ASF_KALYPS.Items(e.Index).SubItems(4).Text) <> "" _
            AndAlso CDec(Trim(lvw_CAR_ASF_KALYPS.Items(e.Index).SubItems(4).Text)) <> 0 _
            AndAlso chk_CAR_ASF_PAKET.Checked Then
                'εαν διαγραφεί έστω και μία κάλυψη από το πακέτο σβήνω αυτόματα όλες τις 
                'άλλες προκειμένου να αποφύγω την παράνομη περίπτωση να υπάρχει κάποια 
                'παράνομη (διαγραμμένη από το πακέτο) κάλυψη επιλεγμένη και να ειναι μέσα στο 
                'πακέτο... 
                chk_CAR_ASF_PAKET.Checked = False
                cmb_CAR_ASF_PAKET_KEY.Visible = False
                For Kalypsh_Index = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                    If Not Trim(lvw_CAR_ASF_KALYPS.Items(Kalypsh_Index).SubItems(4).Text) = "" And _
                           Not Trim(lvw_CAR_ASF_KALYPS.Items(Kalypsh_Index).SubItems(4).Text) = "0" Then
                        'κάλυψη εμπεριεχόμενη στο πακέτο
                        lvw_CAR_ASF_KALYPS.Items(Kalypsh_Index).Checked = False
                        lvw_CAR_ASF_KALYPS.Items(Kalypsh_Index).ForeColor = Color.Red
                        lvw_CAR_ASF_KALYPS.Items(Kalypsh_Index).SubItems(3).Text = number_format(0, 2, 7, 1)
                        lvw_CAR_ASF_KALYPS.Items(Kalypsh_Index).SubItems(4).Text = ""
                        lvw_CAR_ASF_KALYPS.Items(Kalypsh_Index).Tag = "2"
                    End If
                Next
                If chk_AUT_CALC.Checked Then Call Calculate_Asf()
                ' The handler returns after the package is dropped, so the single-row steps below
                ' do not run for the row that started it.
                Exit Sub
            End If

        End If

        'ΕΠΙΚΥΡΩΣΕ ΚΑΛΥΨΗ
        If e.NewValue = System.Windows.Forms.CheckState.Checked Then
            If Me.ActiveControl.Name = lvw_CAR_ASF_KALYPS.Name Then
                Dim My_Cuurent_Kalypsh_Code As Short, KALYPSH_KATASTASH As String, KALYPSH_KEY As Long, KALYPSH_KOSTOS As Long, _
                KALYPSH_KEFALAIO As Long, KALYPSH_TEM As Long, KALYPSH_MIN_KEF As Decimal, KALYPSH_EPITOKIO As Decimal, _
                MIN_CALC_KEF As Decimal, Kalypsh_Kef_Pedio As Long, KALYPSH_KEFPOS As Decimal
                ' Find_Kalypsh_Details fills in the cover's state, key, cost, capital and other
                ' values that the checks below use.
                My_Cuurent_Kalypsh_Code = CDec(lvw_CAR_ASF_KALYPS.Items(e.Index).Text)
                Call Find_Kalypsh_Details _
                (My_Cuurent_Kalypsh_Code, "", KALYPSH_KATASTASH, KALYPSH_KEY, KALYPSH_KOSTOS, KALYPSH_KEFALAIO, "", 0, 0, KALYPSH_TEM, "", _
                 0, 0, KALYPSH_MIN_KEF, "", 0, 0, KALYPSH_EPITOKIO, "", 0, 0, MIN_CALC_KEF, _
                 0, 0, "", False, False, 0, 0, 0, 0, "", False, False, False, False, 0, False, 0, _
                 False, False, False, False, False, False, False, False, False, False, False, False, _
                 0, 0, KALYPSH_KEFPOS, False, 0)
                ' KalypsMeKef is set only for states "1" and "3". Only those covers need a nonzero
                ' capital in txt_CAR_ASF_KEFAL. With a capital of 0, the tick is refused and the
                ' focus moves to the capital field.
                KalypsMeKef = False
                If KALYPSH_KATASTASH = "1" Or _
                KALYPSH_KATASTASH = "3" Then _
                KalypsMeKef = True
                '!!!!!!!!!!!!!!!!!!!!!!!!!! ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ !!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!
                If KalypsMeKef = True AndAlso txt_CAR_ASF_KEFAL.MyValue = 0 Then
                    MsgBox("Η ΚΑΛΥΨΗ ΕΧΕΙ ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!", MsgBoxStyle.Information, "ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!")
                    e.NewValue = System.Windows.Forms.CheckState.Unchecked
                    BeginInvoke(New MethodInvoker(Sub() lvw_CAR_ASF_KALYPS.Items(e.Index).Checked = False))
                    txt_CAR_ASF_KEFAL.Focus()
                    Exit Sub
                End If

                ' ValidateASF_KEF decides whether the capital is acceptable for this cover. When
                ' it accepts, Kalypsh_Kef_Pedio is what column 2 then shows. When it refuses, the
                ' tick is taken back in the same way as for a zero capital.
                If Not ValidateASF_KEF(KALYPSH_KEFALAIO, KALYPSH_KEY, KALYPSH_KOSTOS, Kalypsh_Kef_Pedio, KALYPSH_KEFPOS) Then
                    e.NewValue = System.Windows.Forms.CheckState.Unchecked
                    BeginInvoke(New MethodInvoker(Sub() lvw_CAR_ASF_KALYPS.Items(e.Index).Checked = False))
                    txt_CAR_ASF_KEFAL.Focus()
                    Exit Sub
                End If

                lvw_CAR_ASF_KALYPS.Items(e.Index).SubItems(2).Text = number_format(Kalypsh_Kef_Pedio, 0, 10, 1)
            End If
            lvw_CAR_ASF_KALYPS.Items(e.Index).ForeColor = Color.Green
        End If
        'ΜΗ ΕΠΙΤΡΕΠΟΜΕΝΗ ΚΑΛΥΨΗ 
        If e.NewValue = System.Windows.Forms.CheckState.Unchecked Then
            lvw_CAR_ASF_KALYPS.Items(e.Index).ForeColor = Color.Red
            lvw_CAR_ASF_KALYPS.Items(e.Index).SubItems(2).Text = ""
            lvw_CAR_ASF_KALYPS.Items(e.Index).SubItems(3).Text = number_format(0, 2, 7, 1)
            lvw_CAR_ASF_KALYPS.Items(e.Index).SubItems(4).Text = " "
        End If

        ' The row just changed is selected, and the premium is recalculated at once when automatic
        ' calculation is on.
        lvw_CAR_ASF_KALYPS.Items(e.Index).Selected = True
        If chk_AUT_CALC.Checked Then Call Calculate_Asf()
    End Sub

    Private Sub lvw_CAR_ASF_KALYPS_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvw_CAR_ASF_KALYPS.Enter
        ' Selecting the first row on entry gives the keyboard a starting row in the list.
        If lvw_CAR_ASF_KALYPS.Items.Count > 0 Then lvw_CAR_ASF_KALYPS.Items(0).Selected = True
    End Sub

    ''' <summary>
    ''' Resets the form to a new proposal. It zeroes the proposal and client numbers, clears the
    ''' client details, and reloads the BM, discount, surcharge and cover lists. It then rebuilds
    ''' the base covers from the use currently chosen and fills dates, vehicle fields, seat, use,
    ''' capital and package from the cfg_ settings.
    ''' </summary>
    Private Sub cmdNEW_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdNEW.Click
        Dim kod_ekdoshs As String
        Dim xrhsh_key As Int16
        Dim dwdea As Decimal
        Dim returned_xrhsh_descr As String
        Dim ind As Int16
        Dim r_xrhsh As New ADODB.Recordset


        cmb_CAR_ASF_BM_BATH.Select()
        '--------------------------------------------------------------------
        lblPROSFID.Text = "0"
        lblPROTID.Text = "0"
        txtARITHSYMV.MyText = "0"
        txt_PEL_CIF.MyText = "0"

        init_PEL_ODHG_details()     '--- ΑΡΧΙΚΟΠΟΙΗΣΗ ΠΛΑΙΣΙΟΥ ΣΤΟΙΧΕΙΩΝ ΠΕΛΑΤΗ
        Load_BM()
        Load_Ekptoseis()
        Load_Epivarinseis()
        Load_Kalypseis()

        '--- ΕΥΡΕΣΗ ΠΑΡΑΜΕΤΡΩΝ ΑΝΑΛΟΓΑ ΜΕ ΤΟΝ ΑΡΙΘΜΟ ΤΟΥ ΧΡΗΣΗ
        Find_Xrhsh_Details(CShort(CDec(Trim(Mid(CStr(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex)), 101, 10)))), _
                           "", _
                           0, _
                           "", _
                           xrhsh_key, _
                           kod_ekdoshs, _
                           "", _
                           0, _
                           0, _
                           0, _
                           False)
        '------------------------------
        r_xrhsh.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        r_xrhsh.CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
        r_xrhsh.LockType = ADODB.LockTypeEnum.adLockReadOnly
        r_xrhsh.ActiveConnection = connSERVER
        r_xrhsh.CacheSize = 1
        r_xrhsh.PageSize = 1
        r_xrhsh.Open("SELECT * FROM BASXRHA, BASXRHB " & _
                     "        WHERE BASXRHA_KEY = BASXRHB_KEY" & _
                     "        AND   BASXRHA_KEY = " & CStr(xrhsh_key) & "  ")
        ' Removes every row tagged "0". Exit While is reached only after a full pass finds none.
        ' After each removal, the GoTo jumps to the end of the While body, so the scan starts
        ' again from index 0.
        While True
            For ind = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                If Trim(lvw_CAR_ASF_KALYPS.Items(ind).Tag) = "0" Then
                    lvw_CAR_ASF_KALYPS.Items.RemoveAt(ind)
                    GoTo cnt_main_ser_po
                End If
            Next
            Exit While
cnt_main_ser_po:
        End While

        ' All remaining rows are unticked and turned red, with capital and column 4 blank, a zero
        ' premium and Tag "2". Only the base rows added next start out ticked.
        For ind = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            lvw_CAR_ASF_KALYPS.Items(ind).Checked = False
            lvw_CAR_ASF_KALYPS.Items(ind).ForeColor = Color.Red
            lvw_CAR_ASF_KALYPS.Items(ind).SubItems(2).Text = ""
            lvw_CAR_ASF_KALYPS.Items(ind).SubItems(3).Text = number_format(0D, 2, 7, 1)
            lvw_CAR_ASF_KALYPS.Items(ind).SubItems(4).Text = ""
            lvw_CAR_ASF_KALYPS.Items(ind).Tag = "2"
        Next

        While Not r_xrhsh.EOF
            Call Find_Kalypsh_Details(CShort(r_xrhsh.Fields("BASXRHB_KALYPS").Value), _
                                      returned_xrhsh_descr, _
                                      "", _
                                      0, _
                                      0, _
                                      dwdea, _
                                      "", _
                                      0, _
                                      0, _
                                      0, _
                                      "", _
                                      0, _
                                      0, _
                                      0, _
                                      "", _
                                      0, _
                                      0, _
                                      0, _
                                      "", _
                                      0, _
                                      0, _
                                      0, _
                                      0, _
                                      0, _
                                      "", _
                                      False, _
                                      False, _
                                      0, _
                                      0, _
                                      0, _
                                      0, _
                                      "", _
                                      False, _
                                      False, _
                                      False, _
                                      False, _
                                      0, _
                                      False, _
                                      0, _
                                      False, _
                                      False, _
                                      False, _
                                      False, _
                                      False, _
                                      False, _
                                      False, _
                                      False, _
                                      False, _
                                      False, _
                                      False, _
                                      False, _
                                      0, _
                                      0, _
                                      0, _
                                      False, _
                                      0)

            '----- Τοποθέτηση δεδομένων στη Λίστα Άμεσα Χρηματοδοτούμενων ΚΑΛΥΨΕΩΝ
            lvw_CAR_ASF_KALYPS.Items.Add(Trim(Str(r_xrhsh.Fields("BASXRHB_KALYPS").Value)))
            ' The base covers are added exactly as in the use handler: ticked, green, with
            ' description, capital, a zero premium and a blank column 4, and tagged "0".
            lvw_CAR_ASF_KALYPS.Items.Item((lvw_CAR_ASF_KALYPS.Items.Count - 1)).Checked = True
            lvw_CAR_ASF_KALYPS.Items.Item((lvw_CAR_ASF_KALYPS.Items.Count - 1)).ForeColor = Color.Green
            lvw_CAR_ASF_KALYPS.Items.Item((lvw_CAR_ASF_KALYPS.Items.Count - 1)).SubItems.Add(returned_xrhsh_descr)
            lvw_CAR_ASF_KALYPS.Items.Item((lvw_CAR_ASF_KALYPS.Items.Count - 1)).SubItems.Add(number_format(dwdea, 0, 10, 1))
            lvw_CAR_ASF_KALYPS.Items.Item((lvw_CAR_ASF_KALYPS.Items.Count - 1)).SubItems.Add(number_format(0D, 2, 7, 1))
            lvw_CAR_ASF_KALYPS.Items.Item((lvw_CAR_ASF_KALYPS.Items.Count - 1)).SubItems.Add("")
            lvw_CAR_ASF_KALYPS.Items.Item((lvw_CAR_ASF_KALYPS.Items.Count - 1)).Tag = "0"
            r_xrhsh.MoveNext()
        End While
        r_xrhsh.Close()
        r_xrhsh = Nothing

        ' The cover starts the day after today. The end date comes from Calculate_HM_LHKSHS(6, 0,
        ' 0).
        txt_CAR_ASF_HM_ENARKS.MyText = STOC(Date_Add(Todays_Date, 1))
        txt_CAR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(6, 0, 0))
        rdb_CAR_ASF_EKSAM.Checked = True
        chk_CAR_ASF_PAKET.Checked = False
        cmb_CAR_ASF_PAKET_KEY.Visible = False
        Arrange_Kalypseis()

        lbl_CAR_ASF_PLHTH_KALYPS.Text = ""
        lbl_CAR_ASF_OXHM_OLIKA.Text = ""
        lbl_CAR_ASF_OXHM_KATHARA.Text = ""
        lvw_CAR_ASF_ANAL.Items.Clear()

        txt_CAR_ASF_ARITH_KYKL.MyText = ""
        txt_CAR_ASF_KYB.MyText = "0"                           '-- KYLINDROI
        txt_CAR_ASF_IPPOI.MyText = "0"                         '--- Ιπποδυνάμεις
        txt_CAR_ASF_THESEIS.MyText = "0"
        txt_CAR_ASF_MARKA.MyText = ""
        txt_CAR_ASF_MODEL.MyText = ""
        cmb_CAR_ASF_XROMA.SelectedIndex = 0

        '---------------------------------------------------
        txt_TODAYS_DATE.MyText = STOC(Todays_Date)

        txt_PEL_HMGEN.MyText = STOC(cfg_HM_GENN)
        txt_PEL_HM_ADEIAS.MyText = STOC(cfg_HM_EKD_DIPL)

        '------------- Εύρεση Έδρας Υποθήκης απο Αρχείο Ρυθμίσεων
        If cmb_CAR_ASF_EDRA.Items.Count > 0 Then
            ' Matches the first three characters of each seat item against cfg_OXHM_EDRA. If none
            ' matches, the check below falls back to the first seat. Changing SelectedIndex runs
            ' the seat handler above.
            For ind = 0 To cmb_CAR_ASF_EDRA.Items.Count - 1
                ' The seat key sits in the first three characters of each item, as Load_Edres writes it.
                If CDec(Trim(Mid(CStr(cmb_CAR_ASF_EDRA.Items(ind)), 1, 3))) = CDec(cfg_OXHM_EDRA) Then
                    cmb_CAR_ASF_EDRA.SelectedIndex = ind
                    Exit For
                End If
            Next
        End If
        If cmb_CAR_ASF_EDRA.Items.Count > 0 Then
            If cmb_CAR_ASF_EDRA.SelectedIndex < 0 Then
                cmb_CAR_ASF_EDRA.SelectedIndex = 0
            End If
        End If
        '----------- ΤΟΠΟΘΕΤΗΣΗ ΥΠΟΧΡΕΩΤΙΚΩΝ ΠΛΟΗΓΗΣΗΣ
        If cmb_CAR_ASF_XRH_KEY.Items.Count > 0 Then
            For ind = 0 To cmb_CAR_ASF_XRH_KEY.Items.Count - 1
                ' Selects the use that cfg_OXHM_XRHSH names. If this changes the index, the use
                ' handler runs and rebuilds the base rows for that use. If the use is already
                ' selected, no change event fires and the rows built above stay.
                If CDec(Trim(Mid(CStr(cmb_CAR_ASF_XRH_KEY.Items(ind)), 101, 10))) = CDec(cfg_OXHM_XRHSH) Then
                    cmb_CAR_ASF_XRH_KEY.SelectedIndex = ind
                    Exit For
                End If
            Next
        End If
        txt_CAR_ASF_PROTO_ETOS.MyText = cfg_OXHM_PROTO_ETOS
        ' The commercial value from the settings fills both the value field and the capital field.
        ' Both are number fields, so MyValue keeps each within its own range and decimal places.
        txt_CAR_ASF_COMM_VALUE.MyValue = cfg_OXHM_COMM_VALUE
        txt_CAR_ASF_KEFAL.MyValue = cfg_OXHM_COMM_VALUE
        '------------------------------
        '----- Έλεγχος Οριαμού Πακέτου
        If Trim(cfg_PAKETO) = "000" Then
            cmb_CAR_ASF_PAKET_KEY.Visible = False
        Else
            If (cmb_CAR_ASF_PAKET_KEY.Items.Count > 0) Then
                For ind = 0 To cmb_CAR_ASF_PAKET_KEY.Items.Count - 1
                    If CDec(Trim(Mid(CStr(cmb_CAR_ASF_PAKET_KEY.Items(ind)), 76, 5))) = CDec(cfg_PAKETO) Then
                        cmb_CAR_ASF_PAKET_KEY.SelectedIndex = ind
                        chk_CAR_ASF_PAKET.Checked = True
                        cmb_CAR_ASF_PAKET_KEY.Visible = True
                        Exit For
                    End If
                Next
            End If
        End If
        ' For 1163 the form stands as it opens: programme ticked, first programme's covers.
        Call Init_ASFYSAE_1163(sender, e)
    End Sub

    ''' <summary>
    ''' Asks whether to price before printing. Yes runs the date checks, and any one that fails
    ''' stops the print. It then checks client name, registration and make, and then Timologisi_OK.
    ''' No prints the data as they stand. Cancel, or closing the box, stops the print.
    ''' SaveReportData always runs before the print form opens.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdPRINT.Click
        Dim print_form As frm_PRINT_PROTASH
        Dim dlg_result As DialogResult
        Dim rs As New ADODB.Recordset
        lblStatus.Text = ""
        dlg_result = MessageBox.Show("Για να γίνει τιμολόγηση πριν την εκτύπωση πατήστε Ναί(Yes)-(Προτείνεται για καινούργιες προτάσεις)! " + vbCrLf + _
                                     "Για να εκτυπώσετε χωρίς τιμολόγηση πατήστε Όχι (No)-(Προτείνεται για παλιές προτάσεις)!" + vbCrLf + _
                                     "Για να ακυρώσετε την ενέργεια εκτύπωσης πατήστε Άκυρο (Cancel)!", "ΤΙΜΟΛΟΓΗΣΗ ΠΡΙΝ ΤΗΝ ΕΚΤΥΠΩΣΗ", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        txt_CAR_ASF_KEFAL.Focus()
        If dlg_result = DialogResult.Yes Then
            If Validate_CAR_ASF_HM_ENARKS() = False Then   ' Αξιολόγηση Ημ/νίας Έναρξης
                Exit Sub
            End If
            If Validate_CAR_ASF_HM_LHKS() = False Then   ' Αξιολόγηση Ημ/νίας Λήξης
                Exit Sub
            End If
            If Validate_CAR_ASF_HM_BM() = False Then   ' Αξιολόγηση Ημ/νίας ΒΜ
                Exit Sub
            End If
            ' These three checks only write to lblStatus and do not stop the print. When several
            ' fields are empty, the last check wins, so the make message is the one shown.
            If txt_PEL_EPON.MyText.Trim = "" Then
                lblStatus.Text = "Παρακαλώ εισάγεται Επωνυμία Πελάτη"
            End If
            If txt_CAR_ASF_ARITH_KYKL.MyText.Trim = "" Then
                lblStatus.Text = "Παρακαλώ εισάγεται Αριθμό Κυκλοφορίας Οχήματος"
            End If
            If txt_CAR_ASF_MARKA.MyText.Trim = "" Then
                lblStatus.Text = "Παρακαλώ εισάγεται Μάρκα Οχήματος"
            End If
            If Timologisi_OK() = False Then
                Exit Sub
            End If
        ElseIf dlg_result = DialogResult.No Then
        Else
            Exit Sub  ' Ακύρωση Ενέργειας Εκτύπωσης
        End If

        ' The report data are saved before frm_PRINT_PROTASH is shown modally, so the print form
        ' sees the current values. The form is disposed once it closes.
        SaveReportData()
        print_form = New frm_PRINT_PROTASH
        print_form.ShowDialog()
        print_form.Dispose()
    End Sub

End Class
