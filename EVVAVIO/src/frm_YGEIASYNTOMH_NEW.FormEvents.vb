' Drives a health-insurance quote form: on load it fills today's date, default start and end dates
' and a duration choice, then passes the same connection and date settings to five sub-screens.
' Function keys switch tabs, and Escape closes the form. Printing first runs both date validators,
' then empties the report tables, runs Timol_All_Asfal(True) and writes one master report row, and
' opens the print dialog only for one insurer code. Todays_Date, tmpmeres and tmpet_mer are shared
' between the loader, the validators and Calculate_HM_LHKSHS.
Imports CYDALIO
Imports PACONTROLS
Imports C1.C1Preview
Imports CALRARIA.CALVOVAN3_CLASS

Partial Public Class frm_YGEIASYNTOMH_NEW
    Inherits System.Windows.Forms.Form

#Region "Form & Controls Events "

    ''' <summary>
    ''' KeyPreview is set in Form_Load, so this handler sees keys before the focused control does.
    ''' The comparison e.Shift = 0 is true only when Shift is not held, so F4, F7, F11 and F12 act
    ''' only without Shift. Escape acts with or without it.
    ''' </summary>
    Private Sub Form_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The focused control is stored in lastactivectrl before any shortcut closes the form or
        ' changes tabs.
        lastactivectrl = ActiveControl

        If e.KeyCode = Keys.F4 And e.Shift = 0 Then
            cmdf4_click()
            e.Handled = True
        ElseIf e.KeyCode = Keys.F8 And e.Shift = 0 Then
            'DEN KANEI TIPOTA, DEN EXEI EPIVVARINSI
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.F7 And e.Shift = 0 Then
            Me.tabMASTER.SelectedTab = tab_PYR_ASF_LOIPA
            e.Handled = True
        ElseIf e.KeyCode = Keys.F11 And e.Shift = 0 Then
            Me.tabMASTER.SelectedTab = tab_PYR_ASF_ASF1
            e.Handled = True
        ElseIf e.KeyCode = Keys.F12 And e.Shift = 0 Then
            Me.tabMASTER.SelectedTab = tab_PYR_ASF_ASF2
            e.Handled = True
        End If
    End Sub

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mytod As String

        ' Joins year, month and day, each passed through STRZERO with widths 4, 2 and 2, into one
        ' string. Validate_PYR_ASF_HM_ENARKS compares this string as text against the converted
        ' start date.
        mytod = STRZERO(Year(Date.Now), 4, "") + STRZERO(Month(Date.Now), 2, "") + STRZERO(Date.Now.Day, 2, "")
        Todays_Date = mytod
        ' Cuts the product name plus four characters (".exe") from the end of the executable path,
        ' leaving the folder with its trailing separator. For example, "C:\App\Prog.exe" (15
        ' characters) with product "Prog" keeps 15-4-4 = 7 characters, giving "C:\App\".
        ' cmdHLP_Click appends a file name directly to this value.
        My_License_Dir = Trim(Mid(Windows.Forms.Application.ExecutablePath, 1, _
                          Len(Windows.Forms.Application.ExecutablePath) - _
                          Len(Windows.Forms.Application.ProductName) - 4))

        txt_TODAYS_DATE.MyText = STOC(Todays_Date)

        Me.KeyPreview = True

        Me.Top = 0
        Me.Left = 0

        Me.Text = Me.Text + " ΥΓΕΙΑΣ "

        Call Load_Praktores()

        Me.lblPROSFID.Text = "0"
        Me.lblPROTID.Text = "0"

        ' The default start is today plus one day, because the start-date validator rejects any
        ' date on or before today.
        txt_PYR_ASF_HM_ENARKS.MyText = STOC(Date_Add(Todays_Date, 1))
        txt_PYR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(12, 0, 0))
        ' The duration and both date boxes must be filled before InitAsfalScreens runs at the end
        ' of this method, since that method reads all three.
        Me.cmb_PYR_ASF_DIARK.SelectedIndex = 0
        Me.cmb_PYR_ASF_DIARK.Focus()

        ' The open and save commands and the two ID labels (both set to "0" above) are hidden on
        ' this screen.
        Me.cmdOPEN.Visible = False
        Me.cmdOPEN.Enabled = False
        Me.cmdSAVE.Visible = False
        Me.cmdSAVE.Enabled = False
        Me.lblPROTID.Visible = False
        Me.labelPROTID.Visible = False
        Me.lblPROSFID.Visible = False
        Me.labelPROSFID.Visible = False


        ' ---------------------------------------
        LoadVisualStyle(Me, SelectedVisualStyle, CL, ArrangedVS, ArrangedVSGrid)

        Me.LoadVisualEffect()

        Me.tabMASTER.SelectedTab = tab_PYR_ASF_ASF1


        ' ----------------------
        Call InitAsfalScreens()

    End Sub

    ''' <summary>
    ''' Each of the five sub-screens gets the same Set_Params call, its own LoadScreen number, and
    ''' the same duration, dates and plan and head defaults. Only the first screen shows
    ''' chk_APA1_YGEIA.
    ''' </summary>
    Private Sub InitAsfalScreens()
        Frm_YGEIA_ASF1.Set_Params(connSERVER, connPROTAS, Me, My_ASFYSAE, LicParameters, 0, False, "", SelectedVisualStyle)
        'ΑΣΦΑΛΙΣΤΗΡΙΟ
        Frm_YGEIA_ASF1.LoadScreen(1) 'ΛΕΠΤΟΜΕΡΗΣ ΚΑΤΑΝΟΜΗ
        Frm_YGEIA_ASF1.UsrDikeo = 0
        ' The duration is the first two characters of the combo text. For example, "12 ..."
        ' becomes 12. A non-numeric prefix makes CDec throw here.
        Frm_YGEIA_ASF1.UsrDiarkeia = CShort(CDec(Mid(Me.cmb_PYR_ASF_DIARK.Text.Trim(), 1, 2)))
        Frm_YGEIA_ASF1.UsrHmEnarks = CTOS(Me.txt_PYR_ASF_HM_ENARKS.MyText)
        Frm_YGEIA_ASF1.UsrHmLhks = CTOS(Me.txt_PYR_ASF_HM_LHKS.MyText)
        Frm_YGEIA_ASF1.UsrPlanCodeAPA = 1
        Frm_YGEIA_ASF1.UsrKefalAPA = 1

        Frm_YGEIA_ASF1.chk_APA1_YGEIA.Visible = True '!!!!!!!! APO TO SELECTION

        'ΠΑΡΟΧΕΣ
        Frm_YGEIA_ASF2.Set_Params(connSERVER, connPROTAS, Me, My_ASFYSAE, LicParameters, 0, False, "", SelectedVisualStyle)
        Frm_YGEIA_ASF2.LoadScreen(2)
        Frm_YGEIA_ASF2.UsrDikeo = 0
        Frm_YGEIA_ASF2.UsrDiarkeia = CShort(CDec(Mid(Me.cmb_PYR_ASF_DIARK.Text.Trim(), 1, 2)))
        Frm_YGEIA_ASF2.UsrHmEnarks = CTOS(Me.txt_PYR_ASF_HM_ENARKS.MyText)
        Frm_YGEIA_ASF2.UsrHmLhks = CTOS(Me.txt_PYR_ASF_HM_LHKS.MyText)
        Frm_YGEIA_ASF2.UsrPlanCodeAPA = 1
        Frm_YGEIA_ASF2.UsrKefalAPA = 1
        Frm_YGEIA_ASF2.chk_APA1_YGEIA.Visible = False


        Frm_YGEIA_ASF3.Set_Params(connSERVER, connPROTAS, Me, My_ASFYSAE, LicParameters, 0, False, "", SelectedVisualStyle)
        Frm_YGEIA_ASF3.LoadScreen(3)
        Frm_YGEIA_ASF3.UsrDikeo = 0
        Frm_YGEIA_ASF3.UsrDiarkeia = CShort(CDec(Mid(Me.cmb_PYR_ASF_DIARK.Text.Trim(), 1, 2)))
        Frm_YGEIA_ASF3.UsrHmEnarks = CTOS(Me.txt_PYR_ASF_HM_ENARKS.MyText)
        Frm_YGEIA_ASF3.UsrHmLhks = CTOS(Me.txt_PYR_ASF_HM_LHKS.MyText)
        Frm_YGEIA_ASF3.UsrPlanCodeAPA = 1
        Frm_YGEIA_ASF3.UsrKefalAPA = 1
        Frm_YGEIA_ASF3.chk_APA1_YGEIA.Visible = False

        Frm_YGEIA_ASF4.Set_Params(connSERVER, connPROTAS, Me, My_ASFYSAE, LicParameters, 0, False, "", SelectedVisualStyle)
        Frm_YGEIA_ASF4.LoadScreen(4)
        Frm_YGEIA_ASF4.UsrDikeo = 0
        Frm_YGEIA_ASF4.UsrDiarkeia = CShort(CDec(Mid(Me.cmb_PYR_ASF_DIARK.Text.Trim(), 1, 2)))
        Frm_YGEIA_ASF4.UsrHmEnarks = CTOS(Me.txt_PYR_ASF_HM_ENARKS.MyText)
        Frm_YGEIA_ASF4.UsrHmLhks = CTOS(Me.txt_PYR_ASF_HM_LHKS.MyText)
        Frm_YGEIA_ASF4.UsrPlanCodeAPA = 1
        Frm_YGEIA_ASF4.UsrKefalAPA = 1
        Frm_YGEIA_ASF4.chk_APA1_YGEIA.Visible = False


        Frm_YGEIA_ASF5.Set_Params(connSERVER, connPROTAS, Me, My_ASFYSAE, LicParameters, 0, False, "", SelectedVisualStyle)
        Frm_YGEIA_ASF5.LoadScreen(5)
        Frm_YGEIA_ASF5.UsrDikeo = 0
        Frm_YGEIA_ASF5.UsrDiarkeia = CShort(CDec(Mid(Me.cmb_PYR_ASF_DIARK.Text.Trim(), 1, 2)))
        Frm_YGEIA_ASF5.UsrHmEnarks = CTOS(Me.txt_PYR_ASF_HM_ENARKS.MyText)
        Frm_YGEIA_ASF5.UsrHmLhks = CTOS(Me.txt_PYR_ASF_HM_LHKS.MyText)
        Frm_YGEIA_ASF5.UsrPlanCodeAPA = 1
        Frm_YGEIA_ASF5.UsrKefalAPA = 1
        Frm_YGEIA_ASF5.chk_APA1_YGEIA.Visible = False

    End Sub

    ''' <summary>
    ''' Empty handlers for the Closed and Closing events, so closing needs no cleanup here.
    ''' </summary>
    Private Sub Form_Unload(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
    End Sub

    Private Sub Form_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
    End Sub

    ''' <summary>
    ''' lblStatus is cleared first, so any message left afterwards comes from a failed validator.
    ''' Either failing date stops the print before any table is touched.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdPRINT.Click
        lblStatus.Text = ""
        If Me.Validate_PYR_ASF_HM_ENARKS() = False Then
            Exit Sub
        End If

        If Me.Validate_PYR_ASF_HM_LHKS() = False Then
            Exit Sub
        End If

        ' The order is fixed: clear the two KATAV_PIN tables, run the pricing, then write the
        ' master row that the print form reads.
        Call EmptyRepEfapaxPerKatavPinak()
        Call Timol_All_Asfal(True)
        Call SaveReportData()

        ' The report data is written for every insurer code, but only ASFKODIKOI.DEMCONET gets a
        ' print dialog. Any other code gets an information message.
        If My_ASFYSAE = ASFKODIKOI.DEMCONET Then
            Dim formprint As New frm_PRINT_PROTASH_BRIVELIA_NEW
            formprint.ShowDialog()
            formprint.Dispose()
        Else
            MessageBox.Show("ΔΕΝ ΥΠΑΡΧΕΙ ΕΚΤΥΠΩΣΗ ΓΙΑ ΤΗΝ ΕΤΑΙΡΕΙΑ ! ", "ΕΚΤΥΠΩΣΗ ΠΡΟΣΦΟΡΑΣ", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Replaces the whole YGEIA_REP_MAS table with one row describing the current quote. Any
    ''' exception while filling the fields cancels the new row, closes the recordset and is rethrown
    ''' to cmdPrint_Click.
    ''' </summary>
    Private Sub SaveReportData()
        Dim adorstemp As New ADODB.Recordset
        With adorstemp
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' xxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxx

            .Open("DELETE       * FROM  YGEIA_REP_MAS  ")

            ' ADO runs the DELETE above through Open without returning rows. This second Open on
            ' the now-empty table gives an updatable client-side recordset that is used only for
            ' AddNew.
            .Open("SELECT TOP 1 * FROM  YGEIA_REP_MAS  ")

            Dim l_PROSF_ID As Integer, l_PROT_ID As Integer
            l_PROSF_ID = 0
            l_PROT_ID = 0

            .AddNew()
            Try

            ' Both IDs are always stored as 0 by this method.
            .Fields("PROSF_ID").Value = l_PROSF_ID
            .Fields("PROT_ID").Value = l_PROT_ID

            ' The duration is taken from the selected item rather than the combo text, with the
            ' same two-character prefix rule.
            .Fields("PYR_MAS_DIARK").Value = CDec(Trim(Mid(CStr(Me.cmb_PYR_ASF_DIARK.Items(Me.cmb_PYR_ASF_DIARK.SelectedIndex)), 1, 2)))
            .Fields("PYR_MAS_HM_ENARKS").Value = Me.txt_PYR_ASF_HM_ENARKS.MyText
            .Fields("PYR_MAS_HM_LHKS").Value = Me.txt_PYR_ASF_HM_LHKS.MyText
            ' An empty customer code is stored as 0, and any other value must convert with CDec.
            If Trim(Me.txt_PEL_CIF.MyText) = "" Then
                .Fields("PEL_CIF").Value = 0
            Else
                .Fields("PEL_CIF").Value = CDec(Me.txt_PEL_CIF.MyText)
            End If
            .Fields("PEL_EPON").Value = Trim(Me.txt_PEL_EPON.MyText)
            ' When the customer surname is blank, the insured surname from the first sub-screen is
            ' used instead.
            If Trim(Me.txt_PEL_EPON.MyText) = "" Then
                .Fields("PEL_EPON").Value = Frm_YGEIA_ASF1.txt_ASF_EPONOM1.MyText.Trim()

            End If
            .Fields("PEL_ONOM").Value = Trim(Me.txt_PEL_ONOM.MyText)
            .Fields("PEL_ODOS").Value = Trim(Me.txt_PEL_ODOS.MyText)
            .Fields("PEL_ODARI").Value = Trim(Me.txt_PEL_ODARI.MyText)
            .Fields("PEL_POLIS").Value = Trim(Me.txt_PEL_POLIS.MyText)
            .Fields("PEL_PERIOX").Value = Trim(Me.txt_PEL_PERIOX.MyText)
            ' The postcode is stored twice, as a number and as trimmed text. When blank, they are
            ' 0 and an empty string.
            If Me.txt_PEL_TAXKO.MyText.Trim() = "" Then
                .Fields("PEL_TAXKO").Value = 0
                .Fields("PEL_TAXKO2").Value = ""
            Else
                .Fields("PEL_TAXKO").Value = CDec(Trim(Me.txt_PEL_TAXKO.MyText))
                .Fields("PEL_TAXKO2").Value = Trim(Me.txt_PEL_TAXKO.MyText)
            End If
            .Fields("PEL_AFM").Value = Trim(Me.txt_PEL_AFM.MyText)
            .Fields("PEL_ADT").Value = Trim(Me.txt_PEL_ADT.MyText)
            .Fields("PEL_DOY_ONOM").Value = Trim(Me.txt_PEL_DOY_ONOM.MyText)
            .Fields("PEL_THLEF").Value = Trim(Me.txt_PEL_THLEF.MyText)
            ' These four total labels must hold numeric text, otherwise CDec throws and the Catch
            ' below cancels the row.
            .Fields("PYR_MAS_TOTAL_ETHS").Value = CDec(Me.lbl_PYR_ASF_OLIKA_ETHS.Text) 'ΕΤΗΣΙΟ
            .Fields("PYR_MAS_TOTAL_EKSAM").Value = CDec(Me.lbl_PYR_ASF_OLIKA_EKSAM.Text)  'ΕΞΑΜΗΝΟ
            .Fields("PYR_MAS_TOTAL_MHN").Value = CDec(Me.lbl_PYR_ASF_OLIKA_MHN.Text)  'ΜΗΝΙΑΙΟ
            .Fields("PYR_MAS_TOTAL_TRIM").Value = CDec(Me.lbl_PYR_ASF_OLIKA_TRIM.Text) 'ΤΡΙΜΗΝΙΑΙΟ

            ' An item must be selected in cmb_CAR_ASF_PRA_CIF. Its trimmed text is converted to
            ' Decimal.
            .Fields("PYR_MAS_PRA_CIF").Value = CDec(Trim(CStr(Me.cmb_CAR_ASF_PRA_CIF.Items(Me.cmb_CAR_ASF_PRA_CIF.SelectedIndex))))

            .Fields("PYR_MAS_PRA_EPON").Value = Me.lblPraOnom.Text

            If Trim(Me.txt_CAR_ASF_PRA_SYNERGA.MyText) = "" Then
                .Fields("PYR_MAS_PRA_SYNERGA").Value = 0
            Else
                .Fields("PYR_MAS_PRA_SYNERGA").Value = CDec(Trim(Me.txt_CAR_ASF_PRA_SYNERGA.MyText))
            End If

            .Fields("PYR_MAS_PRAKT_DIEYTH").Value = LicParameters.ASFDIEYTH
            .Fields("PYR_MAS_PRAKT_THLEF").Value = LicParameters.ASFTHLGRAF
            .Fields("PYR_MAS_PRAKT_POLIS").Value = LicParameters.ASFPOLH

            ' A blank licence postcode is stored as 0, and any other value is assigned as its
            ' string.
            If LicParameters.ASFTAXKO.Trim() = "" Then
                .Fields("PYR_MAS_PRAKT_TAXKO").Value = 0
            Else
                .Fields("PYR_MAS_PRAKT_TAXKO").Value = LicParameters.ASFTAXKO
            End If

            ' First the raw postcode is stored, then it is overwritten with the first three
            ' characters, a space and the next two. For example, "12345" becomes "123 45". If that
            ' assignment throws, the Catch restores the raw value.
            .Fields("PYR_MAS_PRAKT_TAXKO2").Value = LicParameters.ASFTAXKO
            Try
                .Fields("PYR_MAS_PRAKT_TAXKO2").Value = Mid(LicParameters.ASFTAXKO, 1, 3) + " " + Mid(LicParameters.ASFTAXKO, 4, 2)
            Catch
                .Fields("PYR_MAS_PRAKT_TAXKO2").Value = LicParameters.ASFTAXKO
            End Try

            .Fields("PYR_MAS_PRAKT_EMAIL").Value = LicParameters.ASFEMAIL

            ' The date is read back from txt_TODAYS_DATE through CTOS, not taken from Todays_Date.
            .Fields("TODAYS_DATE").Value = CTOS(txt_TODAYS_DATE.MyText)

            'ΝΕΟ 7/5 ΤΑ ΕΚΑΝΑΜΕ ΔΕΝ ΥΠΑΡΧΟΥΝ ΑΛΛΑΓΕΣ-ΠΑΡΑΤΗΡΗΣΕΙΣ ΟΛΩΝ ΓΙΑΤΙ ΕΙΝΑΙ ΜΙΑ ΠΡΟΤΑΣΗ
            .Fields("PYR_YPOORIA").Value = ""
            .Fields("PYR_APALLAG").Value = ""
            ' Update writes the single row. After this, YGEIA_REP_MAS holds only this quote.
            .Update()
            Catch
                .CancelUpdate()
                .Close()
                Throw
            End Try
            .Close()
        End With


    End Sub

    ''' <summary>
    ''' Only deletes every row of the two KATAV_PIN report tables. No rowset is opened or kept.
    ''' </summary>
    Private Sub EmptyRepEfapaxPerKatavPinak()
        Dim adorstemp As New ADODB.Recordset
        With adorstemp
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' xxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxx

            .Open("DELETE  * FROM  YGEIA_REP_KATAV_PIN_ASTH ")
            .Open("DELETE  * FROM  YGEIA_REP_KATAV_PIN_MOA  ")

        End With
    End Sub


    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdEXIT.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Dir returns the file name only when the file exists, so the case-insensitive match against
    ''' "&lt;code&gt;YGEIAHLP.pdf" acts as an existence check in the licence folder. Errors from
    ''' ShowHelp are silently ignored.
    ''' </summary>
    Private Sub cmdHLP_Click(sender As System.Object, e As C1.Win.C1Command.ClickEventArgs) Handles cmdHLP.Click
        If UCase(Dir(My_License_Dir & Trim(CStr(My_ASFYSAE)) & "YGEIAHLP.pdf")) = UCase(Trim(CStr(My_ASFYSAE)) & "YGEIAHLP.pdf") Then
            Try
                Call Windows.Forms.Help.ShowHelp(Me, My_License_Dir & Trim(CStr(My_ASFYSAE)) & "YGEIAHLP.pdf")
            Catch
            End Try
        Else
            Call MsgBox("Το Έντυπο δεν βρέθηκε!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "IPRO.NET")
        End If

    End Sub

    ''' <summary>
    ''' The validator's result is discarded and e.Cancel is never set, so focus can leave an invalid
    ''' date. The error stays visible in lblStatus, and the print command checks the date again.
    ''' </summary>
    Private Sub txt_PYR_ASF_HM_ENARKS_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PYR_ASF_HM_ENARKS.Validating
        Call Me.Validate_PYR_ASF_HM_ENARKS()
    End Sub

    ''' <summary>
    ''' Returns False until every check passes. The order is format check, then a start strictly
    ''' after today, then recalculating the end date.
    ''' </summary>
    Private Function Validate_PYR_ASF_HM_ENARKS() As Boolean
        Validate_PYR_ASF_HM_ENARKS = False

        lblStatus.Text = ""

        If check_date(Me.txt_PYR_ASF_HM_ENARKS.MyText) = False Then
            lblStatus.Text = "Λάθος Ημερομηνία Έναρξης Ασφάλιστηρίου!"
            Exit Function
        End If

        ' Both sides are strings, so a start equal to today fails just like an earlier one.
        If CTOS(txt_PYR_ASF_HM_ENARKS.MyText) <= Todays_Date Then
            lblStatus.Text = "Η ημερομηνία έναρξης ασφάλισης πρέπει να είναι μεγαλύτερη από την σημερινή ημερομηνία !"
            Exit Function
        End If


        'ΣΤΟ ΣΗΜΕΙΟ ΑΥΤΟ  SCHEDON ΑΛΛΑΖΕΤΕ Η ΗΜΕΡΟΜΗΝΙΑ ΛΗΞΗΣ ΕΙΤΕ
        'ΛΟΓΩ ΜΗΝΑ ΑΛΛΑΓΗΣ ΗΜΕΡΟΜΗΝΙΑΣ ΕΝΑΡΞΗΣ ΕΙΤΕ ΛΟΓΩ ΔΙΑΥΟΡΕΣ ΣΤΟΝ ΑΡΙΘΜΟ ΕΤΩΝ
        If Me.cmb_PYR_ASF_DIARK.SelectedIndex < 6 Then
            ' For combo indexes 0 to 5, the end date is recomputed from the duration prefix with
            ' tmpmeres and tmpet_mer. Higher indexes keep the end date the user typed.
            Me.txt_PYR_ASF_HM_LHKS.MyText = STOC(Me.Calculate_HM_LHKSHS(CShort(CDec(Mid(Me.cmb_PYR_ASF_DIARK.Text.Trim(), 1, 2))), tmpmeres, tmpet_mer))
        End If

        Validate_PYR_ASF_HM_ENARKS = True
    End Function


    Private Sub txt_PYR_ASF_HM_LHKS_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PYR_ASF_HM_LHKS.Validating
        Call Me.Validate_PYR_ASF_HM_LHKS()
    End Sub

    ''' <summary>
    ''' The end date is checked only when the duration text starts with "88". It must be a valid
    ''' date not before the start, and an equal date is allowed. For any other duration it is
    ''' accepted as it stands.
    ''' </summary>
    Private Function Validate_PYR_ASF_HM_LHKS() As Boolean
        Validate_PYR_ASF_HM_LHKS = False

        lblStatus.Text = ""

        If Mid(Me.cmb_PYR_ASF_DIARK.Text.Trim(), 1, 2) = "88" Then

            If check_date(Me.txt_PYR_ASF_HM_LHKS.MyText) = False Then
                lblStatus.Text = "Λάθος Ημερομηνία Λήξης Ασφαλιστηρίου!"
                Exit Function
            End If
            If CTOS(txt_PYR_ASF_HM_LHKS.MyText) < CTOS(txt_PYR_ASF_HM_ENARKS.MyText) Then
                lblStatus.Text = "Λάθος Σχέσης Ημερομηνίας Λήξης-Έναρξης Ασφαλιστηρίου !"
                Exit Function
            End If

        End If

        ' Called with duration 0 on every path that passes the checks, including durations other
        ' than "88".
        Call Me.Calculate_HM_LHKSHS(0, tmpmeres, tmpet_mer)   'ΕΔΩ ΚΑΛΕΙΤΑΙ ΓΙΑ ΥΠΟΛΟΓΙΣΜΟ ΩΡΩΝ

        Validate_PYR_ASF_HM_LHKS = True
    End Function

#End Region

End Class
