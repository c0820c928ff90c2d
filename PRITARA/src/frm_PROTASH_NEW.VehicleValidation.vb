' Handles the vehicle part of the proposal form. Each Validating handler calls a Validate_
' function, which clears lblStatus, writes any error there and returns a Boolean that the handlers
' ignore; e.Cancel is never set, so focus still leaves a field that fails. Each Text_Changed
' handler here turns a blank numeric field into 0 and, when chk_AUT_CALC is checked, runs
' Arrange_Kalypseis and then Calculate_Asf. Editing the start date overwrites the end date and the
' BONUS/MALUS anniversary. The file also exports REP_PROTMAS to PDF through Crystal Reports, and
' saves a contract number into PROTMAS in a transaction on connPROTAS.
Option Strict Off
Option Explicit On

Imports C1.Win.C1FlexGrid
Imports C1.Win.C1FlexGrid.Classic
Imports PACONTROLS

Partial Public Class frm_PROTASH_NEW
	Inherits System.Windows.Forms.Form

#Region "Report ASFH"
    ''' <summary>
    ''' Writes the report to Filename as a PDF and returns True. Returns False, with no file
    ''' written, when REP_PROTMAS has no rows after SaveReportData has run.
    ''' </summary>
    Private Function create_report_file(ByVal Filename As String) As Boolean
        Dim MyConnecitonInfo As New CrystalDecisions.Shared.TableLogOnInfo
        Dim oConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo
        Dim oReportDoc As New rpt_PROTASH
        Dim Rec_Prot As New ADODB.Recordset
        Dim rpt_Tables As CrystalDecisions.CrystalReports.Engine.Tables
        Dim rpt_Table As CrystalDecisions.CrystalReports.Engine.Table

        ' Must come first, because the recordset opened below reads whatever rows this call leaves
        ' in REP_PROTMAS.
        SaveReportData()
        With Rec_Prot
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            ' A client-side, forward-only, read-only cursor is enough here, because the rows are
            ' only handed to the report engine once.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT * FROM REP_PROTMAS")
        End With
        If Rec_Prot.EOF Then
            create_report_file = False
            Rec_Prot.Close()
        Else
            ' Every table in the report is pointed at the same server name, built from
            ' My_License_Dir, the trimmed My_ASFYSAE value and ".PRT", so the report reads from
            ' that source and not from the one stored in its design.
            With oConnectionInfo
                .ServerName = My_License_Dir & Trim(My_ASFYSAE) & ".PRT"
            End With
            rpt_Tables = oReportDoc.Database.Tables
            For Each rpt_Table In rpt_Tables
                MyConnecitonInfo = rpt_Table.LogOnInfo
                MyConnecitonInfo.ConnectionInfo = oConnectionInfo
                rpt_Table.ApplyLogOnInfo(MyConnecitonInfo)
            Next

            ' These fixed suppress flags choose which report sections and header labels appear in
            ' this layout. The names are those defined in rpt_PROTASH, and an unknown name fails
            ' at run time.
            oReportDoc.ReportDefinition.Sections.Item("SectEksofil").SectionFormat.EnableSuppress = True
            oReportDoc.ReportDefinition.Sections.Item("SectEkp").SectionFormat.EnableSuppress = False
            oReportDoc.ReportDefinition.Sections.Item("SectEpi").SectionFormat.EnableSuppress = False
            oReportDoc.ReportDefinition.Sections.Item("SectRepHeader").ReportObjects("lblPROSFTITLE").ObjectFormat.EnableSuppress = True
            oReportDoc.ReportDefinition.Sections.Item("SectRepHeader").ReportObjects("lblAITTITLE").ObjectFormat.EnableSuppress = False
            oReportDoc.ReportDefinition.Sections.Item("SectRepHeader").ReportObjects("lblKATOXOS").ObjectFormat.EnableSuppress = False
            oReportDoc.ReportDefinition.Sections.Item("SectRepFooter").SectionFormat.EnableSuppress = False

            oReportDoc.ReportDefinition.Sections.Item("SectRepHeader").ReportObjects("lblPROTID").ObjectFormat.EnableSuppress = False
            oReportDoc.ReportDefinition.Sections.Item("SectRepHeader").ReportObjects("fldPROTID").ObjectFormat.EnableSuppress = False

            ' Only when My_ASFYSAE equals 1093 are the picYDROG images and lblYDROGTO shown.
            ' lblYDROGDIEYTH stays hidden in both branches.
            If My_ASFYSAE = 1093 Then
                oReportDoc.ReportDefinition.Sections.Item("SectRepHeader").ReportObjects("picYDROG").ObjectFormat.EnableSuppress = False
                oReportDoc.ReportDefinition.Sections.Item("SectEksofil").ReportObjects("picYDROG2").ObjectFormat.EnableSuppress = False
                oReportDoc.ReportDefinition.Sections.Item("SectRepHeader").ReportObjects("lblYDROGDIEYTH").ObjectFormat.EnableSuppress = True
                oReportDoc.ReportDefinition.Sections.Item("SectRepHeader").ReportObjects("lblYDROGTO").ObjectFormat.EnableSuppress = False
            Else
                oReportDoc.ReportDefinition.Sections.Item("SectRepHeader").ReportObjects("picYDROG").ObjectFormat.EnableSuppress = True
                oReportDoc.ReportDefinition.Sections.Item("SectEksofil").ReportObjects("picYDROG2").ObjectFormat.EnableSuppress = True
                oReportDoc.ReportDefinition.Sections.Item("SectRepHeader").ReportObjects("lblYDROGDIEYTH").ObjectFormat.EnableSuppress = True
                oReportDoc.ReportDefinition.Sections.Item("SectRepHeader").ReportObjects("lblYDROGTO").ObjectFormat.EnableSuppress = True
            End If

            With oReportDoc
                ' The recordset is bound as the data source before Refresh, so the export uses the
                ' rows read above. The document is closed and disposed straight after export, and
                ' the recordset is closed after that.
                .SetDataSource(Rec_Prot)
                .Refresh()
                .ExportToDisk(CrystalDecisions.[Shared].ExportFormatType.PortableDocFormat, Filename)
                .Close()
                .Dispose()
            End With
            Rec_Prot.Close()
            create_report_file = True
        End If

    End Function
#End Region


    ''' <summary>
    ''' Saves txtARITHSYMV as ARITH_SYMV on the existing PROTMAS row matched by lblPROSFID and
    ''' lblPROTID. A blank or "0" proposal id, or a blank contract number, stops the save with a
    ''' message in lblStatus.
    ''' </summary>
    Private Sub cmdSAVESYMV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSAVESYMV.Click
        Dim tmp_Rec As New ADODB.Recordset
        lblStatus.Text = ""
        ' Or evaluates both sides, which is harmless here because both are plain text comparisons.
        If Trim(lblPROTID.Text) = "" Or Trim(lblPROTID.Text) = "0" Then
            lblStatus.Text = "Ο Αριθμός Συμβολαίου αποθηκεύεται μόνο σε υπάρχουσα πρόταση!"
            Exit Sub
        End If
        If Trim(txtARITHSYMV.MyText) = "" Then
            lblStatus.Text = "Παρακαλώ Δώστε έστω και Μηδενικό Αριθμό Συμβολαίου!"
            Exit Sub
        End If

        ' The transaction begins before Try. Any failure inside Try, such as CDec rejecting
        ' non-numeric label or text values, is caught, rolled back and rethrown to the caller.
        connPROTAS.BeginTrans()
        Try
        With tmp_Rec
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            ' A keyset cursor with optimistic locking allows the row to be changed in place and
            ' written back with Update.
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connPROTAS
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PROTMAS                     WHERE  PROSF_ID = " & CDec(lblPROSFID.Text) & " AND    PROT_ID  = " & CDec(lblPROTID.Text) & " ")
            ' When no row matches, the transaction is rolled back and the method returns without
            ' any message, so the user gets no feedback in this case.
            If .EOF Then
                .Close()
                connPROTAS.RollbackTrans()
                Exit Sub
            End If

            .Fields("ARITH_SYMV").Value = CDec(txtARITHSYMV.MyText.Trim)
            .Update()
            .Close()
        End With
        connPROTAS.CommitTrans()
        Catch
            ' A pending edit is cancelled before Close, so a half-written field value is not kept
            ' when the recordset is closed.
            If tmp_Rec.State = ADODB.ObjectStateEnum.adStateOpen Then
                If tmp_Rec.EditMode <> ADODB.EditModeEnum.adEditNone Then tmp_Rec.CancelUpdate()
                tmp_Rec.Close()
            End If
            connPROTAS.RollbackTrans()
            Throw
        End Try
        ' Shown only after CommitTrans has succeeded; the failure paths either exit or rethrow
        ' before reaching here.
        MessageBox.Show("Ο Αριθμός Συμβολαίου αποθηκεύτηκε επιτυχώς!", "ΕΠΙΤΥΧΗΣ ΑΠΟΘΗΚΕΥΣΗ ΑΡΙΘΜΟΥ ΣΥΜΒΟΛΑΙΟΥ", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' These three toolbar handlers pass their C1 ClickEventArgs straight to the existing button
    ''' handlers, so menu and button share one code path.
    ''' </summary>
    Private Sub cmdC1Ypol_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdC1Ypol.Click
        cmdArrangeKalypseis_Click(sender, e)
    End Sub

    Private Sub cmdC1AsfKef_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdC1AsfKef.Click
        cmdCAR_ASF_CHANGE_KEFAL_Click(sender, e)
    End Sub

    Private Sub cmdC1Anal_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdC1Anal.Click
        cmdAnalytika_Click(sender, e)
    End Sub


    Private Sub txt_CAR_ASF_HM_ENARKS_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_HM_ENARKS.Validating
        Validate_CAR_ASF_HM_ENARKS()
    End Sub

    ''' <summary>
    ''' Checks the start date, then derives the end date, reads the BONUS/MALUS grade and sets the
    ''' anniversary date. The recalculation runs only after all of that has succeeded.
    ''' </summary>
    Private Function Validate_CAR_ASF_HM_ENARKS() As Boolean
        Dim dim_tmpdivid As Long, EpetBM As Short, Arx_Etos As Short, hm_Diff As Short
        lblStatus.Text = ""
        If check_date(txt_CAR_ASF_HM_ENARKS.MyText) = False Then
            lblStatus.Text = "Λάθος Ημερομηνία Έναρξης Ασφάλιστηρίου!"
            Validate_CAR_ASF_HM_ENARKS = False
            Exit Function
        End If
        ' CTOS yields a yyyyMMdd-style string, as the Mid calls below show, so this string
        ' comparison follows date order. A start date equal to today is rejected.
        If CTOS(txt_CAR_ASF_HM_ENARKS.MyText) <= Todays_Date Then
            lblStatus.Text = "Η ημερομηνία έναρξης ασφάλισης πρέπει να είναι μεγαλύτερη από την σημερινή ημερομηνία !"
            Validate_CAR_ASF_HM_ENARKS = False
            Exit Function
        End If

        ' The end date is recomputed from the new start date using 12, 6 or 3 months according to
        ' the selected period radio button. With the user-duration option, none of these apply and
        ' the typed end date is kept. tmpmeres and tmpet_mer are form-level values shared with the
        ' end-date validator.
        If rdb_CAR_ASF_ETHS.Checked = True Then txt_CAR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(12, tmpmeres, tmpet_mer))
        If rdb_CAR_ASF_EKSAM.Checked = True Then txt_CAR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(6, tmpmeres, tmpet_mer))
        If rdb_CAR_ASF_TRIM.Checked = True Then txt_CAR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(3, tmpmeres, tmpet_mer))

        ' Year and month of the start date (characters 1–4 and 5–6) feed the grade lookup. hm_Diff
        ' holds the month number despite its name.
        Arx_Etos = CShort(CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 1, 4)))
        hm_Diff = CShort(CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 5, 2)))
        ' The selected combo item is taken as the grade, so this throws if nothing is selected
        ' (SelectedIndex -1) or the item text is not numeric.
        EpetBM = CShort(CDec(cmb_CAR_ASF_BM_BATH.Items(cmb_CAR_ASF_BM_BATH.SelectedIndex)))

        ' A failed lookup returns False before the anniversary date is written, so
        ' txt_CAR_ASF_HM_BM keeps its previous value.
        If Find_BM_Pososto(Arx_Etos, hm_Diff, EpetBM, dim_tmpdivid) = False Then
            lblStatus.Text = "Ανύπαρκτη βαθμίδα BONUS/MALUS !"
            Validate_CAR_ASF_HM_ENARKS = False
            Exit Function
        End If

        ' The anniversary is the same date one year after the start, so the year counts 366 days
        ' when February 29 lies within it. For example, 2023-03-01 gives 2024-03-01.
        Dim dtENARKS As String = CTOS(txt_CAR_ASF_HM_ENARKS.MyText)
        ' AddYears clamps to the end of the month, so a start on February 29 gives February 28 of
        ' the next year, a span of 365 days.
        Dim dtStart As New DateTime(CInt(Mid(dtENARKS, 1, 4)), CInt(Mid(dtENARKS, 5, 2)), CInt(Mid(dtENARKS, 7, 2)))
        txt_CAR_ASF_HM_BM.MyText = STOC(Date_Add(dtENARKS, (dtStart.AddYears(1) - dtStart).Days))
        Validate_CAR_ASF_HM_ENARKS = True

        ' The result is already True here, so the recalculation runs only for a start date that
        ' passed every check.
        If chk_AUT_CALC.Checked = True Then
            Arrange_Kalypseis()
            Calculate_Asf()
        End If
    End Function


    Private Sub txt_CAR_ASF_HM_LHKS_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_HM_LHKS.Validating
        Validate_CAR_ASF_HM_LHKS()
    End Sub

    ''' <summary>
    ''' End-date checks apply only when the user-duration option is selected. An end date equal to
    ''' the start date passes, because the comparison is strict.
    ''' </summary>
    Private Function Validate_CAR_ASF_HM_LHKS() As Boolean
        lblStatus.Text = ""
        If rdb_CAR_ASF_USER_DIARK.Checked = True Then
            If check_date(txt_CAR_ASF_HM_LHKS.MyText) = False Then
                lblStatus.Text = "Λάθος Ημερομηνία Λήξης Ασφαλιστηρίου!"
                Validate_CAR_ASF_HM_LHKS = False
                Exit Function
            End If
            If CTOS(txt_CAR_ASF_HM_LHKS.MyText) < CTOS(txt_CAR_ASF_HM_ENARKS.MyText) Then
                lblStatus.Text = "Λάθος Σχέσης Ημερομηνίας Λήξης-Έναρξης Ασφαλιστηρίου !"
                Validate_CAR_ASF_HM_LHKS = False
                Exit Function
            End If

        End If
        ' Runs for every period option and uses 0 months, unlike the 12, 6 and 3 passed from the
        ' start-date validator. Its return value is discarded.
        Calculate_HM_LHKSHS(0, tmpmeres, tmpet_mer)
        Validate_CAR_ASF_HM_LHKS = True
    End Function

    Private Sub txt_CAR_ASF_HM_BM_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_HM_BM.Validating
        Validate_CAR_ASF_HM_BM()
    End Sub

    Private Function Validate_CAR_ASF_HM_BM() As Boolean
        lblStatus.Text = ""
        If check_date(txt_CAR_ASF_HM_BM.MyText) = False Then
            lblStatus.Text = "Λάθος Ημερομηνία Έπετείου BONUS/MALUS!"
            Validate_CAR_ASF_HM_BM = False
            Exit Function

        End If
        Validate_CAR_ASF_HM_BM = True
    End Function

    ''' <summary>
    ''' F4 opens the customer-vehicle picker for the CIF in txt_PEL_CIF, and does nothing when that
    ''' is blank. varClipboard carries the CIF into the dialog; a non-blank value after the dialog
    ''' means a vehicle was returned in TracePelOxhm.
    ''' </summary>
    Private Sub txt_CAR_ASF_ARITH_KYKL_F4Pressed() Handles txt_CAR_ASF_ARITH_KYKL.F4Pressed
        Dim frmPELOXHM As New frmTPELOXHM
        Dim INDX As Short
        If Trim(txt_PEL_CIF.MyText) = "" Then
            Exit Sub
        End If

        varClipboard = Trim(txt_PEL_CIF.MyText) 'passing ΑΦΜ in varClipboard 
        frmPELOXHM.ShowDialog()

        If Trim(varClipboard) <> "" Then 'returning Vehicle Number
            txt_CAR_ASF_ARITH_KYKL.MyText = TracePelOxhm.PEL_ARITH_KYKL
            txt_CAR_ASF_KYB.MyText = CStr(TracePelOxhm.PEL_KYB)
            txt_CAR_ASF_IPPOI.MyText = CStr(TracePelOxhm.PEL_IPPOI)
            txt_CAR_ASF_THESEIS.MyText = CStr(TracePelOxhm.PEL_THESEIS)
            txt_CAR_ASF_MARKA.MyText = TracePelOxhm.PEL_MARKA
            txt_CAR_ASF_MODEL.MyText = TracePelOxhm.PEL_MODEL
            ' Colour items are fixed-width text with the code in characters 41–50. The first item
            ' whose code equals PEL_XROMA numerically is selected; with no match, the current
            ' selection stays.
            For INDX = 0 To cmb_CAR_ASF_XROMA.Items.Count - 1
                If CDec(Trim(Mid(cmb_CAR_ASF_XROMA.Items(INDX), 41, 10))) = CDec(TracePelOxhm.PEL_XROMA) Then
                    cmb_CAR_ASF_XROMA.SelectedIndex = INDX
                    Exit For
                End If
            Next
            ' Cleared so a later read of varClipboard does not see this CIF or result again.
            varClipboard = ""
        End If
    End Sub

    Private Sub txt_CAR_ASF_ARITH_KYKL_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_ARITH_KYKL.Validating
        Validate_CAR_ASF_ARITH_KYKL()

    End Sub

    ''' <summary>
    ''' Returns True in every case. The text is always replaced by the result of MAZEMA_STRING,
    ''' including when it is blank.
    ''' </summary>
    Private Function Validate_CAR_ASF_ARITH_KYKL() As Boolean
        lblStatus.Text = ""
        If Trim(txt_CAR_ASF_ARITH_KYKL.MyText) = "" Then
            Validate_CAR_ASF_ARITH_KYKL = True
        End If
        txt_CAR_ASF_ARITH_KYKL.MyText = MAZEMA_STRING(txt_CAR_ASF_ARITH_KYKL.MyText)
        Validate_CAR_ASF_ARITH_KYKL = True
    End Function

    Private Sub txt_CAR_ASF_PROTO_ETOS_Text_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_CAR_ASF_PROTO_ETOS.Text_Changed
        ' The blank-to-zero step lets the CDec in the Validate function succeed on an emptied
        ' field.
        If txt_CAR_ASF_PROTO_ETOS.MyText.Trim = "" Then
            txt_CAR_ASF_PROTO_ETOS.MyText = CStr(0)
            txt_CAR_ASF_PROTO_ETOS.Focus()
        End If


        If chk_AUT_CALC.Checked = True Then
            Arrange_Kalypseis()
            Calculate_Asf()
        End If
    End Sub


    Private Sub txt_CAR_ASF_PROTO_ETOS_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_PROTO_ETOS.Validating
        Validate_CAR_ASF_PROTO_ETOS()
    End Sub

    Private Function Validate_CAR_ASF_PROTO_ETOS() As Boolean
        lblStatus.Text = ""
        ' Zero counts as a year that has not been entered and is accepted.
        If CDec(txt_CAR_ASF_PROTO_ETOS.MyText) = 0 Then
            Validate_CAR_ASF_PROTO_ETOS = True
            Exit Function
        End If
        If CDec(txt_CAR_ASF_PROTO_ETOS.MyText) < 1910 Then
            lblStatus.Text = "Παρακαλώ εισάγετε έγκυρο Έτος Κατασκευής του οχήματος!"
            Validate_CAR_ASF_PROTO_ETOS = False
            Exit Function
        End If
        ' Only years after the current one are rejected, so in a current year Y the value Y passes
        ' and Y+1 fails.
        If CDec(txt_CAR_ASF_PROTO_ETOS.MyText) > CDec(STRZERO(Year(Date.Now), 4, "")) Then
            lblStatus.Text = "Το Έτος Κατασκευής του οχήματος πρέπει να είναι μικρότερο του τρέχοντος έτους!"
            Validate_CAR_ASF_PROTO_ETOS = False
            Exit Function
        End If
        Validate_CAR_ASF_PROTO_ETOS = True
    End Function

    Private Sub txt_CAR_ASF_COMM_VALUE_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_COMM_VALUE.Validating
        Validate_CAR_ASF_COMM_VALUE()
    End Sub

    Private Function Validate_CAR_ASF_COMM_VALUE() As Boolean
        lblStatus.Text = ""
        ' A nonzero commercial value is copied into txt_CAR_ASF_KEFAL. Zero leaves the KEFAL value
        ' as it was.
        If txt_CAR_ASF_COMM_VALUE.MyValue = 0 Then
            Validate_CAR_ASF_COMM_VALUE = True
            Exit Function
        End If
        txt_CAR_ASF_KEFAL.MyValue = txt_CAR_ASF_COMM_VALUE.MyValue
        Validate_CAR_ASF_COMM_VALUE = True
    End Function

    Private Sub txt_CAR_ASF_MARKA_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_MARKA.Validating
        Validate_CAR_ASF_MARKA()
    End Sub

    ''' <summary>
    ''' Accepts any value, blank or not; it only clears lblStatus.
    ''' </summary>
    Private Function Validate_CAR_ASF_MARKA() As Boolean
        lblStatus.Text = ""
        If Trim(txt_CAR_ASF_MARKA.MyText) = "" Then
            Validate_CAR_ASF_MARKA = True
            Exit Function
        End If
        Validate_CAR_ASF_MARKA = True
    End Function

    Private Sub cmb_CAR_ASF_MARKA_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_CAR_ASF_MARKA.SelectedIndexChanged
        ' A new make reloads the model list through Load_Modela.
        Load_Modela()
    End Sub


    Private Sub txt_CAR_ASF_OXHM_THESEIS_Text_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_CAR_ASF_THESEIS.Text_Changed
        If txt_CAR_ASF_THESEIS.MyText.Trim = "" Then
            txt_CAR_ASF_THESEIS.MyText = CStr(0)
            txt_CAR_ASF_THESEIS.Focus()
        End If

        If chk_AUT_CALC.Checked = True Then
            Arrange_Kalypseis()
            Calculate_Asf()
        End If
    End Sub

    Private Sub txt_CAR_ASF_THESEIS_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_THESEIS.Validating
        Validate_CAR_ASF_THESEIS()
    End Sub

    ''' <summary>
    ''' Accepts every numeric value. A non-numeric value makes CDec throw.
    ''' </summary>
    Private Function Validate_CAR_ASF_THESEIS() As Boolean
        lblStatus.Text = ""
        If CDec(txt_CAR_ASF_THESEIS.MyText) = 0 Then
            Validate_CAR_ASF_THESEIS = True
            Exit Function
        End If
        Validate_CAR_ASF_THESEIS = True
    End Function
    Private Sub txt_CAR_ASF_OXHM_KYB_Text_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_CAR_ASF_KYB.Text_Changed
        If txt_CAR_ASF_KYB.MyText.Trim = "" Then
            txt_CAR_ASF_KYB.MyText = CStr(0)
            txt_CAR_ASF_KYB.Focus()
        End If

        If chk_AUT_CALC.Checked = True Then
            Arrange_Kalypseis()
            Calculate_Asf()
        End If

    End Sub


    Private Sub txt_CAR_ASF_OXHM_KYB_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_KYB.Validating
        Validate_CAR_ASF_OXHM_KYB()
    End Sub


    ''' <summary>
    ''' For My_ASFYSAE 1029, fills txt_CAR_ASF_IPPOI from the KYB value as KYB × 7 / 1000, rounded
    ''' with Math.Round on Decimal, which uses banker's rounding. So 1600 gives 11.2, shown as 11,
    ''' and 1500 gives 10.5, shown as 10. Trim removes the leading space that Str adds.
    ''' </summary>
    Private Function Validate_CAR_ASF_OXHM_KYB() As Boolean
        lblStatus.Text = ""
        If CDec(txt_CAR_ASF_KYB.MyText) = 0 Then
            Validate_CAR_ASF_OXHM_KYB = True
            Exit Function
        End If

        If My_ASFYSAE = 1029 Then
            txt_CAR_ASF_IPPOI.MyText = Trim(Str(Math.Round((CDec(txt_CAR_ASF_KYB.MyText) * 7) / 1000)))
        End If

        Validate_CAR_ASF_OXHM_KYB = True
    End Function

    Private Sub txt_CAR_ASF_OXHM_MODEL_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_MODEL.Validating
        Validate_CAR_ASF_MODEL()
    End Sub

    Private Function Validate_CAR_ASF_MODEL() As Boolean
        lblStatus.Text = ""
        If Trim(txt_CAR_ASF_MODEL.MyText) = "" Then
            Validate_CAR_ASF_MODEL = True
            Exit Function
        End If
        Validate_CAR_ASF_MODEL = True
    End Function

    Private Sub txt_CAR_ASF_OXHM_IPPOI_DIN_Text_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_CAR_ASF_IPPOI_DIN.Text_Changed
        If txt_CAR_ASF_IPPOI_DIN.MyText.Trim = "" Then
            txt_CAR_ASF_IPPOI_DIN.MyText = CStr(0)
            txt_CAR_ASF_IPPOI_DIN.Focus()
        End If
        If chk_AUT_CALC.Checked = True Then
            Arrange_Kalypseis()
            Calculate_Asf()
        End If
    End Sub
    Private Sub txt_CAR_ASF_OXHM_IPPOI_Text_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_CAR_ASF_IPPOI.Text_Changed

        ' Unlike the other numeric fields, this one also reloads the model list, and does so
        ' before the recalculation, so Arrange_Kalypseis and Calculate_Asf see the refreshed
        ' models.
        If txt_CAR_ASF_IPPOI.MyText.Trim = "" Then
            txt_CAR_ASF_IPPOI.MyText = CStr(0)
            txt_CAR_ASF_IPPOI.Focus()
        End If
        Load_Modela()
        If chk_AUT_CALC.Checked = True Then
            Arrange_Kalypseis()
            Calculate_Asf()
        End If
    End Sub

    Private Sub txt_CAR_ASF_OXHM_IPPOI_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_IPPOI.Validating
        Validate_CAR_ASF_OXHM_IPPOI()
    End Sub

    ''' <summary>
    ''' Accepts every numeric value. Zero and nonzero both return True.
    ''' </summary>
    Private Function Validate_CAR_ASF_OXHM_IPPOI() As Boolean
        lblStatus.Text = ""
        If CDec(txt_CAR_ASF_IPPOI.MyText) = 0 Then
            Validate_CAR_ASF_OXHM_IPPOI = True
            Exit Function
        End If
        Validate_CAR_ASF_OXHM_IPPOI = True
    End Function

End Class
