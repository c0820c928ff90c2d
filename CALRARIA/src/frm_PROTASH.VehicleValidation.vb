' Validates the vehicle and policy-date fields of the proposal form, saves a contract number onto
' a stored proposal, and exports the proposal as a PDF through a Crystal report. Each Validating
' handler calls a matching Validate_ function that clears lblStatus, writes any error there and
' returns a Boolean that the handler discards, so a failed check never cancels the event. When
' chk_AUT_CALC is ticked, the start-date check and the Text_Changed handlers for year, seats,
' engine size and horsepower rerun Arrange_Kalypseis and then Calculate_Asf. State is shared
' through form-level values such as tmpmeres, tmpet_mer, varClipboard, TracePelOxhm, KalypsMeKef
' and My_ASFYSAE.
Imports CALRARIA.PROT_COMMON
Imports CALRARIA.NUMERIC_FUNCTIONS
Imports CALRARIA.DATE_FUNCTIONS
Imports CALRARIA.CAR_TIMOL_ASSIST
Imports CALRARIA.COLLATING_SEQUENCE
Imports CALRARIA.CALRARIA_MODULE

Partial Public Class frm_PROTASH
    Inherits System.Windows.Forms.Form
#Region "ΔΗΜΙΟΥΡΓΙΑ ΑΡΧΕΙΟΥ ΤΕΛΙΚΗΣ ΕΚΤΥΠΩΣΗΣ"
    ''' <summary>
    ''' Builds the PDF at Filename from the rows of REP_PROTMAS. Returns False without writing a
    ''' file when the table has no rows, and True after a successful export.
    ''' </summary>
    Private Function create_report_file(ByVal Filename As String) As Boolean
        Dim CRtable As CrystalDecisions.CrystalReports.Engine.Table
        Dim Mytableslogoninfo As New CrystalDecisions.Shared.TableLogOnInfo
        Dim myConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo
        Dim MyReportDoc As New rpt_PROTASH
        Dim Rs_REP_PROTMAS As New ADODB.Recordset

        ' SaveReportData runs before the query, so the report is built only from the rows found in
        ' REP_PROTMAS after it returns.
        SaveReportData()
        With Rs_REP_PROTMAS
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' The cursor is client-side, forward-only and read-only because the rows are only
            ' handed to the report and never edited.
            .Open("SELECT * FROM REP_PROTMAS")
            ' An empty table ends the function before any report setup. The report document is
            ' still closed and disposed on this path.
            If .EOF Then
                create_report_file = False
                .Close()
                MyReportDoc.Close()
                MyReportDoc.Dispose()
                Exit Function
            End If
        End With
        With myConnectionInfo
            ' The report tables log on to a file path rather than a server. With My_ASFYSAE equal
            ' to 1093, the path is My_License_Dir followed by "1093.PRT".
            .ServerName = My_License_Dir & Trim(My_ASFYSAE) & ".PRT"
        End With
        For Each CRtable In MyReportDoc.Database.Tables
            Mytableslogoninfo = CRtable.LogOnInfo
            Mytableslogoninfo.ConnectionInfo = myConnectionInfo
            CRtable.ApplyLogOnInfo(Mytableslogoninfo)
        Next
        ' Section visibility is fixed before the data is bound: SectEksofil is hidden, and
        ' SectEkp, SectEpi and the report footer are shown.
        MyReportDoc.ReportDefinition.Sections.Item("SectEksofil").SectionFormat.EnableSuppress = True
        MyReportDoc.ReportDefinition.Sections.Item("SectEkp").SectionFormat.EnableSuppress = False
        MyReportDoc.ReportDefinition.Sections.Item("SectEpi").SectionFormat.EnableSuppress = False
        '-----UPDATE LABELS -----------------------------------------
        MyReportDoc.ReportDefinition.Sections.Item("SectRepHeader").ReportObjects.Item("lblPROSFTITLE").ObjectFormat.EnableSuppress = True
        MyReportDoc.ReportDefinition.Sections.Item("SectRepHeader").ReportObjects.Item("lblAITTITLE").ObjectFormat.EnableSuppress = False
        MyReportDoc.ReportDefinition.Sections.Item("SectRepHeader").ReportObjects.Item("lblKATOXOS").ObjectFormat.EnableSuppress = False
        MyReportDoc.ReportDefinition.Sections.Item("SectRepFooter").SectionFormat.EnableSuppress = False
        '----- ΑΡΙΘΜΟΣ ΠΡΟΤΑΣΗΣ -----
        MyReportDoc.ReportDefinition.Sections.Item("SectRepHeader").ReportObjects.Item("lblPROTID").ObjectFormat.EnableSuppress = False
        MyReportDoc.ReportDefinition.Sections.Item("SectRepHeader").ReportObjects.Item("fldPROTID").ObjectFormat.EnableSuppress = False
        '-----------------------------------------------------------
        If My_ASFYSAE = 1093 Then
            '----- 1093 -----------------------------------------
            MyReportDoc.ReportDefinition.Sections.Item("SectRepHeader").ReportObjects.Item("picLANRATIX").ObjectFormat.EnableSuppress = False
            MyReportDoc.ReportDefinition.Sections.Item("SectEksofil").ReportObjects.Item("picLANRATIX2").ObjectFormat.EnableSuppress = False
            MyReportDoc.ReportDefinition.Sections.Item("SectRepHeader").ReportObjects.Item("lblYDROGDIEYTH").ObjectFormat.EnableSuppress = True
            MyReportDoc.ReportDefinition.Sections.Item("SectRepHeader").ReportObjects.Item("lblYDROGTO").ObjectFormat.EnableSuppress = False
        Else
            '-----------------------------------------------------------
            MyReportDoc.ReportDefinition.Sections.Item("SectRepHeader").ReportObjects.Item("picLANRATIX").ObjectFormat.EnableSuppress = True
            MyReportDoc.ReportDefinition.Sections.Item("SectEksofil").ReportObjects.Item("picLANRATIX2").ObjectFormat.EnableSuppress = True
            MyReportDoc.ReportDefinition.Sections.Item("SectRepHeader").ReportObjects.Item("lblYDROGDIEYTH").ObjectFormat.EnableSuppress = True
            MyReportDoc.ReportDefinition.Sections.Item("SectRepHeader").ReportObjects.Item("lblYDROGTO").ObjectFormat.EnableSuppress = True
        End If
        ' The ADO recordset is bound directly as the data source, and Refresh runs before
        ' ExportToDisk so the exported PDF uses these rows and the suppression settings above.
        MyReportDoc.SetDataSource(Rs_REP_PROTMAS)
        MyReportDoc.Refresh()
        MyReportDoc.ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, Filename)
        Rs_REP_PROTMAS.Close()
        MyReportDoc.Close()
        MyReportDoc.Dispose()
        create_report_file = True
    End Function
#End Region 'create_report_file
    ''' <summary>
    ''' Stores the contract number in ARITH_SYMV of the single PROTMAS row keyed by PROSF_ID and
    ''' PROT_ID, inside a transaction on connPROTAS.
    ''' </summary>
    Private Sub cmdSAVESYMV_Click(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.C1Command.ClickEventArgs) Handles cmdSAVESYMV.Click
        Dim REC_OXH_SYMV As New ADODB.Recordset
        lblStatus.Text = ""
        ' Only a proposal that is already saved can take a contract number. A blank id or "0" is
        ' treated as unsaved.
        If lblPROTID.Text.Trim = "" Or lblPROTID.Text.Trim = "0" Then
            lblStatus.Text = "Ο Αριθμός Συμβολαίου αποθηκεύεται μόνο σε υπάρχουσα πρόταση!"
            Exit Sub
        End If
        ' The number may be zero but not blank. A non-numeric entry makes CDec at the update throw
        ' inside the Try, which rolls the transaction back.
        If txtARITHSYMV.MyText.Trim = "" Then
            lblStatus.Text = "Παρακαλώ Δώστε έστω και Μηδενικό Αριθμό Συμβολαίου!"
            Exit Sub
        End If
        connPROTAS.BeginTrans()
        Try
        With REC_OXH_SYMV
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            ' A keyset cursor with optimistic locking is used because the row is edited and
            ' written back with Update.
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connPROTAS
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PROTMAS " _
                  & "                    WHERE  PROSF_ID = " & CDec(lblPROSFID.Text) _
                  & " AND    PROT_ID  = " & CDec(lblPROTID.Text) _
                  & " ")
            ' A missing row rolls back silently: no status text is set and no message box appears.
            If .EOF Then
                .Close()
                connPROTAS.RollbackTrans()
                Exit Sub
            End If
            .Fields("ARITH_SYMV").Value = CDec(txtARITHSYMV.MyText.Trim)
            .Update()
            .Close()
        End With
        Catch
            connPROTAS.RollbackTrans()
            Throw
        End Try
        connPROTAS.CommitTrans()
        MessageBox.Show("Ο Αριθμός Συμβολαίου αποθηκεύτηκε επιτυχώς!", "ΕΠΙΤΥΧΗΣ ΑΠΟΘΗΚΕΥΣΗ ΑΡΙΘΜΟΥ ΣΥΜΒΟΛΑΙΟΥ", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' Forwards this menu click to cmdArrangeKalypseis_Click with the same arguments.
    ''' </summary>
    Private Sub cmdC1Ypol_Click(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.C1Command.ClickEventArgs) Handles cmdC1Ypol.Click
        Call cmdArrangeKalypseis_Click(eventSender, eventArgs)
    End Sub
    ''' <summary>
    ''' Forwards this menu click to cmdCAR_ASF_CHANGE_KEFAL_Click with the same arguments.
    ''' </summary>
    Private Sub cmdC1AsfKef_Click(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.C1Command.ClickEventArgs) Handles cmdC1AsfKef.Click
        Call cmdCAR_ASF_CHANGE_KEFAL_Click(eventSender, eventArgs)
    End Sub
    Private Sub txt_CAR_ASF_HM_ENARKS_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_HM_ENARKS.Validating
        Call Validate_CAR_ASF_HM_ENARKS()
    End Sub
    ''' <summary>
    ''' The start date must be a valid date and strictly later than Todays_Date. Both sides are
    ''' compared in their CTOS string form, so a start date equal to today is rejected.
    ''' </summary>
    Private Function Validate_CAR_ASF_HM_ENARKS() As Boolean
        Dim my_new_duration As Short
        Dim tmp_BMKEY As Long
        lblStatus.Text = ""
        If Not check_date(txt_CAR_ASF_HM_ENARKS.MyText) Then
            lblStatus.Text = "Λάθος Ημερομηνία Έναρξης Ασφάλιστηρίου!"
            Return False
        End If
        If CTOS(txt_CAR_ASF_HM_ENARKS.MyText) <= Todays_Date Then
            lblStatus.Text = "Η ημερομηνία έναρξης ασφάλισης πρέπει να είναι μεγαλύτερη από την σημερινή ημερομηνία !"
            Return False
        End If
        ' The end date is recomputed for a period of 12, 6 or 3 months, depending on the selected
        ' radio button, using the shared tmpmeres and tmpet_mer. With rdb_CAR_ASF_USER_DIARK
        ' selected, the end date is left as typed.
        If rdb_CAR_ASF_ETHS.Checked = True Then txt_CAR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(12, tmpmeres, tmpet_mer))
        If rdb_CAR_ASF_EKSAM.Checked = True Then txt_CAR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(6, tmpmeres, tmpet_mer))
        If rdb_CAR_ASF_TRIM.Checked = True Then txt_CAR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(3, tmpmeres, tmpet_mer))
        ' The first four characters of the CTOS form are passed as the first argument of
        ' Find_BM_Pososto, characters five and six as the second, and the selected bonus/malus
        ' tier as the third.
        my_new_duration = CShort(CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 1, 4)))
        If Not Find_BM_Pososto(my_new_duration, _
         CShort(CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 5, 2))), _
         CShort(CDec(cmb_CAR_ASF_BM_BATH.Items(cmb_CAR_ASF_BM_BATH.SelectedIndex))), _
         tmp_BMKEY) Then
            lblStatus.Text = "Ανύπαρκτη βαθμίδα BONUS/MALUS !"
            Return False
        End If
        ' The bonus-malus anniversary is the same date one year after the start.
        txt_CAR_ASF_HM_BM.MyText = STOC(Date_Add_With_Year(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 1))
        ' The True result is set before the optional recalculation, so the function reports
        ' success even if Arrange_Kalypseis or Calculate_Asf changes other fields.
        Validate_CAR_ASF_HM_ENARKS = True
        If chk_AUT_CALC.Checked = True Then
            Call Arrange_Kalypseis()
            Call Calculate_Asf()
        End If
    End Function
    Private Sub txt_CAR_ASF_HM_LHKS_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_HM_LHKS.Validating
        Call Validate_CAR_ASF_HM_LHKS()
    End Sub
    ''' <summary>
    ''' The end date is checked only when the user sets the duration. The end date may equal the
    ''' start date, because only an earlier end date is rejected.
    ''' </summary>
    Private Function Validate_CAR_ASF_HM_LHKS() As Boolean
        lblStatus.Text = ""
        If rdb_CAR_ASF_USER_DIARK.Checked Then
            If Not check_date(txt_CAR_ASF_HM_LHKS.MyText) Then
                lblStatus.Text = "Λάθος Ημερομηνία Λήξης Ασφαλιστηρίου!"
                Return False
            End If
            If CTOS(txt_CAR_ASF_HM_LHKS.MyText) < CTOS(txt_CAR_ASF_HM_ENARKS.MyText) Then
                lblStatus.Text = "Λάθος Σχέσης Ημερομηνίας Λήξης-Έναρξης Ασφαλιστηρίου !"
                Return False
            End If
        End If
        ' Called with 0 for the period on every path that reaches here. Its return value is not
        ' used, unlike the calls with 12, 6 and 3 in the start-date check.
        Call Calculate_HM_LHKSHS(0, tmpmeres, tmpet_mer)
        Return True
    End Function
    Private Sub txt_CAR_ASF_HM_BM_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_HM_BM.Validating
        Call Validate_CAR_ASF_HM_BM()
    End Sub
    Private Function Validate_CAR_ASF_HM_BM() As Boolean
        lblStatus.Text = ""
        If Not check_date(txt_CAR_ASF_HM_BM.MyText) Then
            lblStatus.Text = "Λάθος Ημερομηνία Έπετείου BONUS/MALUS!"
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Pressing F4 on the registration field opens frmTPELOXHM for the customer in txt_PEL_CIF.
    ''' varClipboard carries the CIF into the dialog, and TracePelOxhm carries the chosen vehicle
    ''' back.
    ''' </summary>
    Private Sub txt_CAR_ASF_ARITH_KYKL_F4Pressed() Handles txt_CAR_ASF_ARITH_KYKL.F4Pressed
        Dim j As Short
        Dim g_pel_healthform As New frmTPELOXHM
        If Trim(txt_PEL_CIF.MyText) = "" Then Exit Sub
        varClipboard = Trim(txt_PEL_CIF.MyText)
        g_pel_healthform.ShowDialog()
        ' An empty varClipboard after the dialog closes ends the sub without copying anything.
        If Trim(varClipboard) = "" Then Exit Sub
        txt_CAR_ASF_ARITH_KYKL.MyText = TracePelOxhm.PEL_ARITH_KYKL
        txt_CAR_ASF_KYB.MyText = CStr(TracePelOxhm.PEL_KYB)
        txt_CAR_ASF_IPPOI.MyText = CStr(TracePelOxhm.PEL_IPPOI)
        txt_CAR_ASF_THESEIS.MyText = CStr(TracePelOxhm.PEL_THESEIS)
        txt_CAR_ASF_MARKA.MyText = TracePelOxhm.PEL_MARKA
        txt_CAR_ASF_MODEL.MyText = TracePelOxhm.PEL_MODEL
        ' Combo items hold a numeric colour code in characters 41 to 50. The first item whose code
        ' equals PEL_XROMA is selected, and if none matches the selection stays as it was.
        For j = 0 To cmb_CAR_ASF_XROMA.Items.Count - 1
            If CDec(Trim(Mid(cmb_CAR_ASF_XROMA.Items(j), 41, 10))) = CDec(TracePelOxhm.PEL_XROMA) Then
                cmb_CAR_ASF_XROMA.SelectedIndex = j
                Exit For
            End If
        Next
        ' Cleared so that later readers of varClipboard do not see this customer's CIF.
        varClipboard = ""
    End Sub
    Private Sub txt_CAR_ASF_ARITH_KYKL_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_ARITH_KYKL.Validating
        Call Validate_CAR_ASF_ARITH_KYKL()
    End Sub
    ''' <summary>
    ''' Always returns True. Its only effect is to replace the registration text with the output of
    ''' MAZEMA_STRING.
    ''' </summary>
    Private Function Validate_CAR_ASF_ARITH_KYKL() As Boolean
        lblStatus.Text = ""
        If Trim(txt_CAR_ASF_ARITH_KYKL.MyText) = "" Then Validate_CAR_ASF_ARITH_KYKL = True
        txt_CAR_ASF_ARITH_KYKL.MyText = MAZEMA_STRING(txt_CAR_ASF_ARITH_KYKL.MyText)
        Return True
    End Function
    ''' <summary>
    ''' An emptied field is reset to "0" and refocused, so the CDec calls in the year check and the
    ''' recalculation receive a number.
    ''' </summary>
    Private Sub txt_CAR_ASF_PROTO_ETOS_Text_Changed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_CAR_ASF_PROTO_ETOS.Text_Changed
        If txt_CAR_ASF_PROTO_ETOS.MyText.Trim = "" Then
            txt_CAR_ASF_PROTO_ETOS.MyText = CStr(0)
            txt_CAR_ASF_PROTO_ETOS.Focus()
        End If
        If chk_AUT_CALC.Checked Then
            Call Arrange_Kalypseis()
            Call Calculate_Asf()
        End If
    End Sub
    Private Sub txt_CAR_ASF_PROTO_ETOS_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_PROTO_ETOS.Validating
        Call Validate_CAR_ASF_PROTO_ETOS()
    End Sub
    ''' <summary>
    ''' Accepts 0 (meaning no year) or any year from 1910 to the current year. The current year
    ''' itself passes, because only a later year is rejected; for example, 1909 fails.
    ''' </summary>
    Private Function Validate_CAR_ASF_PROTO_ETOS() As Boolean
        lblStatus.Text = ""
        If CDec(txt_CAR_ASF_PROTO_ETOS.MyText) = 0 Then Return True
        If CDec(txt_CAR_ASF_PROTO_ETOS.MyText) < 1910 Then
            lblStatus.Text = "Παρακαλώ εισάγεται έγκυρο Έτος Κατασκευής του οχήματος!"
            Return False
        End If
        If CDec(txt_CAR_ASF_PROTO_ETOS.MyText) > CDec(STRZERO(Year(Date.Now), 4, "")) Then
            lblStatus.Text = "Το Έτος Κατασκευής του οχήματος πρέπει να είναι μικρότερο του τρέχοντος έτους!"
            Return False
        End If
        Return True
    End Function

    Private Sub txt_CAR_ASF_COMM_VALUE_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_COMM_VALUE.Validating
        Call Validate_CAR_ASF_COMM_VALUE()
    End Sub
    ''' <summary>
    ''' A non-zero commercial value is copied into the insured capital txt_CAR_ASF_KEFAL. A zero
    ''' leaves the capital untouched.
    ''' </summary>
    Private Function Validate_CAR_ASF_COMM_VALUE() As Boolean
        lblStatus.Text = ""
        If txt_CAR_ASF_COMM_VALUE.MyValue = 0 Then Return True
        txt_CAR_ASF_KEFAL.MyValue = txt_CAR_ASF_COMM_VALUE.MyValue
        Return True
    End Function
    Private Sub txt_CAR_ASF_MARKA_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_MARKA.Validating
        Call Validate_CAR_ASF_MARKA()
    End Sub
    Private Function Validate_CAR_ASF_MARKA() As Boolean
        lblStatus.Text = ""
        If Trim(txt_CAR_ASF_MARKA.MyText) = "" Then Return True
        Return True
    End Function
    Private Sub txt_CAR_ASF_OXHM_THESEIS_Text_Changed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_CAR_ASF_THESEIS.Text_Changed
        If txt_CAR_ASF_THESEIS.MyText.Trim = "" Then
            txt_CAR_ASF_THESEIS.MyText = CStr(0)
            txt_CAR_ASF_THESEIS.Focus()
        End If
        If chk_AUT_CALC.Checked Then
            Call Arrange_Kalypseis()
            Call Calculate_Asf()
        End If
    End Sub
    Private Sub txt_CAR_ASF_THESEIS_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_THESEIS.Validating
        Call Validate_CAR_ASF_THESEIS()
    End Sub
    Private Function Validate_CAR_ASF_THESEIS() As Boolean
        lblStatus.Text = ""
        If CDec(txt_CAR_ASF_THESEIS.MyText) = 0 Then Return True
        Return True
    End Function
    Private Sub txt_CAR_ASF_OXHM_KYB_Text_Changed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_CAR_ASF_KYB.Text_Changed
        If txt_CAR_ASF_KYB.MyText.Trim = "" Then
            txt_CAR_ASF_KYB.MyText = CStr(0)
            txt_CAR_ASF_KYB.Focus()
        End If
        If chk_AUT_CALC.Checked Then
            Call Arrange_Kalypseis()
            Call Calculate_Asf()
        End If
    End Sub
    Private Sub txt_CAR_ASF_OXHM_KYB_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_KYB.Validating
        Call Validate_CAR_ASF_OXHM_KYB()
    End Sub
    ''' <summary>
    ''' For engine size, zero passes with no further effect. Only when My_ASFYSAE is 1029 is
    ''' horsepower filled in from it.
    ''' </summary>
    Private Function Validate_CAR_ASF_OXHM_KYB() As Boolean
        lblStatus.Text = ""
        If CDec(txt_CAR_ASF_KYB.MyText) = 0 Then Return True
        If My_ASFYSAE = 1029 Then
            '----------------- 10=>7HP-----  --------------------------
            txt_CAR_ASF_IPPOI.MyText = Trim(Str(Math.Round(CDec(txt_CAR_ASF_KYB.MyText) * 7 / 1000)))
        End If
        Return True
    End Function
    Private Sub txt_CAR_ASF_OXHM_MODEL_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_MODEL.Validating
        Call Validate_CAR_ASF_MODEL()
    End Sub
    Private Function Validate_CAR_ASF_MODEL() As Boolean
        lblStatus.Text = ""
        If Trim(txt_CAR_ASF_MODEL.MyText) = "" Then Return True
        Return True
    End Function
    Private Sub txt_CAR_ASF_OXHM_IPPOI_Text_Changed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_CAR_ASF_IPPOI.Text_Changed
        If txt_CAR_ASF_IPPOI.MyText.Trim = "" Then
            txt_CAR_ASF_IPPOI.MyText = CStr(0)
            txt_CAR_ASF_IPPOI.Focus()
        End If
        If chk_AUT_CALC.Checked Then
            Call Arrange_Kalypseis()
            Call Calculate_Asf()
        End If
    End Sub
    Private Sub txt_CAR_ASF_OXHM_IPPOI_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_IPPOI.Validating
        Call Validate_CAR_ASF_OXHM_IPPOI()
    End Sub
    Private Function Validate_CAR_ASF_OXHM_IPPOI() As Boolean
        lblStatus.Text = ""
        If CDec(txt_CAR_ASF_IPPOI.MyText) = 0 Then Return True
        Return True
    End Function
    ''' <summary>
    ''' Decides the capital to use for a cover and returns it through KALYPS_SELECTED_KEF. The
    ''' checks apply only while KalypsMeKef is set; otherwise the field value is passed through as
    ''' it is, even if it is zero.
    ''' </summary>
    Private Function ValidateASF_KEF(ByVal KALYPS_AUTKEF As Long, ByVal KALYPS_MINKEF As Long, ByVal KALYPS_MAXKEF As Long, _
    ByRef KALYPS_SELECTED_KEF As Long) As Boolean
        Dim answer As DialogResult
        If KalypsMeKef Then
            '-----------------------------------------------------
            If txt_CAR_ASF_KEFAL.MyValue = 0 Then
                MsgBox("Η ΚΑΛΥΨΗ ΕΧΕΙ ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!", MsgBoxStyle.Information, "ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ")
                Return False
            End If
            ' A limit of 0 means the limit is not set. Example: minimum 5000 and field value 3000;
            ' answering Yes returns True with 5000, and answering No returns False.
            If Not KALYPS_MINKEF = 0 Then
                If txt_CAR_ASF_KEFAL.MyValue < KALYPS_MINKEF Then
                    ' Because the minimum branch always returns, a value below the minimum never
                    ' reaches the maximum check.
                    answer = MsgBox("ΤΟ ΠΟΣΟ ΕΙΝΑΙ ΜΙΚΡΟΤΕΡΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" & Chr(13) & Chr(10) & "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & number_format(KALYPS_MINKEF, 0, 10, 1), MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ!")
                    If answer = DialogResult.Yes Then
                        KALYPS_SELECTED_KEF = CLng(KALYPS_MINKEF)
                        Return True
                    Else
                        Return False
                    End If
                End If
            End If
            ' Above a non-zero maximum, the user can accept clamping down to that maximum.
            ' Declining returns False and leaves KALYPS_SELECTED_KEF untouched.
            If Not KALYPS_MAXKEF = 0 Then
                If txt_CAR_ASF_KEFAL.MyValue > KALYPS_MAXKEF Then
                    answer = MsgBox("ΤΟ ΠΟΣΟ ΥΠΕΡΒΑΙΝΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" & Chr(13) & Chr(10) & "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & number_format(KALYPS_MAXKEF, 0, 10, 1), MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ!")
                    If answer = DialogResult.Yes Then
                        KALYPS_SELECTED_KEF = CLng(KALYPS_MAXKEF)
                        Return True
                    Else
                        Return False
                    End If
                End If
            End If
        End If
        ' Reached when no limit was broken or the checks did not apply, so the typed capital is
        ' used unchanged.
        KALYPS_SELECTED_KEF = CLng(txt_CAR_ASF_KEFAL.MyValue)
        Return True
    End Function
End Class
