' Manages the term and pricing of an insurance quote form. Picking a duration code computes the
' end date from the start date with Calculate_HM_LHKSHS, which also leaves the elapsed period and
' its unit in tmpmeres and tmpet_mer. Timol_All_Asfal passes the duration and both dates to five
' insured panels and prices each one. It then reprices panel 1 for the premium waiver and shows
' yearly, half-yearly, quarterly and monthly totals. init_details resets the form and loads the
' agent codes for the licence, which in turn fills the agent name label.
Option Strict Off
Option Explicit On
Imports ADODB
Partial Public Class frm_YGEIASYNTOMH_NEW
    Inherits System.Windows.Forms.Form


    Private Sub cmb_PYR_ASF_DIARK_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_PYR_ASF_DIARK.SelectedIndexChanged
        ' Changes raised while details are being loaded are ignored, so a loaded end date is not
        ' overwritten.
        If EventWasRaisedByLoadDetails = True Then Exit Sub
        ' Only the first two characters of the combo text matter, read as a number of months. Code
        ' 88 uses six months for a starting end date but leaves the field editable, while each
        ' fixed code locks it. Any other code leaves the end date and the ByRef values unchanged.
        If Mid(cmb_PYR_ASF_DIARK.Text.Trim, 1, 2) = "88" Then
            ' tmpmeres and tmpet_mer are passed ByRef and receive the elapsed months or days and
            ' their divisor.
            txt_PYR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(6, tmpmeres, tmpet_mer))
            txt_PYR_ASF_HM_LHKS.Enabled = True
        Else
            If Mid(cmb_PYR_ASF_DIARK.Text.Trim, 1, 2) = "01" Then
                txt_PYR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(1, tmpmeres, tmpet_mer))
                txt_PYR_ASF_HM_LHKS.Enabled = False
            ElseIf Mid(cmb_PYR_ASF_DIARK.Text.Trim, 1, 2) = "02" Then
                txt_PYR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(2, tmpmeres, tmpet_mer))
                txt_PYR_ASF_HM_LHKS.Enabled = False
            ElseIf Mid(cmb_PYR_ASF_DIARK.Text.Trim, 1, 2) = "03" Then
                txt_PYR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(3, tmpmeres, tmpet_mer))
                txt_PYR_ASF_HM_LHKS.Enabled = False
            ElseIf Mid(cmb_PYR_ASF_DIARK.Text.Trim, 1, 2) = "04" Then
                txt_PYR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(4, tmpmeres, tmpet_mer))
                txt_PYR_ASF_HM_LHKS.Enabled = False
            ElseIf Mid(cmb_PYR_ASF_DIARK.Text.Trim, 1, 2) = "06" Then
                txt_PYR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(6, tmpmeres, tmpet_mer))
                txt_PYR_ASF_HM_LHKS.Enabled = False
            ElseIf Mid(cmb_PYR_ASF_DIARK.Text.Trim, 1, 2) = "12" Then
                txt_PYR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(12, tmpmeres, tmpet_mer))
                txt_PYR_ASF_HM_LHKS.Enabled = False
            End If
        End If
    End Sub


    Private Sub cmdf4_click()
        Dim tmpctrl As String

        ' lastactivectrl is the control that last had focus before the toolbar command; F4 is
        ' acted on only for the customer code field.
        tmpctrl = lastactivectrl.Name

        If tmpctrl = txt_PEL_CIF.Name Then txt_PEL_CIF_F4Pressed()

        ' Focus is returned only when the control is enabled and visible; otherwise it stays where
        ' it is.
        If lastactivectrl.Enabled = True And lastactivectrl.Visible = True Then lastactivectrl.Focus()

    End Sub

    Private Sub cmdf8_click()
        Dim tmpctrl As String

        tmpctrl = lastactivectrl.Name

        ' F8 has no field-specific action here and only restores focus.
        If lastactivectrl.Enabled = True And lastactivectrl.Visible = True Then lastactivectrl.Focus()

    End Sub
    Private Sub Load_Praktores()
        Dim rsASF As New ADODB.Recordset
        With rsASF

            ' A client-side, read-only, forward-only cursor is enough because the rows are read
            ' once into the combo.
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            ' The licence code is normalised through CDec, Str and Trim, so "0123" becomes 123,
            ' then " 123", then "123", and leading zeros are dropped before matching PRAKT_ID.
            .Open("SELECT * FROM PRAKTORESB " & _
                "                       WHERE PRAKT_ID = '" & Trim(Str(CDec(LicParameters.ASFCODE))) & "' ORDER BY PRAKT_ID ASC, PRAKT_CODE ASC " & _
                "           ")

            cmb_CAR_ASF_PRA_CIF.Items.Clear()

            Do While .EOF = False

                cmb_CAR_ASF_PRA_CIF.Items.Add(.Fields("PRAKT_CODE").Value)
                .MoveNext()
            Loop

            .Close()
            ' Selecting the first code raises SelectedIndexChanged, which fills the agent name;
            ' with no rows the combo stays empty and no name is looked up.
            If cmb_CAR_ASF_PRA_CIF.Items.Count > 0 Then cmb_CAR_ASF_PRA_CIF.SelectedIndex = 0
        End With
        rsASF = Nothing

    End Sub

    Private Sub cmb_CAR_ASF_PRA_CIF_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_CAR_ASF_PRA_CIF.SelectedIndexChanged
        Dim tmp_praknom As String

        lblPraOnom.Text = ""

        ' The name is looked up by the trimmed selected code and comes back through tmp_praknom
        ' into the cleared label.
        get_praktora(Trim(cmb_CAR_ASF_PRA_CIF.Items(cmb_CAR_ASF_PRA_CIF.SelectedIndex)), tmp_praknom)

        lblPraOnom.Text = tmp_praknom
    End Sub

    ''' <summary>
    ''' Pricing goes ahead only when this returns True, which at present depends solely on
    ''' Validate_PYR_ASF_HM_ENARKS.
    ''' </summary>
    Private Function Validations_ForTimologisi() As Boolean

        '--------------------------------------------------------------------------------------------------------
        'validations startdate - enddate
        '--------------------------------------------------------------------------------------------------------
        If Me.Validate_PYR_ASF_HM_ENARKS() = False Then
            Validations_ForTimologisi = False
            Exit Function
        Else
            Validations_ForTimologisi = True
        End If

    End Function
    ''' <summary>
    ''' Returns an end date as a yyyymmdd string and writes the elapsed period into meres and its
    ''' unit into et_mer: 12 when counted in months, 365 or 366 when counted in days. With Duration
    ''' 0 the end date is read from the end date box instead of computed. The start date is always
    ''' read from txt_PYR_ASF_HM_ENARKS.
    ''' </summary>
    Private Function Calculate_HM_LHKSHS(Optional ByRef Duration As Short = 0, Optional ByRef meres As Short = 0, Optional ByRef et_mer As Short = 0) As String
        Dim hm_lhkshs As String
        Dim month_end, year_end As Decimal
        Dim day_end As Short

        Dim tmp_p As Short
        Dim tmpDaysInMonth As Integer

        If Duration <> 0 Then
            hm_lhkshs = ""
            ' year_end first holds a month count, year*12 + month + Duration; for June 2023 plus
            ' 12 that is 24276 + 6 + 12 = 24294.
            year_end = CDec(Mid$(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 1, 4))
            year_end = year_end * 12
            year_end = year_end + CDec(Mid$(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 5, 2))
            year_end = year_end + Duration
            tmp_p = year_end
            year_end = (year_end / 12)

            ' A multiple of 12 means December of the year before: June 2023 plus 6 gives 24288,
            ' and 24288/12 = 2024, so the end is 2023-12.
            If tmp_p Mod 12 = 0 Then
                year_end = year_end - 1
                month_end = 12
            Else
                ' Otherwise the month is what remains after the whole years: 24294/12 = 2024.5,
                ' Int gives 2024, and 24294 - 24288 = 6, so June 2024.
                month_end = STRZERO(Str(Int(year_end)), 4, "")
                month_end = month_end * 12
                month_end = tmp_p - month_end
            End If

            ' day_end starts as the length of the end month, and February uses a plain
            ' divisible-by-4 test.
            If month_end = 2 Then
                day_end = IIf(Int(year_end) Mod 4 = 0, 29, 28)
            Else
                day_end = IIf(month_end = 4 Or month_end = 6 Or month_end = 9 Or month_end = 11, 30, 31)
            End If

            '-------- kentrizo tin imera enarksis --------------------
            tmpDaysInMonth = DateTime.DaysInMonth(CDec(Trim(Mid(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 1, 4))), CDec(Trim(Mid(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 5, 2))))

            ' A start on the last day of its month ends on the last day of the end month, so
            ' 2023-04-30 plus 1 gives 2023-05-31. Otherwise the start day is kept, capped at the
            ' end month's length, so 2023-01-31 plus 1 gives 2023-02-28.
            If tmpDaysInMonth = CDec(Trim(Mid(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 7, 2))) Then
                '-------- ean i enarksi ginei sto teleutaio imero tou minos (28,29, 30, i 31 analoga)
                '			«	o en logo minas	ginei sto teleutaio imero tou minos
                Select Case month_end
                    Case 1, 3, 5, 7, 8, 10, 12
                        day_end = 31
                    Case 4, 6, 9, 11
                        day_end = 30
                    Case 2
                        day_end = IIf(Int(year_end) Mod 4 = 0, 29, 28)
                End Select
            ElseIf day_end > CDec(Trim(Mid(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 7, 2))) Then
                day_end = CDec(Trim(Mid(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 7, 2)))
            End If

            ' Each part is zero-padded so that positions 1-4, 5-6 and 7-8 hold year, month and
            ' day, as the date arithmetic here expects.
            hm_lhkshs = STRZERO(Str(Int(year_end)), 4, "") & STRZERO(Str(month_end), 2, "") & STRZERO(day_end, 2, "")

            ' When the end day equals the start day the period counts in whole months, so
            ' 2023-01-15 to 2023-07-15 gives meres 6 and et_mer 12. Otherwise it counts in days
            ' through Date_Diff, over 366 when the start year divides by 4 and over 365 otherwise.
            If CDec(Mid(hm_lhkshs, 7, 2)) = CDec(Mid(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 7, 2)) Then
                '--- apo 15 enarksis sta 15 liksis meres =360, eti kainourgio kalyptei mesa
                '--- ama liksis stis 28-29-30 toutes defteres tote paei meta kai tin epomeni 1-31 miso mhna
                year_end = CDec(Mid$(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 1, 4))
                year_end = year_end * 12
                year_end = year_end + CDec(Mid$(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 5, 2))
                meres = (CDec(Mid$(hm_lhkshs, 1, 4)))
                meres = (meres * 12)
                meres = meres + (CDec(Mid$(hm_lhkshs, 5, 2)))
                meres = meres - (year_end)
                et_mer = 12
            Else
                tmp_p = CDec(Mid$(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 1, 4))
                If tmp_p Mod 4 = 0 Then
                    et_mer = 366
                Else
                    et_mer = 365
                End If
                meres = (Date_Diff(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), hm_lhkshs))
            End If
        Else
            ' With no duration the end date typed by the user is kept, and only meres and et_mer
            ' are worked out, by the same rules as above.
            hm_lhkshs = CTOS(txt_PYR_ASF_HM_LHKS.MyText)

            If CDec(Mid$(hm_lhkshs, 7, 2)) = CDec(Mid$(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 7, 2)) Then
                '--- apo 15 enarksis sta 15 liksis meres =360, eti kainourgio kalyptei mesa
                '--- ama liksis stis 28-29-30 toutes defteres tote paei meta kai tin epomeni 1-31 miso mhna
                year_end = CDec(Mid$(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 1, 4))
                year_end = year_end * 12
                year_end = year_end + CDec(Mid$(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 5, 2))
                meres = (CDec(Mid$(hm_lhkshs, 1, 4)))
                meres = (meres * 12)
                meres = meres + (CDec(Mid$(hm_lhkshs, 5, 2)))
                meres = meres - (year_end)
                et_mer = 12
            Else
                tmp_p = CDec(Mid$(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), 1, 4))

                If tmp_p Mod 4 = 0 Then
                    et_mer = 366
                Else
                    et_mer = 365
                End If
                meres = (Date_Diff(CTOS(txt_PYR_ASF_HM_ENARKS.MyText), hm_lhkshs))
            End If
        End If

        Calculate_HM_LHKSHS = hm_lhkshs

    End Function

    Private Sub cmdFULLPROTASH_Click(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.C1Command.ClickEventArgs) Handles cmdFULLPROTASH.Click

        ' Removing and re-adding the page puts it last among the tabs before it is selected.
        tabMASTER.TabPages.Remove(tab_PYR_ASF_LOIPA)
        tabMASTER.TabPages.Add(tab_PYR_ASF_LOIPA)
        tabMASTER.SelectedTab = tab_PYR_ASF_LOIPA
    End Sub
    Private Sub cmdNEW_Click(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.C1Command.ClickEventArgs) Handles cmdNEW.Click
        init_details()
    End Sub
    Private Sub init_details()

        '--- fortosi praktoron 
        Load_Praktores()

        lblPROSFID.Text = "0"
        lblPROTID.Text = "0"
        txt_PEL_CIF.MyText = "0"

        lbl_PYR_ASF_OLIKA_ETHS.Text = ""
        lbl_PYR_ASF_OLIKA_EKSAM.Text = ""
        lbl_PYR_ASF_OLIKA_MHN.Text = ""
        lbl_PYR_ASF_OLIKA_TRIM.Text = ""
        lbl_PYR_ASF_OXHM_KATHARA.Text = ""

        cmb_PYR_ASF_DIARK.Focus()
        tabMASTER.SelectedTab = tab_PYR_ASF_ASF1

        txt_PEL_EPON.MyText = ""
        txt_PEL_ONOM.MyText = ""
        txt_PEL_ODOS.MyText = ""
        txt_PEL_ODARI.MyText = ""
        txt_PEL_POLIS.MyText = ""
        txt_PEL_PERIOX.MyText = ""
        txt_PEL_TAXKO.MyText = ""
        txt_PEL_AFM.MyText = ""
        txt_PEL_ADT.MyText = ""
        txt_PEL_DOY_ONOM.MyText = ""
        txt_PEL_THLEF.MyText = ""

        ' Each insured panel is reset with its own number, 1 to 5, the same numbers
        ' Timol_All_Asfal passes when pricing.
        Frm_YGEIA_ASF1.init_details(1)
        Frm_YGEIA_ASF2.init_details(2)
        Frm_YGEIA_ASF3.init_details(3)
        Frm_YGEIA_ASF4.init_details(4)
        Frm_YGEIA_ASF5.init_details(5)


    End Sub

    ''' <summary>
    ''' Both buttons price without saving report rows.
    ''' </summary>
    Private Sub cmdArrangeKalypseis_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdArrangeKalypseis.Click, cmdC1Ypol.Click

        Timol_All_Asfal(False)

        Try
            ' Warns, without blocking, when a nonzero yearly total is under 50. A failed pricing
            ' leaves 0, which gives no warning, and a text that does not convert skips the warning
            ' through the empty Catch.
            If CDec(lbl_PYR_ASF_OLIKA_ETHS.Text) <> 0 AndAlso CDec(lbl_PYR_ASF_OLIKA_ETHS.Text) < 50 Then
                MessageBox.Show("Προσοχή! Το συνολικό ετήσιο ασφάλιστρο του συμβολαίου δεν μπορεί να είναι μικρότερο από 50 ευρώ !", "ΕΛΑΧΙΣΤΟ ΑΣΦΑΛΙΣΤΡΟ", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Prices the five insured (each panel's Timologisi_OK, with the quote's current duration and dates),
    ''' then the waiver of premium of panel 1 on the yearly total of all insured, and shows the totals
    ''' per payment period. With SaveData each panel writes its report rows afresh, numbered 1 to 5.
    ''' Returns False, with zero totals, when the dates or one insured fail the checks.
    ''' </summary>
    Private Function Timol_All_Asfal(ByVal SaveData As Boolean) As Boolean
        Dim Panels() As CYDALIO.frm_YGEIA_ASF = {Frm_YGEIA_ASF1, Frm_YGEIA_ASF2, Frm_YGEIA_ASF3, Frm_YGEIA_ASF4, Frm_YGEIA_ASF5}
        Dim Tabs() As C1.Win.C1Command.C1DockingTabPage = {tab_PYR_ASF_ASF1, tab_PYR_ASF_ASF2, tab_PYR_ASF_ASF3, tab_PYR_ASF_ASF4, tab_PYR_ASF_ASF5}
        Dim TotalOlika, TotalKathara, Apa As Decimal
        Dim i As Short

        lbl_PYR_ASF_OLIKA_ETHS.Text = "0" : lbl_PYR_ASF_OLIKA_EKSAM.Text = "0"
        lbl_PYR_ASF_OLIKA_MHN.Text = "0" : lbl_PYR_ASF_OLIKA_TRIM.Text = "0" : lbl_PYR_ASF_OXHM_KATHARA.Text = "0"
        If Not Validations_ForTimologisi() Then Return False

        If SaveData Then
            Dim rs As New ADODB.Recordset
            rs.ActiveConnection = connSERVER
            ' Both report tables are emptied in full, with no filter, before the panels write
            ' their rows; each DELETE runs through Recordset.Open.
            rs.Open("DELETE  * FROM  YGEIA_REP_ASFALIZOMENOI  ")
            rs.Open("DELETE  * FROM  YGEIA_REP_ASF_KALYPSEIS  ")
        End If

        For i = 0 To 4
            ' Every panel gets the number in the first two characters of the duration code, so
            ' code 88 passes 88 here, not the six months used for the end date.
            Panels(i).UsrDiarkeia = CShort(CDec(Mid(Me.cmb_PYR_ASF_DIARK.Text.Trim(), 1, 2)))
            Panels(i).UsrHmEnarks = CTOS(Me.txt_PYR_ASF_HM_ENARKS.MyText)
            Panels(i).UsrHmLhks = CTOS(Me.txt_PYR_ASF_HM_LHKS.MyText)
            ' The first panel that fails stops the loop and its tab is shown; with SaveData, rows
            ' already written by earlier panels remain.
            If Not Panels(i).Timologisi_OK(i + 1, SaveData, False) Then
                tabMASTER.SelectedTab = Tabs(i)
                Return False
            End If
            TotalOlika = TotalOlika + CDec(Panels(i).lbl_PYR_ASF_OXHM_OLIKA.Text)
            TotalKathara = TotalKathara + CDec(Panels(i).lbl_PYR_ASF_OXHM_KATHARA.Text)
        Next

        ' ΑΠΑΛΛΑΓΗ ΠΛΗΡΩΜΗΣ ΑΣΦΑΛΙΣΤΡΩΝ: insured capital is the yearly premium of all insured.
        If Frm_YGEIA_ASF1.chk_APA1_YGEIA.Checked Then
            ' Apa keeps panel 1's first total so it can be swapped for the repriced one. Panel 1's
            ' net is taken out now, and the new net is added back after repricing.
            Apa = CDec(Frm_YGEIA_ASF1.lbl_PYR_ASF_OXHM_OLIKA.Text)
            TotalKathara = TotalKathara - CDec(Frm_YGEIA_ASF1.lbl_PYR_ASF_OXHM_KATHARA.Text)
            Frm_YGEIA_ASF1.UsrKefalAPA = TotalOlika
            If Not Frm_YGEIA_ASF1.Timologisi_OK(1, SaveData, True) Then
                tabMASTER.SelectedTab = Tabs(0)
                Return False
            End If
            ' For example, if the panels total 100 and 200, the waiver capital is 300; if panel 1
            ' reprices to 130, the total becomes 300 - 100 + 130 = 330.
            TotalOlika = TotalOlika - Apa + CDec(Frm_YGEIA_ASF1.lbl_PYR_ASF_OXHM_OLIKA.Text)
            TotalKathara = TotalKathara + CDec(Frm_YGEIA_ASF1.lbl_PYR_ASF_OXHM_KATHARA.Text)
        End If

        lbl_PYR_ASF_OLIKA_ETHS.Text = number_format(TotalOlika, 2, 14, 1)
        ' The periodic figures are plain divisions of the yearly total, so 330 gives 165, 82.50
        ' and 27.50.
        lbl_PYR_ASF_OLIKA_EKSAM.Text = number_format(TotalOlika / 2, 2, 14, 1)
        lbl_PYR_ASF_OLIKA_TRIM.Text = number_format(TotalOlika / 4, 2, 14, 1)
        lbl_PYR_ASF_OLIKA_MHN.Text = number_format(TotalOlika / 12, 2, 14, 1)
        lbl_PYR_ASF_OXHM_KATHARA.Text = number_format(TotalKathara, 2, 14, 1)
        Return True
    End Function

End Class
