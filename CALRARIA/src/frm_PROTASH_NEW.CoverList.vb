' These event handlers keep the coverage ListView lvw_CAR_ASF_KALYPS in step with the use, EDRA,
' package and capital controls. Each row holds a coverage code as its text and a key, capital,
' premium and package value in SubItems 1 to 4. Its Tag is "0" for base rows brought in by the
' chosen use, "1" for rows whose package column is filled and "2" for rows still to be computed.
' The use handler rebuilds the base rows and may call the package handler; unticking the package
' box resets the package rows and then reruns the use handler. Ticks, capital changes and package
' changes are first checked against the capital in txt_CAR_ASF_KEFAL, and most paths end with
' Arrange_Kalypseis and, when chk_AUT_CALC is ticked, Calculate_Asf.
Imports CALRARIA.BAS_LISTVIEW_COMMANDS
Imports CALRARIA.DECODE_EKDOSH
Imports CALRARIA.PROT_COMMON
Imports CALRARIA.BAS_STRING_HANDLING
Imports CALRARIA.NUMERIC_FUNCTIONS
Imports CALRARIA.PROT_FORMS
Imports CALRARIA.CALRARIA_MODULE

Partial Public Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form

#Region "CAR Form Variables"

#End Region
    'FORM'S CONTROLS

#Region "Combos Changes"
    'εαν αλλάξω εκδόση επιλέγω και την κύρια / αρχική κάλυψη 
    Private Sub cmb_CAR_ASF_OXHM_XRHSH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_CAR_ASF_XRH_KEY.SelectedIndexChanged
        ' Rebuilds the base rows for the chosen use. The use key is read from the fixed-width item
        ' text, and Find_Xrhsh_Details gives the linked key Next_Kalypsh. Each BASXRHB row for
        ' that key then becomes a new ticked, green row tagged "0".
        Dim KALYPSH_NAME As String, Next_Kalypsh As Short, NEXT_KALYPSH_KEY As String
        Dim Next_KEFALAIO As Decimal
        Dim Adoxrha As New ADODB.Recordset, IND_KIV2 As Short, KALYPSH_KEY As Short
        ' The key is the 10 characters from position 101, so a padded field such as "   37     "
        ' yields 37; a blank field makes CDec throw.
        KALYPSH_KEY = CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10)))
        'βρίσκω την αντίστοιχη βασική κάλυψη της εκδόσης που επέλεξα και τη βάζω στο πρώτο πλαίσιο
        Call Find_Xrhsh_Details(KALYPSH_KEY, "", 0, "", Next_Kalypsh, KALYPSH_NAME, "", 0, 0, 0, False)
        ' A client-side, forward-only, read-only cursor is enough because the While loop below
        ' reads the rows once, from first to last.
        Adoxrha.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Adoxrha.CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
        Adoxrha.LockType = ADODB.LockTypeEnum.adLockReadOnly
        Adoxrha.ActiveConnection = connSERVER
        Adoxrha.CacheSize = 1
        Adoxrha.PageSize = 1
        ' Next_Kalypsh is a Short, so it is joined into the SQL as a plain number, e.g. "AND
        ' BASXRHA_KEY = 37".
        Adoxrha.Open("SELECT * FROM BASXRHA, BASXRHB " & _
                        "        WHERE BASXRHA_KEY = BASXRHB_KEY  " & _
                        "      AND   BASXRHA_KEY = " & Next_Kalypsh & "  ")
        ' When the use has no base coverages, the rows from the previous use are still cleared
        ' below and no new base rows are added.
        If My_ASFYSAE <> 1029 Then
L40:
            ' Removing an item shifts the later indices down, and the For bound was fixed on
            ' entry. After each removal the jump to L40 therefore restarts the scan from index 0,
            ' and the loop ends only when a full pass finds no row tagged "0".
            For IND_KIV2 = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                If Trim(lvw_CAR_ASF_KALYPS.Items(IND_KIV2).Tag) = "0" Then 'ΒΑΣΙΚΗΣ
                    lvw_CAR_ASF_KALYPS.Items.RemoveAt(IND_KIV2)
                    GoTo L40
                End If
            Next
        End If       ' End of If

        If My_ASFYSAE = 1029 Then
            ' For this value of My_ASFYSAE the old base rows are not removed, and
            ' Load_KalypseisFromXrhsh runs instead.
            Call Load_KalypseisFromXrhsh()
        End If

        'Πρώτα αρχικοποιώ όλα τα τετραγωνάκια της ListView
        For IND_KIV2 = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            ' Every existing row gets a zero premium and is retagged "1" or "2", so after this
            ' loop only the rows added below carry Tag "0".
            lvw_CAR_ASF_KALYPS.Items(IND_KIV2).SubItems(3).Text = number_format(0, 2, 7, 1)
            If Trim(lvw_CAR_ASF_KALYPS.Items(IND_KIV2).SubItems(4).Text) <> "" Then
                'εαν είναι έστω και μηδενικό αποτέλεσμα δεν το αγγίζω 
                lvw_CAR_ASF_KALYPS.Items(IND_KIV2).Tag = "1"
            Else
                'αλλιώς δεν έχει υπολογιστεί ακόμα για αυτά θα κάνει άμεσα και από τα παρακάτω
                lvw_CAR_ASF_KALYPS.Items(IND_KIV2).Tag = "2"
            End If
        Next

        While Adoxrha.EOF = False
            Call Find_Kalypsh_Details _
            (Adoxrha.Fields("BASXRHB_KALYPS").Value, NEXT_KALYPSH_KEY, "", 0, 0, Next_KEFALAIO, "", 0, 0, 0, "", _
             0, 0, 0, "", 0, 0, 0, "", 0, 0, 0, _
             0, 0, "", False, False, 0, 0, 0, 0, "", False, False, False, False, 0, False, 0, _
             False, False, False, False, False, False, False, False, False, False, False, False, _
             0, 0, 0, False, 0)
            ' Items.Add(text) puts the coverage code in SubItems(0), so the SubItems.Add calls
            ' below fill columns 1 to 4: the key, the capital with no decimals, a zero premium and
            ' an empty package column.
            lvw_CAR_ASF_KALYPS.Items.Add(Trim(Str$(Adoxrha.Fields("BASXRHB_KALYPS").Value)))
            ' Ticking here raises ItemCheck, but the list is not the active control in this
            ' handler's callers, so the capital validation there is skipped for base rows.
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
        ' With a package active, its handler is rerun so the package rows follow the new use
        ' before the rows are arranged and duplicates removed.
        If chk_CAR_ASF_PAKET.Checked = True Then
            cmb_CAR_ASF_PAKETO_SelectedIndexChanged(sender, e)
        End If
        Call Arrange_Kalypseis()
        Adoxrha.Close()
        Adoxrha = Nothing
        Call Eliminate_Duplicate_Kalypseis()
        If chk_AUT_CALC.Checked Then Call Calculate_Asf()
    End Sub
    'αλλάζοντας η εκδολη αλλάζει και το παρακάτω
    Private Sub cmb_CAR_ASF_OXHM_EDRA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_CAR_ASF_EDRA.SelectedIndexChanged
        'εαν αλλάξει η εκδοση υπολογίζει αυτόματα ό,τι είναι επιλεγμένο
        If chk_AUT_CALC.Checked Then
            ' A change in cmb_CAR_ASF_EDRA leaves the rows as they are and only rearranges and
            ' recalculates when automatic calculation is on.
            Call Arrange_Kalypseis()
            Call Calculate_Asf()
        End If
        Try
            If cmb_CAR_ASF_EDRA.SelectedIndex <> -1 Then
                ' The tooltip shows at most the first 40 characters of the chosen text, and the
                ' empty Catch swallows any error here.
                ToolTip1.SetToolTip(cmb_CAR_ASF_EDRA, Mid$(cmb_CAR_ASF_EDRA.Text, 1, 40))
            End If
        Catch
        End Try

    End Sub
#End Region

#Region "ListView ItemCheck"

    ''' <summary>
    ''' Runs before the tick changes, so e.NewValue is the state the row is moving to. The If blocks
    ''' handle, in order, dropping a package coverage, validating a new tick and resetting an
    ''' unticked row.
    ''' </summary>
    Private Sub lvw_CAR_ASF_KALYPS_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvw_CAR_ASF_KALYPS.ItemCheck
        ' Checks set from code while another control has focus return here at once, so the package
        ' and vehicle use handlers can tick or clear rows without this validation running. A refused
        ' check is also taken back once the event is over, since Mono's ListView keeps the tick
        ' whatever NewValue holds.
        If Me.ActiveControl.Name <> lvw_CAR_ASF_KALYPS.Name Then Exit Sub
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
                ' The package box was cleared from code, which raises no Click, so its cleanup is
                ' repeated here. Because the box is already cleared, the nested ItemCheck events
                ' from the unticks below skip this branch and run the reset block further down;
                ' the " " that block writes is then replaced with "" here.
                cmb_CAR_ASF_PAKET_KEY.Visible = False
                For Kalypsh_Index = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                    ' A row counts as part of the package when its trimmed package column is
                    ' neither empty nor "0": "3" is cleared, while " " and "0" are left alone.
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
                ' Exit Sub skips the blocks below, so the row being unticked gets only the reset
                ' from this loop.
                Exit Sub
            End If

        End If

        'ΕΠΙΚΥΡΩΣΕ ΚΑΛΥΨΗ
        If e.NewValue = System.Windows.Forms.CheckState.Checked Then
            If Me.ActiveControl.Name = lvw_CAR_ASF_KALYPS.Name Then
                Dim My_Cuurent_Kalypsh_Code As Short, KALYPSH_KATASTASH As String, KALYPSH_KEY As Long, KALYPSH_KOSTOS As Long, _
                KALYPSH_KEFALAIO As Long, KALYPSH_TEM As Long, KALYPSH_MIN_KEF As Decimal, KALYPSH_EPITOKIO As Decimal, _
                MIN_CALC_KEF As Decimal, Kalypsh_Kef_Pedio As Long
                ' Coverage text such as "12" becomes code 12. The variables passed to
                ' Find_Kalypsh_Details are read back afterwards for the state, key, cost and
                ' capital.
                My_Cuurent_Kalypsh_Code = CDec(lvw_CAR_ASF_KALYPS.Items(e.Index).Text)
                Call Find_Kalypsh_Details _
                (My_Cuurent_Kalypsh_Code, "", KALYPSH_KATASTASH, KALYPSH_KEY, KALYPSH_KOSTOS, KALYPSH_KEFALAIO, "", 0, 0, KALYPSH_TEM, "", _
                 0, 0, KALYPSH_MIN_KEF, "", 0, 0, KALYPSH_EPITOKIO, "", 0, 0, MIN_CALC_KEF, _
                 0, 0, "", False, False, 0, 0, 0, 0, "", False, False, False, False, 0, False, 0, _
                 False, False, False, False, False, False, False, False, False, False, False, False, _
                 0, 0, 0, False, 0)
                ' KalypsMeKef is a form-level flag: state "1" or "3" marks a coverage that needs a
                ' capital, and any other state clears the flag.
                KalypsMeKef = False
                If KALYPSH_KATASTASH = "1" Or _
                KALYPSH_KATASTASH = "3" Then _
                KalypsMeKef = True
                '!!!!!!!!!!!!!!!!!!!!!!!!!! ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ !!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!
                If KalypsMeKef = True AndAlso txt_CAR_ASF_KEFAL.MyValue = 0 Then
                    ' The refusal exits before the reset block, so the row keeps its colour and
                    ' columns, and the focus moves to the capital box.
                    MsgBox("Η ΚΑΛΥΨΗ ΕΧΕΙ ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!", MsgBoxStyle.Information, "ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!")
                    e.NewValue = System.Windows.Forms.CheckState.Unchecked
                    BeginInvoke(New MethodInvoker(Sub() lvw_CAR_ASF_KALYPS.Items(e.Index).Checked = False))
                    txt_CAR_ASF_KEFAL.Focus()
                    Exit Sub
                End If

                ' Kalypsh_Kef_Pedio is passed to the validation with the coverage's capital, key
                ' and cost. On success it is shown as the row's capital, e.g. 15000 formatted with
                ' no decimals.
                If Not ValidateASF_KEF(KALYPSH_KEFALAIO, KALYPSH_KEY, KALYPSH_KOSTOS, Kalypsh_Kef_Pedio) Then
                    e.NewValue = System.Windows.Forms.CheckState.Unchecked
                    BeginInvoke(New MethodInvoker(Sub() lvw_CAR_ASF_KALYPS.Items(e.Index).Checked = False))
                    txt_CAR_ASF_KEFAL.Focus()
                    Exit Sub
                End If

                lvw_CAR_ASF_KALYPS.Items(e.Index).SubItems(2).Text = number_format(Kalypsh_Kef_Pedio, 0, 10, 1)
            End If
            ' Green marks a ticked row; the block below turns an unticked row red.
            lvw_CAR_ASF_KALYPS.Items(e.Index).ForeColor = Color.Green
        End If
        'ΜΗ ΕΠΙΤΡΕΠΟΜΕΝΗ ΚΑΛΥΨΗ 
        If e.NewValue = System.Windows.Forms.CheckState.Unchecked Then
            ' An untick outside an active package clears the capital and zeroes the premium. It
            ' also puts a single space in the package column, which every Trim test in this class
            ' reads as empty.
            lvw_CAR_ASF_KALYPS.Items(e.Index).ForeColor = Color.Red
            lvw_CAR_ASF_KALYPS.Items(e.Index).SubItems(2).Text = ""
            lvw_CAR_ASF_KALYPS.Items(e.Index).SubItems(3).Text = number_format(0, 2, 7, 1)
            lvw_CAR_ASF_KALYPS.Items(e.Index).SubItems(4).Text = " "
        End If

        ' Selecting the changed row leaves it ready for cmdASFKEF, which acts on the selected row.
        lvw_CAR_ASF_KALYPS.Items(e.Index).Selected = True
        If chk_AUT_CALC.Checked Then Call Calculate_Asf()
    End Sub
    Private Sub lvw_CAR_ASF_KALYPS_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvw_CAR_ASF_KALYPS.Enter
        ' Entering the list selects the first row so that the capital button has a row to act on.
        If lvw_CAR_ASF_KALYPS.Items.Count > 0 Then lvw_CAR_ASF_KALYPS.Items(0).Selected = True
    End Sub

#End Region

#Region "CHANGE Kefalaio CAR button"
    ''' <summary>
    ''' Recomputes the capital of one ticked row using the first selected row. If that row is
    ''' unticked, the change is refused even when other selected rows are ticked.
    ''' </summary>
    Private Sub cmdCAR_ASF_CHANGE_KEFAL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdASFKEF.Click
        lblStatus.Text = ""
        Dim Kalypsh_Kef_Pedio As Long, Kalypsh_Katastash As String
        ChangeKalypsMeKef = False
        If lvw_CAR_ASF_KALYPS.SelectedItems.Count = 0 Then
            lblStatus.Text = "Παρακαλώ επιλέξτε πρώτα την Κάλυψη για αλλαγή κεφαλαίου!"
            Exit Sub
        End If
        Dim CAR_CURRENT_ROW As Short
        Dim i As Short
        For i = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            If lvw_CAR_ASF_KALYPS.Items(i).Selected = True Then
                If lvw_CAR_ASF_KALYPS.Items(i).Checked = False Then
                    lblStatus.Text = "Παρακαλώ επιλέξτε πρώτα την Κάλυψη για αλλαγή κεφαλαίου![2]"
                    Exit Sub
                Else
                    CAR_CURRENT_ROW = i
                    Exit For
                End If
            End If
        Next
        'αλλαγή κεφαλαίου σε παραρτηματική
        If chk_CAR_ASF_PAKET.Checked = True Then
            ' With a package active, a row in the package is checked through Paket_Kalyps_Autkef
            ' with the package value and the coverage code. For example, package column "4" and
            ' code "17" pass 4 and 17, and a True result refuses the change.
            If Not Trim(lvw_CAR_ASF_KALYPS.Items(CAR_CURRENT_ROW).SubItems(4).Text) = "" AndAlso CDec(Trim(lvw_CAR_ASF_KALYPS.Items(CAR_CURRENT_ROW).SubItems(4).Text)) <> 0 Then
                If Paket_Kalyps_Autkef(CDec(Trim(lvw_CAR_ASF_KALYPS.Items(CAR_CURRENT_ROW).SubItems(4).Text)), CDec(Trim(lvw_CAR_ASF_KALYPS.Items(CAR_CURRENT_ROW).Text))) Then
                    lblStatus.Text = "ΔΕΝ ΕΠΙΤΡΕΠΕΤΑΙ Η ΑΛΛΑΓΗ ΚΕΦΑΛΑΙΟΥ ΣΤΗΝ ΣΥΓΚΕΡΙΜΕΝΗ ΚΑΛΥΨΗ !"
                    Exit Sub
                End If
            End If
        End If
        Dim KOD_KALYP As Short, KALYPSH_KEY As Long, KALYPSH_KOSTOS As Long, KALYPSH_KEFALAIO As Long
        KOD_KALYP = CDec(lvw_CAR_ASF_KALYPS.Items(CAR_CURRENT_ROW).Text)
        Call Find_Kalypsh_Details _
           (KOD_KALYP, "", Kalypsh_Katastash, KALYPSH_KEY, KALYPSH_KOSTOS, KALYPSH_KEFALAIO, "", 0, 0, 0, "", _
            0, 0, 0, "", 0, 0, 0, "", 0, 0, 0, _
            0, 0, "", False, False, 0, 0, 0, 0, "", False, False, False, False, 0, False, 0, _
            False, False, False, False, False, False, False, False, False, False, False, False, _
            0, 0, 0, False, 0)
        ' Uses the same state rule as ticking, but keeps its result in the separate form-level
        ' flag ChangeKalypsMeKef.
        If Kalypsh_Katastash = "1" Or Kalypsh_Katastash = "3" Then
            ChangeKalypsMeKef = True
        End If
        If ChangeKalypsMeKef = True AndAlso txt_CAR_ASF_KEFAL.MyValue = 0 Then
            lblStatus.Text = "Η ΚΑΛΥΨΗ ΕΧΕΙ ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!"
            txt_CAR_ASF_KEFAL.Focus()
            Exit Sub
        End If
        ' A failed validation leaves the old capital in place; on success Kalypsh_Kef_Pedio
        ' becomes the row's capital column.
        If Not ValidateChangeASF_KEF(KALYPSH_KEFALAIO, KALYPSH_KEY, KALYPSH_KOSTOS, Kalypsh_Kef_Pedio) Then txt_CAR_ASF_KEFAL.Focus() : Exit Sub
        lvw_CAR_ASF_KALYPS.Items(CAR_CURRENT_ROW).SubItems(2).Text = number_format(Kalypsh_Kef_Pedio, 0, 10, 1)
        If chk_AUT_CALC.Checked Then Call Calculate_Asf()
    End Sub
#End Region

#Region "Προτάσεις Παροχές ( Προγραμμένο ) Click"
    ''' <summary>
    ''' Ticking the box turns the package on and needs a non-zero capital first; unticking it drops
    ''' the package rows and rebuilds the base rows.
    ''' </summary>
    Private Sub chk_CAR_ASF_PAKET_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_CAR_ASF_PAKET.Click
        lblStatus.Text = ""

        Dim Kalypsh_Katastash As Short
        If chk_CAR_ASF_PAKET.Checked = True Then
            ' A zero capital undoes the tick from code and stops before the package combo is
            ' shown.
            If txt_CAR_ASF_KEFAL.MyValue = 0 Then
                lblStatus.Text = "Παρακαλώ Εισάγεται το Ασφαλιζόμενο Κεφάλαιο για τις Καλύψεις του Πακέτου!"
                chk_CAR_ASF_PAKET.Checked = False
                txt_CAR_ASF_KEFAL.Focus()
                Exit Sub
            End If
            cmb_CAR_ASF_PAKET_KEY.Visible = True
            ' The first package is chosen and its handler is called directly, so the package rows
            ' load even when the combo already showed index 0.
            If cmb_CAR_ASF_PAKET_KEY.Items.Count > 0 Then
                cmb_CAR_ASF_PAKET_KEY.SelectedIndex = 0
                cmb_CAR_ASF_PAKETO_SelectedIndexChanged(sender, e)
            End If
            If chk_AUT_CALC.Checked Then
                Call Arrange_Kalypseis()
                Call Calculate_Asf()
            End If
        Else
            cmb_CAR_ASF_PAKET_KEY.Visible = False
            ' Unticking rows here raises ItemCheck, but the checkbox holds the focus, so that
            ' handler exits at once. This loop therefore does the full reset itself, including
            ' clearing the capital column.
            For Kalypsh_Katastash = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                If Not Trim(lvw_CAR_ASF_KALYPS.Items(Kalypsh_Katastash).SubItems(4).Text) = "" And _
                       Not Trim(lvw_CAR_ASF_KALYPS.Items(Kalypsh_Katastash).SubItems(4).Text) = "0" Then
                    'κάλυψη εμπεριεχόμενη στο πακέτο
                    lvw_CAR_ASF_KALYPS.Items(Kalypsh_Katastash).Checked = False
                    lvw_CAR_ASF_KALYPS.Items(Kalypsh_Katastash).ForeColor = Color.Red
                    lvw_CAR_ASF_KALYPS.Items(Kalypsh_Katastash).SubItems(2).Text = ""
                    lvw_CAR_ASF_KALYPS.Items(Kalypsh_Katastash).SubItems(3).Text = number_format(0, 2, 7, 1)
                    lvw_CAR_ASF_KALYPS.Items(Kalypsh_Katastash).SubItems(4).Text = ""
                    lvw_CAR_ASF_KALYPS.Items(Kalypsh_Katastash).Tag = "2"
                End If
            Next
            ' The use handler is rerun so the base rows are rebuilt once the package rows are
            ' gone. It also arranges and may recalculate, and the two calls below repeat that.
            Call cmb_CAR_ASF_OXHM_XRHSH_SelectedIndexChanged(sender, e)
            Call Arrange_Kalypseis()
            If chk_AUT_CALC.Checked Then Call Calculate_Asf()
        End If
    End Sub 'CHECK BOX PAKETO
#End Region
End Class
