' Supports the vehicle-insurance part of the proposal form. It exports the stored proposal to a
' PDF, saves a contract number against an existing proposal, and checks and fills the vehicle and
' policy fields as the user edits them. Each Validating handler calls a matching Validate_
' function that clears lblStatus, writes any message there and returns a Boolean. Text_Changed
' handlers put 0 in emptied numeric fields and, while chk_AUT_CALC is checked, run
' Arrange_Kalypseis and then Calculate_Asf. State is shared through form-level values such as
' lblStatus, tmpmeres, tmpet_mer, varClipboard and TracePelOxhm.
Imports CrystalDecisions.Shared
Imports CALRARIA.PROT_COMMON
Imports CALRARIA.Check_Vanilla
Imports CALRARIA.DATE_FUNCTIONS
Imports CALRARIA.COLLATING_SEQUENCE
Imports CALRARIA.NUMERIC_FUNCTIONS
Imports CALRARIA.CAR_TIMOL_ASSIST 
Partial Public Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False and writes nothing when REP_PROTMAS has no rows. Otherwise it points every
    ''' report table at the .PRT source, sets which sections and objects are shown, binds the rows
    ''' and exports a PDF to Filename.
    ''' </summary>
    Private Function create_report_file(ByVal Filename As String) As Boolean
        Dim MyLogonInfo As New TableLogOnInfo
        Dim myConnectionInfo As New ConnectionInfo
        Dim ReportTables As CrystalDecisions.CrystalReports.Engine.Tables
        Dim ReportTable As CrystalDecisions.CrystalReports.Engine.Table
        Dim rpt_protash As New rpt_PROTASH
        Dim rs As New ADODB.Recordset
        '
        Call SaveReportData() 'αποθήκευση δεδομένων στην τοπική
        '
        With rs
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            ' A client-side, forward-only, read-only cursor is enough because the rows are only
            ' handed to the report.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT * FROM REP_PROTMAS")
            ' EOF straight after Open means the table is empty, so the caller gets False and no
            ' file is created.
            If .EOF Then
                create_report_file = False
                .Close()
                Exit Function
            End If
            '
        End With
        With myConnectionInfo
            ' The server name is built as My_License_Dir, then the trimmed My_ASFYSAE, then
            ' ".PRT". For example, a directory "D:\LIC\" and value 1093 give "D:\LIC\1093.PRT".
            .ServerName = My_License_Dir & Trim(My_ASFYSAE) & ".PRT"
        End With
        ReportTables = rpt_protash.Database.Tables
        ' Each table's current logon info is fetched, its ConnectionInfo is replaced, and the
        ' result is re-applied. Only ApplyLogOnInfo makes the new source take effect.
        For Each ReportTable In ReportTables
            MyLogonInfo = ReportTable.LogOnInfo
            MyLogonInfo.ConnectionInfo = myConnectionInfo
            ReportTable.ApplyLogOnInfo(MyLogonInfo)
        Next

        With rpt_protash
            ' This layout is fixed: SectEksofil and lblPROSFTITLE are hidden, while the other
            ' listed sections and labels are shown.
            .ReportDefinition.Sections("SectEksofil").SectionFormat.EnableSuppress = True
            .ReportDefinition.Sections("SectEkp").SectionFormat.EnableSuppress = False
            .ReportDefinition.Sections("SectEpi").SectionFormat.EnableSuppress = False
            .ReportDefinition.Sections("SectRepHeader").ReportObjects("lblPROSFTITLE").ObjectFormat.EnableSuppress = True
            .ReportDefinition.Sections("SectRepHeader").ReportObjects("lblAITTITLE").ObjectFormat.EnableSuppress = False
            .ReportDefinition.Sections("SectRepHeader").ReportObjects("lblKATOXOS").ObjectFormat.EnableSuppress = False
            .ReportDefinition.Sections("SectRepFooter").SectionFormat.EnableSuppress = False
            .ReportDefinition.Sections("SectRepHeader").ReportObjects("lblPROTID").ObjectFormat.EnableSuppress = False
            .ReportDefinition.Sections("SectRepHeader").ReportObjects("fldPROTID").ObjectFormat.EnableSuppress = False
            ' Only when My_ASFYSAE is 1093 are picYDROG, picYDROG2 and lblYDROGTO shown.
            ' lblYDROGDIEYTH is hidden in both branches.
            If My_ASFYSAE = 1093 Then
                .ReportDefinition.Sections("SectRepHeader").ReportObjects("picYDROG").ObjectFormat.EnableSuppress = False
                .ReportDefinition.Sections("SectEksofil").ReportObjects("picYDROG2").ObjectFormat.EnableSuppress = False
                .ReportDefinition.Sections("SectRepHeader").ReportObjects("lblYDROGDIEYTH").ObjectFormat.EnableSuppress = True
                .ReportDefinition.Sections("SectRepHeader").ReportObjects("lblYDROGTO").ObjectFormat.EnableSuppress = False
            Else
                .ReportDefinition.Sections("SectRepHeader").ReportObjects("picYDROG").ObjectFormat.EnableSuppress = True
                .ReportDefinition.Sections("SectEksofil").ReportObjects("picYDROG2").ObjectFormat.EnableSuppress = True
                .ReportDefinition.Sections("SectRepHeader").ReportObjects("lblYDROGDIEYTH").ObjectFormat.EnableSuppress = True
                .ReportDefinition.Sections("SectRepHeader").ReportObjects("lblYDROGTO").ObjectFormat.EnableSuppress = True
            End If

            ' Data is bound after the layout is set. Refresh then runs before ExportToDisk so the
            ' PDF reflects the bound rows.
            .SetDataSource(rs)
            .Refresh()
            .ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, Filename)
            create_report_file = True
            rs.Close()
            .Close()
            .Dispose()
        End With


    End Function

    ''' <summary>
    ''' Writes the contract number into ARITH_SYMV of the PROTMAS row keyed by lblPROSFID and
    ''' lblPROTID, inside a connPROTAS transaction. It needs an already saved proposal (PROT_ID not
    ''' blank or "0") and some contract number, with "0" accepted.
    ''' </summary>
    Private Sub cmdSAVESYMV_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSAVESYMV.Click
        Dim rs As New ADODB.Recordset

        lblStatus.Text = ""
        If lblPROTID.Text.Trim() = "" Or lblPROTID.Text.Trim() = "0" Then
            lblStatus.Text = "Ο Αριθμός Συμβολαίου αποθηκεύεται μόνο σε υπάρχουσα πρόταση!"
            Exit Sub
        End If
        '
        If txtARITHSYMV.MyText.Trim() = "" Then
            lblStatus.Text = "Παρακαλώ Δώστε έστω και Μηδενικό Αριθμό Συμβολαίου!"
            Exit Sub
        End If
        '
        connPROTAS.BeginTrans()
        Try
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connPROTAS
            .CacheSize = 1
            .PageSize = 1
            ' Both ids pass through CDec before being concatenated, so non-numeric label text
            ' throws here and triggers the rollback.
            .Open("SELECT TOP 1 * FROM PROTMAS" & _
                  "                     WHERE  PROSF_ID = " & CDec(lblPROSFID.Text) & " AND " & _
                  "   PROT_ID  = " & CDec(lblPROTID.Text) & " ")
            ' When no row matches, the change is rolled back and the method exits without any
            ' status message.
            If .EOF Then
                .Close()
                connPROTAS.RollbackTrans()
                Exit Sub
            End If
            '
            .Fields("ARITH_SYMV").Value = CDec(txtARITHSYMV.MyText.Trim())
            .Update()
            .Close()

        End With
        Catch
            connPROTAS.RollbackTrans()
            Throw
        End Try
        ' The commit sits after the Try block, so it is reached only when no exception occurred.
        connPROTAS.CommitTrans()
        MessageBox.Show("Ο Αριθμός Συμβολαίου αποθηκεύτηκε επιτυχώς!", "ΕΠΙΤΥΧΗΣ ΑΠΟΘΗΚΕΥΣΗ ΑΡΙΘΜΟΥ ΣΥΜΒΟΛΑΙΟΥ", MessageBoxButtons.OK, MessageBoxIcon.Information)


    End Sub

    ''' <summary>
    ''' These three C1 command handlers forward to existing button handlers, passing the C1
    ''' ClickEventArgs on as e.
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
    ''' <summary>
    ''' The result is discarded and e.Cancel is never set, so a failed check only leaves a message
    ''' in lblStatus and does not hold focus.
    ''' </summary>
    Private Sub txt_CAR_ASF_HM_ENARKS_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_HM_ENARKS.Validating
        Call Validate_CAR_ASF_HM_ENARKS()
    End Sub
    ''' <summary>
    ''' The start date must be valid and strictly later than Todays_Date. The end date is then
    ''' recomputed for the checked period (12, 6 or 3 months). The bonus/malus step is checked next,
    ''' and the anniversary date and optional recalculation follow.
    ''' </summary>
    Private Function Validate_CAR_ASF_HM_ENARKS() As Boolean
        Dim BM_Pososto As Long
        '
        lblStatus.Text = ""
        If check_date(txt_CAR_ASF_HM_ENARKS.MyText) = False Then
            lblStatus.Text = "Λάθος Ημερομηνία Έναρξης Ασφάλιστηρίου!"
            Validate_CAR_ASF_HM_ENARKS = False
        ElseIf CTOS(txt_CAR_ASF_HM_ENARKS.MyText) <= Todays_Date Then
            lblStatus.Text = "Η ημερομηνία έναρξης ασφάλισης πρέπει να είναι μεγαλύτερη από την σημερινή ημερομηνία !"

            Validate_CAR_ASF_HM_ENARKS = False
        Else
            ' With none of these three options checked, for example a user-defined duration, the
            ' end date is left as typed.
            If rdb_CAR_ASF_ETHS.Checked Then
                txt_CAR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(12, tmpmeres, tmpet_mer))
            End If
            If rdb_CAR_ASF_EKSAM.Checked Then
                txt_CAR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(6, tmpmeres, tmpet_mer))
            End If
            If rdb_CAR_ASF_TRIM.Checked Then
                txt_CAR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(3, tmpmeres, tmpet_mer))
            End If
            ' From a CTOS value of the form YYYYMMDD, characters 1–4 give the year and 5–6 give
            ' the month.
            Dim MyYear As Short = CShort(CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 1, 4)))
            Dim MyMonth As Short = CShort(CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 5, 2)))
            ' The selected bonus/malus step is read as a Short, so a step must be selected for
            ' this line to succeed.
            Dim MyBMBath As Short = CShort(CDec(cmb_CAR_ASF_BM_BATH.Items(cmb_CAR_ASF_BM_BATH.SelectedIndex)))
            ' A False result means no entry exists for that year, month and step. The function
            ' then stops before the anniversary date is set or anything is recalculated.
            If Find_BM_Pososto(MyYear, MyMonth, MyBMBath, BM_Pososto) = False Then
                lblStatus.Text = "Ανύπαρκτη βαθμίδα BONUS/MALUS !"
                Validate_CAR_ASF_HM_ENARKS = False
                Exit Function
            Else
                ' The bonus/malus anniversary is the same date one year after the start.
                txt_CAR_ASF_HM_BM.MyText = STOC(Date_Add_With_Year(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 1))
                Validate_CAR_ASF_HM_ENARKS = True
                ' Recalculation happens only on this success path, after both the end date and the
                ' anniversary date have been refreshed.
                If chk_AUT_CALC.Checked Then 'υπολογισμός στα πεδία ασφαλίστρου και κάλυψης
                    Call Arrange_Kalypseis()
                    Call Calculate_Asf()
                End If
            End If

        End If


    End Function

    Private Sub txt_CAR_ASF_HM_LHKS_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_HM_LHKS.Validating
        Call Validate_CAR_ASF_HM_LHKS()
    End Sub
    ''' <summary>
    ''' Dates are checked only for a user-defined duration: the end must be a valid date and not
    ''' earlier than the start, with equal dates allowed. For the period options the end date was
    ''' already derived from the start.
    ''' </summary>
    Private Function Validate_CAR_ASF_HM_LHKS() As Boolean
        'έλεγχος συνέπειας ημερ. λήξης ασφαλιστηρίου
        lblStatus.Text = ""
        If rdb_CAR_ASF_USER_DIARK.Checked Then
            If check_date(txt_CAR_ASF_HM_LHKS.MyText) = False Then
                lblStatus.Text = "Λάθος Ημερομηνία Λήξης Ασφαλιστηρίου!"
                Validate_CAR_ASF_HM_LHKS = False
                Exit Function
            End If
            ' This is the same year-first string comparison used for the start date.
            If CTOS(txt_CAR_ASF_HM_LHKS.MyText) < CTOS(txt_CAR_ASF_HM_ENARKS.MyText) Then
                lblStatus.Text = "Λάθος Σχέσης Ημερομηνίας Λήξης-Έναρξης Ασφαλιστηρίου !"
                Validate_CAR_ASF_HM_LHKS = False
                Exit Function
            End If
        End If
        ' This runs on every passing path with 0 as the first argument, and its return value is
        ' ignored here.
        Calculate_HM_LHKSHS(0, tmpmeres, tmpet_mer)
        Validate_CAR_ASF_HM_LHKS = True

    End Function

    Private Sub txt_CAR_ASF_HM_BM_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_HM_BM.Validating
        Call Validate_CAR_ASF_HM_BM()
    End Sub
    ''' <summary>
    ''' Only the date format is checked. No relation to the start or end date is enforced.
    ''' </summary>
    Private Function Validate_CAR_ASF_HM_BM() As Boolean
        'έλεγχος συνέπειας ημερ. Επετείου Bonus/Malus
        lblStatus.Text = ""
        If check_date(txt_CAR_ASF_HM_BM.MyText) = False Then
            lblStatus.Text = "Λάθος Ημερομηνία Έπετείου BONUS/MALUS!"
            Validate_CAR_ASF_HM_BM = False
            Exit Function
        Else
            Validate_CAR_ASF_HM_BM = True
        End If

    End Function

    ''' <summary>
    ''' F4 lookup, which needs a customer CIF. The trimmed CIF is passed through varClipboard to the
    ''' modal frmTPELOXHM. A non-empty varClipboard after the dialog closes means a vehicle was
    ''' picked, and its data is copied from TracePelOxhm.
    ''' </summary>
    Private Sub txt_CAR_ASF_ARITH_KYKL_F4Pressed() Handles txt_CAR_ASF_ARITH_KYKL.F4Pressed
        Dim kod As Short
        Dim TracePolApovlepta As New frmTPELOXHM
        '
        If Trim(txt_PEL_CIF.MyText) = "" Then
            Exit Sub
        End If
        varClipboard = Trim(txt_PEL_CIF.MyText)
        TracePolApovlepta.ShowDialog()

        If Not (Trim(varClipboard) = "") Then
            With TracePelOxhm
                txt_CAR_ASF_ARITH_KYKL.MyText = .PEL_ARITH_KYKL
                txt_CAR_ASF_KYB.MyText = CStr(.PEL_KYB)
                txt_CAR_ASF_IPPOI.MyText = CStr(.PEL_IPPOI)
                txt_CAR_ASF_THESEIS.MyText = CStr(.PEL_THESEIS)
                txt_CAR_ASF_MARKA.MyText = .PEL_MARKA
                txt_CAR_ASF_MODEL.MyText = .PEL_MODEL
                '
                For kod = 0 To cmb_CAR_ASF_XROMA.Items.Count - 1
                    If CDec(Trim(Mid(cmb_CAR_ASF_XROMA.Items.Item(kod), 41, 10))) = .PEL_XROMA Then
                        cmb_CAR_ASF_XROMA.SelectedIndex = kod
                        Exit For
                    End If
                Next
                '
            End With
            ' Clearing varClipboard here means the next lookup starts from an empty value.
            varClipboard = ""
        End If
    End Sub


    Private Sub txt_CAR_ASF_ARITH_KYKL_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_ARITH_KYKL.Validating
        Call Validate_CAR_ASF_ARITH_KYKL()
    End Sub
    ''' <summary>
    ''' Blank input still goes through MAZEMA_STRING. The function returns True on every path.
    ''' </summary>
    Private Function Validate_CAR_ASF_ARITH_KYKL() As Boolean

        lblStatus.Text = ""
        If Trim(txt_CAR_ASF_ARITH_KYKL.MyText) = "" Then
            Validate_CAR_ASF_ARITH_KYKL = True
        End If
        txt_CAR_ASF_ARITH_KYKL.MyText = MAZEMA_STRING(txt_CAR_ASF_ARITH_KYKL.MyText)

        Validate_CAR_ASF_ARITH_KYKL = True
    End Function

    ''' <summary>
    ''' An emptied field is set back to 0 and refocused. When automatic calculation is on, coverages
    ''' are arranged before the premium is calculated.
    ''' </summary>
    Private Sub txt_CAR_ASF_PROTO_ETOS_Text_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_CAR_ASF_PROTO_ETOS.Text_Changed
        '
        If txt_CAR_ASF_PROTO_ETOS.MyText.Trim() = "" Then
            txt_CAR_ASF_PROTO_ETOS.MyText = 0
            txt_CAR_ASF_PROTO_ETOS.Focus()
        End If
        If chk_AUT_CALC.Checked Then 'υπολογισμός στα πεδία ασφαλίστρου και κάλυψης
            Call Arrange_Kalypseis()
            Call Calculate_Asf()
        End If
    End Sub

    Private Sub txt_CAR_ASF_PROTO_ETOS_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_PROTO_ETOS.Validating
        Call Validate_CAR_ASF_PROTO_ETOS()
    End Sub
    ''' <summary>
    ''' A value of 0 means no year was given and passes. Otherwise the year must be at least 1910
    ''' and not above the current year, so the current year itself passes.
    ''' </summary>
    Private Function Validate_CAR_ASF_PROTO_ETOS() As Boolean
        lblStatus.Text = ""
        If CDec(txt_CAR_ASF_PROTO_ETOS.MyText) = 0 Then
            Validate_CAR_ASF_PROTO_ETOS = True
            Exit Function
        End If
        If CDec(txt_CAR_ASF_PROTO_ETOS.MyText) < 1910 Then
            lblStatus.Text = "Παρακαλώ εισάγεται έγκυρο Έτος Κατασκευής του οχήματος!"
            Validate_CAR_ASF_PROTO_ETOS = False
            Exit Function
        End If
        ' STRZERO pads the current year to four digits, and CDec turns it back into a number, so
        ' the comparison is numeric.
        If CDec(NUMERIC_FUNCTIONS.STRZERO(Year(Date.Now), 4, "")) < CDec(txt_CAR_ASF_PROTO_ETOS.MyText) Then
            lblStatus.Text = "Το Έτος Κατασκευής του οχήματος πρέπει να είναι μικρότερο του τρέχοντος έτους!"
            Validate_CAR_ASF_PROTO_ETOS = False
            Exit Function
        End If
        '
        Validate_CAR_ASF_PROTO_ETOS = True
    End Function

    Private Sub txt_CAR_ASF_COMM_VALUE_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_COMM_VALUE.Validating
        Call Validate_CAR_ASF_COMM_VALUE()
    End Sub
    ''' <summary>
    ''' A non-zero market value is copied into the insured capital field. A value of 0 leaves the
    ''' capital untouched.
    ''' </summary>
    Private Function Validate_CAR_ASF_COMM_VALUE() As Boolean

        lblStatus.Text = ""
        If txt_CAR_ASF_COMM_VALUE.MyValue = 0 Then
            Validate_CAR_ASF_COMM_VALUE = True
            Exit Function
        End If

        txt_CAR_ASF_KEFAL.MyValue = txt_CAR_ASF_COMM_VALUE.MyValue
        Validate_CAR_ASF_COMM_VALUE = True
    End Function


    Private Sub txt_CAR_ASF_MARKA_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_MARKA.Validating
        Call Validate_CAR_ASF_MARKA()
    End Sub
    ''' <summary>
    ''' The check returns True whether or not a brand is entered.
    ''' </summary>
    Private Function Validate_CAR_ASF_MARKA() As Boolean
        lblStatus.Text = ""
        If Trim(txt_CAR_ASF_MARKA.MyText) = "" Then
            Validate_CAR_ASF_MARKA = True
        End If
        Validate_CAR_ASF_MARKA = True
    End Function

    ''' <summary>
    ''' This follows the same empty-to-zero and recalculation rule as the construction-year field.
    ''' </summary>
    Private Sub txt_CAR_ASF_OXHM_THESEIS_Text_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_CAR_ASF_THESEIS.Text_Changed
        '
        If txt_CAR_ASF_THESEIS.MyText.Trim() = "" Then
            txt_CAR_ASF_THESEIS.MyText = 0
            txt_CAR_ASF_THESEIS.Focus()
        End If
        If chk_AUT_CALC.Checked Then 'υπολογισμός στα πεδία ασφαλίστρου και κάλυψης
            Call Arrange_Kalypseis()
            Call Calculate_Asf()
        End If
    End Sub

    Private Sub txt_CAR_ASF_THESEIS_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_THESEIS.Validating
        Call Validate_CAR_ASF_THESEIS()
    End Sub
    ''' <summary>
    ''' The check returns True for every value that CDec can convert.
    ''' </summary>
    Private Function Validate_CAR_ASF_THESEIS() As Boolean

        lblStatus.Text = ""
        If CDec(txt_CAR_ASF_THESEIS.MyText) = 0 Then
            Validate_CAR_ASF_THESEIS = True
            Exit Function
        End If
        '
        Validate_CAR_ASF_THESEIS = True
    End Function

    ''' <summary>
    ''' This follows the same empty-to-zero and recalculation rule, applied to engine capacity.
    ''' </summary>
    Private Sub txt_CAR_ASF_OXHM_KYB_Text_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_CAR_ASF_KYB.Text_Changed
        '
        If txt_CAR_ASF_KYB.MyText.Trim() = "" Then
            txt_CAR_ASF_KYB.MyText = 0
            txt_CAR_ASF_KYB.Focus()
        End If
        If chk_AUT_CALC.Checked Then 'υπολογισμός στα πεδία ασφαλίστρου και κάλυψης
            Call Arrange_Kalypseis()
            Call Calculate_Asf()
        End If
    End Sub

    Private Sub txt_CAR_ASF_OXHM_KYB_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_KYB.Validating
        Call Validate_CAR_ASF_OXHM_KYB()
    End Sub
    ''' <summary>
    ''' Only when My_ASFYSAE is 1029 is horsepower derived as cc × 7 / 1000. For example, 1600 gives
    ''' 11.2, which becomes 11. Decimal Math.Round rounds halves to even, so 1500 gives 10.5, which
    ''' becomes 10. Trim removes the leading space that Str adds.
    ''' </summary>
    Private Function Validate_CAR_ASF_OXHM_KYB() As Boolean
        lblStatus.Text = ""
        If CDec(txt_CAR_ASF_KYB.MyText) = 0 Then
            Validate_CAR_ASF_OXHM_KYB = True
            Exit Function
        End If
        If My_ASFYSAE = 1029 Then '7 * KYB / 1000

            txt_CAR_ASF_IPPOI.MyText = Trim(Str(Math.Round(CDec(txt_CAR_ASF_KYB.MyText) * 7 / 1000)))
        End If
        Validate_CAR_ASF_OXHM_KYB = True
    End Function

    Private Sub txt_CAR_ASF_OXHM_MODEL_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_MODEL.Validating
        Validate_CAR_ASF_MODEL()
    End Sub
    ''' <summary>
    ''' The check returns True whether or not a model is entered.
    ''' </summary>
    Private Function Validate_CAR_ASF_MODEL() As Boolean
        lblStatus.Text = ""
        If Trim(txt_CAR_ASF_MODEL.MyText) = "" Then
            Validate_CAR_ASF_MODEL = True
        End If
        Validate_CAR_ASF_MODEL = True
    End Function
    '
    Private Sub txt_CAR_ASF_OXHM_IPPOI_Text_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_CAR_ASF_IPPOI.Text_Changed
        ' This follows the same empty-to-zero and recalculation rule, applied to horsepower.
        If txt_CAR_ASF_IPPOI.MyText.Trim() = "" Then
            txt_CAR_ASF_IPPOI.MyText = 0
            txt_CAR_ASF_IPPOI.Focus()
        End If
        If chk_AUT_CALC.Checked Then 'υπολογισμός στα πεδία ασφαλίστρου και κάλυψης
            Call Arrange_Kalypseis()
            Call Calculate_Asf()
        End If
    End Sub

    Private Sub txt_CAR_ASF_OXHM_IPPOI_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_IPPOI.Validating
        Call Validate_CAR_ASF_OXHM_IPPOI()
    End Sub
    ''' <summary>
    ''' The check returns True for every value that CDec can convert.
    ''' </summary>
    Private Function Validate_CAR_ASF_OXHM_IPPOI() As Boolean


        lblStatus.Text = ""
        If CDec(txt_CAR_ASF_IPPOI.MyText) = 0 Then
            Validate_CAR_ASF_OXHM_IPPOI = True
            Exit Function
        End If
        Validate_CAR_ASF_OXHM_IPPOI = True
    End Function
    '
    Private Function ValidateASF_KEF(ByVal KALYPS_AUTKEF As Long, ByVal KALYPS_MINKEF As Long, ByVal KALYPS_MAXKEF As Long, ByRef KALYPS_SELECTED_KEF As Long) As Boolean
        Dim MyAnswer As MsgBoxResult

        If KalypsMeKef = True Then
            If txt_CAR_ASF_KEFAL.MyValue = 0 Then
                MsgBox("Η ΚΑΛΥΨΗ ΕΧΕΙ ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!", MsgBoxStyle.Information, "ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ")
                ValidateASF_KEF = False
                Exit Function
            End If
            ' The minimum is checked before the maximum, so a capital below the minimum is never
            ' tested against the maximum.
            If KALYPS_MINKEF <> 0 Then
                If Not CDec(txt_CAR_ASF_KEFAL.MyValue) >= KALYPS_MINKEF Then
                    MyAnswer = MsgBox("ΤΟ ΠΟΣΟ ΕΙΝΑΙ ΜΙΚΡΟΤΕΡΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" & Chr(13) & Chr(10) & _
                                      "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & number_format(KALYPS_MINKEF, 0, 10, 1), MsgBoxStyle.YesNo + MsgBoxStyle.Information, "ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ!")
                    If MyAnswer = MsgBoxResult.Yes Then
                        KALYPS_SELECTED_KEF = KALYPS_MINKEF
                        ValidateASF_KEF = True
                        Exit Function
                    End If
                    ValidateASF_KEF = False
                    Exit Function
                End If
            End If
            If KALYPS_MAXKEF <> 0 Then
                If Not CDec(txt_CAR_ASF_KEFAL.MyValue) <= KALYPS_MAXKEF Then
                    MyAnswer = MsgBox("ΤΟ ΠΟΣΟ ΥΠΕΡΒΑΙΝΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" & Chr(13) & Chr(10) & _
                                      "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & number_format(KALYPS_MAXKEF, 0, 10, 1), MsgBoxStyle.YesNo + MsgBoxStyle.Information, "ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ!")
                    If MyAnswer = MsgBoxResult.Yes Then
                        KALYPS_SELECTED_KEF = KALYPS_MAXKEF
                        ValidateASF_KEF = True
                        Exit Function
                    End If
                    ValidateASF_KEF = False
                    Exit Function
                End If
            End If

        End If
        ' This is reached when no limit applies or KalypsMeKef is False. Storing the Decimal
        ' capital in a Long rounds halves to even, so 1000.5 becomes 1000.
        KALYPS_SELECTED_KEF = CDec(txt_CAR_ASF_KEFAL.MyValue)
        ValidateASF_KEF = True
    End Function

End Class
