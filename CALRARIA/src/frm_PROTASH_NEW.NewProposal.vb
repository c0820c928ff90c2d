' Two toolbar handlers for the vehicle insurance proposal form. cmdNEW resets the form for a new
' proposal and reloads its lists. It then rebuilds the coverage list from the BASXRHA/BASXRHB rows
' for the use chosen in cmb_CAR_ASF_XRH_KEY, and applies cfg_ defaults for dates, seat, use,
' values and package. cmdPrint asks whether to price the proposal first: Yes runs the date
' validations and Timologisi_OK, No skips them, and Cancel stops. It then calls SaveReportData
' before frm_PRINT_PROTASH is shown modally.
Imports System.Math
Imports System.Data.SqlClient
Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form



    Private Sub cmdNEW_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdNEW.Click
        Dim kod_ekdoshs As String
        Dim xrhsh_key As Int16
        Dim dwdea As Decimal
        Dim returned_xrhsh_descr As String
        Dim ind As Int16
        ' Read-only ADO recordset that is closed and released once the coverage rows for the
        ' chosen use have been added to the list.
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
        ' xrhsh_key was filled by Find_Xrhsh_Details from the number in characters 101-110 of the
        ' selected use item, so cmb_CAR_ASF_XRH_KEY must have a selection; Items(-1) would throw.
        r_xrhsh.CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
        r_xrhsh.LockType = ADODB.LockTypeEnum.adLockReadOnly
        r_xrhsh.ActiveConnection = connSERVER
        r_xrhsh.CacheSize = 1
        r_xrhsh.PageSize = 1
        ' Joins the two tables on their key and keeps the rows for xrhsh_key; the loop below reads
        ' BASXRHB_KALYPS from each row.
        r_xrhsh.Open("SELECT * FROM BASXRHA, BASXRHB " & _
                     "        WHERE BASXRHA_KEY = BASXRHB_KEY" & _
                     "        AND   BASXRHA_KEY = " & CStr(xrhsh_key) & "  ")
        ' Removes every list item tagged "0". The scan restarts after each RemoveAt because
        ' removal shifts the later indices while the For bound stays fixed. It ends when a full
        ' pass finds none. Example: tags 0,2,0 lose index 0, then index 1 of the shorter list, and
        ' the third pass exits.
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

        ' The items left over are reset to unchecked, red, blanked and tagged "2", which keeps
        ' them out of the removal pass the next time this handler runs.
        For ind = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            lvw_CAR_ASF_KALYPS.Items(ind).Checked = False
            lvw_CAR_ASF_KALYPS.Items(ind).ForeColor = Color.Red
            lvw_CAR_ASF_KALYPS.Items(ind).SubItems(2).Text = ""
            lvw_CAR_ASF_KALYPS.Items(ind).SubItems(3).Text = number_format(0D, 2, 7, 1)
            lvw_CAR_ASF_KALYPS.Items(ind).SubItems(4).Text = ""
            lvw_CAR_ASF_KALYPS.Items(ind).Tag = "2"
        Next

        ' One list row is added per query row; if the use has no rows, the list holds only the
        ' reset items.
        While Not r_xrhsh.EOF
            ' Only the coverage number, returned_xrhsh_descr and dwdea are used from this call;
            ' the row below is built from the latter two, and every other argument is a literal.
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
            ' The item just added is the last one, so Count - 1 addresses it. Sub-items are
            ' appended in column order: description, dwdea with 0 decimals, a zero with 2 decimals
            ' as in the reset rows, then blank. Tag "0" marks the row as coming from the use, so
            ' the next cmdNEW removes it.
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

        ' Start date is tomorrow; the end date comes from Calculate_HM_LHKSHS with arguments 6, 0,
        ' 0.
        txt_CAR_ASF_HM_ENARKS.MyText = STOC(Date_Add(Todays_Date, 1))
        txt_CAR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(6, 0, 0))
        rdb_CAR_ASF_EKSAM.Checked = True
        chk_CAR_ASF_PAKET.Checked = False
        cmb_CAR_ASF_PAKET_KEY.Visible = False
        chk_PEL_ODHG_IDIOS.Checked = False
        ' Runs after the list is rebuilt, so it sees both the use rows and the reset rows.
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
        ' Throws if the colour combo is empty.
        cmb_CAR_ASF_XROMA.SelectedIndex = 0

        '---------------------------------------------------
        txt_TODAYS_DATE.MyText = STOC(Todays_Date)

        txt_PEL_HMGEN.MyText = STOC(cfg_HM_GENN)
        txt_PEL_HM_ADEIAS.MyText = STOC(cfg_HM_EKD_DIPL)

        '------------- Εύρεση Έδρας Υποθήκης απο Αρχείο Ρυθμίσεων
        If cmb_CAR_ASF_EDRA.Items.Count > 0 Then
            ' Selects the seat whose number in characters 41-50 equals cfg_OXHM_EDRA; CDec throws
            ' if that slice of any item before the match is not numeric.
            For ind = 0 To cmb_CAR_ASF_EDRA.Items.Count - 1
                If CDec(Trim(Mid(CStr(cmb_CAR_ASF_EDRA.Items(ind)), 41, 10))) = CDec(cfg_OXHM_EDRA) Then
                    cmb_CAR_ASF_EDRA.SelectedIndex = ind
                    Exit For
                End If
            Next
        End If
        ' Falls back to the first seat when no item matched.
        If cmb_CAR_ASF_EDRA.Items.Count > 0 Then
            If cmb_CAR_ASF_EDRA.SelectedIndex < 0 Then
                cmb_CAR_ASF_EDRA.SelectedIndex = 0
            End If
        End If
        '----------- ΤΟΠΟΘΕΤΗΣΗ ΥΠΟΧΡΕΩΤΙΚΩΝ ΠΛΟΗΓΗΣΗΣ
        If cmb_CAR_ASF_XRH_KEY.Items.Count > 0 Then
            ' Selects the use matching cfg_OXHM_XRHSH with no fallback. This runs after the
            ' coverage list was built, so the list reflects the use selected when the handler
            ' started.
            For ind = 0 To cmb_CAR_ASF_XRH_KEY.Items.Count - 1
                If CDec(Trim(Mid(CStr(cmb_CAR_ASF_XRH_KEY.Items(ind)), 101, 10))) = CDec(cfg_OXHM_XRHSH) Then
                    cmb_CAR_ASF_XRH_KEY.SelectedIndex = ind
                    Exit For
                End If
            Next
        End If
        txt_CAR_ASF_PROTO_ETOS.MyText = cfg_OXHM_PROTO_ETOS
        ' Commercial value and capital both start from cfg_OXHM_COMM_VALUE.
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
    End Sub


    ''' <summary>
    ''' Prints the current proposal, optionally pricing and validating it first according to the
    ''' user's choice in a Yes/No/Cancel prompt.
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
            ' Each validator returns False to abort printing; they run in order start date, end
            ' date, BM date, and the first failure stops the rest.
            If Validate_CAR_ASF_HM_ENARKS() = False Then   ' Αξιολόγηση Ημ/νίας Έναρξης
                Exit Sub
            End If
            If Validate_CAR_ASF_HM_LHKS() = False Then   ' Αξιολόγηση Ημ/νίας Λήξης
                Exit Sub
            End If
            If Validate_CAR_ASF_HM_BM() = False Then   ' Αξιολόγηση Ημ/νίας ΒΜ
                Exit Sub
            End If
            ' These three checks only set lblStatus and do not stop printing. A later message
            ' overwrites an earlier one: with both name and plate missing, only the plate message
            ' remains.
            If txt_PEL_EPON.MyText.Trim = "" Then
                lblStatus.Text = "Παρακαλώ εισάγεται Επωνυμία Πελάτη"
            End If
            If txt_CAR_ASF_ARITH_KYKL.MyText.Trim = "" Then
                lblStatus.Text = "Παρακαλώ εισάγεται Αριθμό Κυκλοφορίας Οχήματος"
            End If
            If txt_CAR_ASF_MARKA.MyText.Trim = "" Then
                lblStatus.Text = "Παρακαλώ εισάγεται Μάρκα Οχήματος"
            End If
            ' Pricing must succeed on the Yes path; a False result cancels the print.
            If Timologisi_OK() = False Then
                Exit Sub
            End If
        ElseIf dlg_result = DialogResult.No Then
        Else
            Exit Sub  ' Ακύρωση Ενέργειας Εκτύπωσης
        End If

        ' Runs on both the Yes and No paths, before the print form opens.
        SaveReportData()
        print_form = New frm_PRINT_PROTASH
        ' ShowDialog blocks until the print form closes, after which it is disposed.
        print_form.ShowDialog()
        print_form.Dispose()
    End Sub

End Class
