' Checks and normalises the vehicle fields on this form, reads capital amounts against coverage
' limits, checks required coverages against the database, and fills several combo boxes from
' connSERVER. Each Validating handler calls a matching Validate_* function, which clears lblStatus
' first and writes a message there when it rejects the input. The handlers ignore the returned
' Boolean and never set e.Cancel, so focus can leave a rejected field. Most edits and date checks
' call Arrange_Kalypseis and then Calculate_Asf, always in that order, but only when chk_AUT_CALC
' is ticked.
Option Strict Off
Option Explicit On
Imports ADODB
Partial Public Class frm_SYNTOMH_NEW
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Rejects the date in txt_CAR_ASF_HM_ADEIAS if it cannot be parsed, is later than
    ''' PROT_COMMON.Todays_Date, is earlier than the birth date, or falls fewer than 16 calendar
    ''' years after the birth year. The recalculation runs only on the accepted paths.
    ''' </summary>
    Private Function Validate_CAR_ASF_HM_ADEIAS() As Boolean
        Me.lblStatus.Text = ""
        ' CTOS returning "00000000" is treated as an empty date. It is accepted without the other
        ' checks and still triggers recalculation.
        If DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ADEIAS.MyText) = "00000000" Then
            Validate_CAR_ASF_HM_ADEIAS = True
            If (chk_AUT_CALC.Checked = True) Then
                Arrange_Kalypseis()
                Call Calculate_Asf()
            End If
            Exit Function
        ElseIf DATE_FUNCTIONS.check_date(txt_CAR_ASF_HM_ADEIAS.MyText) = False Then
            Me.lblStatus.Text = "Λάθος Ημερομηνία Αδείας!"
            Validate_CAR_ASF_HM_ADEIAS = False
            Exit Function
        ElseIf DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ADEIAS.MyText) > PROT_COMMON.Todays_Date Then
            Me.lblStatus.Text = "Λάθος Σχέσης Ημερομηνία Αδείας-Σημερινής Ημερομηνίας!"
            Validate_CAR_ASF_HM_ADEIAS = False
            Exit Function
        ElseIf DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ADEIAS.MyText) < DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_GENN.MyText) Then
            Me.lblStatus.Text = "Λάθος Σχέσης Ημερομηνία Αδείας-Γέννησης!"
            Validate_CAR_ASF_HM_ADEIAS = False
            Exit Function
        ElseIf CDec(Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ADEIAS.MyText), 1, 4)) - CDec(Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_GENN.MyText), 1, 4)) < 16 Then
            Me.lblStatus.Text = "Λάθος Σχέσης Ημερομηνία Αδείας-Γέννησης!"
            Validate_CAR_ASF_HM_ADEIAS = False
            Exit Function
        End If
        Validate_CAR_ASF_HM_ADEIAS = True
        If (chk_AUT_CALC.Checked = True) Then
            Arrange_Kalypseis()
            Call Calculate_Asf()
        End If
    End Function

    ''' <summary>
    ''' Runs when the field loses focus. The result is discarded, so the call serves only for the
    ''' normalisation it performs on the text.
    ''' </summary>
    Private Sub txt_CAR_ASF_OXHM_ARITH_KYKL_Validate(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_ARITH_KYKL.Validating
        Call Validate_CAR_ASF_OXHM_ARITH_KYKL()
    End Sub
    ''' <summary>
    ''' Returns True on every path. Its only effect is the text rewrite below.
    ''' </summary>
    Private Function Validate_CAR_ASF_OXHM_ARITH_KYKL() As Boolean
        Me.lblStatus.Text = ""
        If Trim(txt_CAR_ASF_ARITH_KYKL.MyText) = "" Then
            Validate_CAR_ASF_OXHM_ARITH_KYKL = True
        End If
        ' The box text is replaced by whatever COLLATING_SEQUENCE.MAZEMA_STRING returns for it,
        ' including when the text is blank.
        txt_CAR_ASF_ARITH_KYKL.MyText = COLLATING_SEQUENCE.MAZEMA_STRING(txt_CAR_ASF_ARITH_KYKL.MyText)
        Validate_CAR_ASF_OXHM_ARITH_KYKL = True
    End Function

    ''' <summary>
    ''' A blank box is reset to 0, with Option Strict Off converting the number to text, and focus
    ''' is returned to it. This keeps the CDec call in Validate_CAR_ASF_PROTO_ETOS supplied with a
    ''' number.
    ''' </summary>
    Private Sub txt_CAR_ASF_PROTO_ETOS_Text_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_CAR_ASF_PROTO_ETOS.Text_Changed
        If txt_CAR_ASF_PROTO_ETOS.MyText.Trim = "" Then
            txt_CAR_ASF_PROTO_ETOS.MyText = 0
            txt_CAR_ASF_PROTO_ETOS.Focus()
        End If
        If (chk_AUT_CALC.Checked = True) Then
            Arrange_Kalypseis()
            Call Calculate_Asf()
        End If
    End Sub
    Private Sub txt_CAR_ASF_PROTO_ETOS_Validate(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_PROTO_ETOS.Validating
        Call Validate_CAR_ASF_PROTO_ETOS()
    End Sub
    ''' <summary>
    ''' Zero means "not entered" and is accepted. Any other year must lie between 1910 and the
    ''' current year inclusive, because the upper test is a strict greater-than.
    ''' </summary>
    Private Function Validate_CAR_ASF_PROTO_ETOS() As Boolean
        Me.lblStatus.Text = ""
        If CDec(txt_CAR_ASF_PROTO_ETOS.MyText) = 0 Then
            Validate_CAR_ASF_PROTO_ETOS = True
        ElseIf CDec(txt_CAR_ASF_PROTO_ETOS.MyText) < 1910 Then
            Me.lblStatus.Text = "Παρακαλώ εισάγεται έγκυρο Έτος Κατασκευής του οχήματος!"
            Validate_CAR_ASF_PROTO_ETOS = False
        ElseIf CDec(txt_CAR_ASF_PROTO_ETOS.MyText) > CDec(NUMERIC_FUNCTIONS.STRZERO(Year(Date.Now), 4, "")) Then
            Me.lblStatus.Text = "Το Έτος Κατασκευής του οχήματος πρέπει να είναι μικρότερο του τρέχοντος έτους!"
            Validate_CAR_ASF_PROTO_ETOS = False
        Else
            Validate_CAR_ASF_PROTO_ETOS = True
        End If
    End Function

    Private Sub txt_CAR_ASF_COMM_VALUE_Validate(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_COMM_VALUE.Validating
        Call Validate_CAR_ASF_COMM_VALUE()
    End Sub
    ''' <summary>
    ''' A nonzero commercial value is copied into txt_CAR_ASF_KEFAL. This is the capital that
    ''' ValidateASF_KEF and ValidateChangeASF_KEF later read. A zero value leaves the capital as it
    ''' was.
    ''' </summary>
    Private Function Validate_CAR_ASF_COMM_VALUE() As Boolean
        Me.lblStatus.Text = ""

        If txt_CAR_ASF_COMM_VALUE.MyValue = 0 Then
            Validate_CAR_ASF_COMM_VALUE = True
        Else
            txt_CAR_ASF_KEFAL.MyValue = txt_CAR_ASF_COMM_VALUE.MyValue
            Validate_CAR_ASF_COMM_VALUE = True
        End If
    End Function

    Private Sub txt_CAR_ASF_MARKA_Validate(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_MARKA.Validating
        Call Validate_CAR_ASF_MARKA()
    End Sub
    ''' <summary>
    ''' Accepts any text, blank or not. Its only effect is clearing lblStatus.
    ''' </summary>
    Private Function Validate_CAR_ASF_MARKA() As Boolean
        Me.lblStatus.Text = ""
        If Trim(txt_CAR_ASF_MARKA.MyText) = "" Then
            Validate_CAR_ASF_MARKA = True
        Else
            Validate_CAR_ASF_MARKA = True
        End If
    End Function

    ''' <summary>
    ''' Same reset-to-0 and recalculation pattern as the year field, applied to the seats box.
    ''' </summary>
    Private Sub txt_CAR_ASF_OXHM_THESEIS_Text_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_CAR_ASF_THESEIS.Text_Changed
        If txt_CAR_ASF_THESEIS.MyText.Trim = "" Then
            txt_CAR_ASF_THESEIS.MyText = 0
            txt_CAR_ASF_THESEIS.Focus()
        End If
        If (chk_AUT_CALC.Checked = True) Then
            Arrange_Kalypseis()
            Call Calculate_Asf()
        End If
    End Sub
    Private Sub txt_CAR_ASF_THESEIS_Validate(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_THESEIS.Validating
        Call Validate_CAR_ASF_THESEIS()
    End Sub
    ''' <summary>
    ''' Both branches accept the value, so only a non-numeric text, which CDec cannot convert, stops
    ''' it from returning True.
    ''' </summary>
    Private Function Validate_CAR_ASF_THESEIS() As Boolean
        Me.lblStatus.Text = ""

        If CDec(txt_CAR_ASF_THESEIS.MyText) = 0 Then
            Validate_CAR_ASF_THESEIS = True
        Else
            Validate_CAR_ASF_THESEIS = True
        End If
    End Function

    ''' <summary>
    ''' Same reset-to-0 and recalculation pattern, applied to the engine-capacity box.
    ''' </summary>
    Private Sub txt_CAR_ASF_OXHM_KYB_Text_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_CAR_ASF_KYB.Text_Changed
        If txt_CAR_ASF_KYB.MyText.Trim = "" Then
            txt_CAR_ASF_KYB.MyText = 0
            txt_CAR_ASF_KYB.Focus()
        End If
        If (chk_AUT_CALC.Checked = True) Then
            Arrange_Kalypseis()
            Call Calculate_Asf()
        End If
    End Sub
    Private Sub txt_CAR_ASF_OXHM_KYB_Validate(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_KYB.Validating
        Call Validate_CAR_ASF_OXHM_KYB()
    End Sub
    ''' <summary>
    ''' A nonzero capacity is accepted. When My_ASFYSAE equals 1029, the capacity is also used to
    ''' fill txt_CAR_ASF_IPPOI.
    ''' </summary>
    Private Function Validate_CAR_ASF_OXHM_KYB() As Boolean
        Me.lblStatus.Text = ""

        If CDec(txt_CAR_ASF_KYB.MyText) = 0 Then
            Validate_CAR_ASF_OXHM_KYB = True
        Else
            If My_ASFYSAE = 1029 Then
                ' Horsepower is set to capacity × 7 / 1000, rounded. For example, 1600 gives 11.2,
                ' which becomes 11. Math.Round on a Decimal rounds halves to even, so 1500 gives
                ' 10.5, which becomes 10. Trim removes the leading space that Str puts before
                ' positive numbers.
                txt_CAR_ASF_IPPOI.MyText = Trim(Str(Math.Round((CDec(txt_CAR_ASF_KYB.MyText) * 7) / 1000)))
            End If
            Validate_CAR_ASF_OXHM_KYB = True
        End If
    End Function

    Private Sub txt_CAR_ASF_OXHM_MODEL_Validate(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_MODEL.Validating
        Call Validate_CAR_ASF_MODEL()
    End Sub
    ''' <summary>
    ''' Accepts any model text. Its only effect is clearing lblStatus.
    ''' </summary>
    Private Function Validate_CAR_ASF_MODEL() As Boolean
        Me.lblStatus.Text = ""
        If Trim(txt_CAR_ASF_MODEL.MyText) = "" Then
            Validate_CAR_ASF_MODEL = True
        Else
            Validate_CAR_ASF_MODEL = True
        End If
    End Function

    ''' <summary>
    ''' Same reset-to-0 and recalculation pattern, applied to the horsepower box.
    ''' </summary>
    Private Sub txt_CAR_ASF_OXHM_IPPOI_Text_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_CAR_ASF_IPPOI.Text_Changed
        If txt_CAR_ASF_IPPOI.MyText.Trim = "" Then
            txt_CAR_ASF_IPPOI.MyText = 0
            txt_CAR_ASF_IPPOI.Focus()
        End If
        If (chk_AUT_CALC.Checked = True) Then
            Arrange_Kalypseis()
            Call Calculate_Asf()
        End If
    End Sub
    Private Sub txt_CAR_ASF_OXHM_IPPOI_Validate(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_CAR_ASF_IPPOI.Validating
        Call Validate_CAR_ASF_OXHM_IPPOI()
    End Sub
    ''' <summary>
    ''' Accepts every numeric value, zero included.
    ''' </summary>
    Private Function Validate_CAR_ASF_OXHM_IPPOI() As Boolean
        Me.lblStatus.Text = ""

        If CDec(txt_CAR_ASF_IPPOI.MyText) = 0 Then
            Validate_CAR_ASF_OXHM_IPPOI = True
        Else
            Validate_CAR_ASF_OXHM_IPPOI = True
        End If
    End Function

    ''' <summary>
    ''' Decides which capital to use for a coverage and returns it through KALYPS_SELECTED_KEF. The
    ''' checks apply only while KalypsMeKef is True; otherwise any amount, zero included, is passed
    ''' straight through. A zero capital is refused. A min or max of 0 means that bound is not
    ''' checked. The minimum is tested before the maximum.
    ''' </summary>
    Private Function ValidateASF_KEF(ByVal KALYPS_AUTKEF As Long, ByVal KALYPS_MINKEF As Long, ByVal KALYPS_MAXKEF As Long, ByRef KALYPS_SELECTED_KEF As Long) As Boolean
        If KalypsMeKef Then
            If txt_CAR_ASF_KEFAL.MyValue = 0 Then
                MsgBox("Η ΚΑΛΥΨΗ ΕΧΕΙ ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!", MsgBoxStyle.Information, "ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ")
                ValidateASF_KEF = False
                Exit Function
            End If
            If KALYPS_MINKEF <> 0 AndAlso txt_CAR_ASF_KEFAL.MyValue < KALYPS_MINKEF Then
                Dim msgAnswer As System.Windows.Forms.DialogResult = MsgBox("ΤΟ ΠΟΣΟ ΕΙΝΑΙ ΜΙΚΡΟΤΕΡΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" _
                & Chr(13) & Chr(10) & "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & NUMERIC_FUNCTIONS.number_format(KALYPS_MINKEF, 0, 10, 1), _
                MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ!")
                ' Answering Yes substitutes the limit; for example, min 5000 and entered 3000
                ' returns True with 5000 selected. Answering No returns False. The text box itself
                ' is not changed, only the ByRef output.
                If msgAnswer = System.Windows.Forms.DialogResult.Yes Then
                    KALYPS_SELECTED_KEF = KALYPS_MINKEF
                    ValidateASF_KEF = True
                Else
                    ValidateASF_KEF = False
                End If
                Exit Function
            End If
            If KALYPS_MAXKEF <> 0 AndAlso txt_CAR_ASF_KEFAL.MyValue > KALYPS_MAXKEF Then
                Dim msgAnswer As System.Windows.Forms.DialogResult = MsgBox("ΤΟ ΠΟΣΟ ΥΠΕΡΒΑΙΝΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" _
                & Chr(13) & Chr(10) & "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & NUMERIC_FUNCTIONS.number_format(KALYPS_MAXKEF, 0, 10, 1), _
                MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ!")
                If msgAnswer = System.Windows.Forms.DialogResult.Yes Then
                    KALYPS_SELECTED_KEF = KALYPS_MAXKEF
                    ValidateASF_KEF = True
                Else
                    ValidateASF_KEF = False
                End If
                Exit Function
            End If
        End If
        ' CLng rounds a fractional amount half to even. For example, 1234.5 gives 1234 and 1235.5
        ' gives 1236.
        KALYPS_SELECTED_KEF = CLng(txt_CAR_ASF_KEFAL.MyValue)
        ValidateASF_KEF = True
    End Function

    ''' <summary>
    ''' Same decision as ValidateASF_KEF, step for step, but it is gated by ChangeKalypsMeKef
    ''' instead of KalypsMeKef.
    ''' </summary>
    Private Function ValidateChangeASF_KEF(ByVal KALYPS_AUTKEF As Long, ByVal KALYPS_MINKEF As Long, ByVal KALYPS_MAXKEF As Long, ByRef KALYPS_SELECTED_KEF As Long) As Boolean
        If ChangeKalypsMeKef Then
            If txt_CAR_ASF_KEFAL.MyValue = 0 Then
                MsgBox("Η ΚΑΛΥΨΗ ΕΧΕΙ ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!", MsgBoxStyle.Information, "ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!")
                ValidateChangeASF_KEF = False
                Exit Function
            End If
            If KALYPS_MINKEF <> 0 AndAlso txt_CAR_ASF_KEFAL.MyValue < KALYPS_MINKEF Then
                Dim msgAnswer As System.Windows.Forms.DialogResult = MsgBox("ΤΟ ΠΟΣΟ ΕΙΝΑΙ ΜΙΚΡΟΤΕΡΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" _
                & Chr(13) & Chr(10) & "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & NUMERIC_FUNCTIONS.number_format(KALYPS_MINKEF, 0, 10, 1), _
                MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ!")
                If msgAnswer = System.Windows.Forms.DialogResult.Yes Then
                    KALYPS_SELECTED_KEF = KALYPS_MINKEF
                    ValidateChangeASF_KEF = True
                Else
                    ValidateChangeASF_KEF = False
                End If
                Exit Function
            End If
            If KALYPS_MAXKEF <> 0 AndAlso txt_CAR_ASF_KEFAL.MyValue > KALYPS_MAXKEF Then
                Dim msgAnswer As System.Windows.Forms.DialogResult = MsgBox("ΤΟ ΠΟΣΟ ΥΠΕΡΒΑΙΝΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" _
                & Chr(13) & Chr(10) & "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & NUMERIC_FUNCTIONS.number_format(KALYPS_MAXKEF, 0, 10, 1), _
                MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ!")
                If msgAnswer = System.Windows.Forms.DialogResult.Yes Then
                    KALYPS_SELECTED_KEF = KALYPS_MAXKEF
                    ValidateChangeASF_KEF = True
                Else
                    ValidateChangeASF_KEF = False
                End If
                Exit Function
            End If
        End If
        KALYPS_SELECTED_KEF = CLng(txt_CAR_ASF_KEFAL.MyValue)
        ValidateChangeASF_KEF = True
    End Function

    ''' <summary>
    ''' Returns False when the usage resolved from cmb_CAR_ASF_XRH_KEY has no rows in BASXRHA joined
    ''' to BASXRHB. It also returns False when any coverage code listed for that usage matches an
    ''' unchecked item in lvw_CAR_ASF_KALYPS. Codes with no matching list item are ignored.
    ''' </summary>
    Private Function Validate_YPOXR_KALYPS() As Boolean
        Dim XRH_KEY As Short
        Me.lblStatus.Text = ""
        Dim Fakelos_Rs As New ADODB.Recordset
        ' The selected combo item is a fixed-width string, and characters 101 to 110 hold the
        ' usage number. This needs a selected item; SelectedIndex must not be -1.
        Dim SEL_XRH_KEY As Short = CShort(CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10))))
        Dim tmpxrhsh As Short = SEL_XRH_KEY
        Dim tmpper As String = ""
        Dim tmpdiar As Short = 0
        Dim DelikoEtos As String = ""
        Dim tmpend As String = ""
        Dim tmpanap As String = ""
        Dim tmpbasedef As Decimal = 0
        Dim tmpmeres As Short = 0
        Dim tmpet_mer As Short = 0
        Dim tmp_fd As Boolean = False
        ' The query below uses XRH_KEY exactly as it stands after this call. It does not use
        ' SEL_XRH_KEY.
        Call Find_Xrhsh_Details(tmpxrhsh, tmpper, tmpdiar, DelikoEtos, XRH_KEY, tmpend, tmpanap, tmpbasedef, tmpmeres, tmpet_mer, tmp_fd)

        With Fakelos_Rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseServer
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT * FROM BASXRHA, BASXRHB" _
                & "         WHERE BASXRHA_KEY = BASXRHB_KEY" _
                & "        AND   BASXRHA_KEY = " & XRH_KEY & "  ")

            ' No rows means the usage cannot be checked. The function returns False without
            ' writing any status message.
            If .EOF = True Then
                .Close()
                Validate_YPOXR_KALYPS = False
                Exit Function
            ' A forward-only server cursor commonly reports RecordCount as -1, so MoveFirst is
            ' often skipped. That is harmless, because Open already positions the cursor on the
            ' first row.
            ElseIf .RecordCount > 0 Then
                .MoveFirst()
            End If

            Dim tmpctr As Short
            ' Every required coverage row is compared against every list item. The first match
            ' found unchecked ends the check, closing the recordset before returning.
            Do While Not .EOF
                For tmpctr = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                    ' ΕΛΕΓΧΟΣ ΑΝ ΕΙΝΑΙ ΕΠΙΛΕΓΜΕΝΗ !!!
                    If CDec(lvw_CAR_ASF_KALYPS.Items(tmpctr).Text) = .Fields("BASXRHB_KALYPS").Value Then
                        If lvw_CAR_ASF_KALYPS.Items(tmpctr).Checked = False Then
                            Me.lblStatus.Text = "Δεν έχουν συμπερηλιφθεί όλες οι Υποχρεωτικές Καλύψεις για την επιλεγμένη Χρήση!"
                            .Close()
                            Validate_YPOXR_KALYPS = False
                            Exit Function
                        End If
                    End If
                Next tmpctr
                .MoveNext()
            Loop

            .Close()
        End With
        Validate_YPOXR_KALYPS = True
    End Function

    ''' <summary>
    ''' Skipped while EventWasRaisedByLoadDetails is set, so loading stored details does not
    ''' overwrite their end date. The end date is computed only for the button being checked, since
    ''' unchecking the other button also raises this event.
    ''' </summary>
    Private Sub rdb_CAR_ASF_ETHS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb_CAR_ASF_ETHS.CheckedChanged
        If EventWasRaisedByLoadDetails = True Then Exit Sub
        If rdb_CAR_ASF_ETHS.Checked = True Then
            ' Passes 12 where the EKSAM option passes 6. The date field is then disabled so the
            ' computed value cannot be edited. Here tmpmeres and tmpet_mer are members outside
            ' this method, not the locals of the same name in Validate_YPOXR_KALYPS.
            txt_CAR_ASF_HM_LHKS.MyText = DATE_FUNCTIONS.STOC(Calculate_HM_LHKSHS(12, tmpmeres, tmpet_mer))
            txt_CAR_ASF_HM_LHKS.Enabled = False
            If (chk_AUT_CALC.Checked = True) Then
                Arrange_Kalypseis()
                Call Calculate_Asf()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the ETHS handler, with 6 as the first argument to Calculate_HM_LHKSHS.
    ''' </summary>
    Private Sub rdb_CAR_ASF_EKSAM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb_CAR_ASF_EKSAM.CheckedChanged
        If EventWasRaisedByLoadDetails = True Then Exit Sub
        If rdb_CAR_ASF_EKSAM.Checked = True Then
            txt_CAR_ASF_HM_LHKS.MyText = DATE_FUNCTIONS.STOC(Calculate_HM_LHKSHS(6, tmpmeres, tmpet_mer))
            txt_CAR_ASF_HM_LHKS.Enabled = False
            If (chk_AUT_CALC.Checked = True) Then
                Arrange_Kalypseis()
                Call Calculate_Asf()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns focus to lastactivectrl, but only when it is enabled and visible, because WinForms
    ''' will not focus a control otherwise.
    ''' </summary>
    Private Sub cmdf4_click()
        Dim ctrlname As String = lastactivectrl.Name
        If lastactivectrl.Enabled And lastactivectrl.Visible Then
            lastactivectrl.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Fills cmb_CAR_ASF_BM_BATH with the distinct BM_BATH values for the latest BM_ETOS, in
    ''' ascending order. The first query finds that year and the second reuses the same recordset
    ''' after Close.
    ''' </summary>
    Private Sub Load_BM()
        Dim el_em_Rs As New ADODB.Recordset
        Dim tmpdate As Short
        Dim ctr As Short
        With el_em_Rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseServer
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT  TOP 1 BM_ETOS FROM BONMAL ORDER BY BM_ETOS DESC" _
            & "             ")
            ' With an empty BONMAL table a single "0" is added. The existing items are not cleared
            ' and no selection is made.
            If .EOF Then
                cmb_CAR_ASF_BM_BATH.Items.Add("0")
                .Close()
                Exit Sub
            Else
                tmpdate = .Fields("BM_ETOS").Value
            End If
        End With

        With el_em_Rs
            .Close()
            .Open("SELECT DISTINCT BM_BATH FROM BONMAL WHERE  BM_ETOS = " & tmpdate & "    " _
                  & " ORDER BY BM_BATH ASC                ")
            cmb_CAR_ASF_BM_BATH.Items.Clear()
            Do While Not .EOF
                cmb_CAR_ASF_BM_BATH.Items.Add(.Fields("BM_BATH").Value)
                .MoveNext()
            Loop
            .Close()
        End With

        ' Selects the item equal to 10 when present, otherwise the first item. For example, items
        ' 1 to 18 select index 9.
        If cmb_CAR_ASF_BM_BATH.Items.Count > 0 Then
            cmb_CAR_ASF_BM_BATH.SelectedIndex = 0
            For ctr = 0 To cmb_CAR_ASF_BM_BATH.Items.Count - 1
                If CDec(cmb_CAR_ASF_BM_BATH.Items(ctr)) = 10 Then
                    cmb_CAR_ASF_BM_BATH.SelectedIndex = ctr
                    Exit For
                End If
            Next ctr
        End If
        el_em_Rs = Nothing
    End Sub

    ''' <summary>
    ''' Each item is the description padded to 40 characters followed by the zero-padded 10-digit
    ''' code, so the code sits at characters 41 to 50. The fixed "ΑΛΛΟ" entry with code 0 is added
    ''' first and selected by default. Rows with ADRAN equal to 1 are left out.
    ''' </summary>
    Private Sub Load_Xroma()
        Dim el_em_Rs As New ADODB.Recordset

        With el_em_Rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseServer
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT * FROM XROMA" _
                & "  WHERE    ADRAN <> 1" _
                & "  ORDER BY CODE ASC    ")
            cmb_CAR_ASF_XROMA.Items.Clear()
            cmb_CAR_ASF_XROMA.Items.Add(STRING_FUNCTIONS.str_size("ΑΛΛΟ", 40) & NUMERIC_FUNCTIONS.STRZERO(0, 10, ""))
            Do While Not .EOF
                cmb_CAR_ASF_XROMA.Items.Add(STRING_FUNCTIONS.str_size(.Fields("PERIGR").Value, 40) & NUMERIC_FUNCTIONS.STRZERO(.Fields("CODE").Value, 10, ""))
                .MoveNext()
            Loop
            .Close()
        End With
        cmb_CAR_ASF_XROMA.SelectedIndex = 0
        el_em_Rs = Nothing
    End Sub

    ''' <summary>
    ''' Each item is a 3-digit code, a dash, and the description padded to 36 characters, followed
    ''' by the 10-digit code. This gives the same 50-character width as the colour list, with the
    ''' code again at characters 41 to 50. Unlike Load_Xroma, no item is selected here.
    ''' </summary>
    Private Sub Load_Edres()
        Dim el_em_Rs As New ADODB.Recordset

        With el_em_Rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseServer
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT * FROM EDRA" _
                & "   WHERE    ADRAN <> 1" _
                & "  ORDER BY CODE ASC    ")
            cmb_CAR_ASF_EDRA.Items.Clear()
            Do While Not .EOF
                cmb_CAR_ASF_EDRA.Items.Add(NUMERIC_FUNCTIONS.STRZERO(.Fields("CODE").Value, 3, "") & "-" & STRING_FUNCTIONS.str_size(.Fields("PERIGR").Value, 36) & NUMERIC_FUNCTIONS.STRZERO(.Fields("CODE").Value, 10, ""))
                .MoveNext()
            Loop
            .Close()
        End With
        el_em_Rs = Nothing
    End Sub

End Class
