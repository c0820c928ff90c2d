' Event handlers for the form that keep the rows of lvw_CAR_ASF_KALYPS in step with package mode,
' package selection and amount edits, and refresh two adjustment lists when their items are
' checked. Each handler first checks the state of the form, sets lblStatus and returns early on a
' problem, then rewrites row columns and, when chk_AUT_CALC is checked, calls Arrange_Kalypseis
' and/or Calculate_Asf to recompute. The handlers share one row layout: column 0 holds a numeric
' code, column 2 a formatted amount, column 3 a zero-formatted value, and column 4 the package
' number from SPAB_PAKET, while Tag is "1" for rows filled from a package and "2" for rows cleared
' from one. Package membership is read back from column 4 by the amount-change handler and by the
' package checkbox handler, so package selection must run before either relies on it.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports System.Drawing
Partial Public Class frm_SYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies a new amount to the first selected row of lvw_CAR_ASF_KALYPS. The row must be
    ''' checked, and if package mode is on and the row carries a package number, Paket_Kalyps_Autkef
    ''' must allow the change. The row's limits come from Find_Kalypsh_Details, and
    ''' ValidateChangeASF_KEF decides whether the new amount is accepted.
    ''' </summary>
    Private Sub cmdCAR_ASF_CHANGE_KEFAL_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdASFKEF.Click
        lblStatus.Text = ""

        ' Reset on every click so a value from an earlier row cannot carry over; it is set again
        ' only from ECOFIxKefalaio further down.
        ChangeKalypsMeKef = False

        ' Without this guard the loop below would find nothing and leave xCAR_ASF_KALYPS at 0, so
        ' row 0 would be edited by mistake.
        If lvw_CAR_ASF_KALYPS.SelectedItems.Count = 0 Then
            lblStatus.Text = "Παρακαλώ επιλέξτε πρώτα την Κάλυψη για αλλαγή κεφαλαίου!"
            Exit Sub
        End If

        Dim kscounter As Short
        Dim xCAR_ASF_KALYPS As Short
        Dim xCAR_ASF_PAKETO As Short
        ' Only the first selected row in index order is used, even if several rows are selected; a
        ' selected row that is unchecked stops the handler.
        For kscounter = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            If lvw_CAR_ASF_KALYPS.Items(kscounter).Selected Then
                If lvw_CAR_ASF_KALYPS.Items(kscounter).Checked = False Then
                    lblStatus.Text = "Παρακαλώ επιλέξτε πρώτα την Κάλυψη για αλλαγή κεφαλαίου![2]"
                    Exit Sub
                End If
                xCAR_ASF_KALYPS = kscounter
                Exit For
            End If
        Next kscounter

        ' The package restriction is tested only in package mode and only for rows whose column 4
        ' is non-empty and non-zero; rows outside a package skip straight to the lookup.
        If chk_CAR_ASF_PAKET.Checked = True Then
            If Trim(lvw_CAR_ASF_KALYPS.Items(xCAR_ASF_KALYPS).SubItems(4).Text) <> "" Then
                ' The empty-string case is excluded by the test above, but any other non-numeric
                ' text in column 4 makes CDec throw.
                If CDec(Trim(lvw_CAR_ASF_KALYPS.Items(xCAR_ASF_KALYPS).SubItems(4).Text)) <> 0 Then
                    xCAR_ASF_PAKETO = CDec(Trim(lvw_CAR_ASF_KALYPS.Items(xCAR_ASF_KALYPS).SubItems(4).Text))
                    Dim FixKalyps As Short

                    ' The pair (package number, row code from column 0) goes to
                    ' Paket_Kalyps_Autkef; a True result blocks the change and leaves the row as
                    ' it is.
                    FixKalyps = CDec(Trim(lvw_CAR_ASF_KALYPS.Items(xCAR_ASF_KALYPS).Text))
                    If CAR_TIMOL_ASSIST.Paket_Kalyps_Autkef(xCAR_ASF_PAKETO, FixKalyps) Then
                        lblStatus.Text = "ΔΕΝ ΕΠΙΤΡΕΠΕΤΑΙ Η ΑΛΛΑΓΗ ΚΕΦΑΛΑΙΟΥ ΣΤΗΝ ΣΥΓΚΕΡΙΜΕΝΗ ΚΑΛΥΨΗ !"
                        Exit Sub
                    End If

                End If
            End If
        End If

        Dim CAR_ASF_KALYPS As Short
        CAR_ASF_KALYPS = CDec(lvw_CAR_ASF_KALYPS.Items(xCAR_ASF_KALYPS).Text)

        ' All these locals are filled ByRef by Find_Kalypsh_Details in the order of its parameter
        ' list. This handler reads only ECOFIxKefalaio, CAR_ASF_ASF_KEF, CAR_ASF_ASF_KEF_MIN and
        ' CAR_ASF_ASF_KEF_MAX.
        Dim RiskName As String = ""
        ' This local has no initializer, so it starts as Nothing. If the lookup leaves it unset,
        ' both comparisons below are False and the zero-amount check is skipped.
        Dim ECOFIxKefalaio As String
        Dim CAR_ASF_ASF_KEF_MIN As Long
        Dim CAR_ASF_ASF_KEF_MAX As Long
        Dim CAR_ASF_ASF_KEF As Long
        Dim KalypsName As String = ""

        Dim CAR_ASF_XRISIMOTITA As Decimal = 0
        Dim CAR_ASF_BONUSMALUS As Decimal = 0
        Dim CAR_ASF_EKPTOSH_VIA_FORMULAS As Decimal = 0
        Dim PERIORISMOS_GROUP As String = ""
        Dim CAR_ASF_EKTIMOMENO_PREMIO As Decimal = 0
        Dim CAR_ASF_TOKOS As Decimal = 0
        Dim CAR_ASF_EPIV_DAPANI As Decimal = 0
        Dim CAR_ASF_YPERIXOMENA As String = ""
        Dim CAR_ASF_EPIV_DAPANI_EPAN As Decimal = 0
        Dim CAR_ASF_EPIV_PERIEX_DAPANES As Decimal = 0
        Dim CAR_ASF_PROV_PROS As Decimal = 0
        Dim ETISII_PRMIA_ASF_PL_OXIMAT As String = ""
        Dim CAR_ASF_EPIV_DIKAST_DAP As Decimal = 0
        Dim CAR_ASF_EPIV_DIKAST_PERIEX_DAPAN As Decimal = 0
        Dim CAR_ASF_ASF_PROSAVX As Decimal = 0

        Dim KalypsClass As Short = 0
        Dim KalypsKohKef As Short = 0
        Dim ETISII_PRMIA_ASF_PL_KEFTE As String = ""
        Dim CAR_ASF_SYNTEL_YPOXREOSH As Boolean = False
        Dim CAR_ASF_CO_PAY As Boolean = False
        Dim CAR_ASF_COASF_G As Decimal = 0
        Dim CAR_ASF_COASF_L As Decimal = 0
        Dim CAR_ASF_COASF_CEILING As Decimal = 0
        Dim CAR_ASF_SYNTELESTHS_VARHTHTA As Decimal = 0
        Dim GROUP_DEVAPOINOXIKOTITAS As String = ""
        Dim CAR_ASF_PASXON_AUTOKINHTO As Boolean = False
        Dim Ypologizetai As Boolean = False
        Dim O_Pelaths_Prospatheia_Epil_Ekptwsews As Boolean = False
        Dim MONIMOS_PROSFYGAS As Boolean = False
        Dim ZWNTOS_MIN_CC As Short = 0
        Dim FORMULA_BM As Boolean = False
        Dim ZWNTOS_MIN_KWBIKA As Short = 0
        Dim FORMULA_EPIVARINSIS As Boolean = False
        Dim FORMULA_EKPTOSEIS As Boolean = False
        Dim FORMULA_ECO_LIMIT As Boolean = False

        Dim DEKTES_PARAGWGES_MONIMES_EKPTOSEIS As Boolean = False
        Dim DEKTES_PARAGWGES_MONIMES_EKPTOSEIS_2 As Boolean = False
        Dim DEKTES_PARAGWGES_MONIMES_EKPTOSEIS_3 As Boolean = False
        Dim DEKTES_PARAGWGES_MONIMES_EKPTOSEIS_5 As Boolean = False
        Dim DEKTES_PARAGWGES_MONIMES_EKPTOSEIS_7 As Boolean = False
        Dim DEKTES_PARAGWGES_MONIMES_EKPTOSEIS_ENOIKIAZO As Boolean = False

        Dim COASF_ALLOW_FURTHER_COASF As Boolean = False
        Dim AUTOKINITA_TOMEAS_ALLOWED As Boolean = False
        Dim OXIMA_GUEST_ZWNTOS As Boolean = False

        Dim DYN_VEH_TOTAL_ASF_LIMIT As Long = 0
        Dim DYN_ELAXISTO_ASF_KEF_EPIVAT As Decimal = 0
        Dim DYN_ELAXISTO_ASF_KEF_HMER As Decimal = 0
        Dim EMFANISH_KALYPSEON_DIEY As Boolean = False
        Dim BM_ALLOWED_IN_PAKETO As Short = 0

        DECODE_EKDOSH.Find_Kalypsh_Details(CAR_ASF_KALYPS, RiskName, ECOFIxKefalaio, CAR_ASF_ASF_KEF_MIN, CAR_ASF_ASF_KEF_MAX, CAR_ASF_ASF_KEF, _
         KalypsName, CAR_ASF_XRISIMOTITA, CAR_ASF_BONUSMALUS, CAR_ASF_EKPTOSH_VIA_FORMULAS, PERIORISMOS_GROUP, _
         CAR_ASF_EKTIMOMENO_PREMIO, CAR_ASF_TOKOS, CAR_ASF_EPIV_DAPANI, CAR_ASF_YPERIXOMENA, _
         CAR_ASF_EPIV_DAPANI_EPAN, CAR_ASF_EPIV_PERIEX_DAPANES, CAR_ASF_PROV_PROS, ETISII_PRMIA_ASF_PL_OXIMAT, _
         CAR_ASF_EPIV_DIKAST_DAP, CAR_ASF_EPIV_DIKAST_PERIEX_DAPAN, CAR_ASF_ASF_PROSAVX, _
         KalypsClass, KalypsKohKef, ETISII_PRMIA_ASF_PL_KEFTE, CAR_ASF_SYNTEL_YPOXREOSH, CAR_ASF_CO_PAY, _
         CAR_ASF_COASF_G, CAR_ASF_COASF_L, CAR_ASF_COASF_CEILING, CAR_ASF_SYNTELESTHS_VARHTHTA, GROUP_DEVAPOINOXIKOTITAS, _
         CAR_ASF_PASXON_AUTOKINHTO, Ypologizetai, O_Pelaths_Prospatheia_Epil_Ekptwsews, MONIMOS_PROSFYGAS, _
         ZWNTOS_MIN_CC, FORMULA_BM, ZWNTOS_MIN_KWBIKA, FORMULA_EPIVARINSIS, FORMULA_EKPTOSEIS, FORMULA_ECO_LIMIT, _
         DEKTES_PARAGWGES_MONIMES_EKPTOSEIS, DEKTES_PARAGWGES_MONIMES_EKPTOSEIS_2, DEKTES_PARAGWGES_MONIMES_EKPTOSEIS_3, _
         DEKTES_PARAGWGES_MONIMES_EKPTOSEIS_5, DEKTES_PARAGWGES_MONIMES_EKPTOSEIS_7, _
         DEKTES_PARAGWGES_MONIMES_EKPTOSEIS_ENOIKIAZO, COASF_ALLOW_FURTHER_COASF, AUTOKINITA_TOMEAS_ALLOWED, OXIMA_GUEST_ZWNTOS, _
         DYN_VEH_TOTAL_ASF_LIMIT, DYN_ELAXISTO_ASF_KEF_EPIVAT, DYN_ELAXISTO_ASF_KEF_HMER, EMFANISH_KALYPSEON_DIEY, BM_ALLOWED_IN_PAKETO)

        ' Only the codes "1" and "3" require a non-zero amount in txt_CAR_ASF_KEFAL; for example,
        ' "2" or an empty value goes straight to validation.
        If ECOFIxKefalaio = "1" Or ECOFIxKefalaio = "3" Then
            ChangeKalypsMeKef = True
        End If

        If ChangeKalypsMeKef = True Then
            If txt_CAR_ASF_KEFAL.MyValue = 0 Then
                lblStatus.Text = "Η ΚΑΛΥΨΗ ΕΧΕΙ ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!"
                txt_CAR_ASF_KEFAL.Focus()
                Exit Sub
            End If
        End If

        Dim Kalypsi_New_Kef As Long

        ' ValidateChangeASF_KEF receives the row's current, minimum and maximum amounts and
        ' returns the accepted amount through Kalypsi_New_Kef. On False nothing is written and
        ' focus returns to the amount box.
        If ValidateChangeASF_KEF(CAR_ASF_ASF_KEF, CAR_ASF_ASF_KEF_MIN, CAR_ASF_ASF_KEF_MAX, Kalypsi_New_Kef) = False Then
            txt_CAR_ASF_KEFAL.Focus()
            Exit Sub
        Else
            ' Uses the same number_format arguments (0, 10, 1) that the package handler uses for
            ' column 2, so every amount in that column is formatted the same way.
            lvw_CAR_ASF_KALYPS.Items(xCAR_ASF_KALYPS).SubItems(2).Text = number_format(Kalypsi_New_Kef, 0, 10, 1)
            ' When auto calculation is off, the new amount is shown but totals stay as they were
            ' until a recalculation is triggered elsewhere.
            If chk_AUT_CALC.Checked = True Then
                Calculate_Asf()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Turns package mode on or off. On enable it applies the first package in
    ''' cmb_CAR_ASF_PAKET_KEY; on disable it strips every package-assigned row.
    ''' </summary>
    Private Sub chk_CAR_ASF_PAKET_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chk_CAR_ASF_PAKET.Click
        lblStatus.Text = ""
        If chk_CAR_ASF_PAKET.Checked = True Then
            ' A non-zero amount is required first because package rows whose SPAB_KEF is 0 take
            ' their amount from this box, clamped to their limits.
            If txt_CAR_ASF_KEFAL.MyValue = 0 Then
                lblStatus.Text = "Παρακαλώ Εισάγεται το Ασφαλιζόμενο Κεφάλαιο για τις Καλύψεις του Πακέτου!"
                chk_CAR_ASF_PAKET.Checked = False
                txt_CAR_ASF_KEFAL.Focus()
                Exit Sub
            End If

            cmb_CAR_ASF_PAKET_KEY.Visible = True

            ' The handler is called directly because setting SelectedIndex to 0 raises
            ' SelectedIndexChanged only when the index actually changes. When it does change, the
            ' handler runs twice.
            If cmb_CAR_ASF_PAKET_KEY.Items.Count > 0 Then
                cmb_CAR_ASF_PAKET_KEY.SelectedIndex = 0
                cmb_CAR_ASF_PAKETO_SelectedIndexChanged(eventSender, eventArgs)
            End If

            ' Arrange_Kalypseis runs before Calculate_Asf in every handler here, so the
            ' calculation sees the rearranged rows.
            If chk_AUT_CALC.Checked = True Then
                Arrange_Kalypseis()
                Calculate_Asf()
            End If
        Else

            cmb_CAR_ASF_PAKET_KEY.Visible = False

            Dim xCAR_ASF_KALYPS As Short
            For xCAR_ASF_KALYPS = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                ' A row counts as a package row when column 4 is neither empty nor "0". Each such
                ' row is unchecked, shown in red, cleared in columns 2 and 4, reset to a formatted
                ' zero in column 3 and tagged "2".
                If Trim(lvw_CAR_ASF_KALYPS.Items(xCAR_ASF_KALYPS).SubItems(4).Text) <> "" And Trim(lvw_CAR_ASF_KALYPS.Items(xCAR_ASF_KALYPS).SubItems(4).Text) <> "0" Then
                    lvw_CAR_ASF_KALYPS.Items(xCAR_ASF_KALYPS).Checked = False
                    lvw_CAR_ASF_KALYPS.Items(xCAR_ASF_KALYPS).ForeColor = Color.Red
                    lvw_CAR_ASF_KALYPS.Items(xCAR_ASF_KALYPS).SubItems(2).Text = ""
                    lvw_CAR_ASF_KALYPS.Items(xCAR_ASF_KALYPS).SubItems(3).Text = number_format(0, 2, 7, 1)
                    lvw_CAR_ASF_KALYPS.Items(xCAR_ASF_KALYPS).SubItems(4).Text = ""
                    lvw_CAR_ASF_KALYPS.Items(xCAR_ASF_KALYPS).Tag = "2"
                End If
            Next xCAR_ASF_KALYPS

            ' Runs the cmb_CAR_ASF_OXHM_XRHSH handler directly after the package rows are cleared,
            ' so its work is redone for the current selection of that combo.
            cmb_CAR_ASF_OXHM_XRHSH_SelectedIndexChanged(eventSender, eventArgs)

            ' In this branch Arrange_Kalypseis runs even when auto calculation is off; only
            ' Calculate_Asf depends on chk_AUT_CALC.
            Arrange_Kalypseis()

            If chk_AUT_CALC.Checked = True Then
                Calculate_Asf()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies the selected package to lvw_CAR_ASF_KALYPS. It checks that the package is allowed
    ''' for the current selection in cmb_CAR_ASF_XRH_KEY and within the limit from
    ''' Find_Paketo_BM_Eos. It then sets the amount of every row listed in PAKETAB for this package
    ''' and clears rows left over from another package.
    ''' </summary>
    Private Sub cmb_CAR_ASF_PAKETO_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmb_CAR_ASF_PAKET_KEY.SelectedIndexChanged
        Dim rsCAR_PAKETA As Recordset
        Dim RecordSetCo As New ADODB.Recordset
        rsCAR_PAKETA = RecordSetCo

        ' While EventWasRaisedByLoadDetails is True, selection changes made during loading do
        ' nothing here.
        If EventWasRaisedByLoadDetails = True Then
            Exit Sub
        End If

        Dim Xpak As Short
        lblStatus.Text = ""

        Dim CAR_ASF_XRHSH As Short
        ' Combo items are fixed-position strings: characters 101 to 110 hold this key. An empty
        ' selection (SelectedIndex -1) makes Items.Item throw.
        CAR_ASF_XRHSH = CDec(Mid(cmb_CAR_ASF_XRH_KEY.Items.Item(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10))

        Dim CAR_ASF_KEFAL_KALYPSHS As Long
        Dim CAR_ASF_EPONIMIA_XRHSH As String = ""
        Dim CAR_ASF_SCHMA_EKTIM_XRHSH As Short = 0
        Dim CAR_ASF_BONUSMALUS_XRHSH As String = ""
        Dim CAR_ASF_XRHSH_PAKET As Short
        Dim CAR_ASF_ONOMA_TIMOKAT_XRHSH As String

        Dim CAR_ASF_EPITHDEIOTHTA_XRHSH As String = ""
        Dim CAR_ASF_POSO_ETISIAS_EPANEKTIMISIS As Decimal = 0
        Dim CAR_ASF_KEFAL_XRHSH As Short = 0
        Dim CAR_ASF_TROPOS_AXIOLOGHSHS_XRHSH As Short = 0
        Dim CAR_ASF_DOS_MONO_PROVLEPOMENA_PAK As Boolean = False

        ' Of the lookup outputs, only CAR_ASF_XRHSH_PAKET is used below, as the first argument to
        ' Paketo_Not_Allowed_InBasXrh.
        DECODE_EKDOSH.Find_Xrhsh_Details(CAR_ASF_XRHSH, CAR_ASF_EPONIMIA_XRHSH, CAR_ASF_SCHMA_EKTIM_XRHSH, CAR_ASF_BONUSMALUS_XRHSH, CAR_ASF_XRHSH_PAKET, CAR_ASF_ONOMA_TIMOKAT_XRHSH, _
                                         CAR_ASF_EPITHDEIOTHTA_XRHSH, CAR_ASF_POSO_ETISIAS_EPANEKTIMISIS, CAR_ASF_KEFAL_XRHSH, CAR_ASF_TROPOS_AXIOLOGHSHS_XRHSH, CAR_ASF_DOS_MONO_PROVLEPOMENA_PAK)

        ' The package number sits at characters 76 to 80 of the package combo item and is parsed
        ' again from the same place later on. If the package is refused, every row with any text
        ' in column 4, including "0", is cleared; Tag is left unchanged and no recalculation runs.
        If CAR_TIMOL_ASSIST.Paketo_Not_Allowed_InBasXrh(CAR_ASF_XRHSH_PAKET, CDec(Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items.Item(cmb_CAR_ASF_PAKET_KEY.SelectedIndex), 76, 5)))) Then
            lblStatus.Text = "Το Πακέτο Αυτό δεν Επιτρέπεται στην Χρήση αυτή!"

            For Xpak = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                If Trim(lvw_CAR_ASF_KALYPS.Items(Xpak).SubItems(4).Text) <> "" Then
                    lvw_CAR_ASF_KALYPS.Items(Xpak).Checked = False
                    lvw_CAR_ASF_KALYPS.Items(Xpak).ForeColor = Color.Red
                    lvw_CAR_ASF_KALYPS.Items(Xpak).SubItems(2).Text = ""
                    lvw_CAR_ASF_KALYPS.Items(Xpak).SubItems(3).Text = number_format(0, 2, 7, 1)
                    lvw_CAR_ASF_KALYPS.Items(Xpak).SubItems(4).Text = ""
                End If
            Next Xpak

            Exit Sub
        End If

        Dim CAR_PAKETO_PAK As Short
        Dim CAR_PAKETO_KALYPS As Short
        Dim KohKef As Short

        CAR_PAKETO_PAK = CDec(Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items.Item(cmb_CAR_ASF_PAKET_KEY.SelectedIndex), 76, 5)))
        KohKef = 0

        ' Find_Paketo_BM_Eos fills CAR_PAKETO_KALYPS, which serves as the upper bound for the
        ' value chosen in cmb_CAR_ASF_BM_BATH. For example, a selected 5 against a bound of 3
        ' shows the message and leaves all rows untouched.
        CAR_TIMOL_ASSIST.Find_Paketo_BM_Eos(CAR_PAKETO_PAK, CAR_PAKETO_KALYPS, KohKef)

        If CDec(cmb_CAR_ASF_BM_BATH.Items.Item(cmb_CAR_ASF_BM_BATH.SelectedIndex)) > CAR_PAKETO_KALYPS Then
            lblStatus.Text = "Το BONUS/MALUS είναι Μεγαλύτερο από το επιτρεπόμενο BONUS/MALUS του Πακέτου!"
            Exit Sub
        End If

        Dim i As Short

        ' A client-side cursor gives a static local copy, so RecordCount is known and MoveFirst
        ' can rewind the records for every list row even though the cursor type is forward-only.
        With rsCAR_PAKETA
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' The package number is inserted into the SQL only after CDec, so the WHERE clause
            ' always receives a numeric literal.
            .Open("SELECT * FROM PAKETAB  " & "WHERE    SPAB_PAKET  = " & CDec(Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items.Item(cmb_CAR_ASF_PAKET_KEY.SelectedIndex), 76, 5))) & " ORDER    BY SPAB_KALYPS ASC  ")
        End With

        ' These lookup outputs are reset inside the loop before each Find_Kalypsh_Details call, so
        ' values from an earlier matching row do not leak into the next one.
        Dim RiskName As String
        Dim ECOFIxKefalaio As String
        Dim CAR_ASF_ASF_KEF_MIN As Long
        Dim CAR_ASF_ASF_KEF_MAX As Long
        Dim CAR_ASF_ASF_KEF As Long
        Dim KalypsName As String
        Dim CAR_ASF_XRISIMOTITA As Decimal
        Dim CAR_ASF_BONUSMALUS As Decimal
        Dim CAR_ASF_EKPTOSH_VIA_FORMULAS As Decimal
        Dim PERIORISMOS_GROUP As String
        Dim CAR_ASF_EKTIMOMENO_PREMIO As Decimal
        Dim CAR_ASF_TOKOS As Decimal
        Dim CAR_ASF_EPIV_DAPANI As Decimal
        Dim CAR_ASF_YPERIXOMENA As String
        Dim CAR_ASF_EPIV_DAPANI_EPAN As Decimal
        Dim CAR_ASF_EPIV_PERIEX_DAPANES As Decimal
        Dim CAR_ASF_PROV_PROS As Decimal
        Dim ETISII_PRMIA_ASF_PL_OXIMAT As String
        Dim CAR_ASF_EPIV_DIKAST_DAP As Decimal
        Dim CAR_ASF_EPIV_DIKAST_PERIEX_DAPAN As Decimal
        Dim CAR_ASF_ASF_PROSAVX As Decimal
        Dim KalypsClass As Short
        Dim KalypsKohKef As Short
        Dim ETISII_PRMIA_ASF_PL_KEFTE As String
        Dim CAR_ASF_SYNTEL_YPOXREOSH As Boolean
        Dim CAR_ASF_CO_PAY As Boolean
        Dim CAR_ASF_COASF_G As Decimal
        Dim CAR_ASF_COASF_L As Decimal
        Dim CAR_ASF_COASF_CEILING As Decimal
        Dim CAR_ASF_SYNTELESTHS_VARHTHTA As Decimal
        Dim GROUP_DEVAPOINOXIKOTITAS As String
        Dim CAR_ASF_PASXON_AUTOKINHTO As Boolean
        Dim Ypologizetai As Boolean
        Dim O_Pelaths_Prospatheia_Epil_Ekptwsews As Boolean
        Dim MONIMOS_PROSFYGAS As Boolean
        Dim ZWNTOS_MIN_CC As Short
        Dim FORMULA_BM As Boolean
        Dim ZWNTOS_MIN_KWBIKA As Short
        Dim FORMULA_EPIVARINSIS As Boolean
        Dim FORMULA_EKPTOSEIS As Boolean
        Dim FORMULA_ECO_LIMIT As Boolean
        Dim DEKTES_PARAGWGES_MONIMES_EKPTOSEIS As Boolean
        Dim DEKTES_PARAGWGES_MONIMES_EKPTOSEIS_2 As Boolean
        Dim DEKTES_PARAGWGES_MONIMES_EKPTOSEIS_3 As Boolean
        Dim DEKTES_PARAGWGES_MONIMES_EKPTOSEIS_5 As Boolean
        Dim DEKTES_PARAGWGES_MONIMES_EKPTOSEIS_7 As Boolean
        Dim DEKTES_PARAGWGES_MONIMES_EKPTOSEIS_ENOIKIAZO As Boolean
        Dim COASF_ALLOW_FURTHER_COASF As Boolean
        Dim AUTOKINITA_TOMEAS_ALLOWED As Boolean
        Dim OXIMA_GUEST_ZWNTOS As Boolean
        Dim DYN_VEH_TOTAL_ASF_LIMIT As Long
        Dim DYN_ELAXISTO_ASF_KEF_EPIVAT As Decimal
        Dim DYN_ELAXISTO_ASF_KEF_HMER As Decimal
        Dim EMFANISH_KALYPSEON_DIEY As Boolean
        Dim BM_ALLOWED_IN_PAKETO As Short

        ' For each list row, all package records are scanned again from the start, so the work
        ' grows as rows × records. A row matches when its column 0 value equals SPAB_KALYPS.
        For i = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1

            ' MoveFirst is skipped on an empty result, where the record is already at EOF and the
            ' Do loop ends at once.
            If rsCAR_PAKETA.RecordCount > 0 Then
                rsCAR_PAKETA.MoveFirst()
            End If

            Do While Not rsCAR_PAKETA.EOF
                If CDec(lvw_CAR_ASF_KALYPS.Items(i).Text) = rsCAR_PAKETA.Fields("SPAB_KALYPS").Value Then

                    Dim CAR_ASF_KALYPS As Short
                    CAR_ASF_KALYPS = rsCAR_PAKETA.Fields("SPAB_KALYPS").Value

                    RiskName = ""
                    ECOFIxKefalaio = ""
                    CAR_ASF_ASF_KEF = 0
                    KalypsName = ""
                    CAR_ASF_XRISIMOTITA = 0
                    CAR_ASF_BONUSMALUS = 0
                    CAR_ASF_EKPTOSH_VIA_FORMULAS = 0
                    PERIORISMOS_GROUP = ""
                    CAR_ASF_EKTIMOMENO_PREMIO = 0
                    CAR_ASF_TOKOS = 0
                    CAR_ASF_EPIV_DAPANI = 0
                    CAR_ASF_YPERIXOMENA = ""
                    CAR_ASF_EPIV_DAPANI_EPAN = 0
                    CAR_ASF_EPIV_PERIEX_DAPANES = 0
                    CAR_ASF_PROV_PROS = 0
                    ETISII_PRMIA_ASF_PL_OXIMAT = ""
                    CAR_ASF_EPIV_DIKAST_DAP = 0
                    CAR_ASF_EPIV_DIKAST_PERIEX_DAPAN = 0
                    CAR_ASF_ASF_PROSAVX = 0
                    KalypsClass = 0
                    ETISII_PRMIA_ASF_PL_KEFTE = ""
                    CAR_ASF_SYNTEL_YPOXREOSH = False
                    CAR_ASF_CO_PAY = False
                    CAR_ASF_COASF_G = 0
                    CAR_ASF_COASF_L = 0
                    CAR_ASF_COASF_CEILING = 0
                    CAR_ASF_SYNTELESTHS_VARHTHTA = 0
                    GROUP_DEVAPOINOXIKOTITAS = ""
                    CAR_ASF_PASXON_AUTOKINHTO = False
                    Ypologizetai = False
                    O_Pelaths_Prospatheia_Epil_Ekptwsews = False
                    MONIMOS_PROSFYGAS = False
                    ZWNTOS_MIN_CC = 0
                    FORMULA_BM = False
                    ZWNTOS_MIN_KWBIKA = 0
                    FORMULA_EPIVARINSIS = False
                    FORMULA_EKPTOSEIS = False
                    FORMULA_ECO_LIMIT = False

                    DEKTES_PARAGWGES_MONIMES_EKPTOSEIS = False
                    DEKTES_PARAGWGES_MONIMES_EKPTOSEIS_2 = False
                    DEKTES_PARAGWGES_MONIMES_EKPTOSEIS_3 = False
                    DEKTES_PARAGWGES_MONIMES_EKPTOSEIS_5 = False
                    DEKTES_PARAGWGES_MONIMES_EKPTOSEIS_7 = False
                    DEKTES_PARAGWGES_MONIMES_EKPTOSEIS_ENOIKIAZO = False

                    COASF_ALLOW_FURTHER_COASF = False
                    AUTOKINITA_TOMEAS_ALLOWED = False
                    OXIMA_GUEST_ZWNTOS = False

                    DYN_VEH_TOTAL_ASF_LIMIT = 0
                    DYN_ELAXISTO_ASF_KEF_EPIVAT = 0
                    DYN_ELAXISTO_ASF_KEF_HMER = 0
                    EMFANISH_KALYPSEON_DIEY = False
                    BM_ALLOWED_IN_PAKETO = 0

                    DECODE_EKDOSH.Find_Kalypsh_Details(CAR_ASF_KALYPS, RiskName, ECOFIxKefalaio, CAR_ASF_ASF_KEF_MIN, CAR_ASF_ASF_KEF_MAX, CAR_ASF_ASF_KEF, _
                                                       KalypsName, CAR_ASF_XRISIMOTITA, CAR_ASF_BONUSMALUS, CAR_ASF_EKPTOSH_VIA_FORMULAS, PERIORISMOS_GROUP, _
                                                       CAR_ASF_EKTIMOMENO_PREMIO, CAR_ASF_TOKOS, CAR_ASF_EPIV_DAPANI, CAR_ASF_YPERIXOMENA, _
                                                       CAR_ASF_EPIV_DAPANI_EPAN, CAR_ASF_EPIV_PERIEX_DAPANES, CAR_ASF_PROV_PROS, ETISII_PRMIA_ASF_PL_OXIMAT, _
                                                       CAR_ASF_EPIV_DIKAST_DAP, CAR_ASF_EPIV_DIKAST_PERIEX_DAPAN, CAR_ASF_ASF_PROSAVX, _
                                                       KalypsClass, KalypsKohKef, ETISII_PRMIA_ASF_PL_KEFTE, CAR_ASF_SYNTEL_YPOXREOSH, CAR_ASF_CO_PAY, _
                                                       CAR_ASF_COASF_G, CAR_ASF_COASF_L, CAR_ASF_COASF_CEILING, CAR_ASF_SYNTELESTHS_VARHTHTA, GROUP_DEVAPOINOXIKOTITAS, _
                                                       CAR_ASF_PASXON_AUTOKINHTO, Ypologizetai, O_Pelaths_Prospatheia_Epil_Ekptwsews, MONIMOS_PROSFYGAS, _
                                                       ZWNTOS_MIN_CC, FORMULA_BM, ZWNTOS_MIN_KWBIKA, FORMULA_EPIVARINSIS, FORMULA_EKPTOSEIS, FORMULA_ECO_LIMIT, _
                                                       DEKTES_PARAGWGES_MONIMES_EKPTOSEIS, DEKTES_PARAGWGES_MONIMES_EKPTOSEIS_2, DEKTES_PARAGWGES_MONIMES_EKPTOSEIS_3, _
                                                       DEKTES_PARAGWGES_MONIMES_EKPTOSEIS_5, DEKTES_PARAGWGES_MONIMES_EKPTOSEIS_7, _
                                                       DEKTES_PARAGWGES_MONIMES_EKPTOSEIS_ENOIKIAZO, COASF_ALLOW_FURTHER_COASF, AUTOKINITA_TOMEAS_ALLOWED, OXIMA_GUEST_ZWNTOS, _
                                                       DYN_VEH_TOTAL_ASF_LIMIT, DYN_ELAXISTO_ASF_KEF_EPIVAT, DYN_ELAXISTO_ASF_KEF_HMER, EMFANISH_KALYPSEON_DIEY, BM_ALLOWED_IN_PAKETO)

                    ' SPAB_KEF of 0 means the amount comes from txt_CAR_ASF_KEFAL, clamped to the
                    ' row's limits. For example, with MIN 1000 and MAX 5000, a typed 7000 gives
                    ' 5000 and a typed 500 gives 1000. A non-zero SPAB_KEF such as 2000 is used as
                    ' it is.
                    If rsCAR_PAKETA.Fields("SPAB_KEF").Value = 0 Then
                        If txt_CAR_ASF_KEFAL.MyValue < CAR_ASF_ASF_KEF_MIN Then
                            CAR_ASF_KEFAL_KALYPSHS = CAR_ASF_ASF_KEF_MIN
                        ElseIf txt_CAR_ASF_KEFAL.MyValue > CAR_ASF_ASF_KEF_MAX Then
                            CAR_ASF_KEFAL_KALYPSHS = CAR_ASF_ASF_KEF_MAX
                        Else
                            CAR_ASF_KEFAL_KALYPSHS = txt_CAR_ASF_KEFAL.MyValue
                        End If
                    Else
                        CAR_ASF_KEFAL_KALYPSHS = rsCAR_PAKETA.Fields("SPAB_KEF").Value
                    End If

                    lvw_CAR_ASF_KALYPS.Items(i).SubItems(2).Text = number_format(CAR_ASF_KEFAL_KALYPSHS, 0, 10, 1)
                    lvw_CAR_ASF_KALYPS.Items(i).SubItems(3).Text = number_format(0, 2, 7, 1)
                    ' Column 4 receives the package number, Tag becomes "1" and the row is
                    ' checked. This is the marker that the amount-change handler and the package
                    ' checkbox handler read later.
                    lvw_CAR_ASF_KALYPS.Items(i).SubItems(4).Text = rsCAR_PAKETA.Fields("SPAB_PAKET").Value
                    lvw_CAR_ASF_KALYPS.Items(i).Tag = "1"
                    lvw_CAR_ASF_KALYPS.Items(i).Checked = True
                End If
                ' Scanning continues after a match, so if several records share one SPAB_KALYPS,
                ' the last one in SPAB_KALYPS order decides the row's values.
                rsCAR_PAKETA.MoveNext()
            Loop
        Next i

        rsCAR_PAKETA.Close()
        rsCAR_PAKETA = Nothing

        Dim xCAR_ASF_KALYPS_KEFAL As Short

        ' A second pass clears rows still carrying a different package number from an earlier
        ' selection. With Option Strict Off the text is compared numerically, so "12" equals 12,
        ' while "0" differs and is cleared.
        For xCAR_ASF_KALYPS_KEFAL = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            If Trim(lvw_CAR_ASF_KALYPS.Items(xCAR_ASF_KALYPS_KEFAL).SubItems(4).Text) <> "" Then
                If Trim(lvw_CAR_ASF_KALYPS.Items(xCAR_ASF_KALYPS_KEFAL).SubItems(4).Text) <> CDec(Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items.Item(cmb_CAR_ASF_PAKET_KEY.SelectedIndex), 76, 5))) Then
                    lvw_CAR_ASF_KALYPS.Items(xCAR_ASF_KALYPS_KEFAL).SubItems(2).Text = ""
                    lvw_CAR_ASF_KALYPS.Items(xCAR_ASF_KALYPS_KEFAL).SubItems(3).Text = number_format(0, 2, 7, 1)
                    lvw_CAR_ASF_KALYPS.Items(xCAR_ASF_KALYPS_KEFAL).SubItems(4).Text = ""
                    lvw_CAR_ASF_KALYPS.Items(xCAR_ASF_KALYPS_KEFAL).Tag = "2"
                    lvw_CAR_ASF_KALYPS.Items(xCAR_ASF_KALYPS_KEFAL).Checked = False
                End If
            End If
        Next xCAR_ASF_KALYPS_KEFAL

        ' Arrange_Kalypseis always runs after a package is applied; Calculate_Asf runs only with
        ' auto calculation on.
        Arrange_Kalypseis()

        If chk_AUT_CALC.Checked = True Then
            Calculate_Asf()
        End If
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the item's Checked value changes. The colour follows NewValue (green
    ''' when checked, red when unchecked, unchanged when indeterminate), but Arrange_Kalypseis and
    ''' Calculate_Asf run while Checked still shows the old state.
    ''' </summary>
    Private Sub lvw_CAR_ASF_EKPTOS_ItemCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ItemCheckEventArgs) Handles lvw_CAR_ASF_EKPTOS.ItemCheck

        If eventArgs.NewValue = System.Windows.Forms.CheckState.Checked Then
            lvw_CAR_ASF_EKPTOS.Items(eventArgs.Index).ForeColor = Color.Green
        End If

        If eventArgs.NewValue = System.Windows.Forms.CheckState.Unchecked Then
            lvw_CAR_ASF_EKPTOS.Items(eventArgs.Index).ForeColor = Color.Red
        End If

        Dim xCode As Short
        Dim xKlados As Short

        Dim To_POSOSTO_EKPTOSHS As Decimal
        Dim To_MONADIKO_PREMIO As Decimal

        ' The lookup key is the numeric code in column 0 together with pubKLADOS. It runs on both
        ' check and uncheck, so columns 2 and 3 are refreshed either way.
        xCode = CDec(lvw_CAR_ASF_EKPTOS.Items(eventArgs.Index).Text)
        xKlados = pubKLADOS

        Dim xCAR_EKPT_ONOMASIA As Boolean
        Dim xCAR_EKPT_XEIR_EKP As Boolean
        Dim xCAR_EKPT_ANTHROS As Boolean
        Dim xCAR_EKPT_ISXEI_SE As String
        Dim xCAR_EKPT_LOGIKI_EKPT As String = ""
        Dim xCAR_EKPT_POSOSTO_EKPT As Decimal = 0
        Dim xCAR_EKPT_MONTELO As Decimal = 0
        Dim xCAR_EKPT_EPITAG As Boolean = False

        ' Of the outputs, only To_MONADIKO_PREMIO and To_POSOSTO_EKPTOSHS are shown; the other
        ' flags and values are filled but not read here.
        DECODE_CORPORATE_TABLES.Find_EkptEpiv_Details(xCode, xKlados, xCAR_EKPT_XEIR_EKP, xCAR_EKPT_ANTHROS, xCAR_EKPT_ONOMASIA, _
                                    xCAR_EKPT_ISXEI_SE, xCAR_EKPT_LOGIKI_EKPT, xCAR_EKPT_POSOSTO_EKPT, xCAR_EKPT_MONTELO, To_MONADIKO_PREMIO, To_POSOSTO_EKPTOSHS, xCAR_EKPT_EPITAG)

        ' Column 2 uses the (2, 7, 1) format and column 3 the (0, 10, 1) format, which is the
        ' reverse of how lvw_CAR_ASF_KALYPS uses its columns 2 and 3.
        lvw_CAR_ASF_EKPTOS.Items(eventArgs.Index).SubItems(2).Text = number_format(To_MONADIKO_PREMIO, 2, 7, 1)
        lvw_CAR_ASF_EKPTOS.Items(eventArgs.Index).SubItems(3).Text = number_format(To_POSOSTO_EKPTOSHS, 0, 10, 1)

        If chk_AUT_CALC.Checked = True Then
            Arrange_Kalypseis()
            Calculate_Asf()
        End If

    End Sub
    ''' <summary>
    ''' Selects the first item on entry, so keyboard navigation starts from a defined row; an empty
    ''' list is left as it is.
    ''' </summary>
    Private Sub lvw_CAR_ASF_EKPTOS_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvw_CAR_ASF_EKPTOS.Enter
        If lvw_CAR_ASF_EKPTOS.Items.Count > 0 Then
            lvw_CAR_ASF_EKPTOS.Items.Item(0).Selected = True
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the lvw_CAR_ASF_EKPTOS ItemCheck handler for lvw_CAR_ASF_EPIVAR, using the same
    ''' Find_EkptEpiv_Details lookup and column layout. The same rule applies: Checked still holds
    ''' the old value when the recalculation runs.
    ''' </summary>
    Private Sub lvw_CAR_ASF_EPIVAR_ItemCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ItemCheckEventArgs) Handles lvw_CAR_ASF_EPIVAR.ItemCheck

        If eventArgs.NewValue = System.Windows.Forms.CheckState.Checked Then
            lvw_CAR_ASF_EPIVAR.Items(eventArgs.Index).ForeColor = Color.Green
        End If

        If eventArgs.NewValue = System.Windows.Forms.CheckState.Unchecked Then
            lvw_CAR_ASF_EPIVAR.Items(eventArgs.Index).ForeColor = Color.Red
        End If

        Dim xCode As Short
        Dim xKlados As Short

        Dim To_POSOSTO_EPIVARINSHS As Decimal
        Dim To_MONADIKO_PREMIO As Decimal

        xCode = CDec(lvw_CAR_ASF_EPIVAR.Items(eventArgs.Index).Text)
        xKlados = pubKLADOS

        Dim xCAR_EPIV_ONOMASIA As Boolean
        Dim xCAR_EPIV_XEIR_EPI As Boolean
        Dim xCAR_EPIV_ANTHROS As Boolean
        Dim xCAR_EPIV_ISXEI_SE As String
        Dim xCAR_EPIV_LOGIKI_EPIV As String = ""
        Dim xCAR_EPIV_POSOSTO_EPIV As Decimal = 0
        Dim xCAR_EPIV_MONTELO As Decimal = 0
        Dim xCAR_EPIV_EPITAG As Boolean = False

        ' The same lookup call as in the other list, keyed by the column 0 code and pubKLADOS;
        ' only the two outputs written to columns 2 and 3 are used.
        DECODE_CORPORATE_TABLES.Find_EkptEpiv_Details(xCode, xKlados, xCAR_EPIV_XEIR_EPI, xCAR_EPIV_ANTHROS, xCAR_EPIV_ONOMASIA, _
                                        xCAR_EPIV_ISXEI_SE, xCAR_EPIV_LOGIKI_EPIV, xCAR_EPIV_POSOSTO_EPIV, xCAR_EPIV_MONTELO, To_MONADIKO_PREMIO, To_POSOSTO_EPIVARINSHS, xCAR_EPIV_EPITAG)

        lvw_CAR_ASF_EPIVAR.Items(eventArgs.Index).SubItems(2).Text = number_format(To_MONADIKO_PREMIO, 2, 7, 1)
        lvw_CAR_ASF_EPIVAR.Items(eventArgs.Index).SubItems(3).Text = number_format(To_POSOSTO_EPIVARINSHS, 0, 10, 1)

        If chk_AUT_CALC.Checked = True Then
            Arrange_Kalypseis()
            Calculate_Asf()
        End If
    End Sub
    ''' <summary>
    ''' Same entry behaviour as the other list: the first item is selected when the list gains focus
    ''' and has items.
    ''' </summary>
    Private Sub lvw_CAR_ASF_EPIVAR_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvw_CAR_ASF_EPIVAR.Enter
        If lvw_CAR_ASF_EPIVAR.Items.Count > 0 Then
            lvw_CAR_ASF_EPIVAR.Items.Item(0).Selected = True
        End If
    End Sub
End Class
