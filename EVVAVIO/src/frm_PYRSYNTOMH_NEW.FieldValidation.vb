' Handles the field-level events of the fire-policy form: it checks the start, expiry and purchase
' dates, copies the building value into the capital field, and turns the duration choice into an
' expiry date through Calculate_HM_LHKSHS. It also checks a cover's capital against its minimum
' and maximum, and fills the lookup combos and the cover list from connSERVER. Each validator
' clears lblStatus first and leaves its error text there. The duration code and the two date
' validators share tmpmeres and tmpet_mer. EventWasRaisedByLoadDetails must be True while details
' are being loaded, so that the duration handler does not overwrite a stored expiry date.
Option Strict Off
Option Explicit On
Imports C1.Win.C1Command
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid
Imports PACONTROLS

Partial Public Class frm_PYRSYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.C1Command.ClickEventArgs) Handles cmdEXIT.Click
        Close()
    End Sub
    ''' <summary>
    ''' Shows the frm_ANAL panel on top and disables tabMASTER, so the tabs cannot be used while the
    ''' panel is open.
    ''' </summary>
    Private Sub cmdAnalytika_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAnalytika.Click
        frm_ANAL.Visible = True
        frm_ANAL.BringToFront()
        tabMASTER.Enabled = False
    End Sub
    Private Sub cmdArrangeKalypseis_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdArrangeKalypseis.Click
        ' The Boolean result is ignored here; the button only runs the recalculation.
        Timologisi_OK()
    End Sub
    Private Function Timologisi_OK() As Boolean

        ' The seven running totals are reset before the covers are arranged and priced, so that
        ' each run starts from zero.
        tmpTOTAL_KATH = 0
        tmpTOTAL_DIKEO = 0
        tmpTOTAL_FKE_DEKA = 0
        tmpTOTAL_FKE_EIKOSI = 0
        tmpTOTAL_FKE_DPENTE = 0
        tmpTOTAL_XARTO = 0
        tmpTOTAL_OLIKA = 0

        ' Moving focus raises Validating on the control that had focus, so a pending field edit is
        ' checked before the calculation.
        txt_PYR_ASF_KEFAL.Focus()
        Arrange_Kalypseis() 'An vrei to Checked IsTrue apla allazei to tag tou To 2
        'diladi dilwnei oti katoxurwnetai
        'alliws kanei nullify to apo pano

        Timologisi_OK = Calculate_Asf()

    End Function
    ''' <summary>
    ''' The result is discarded and eventArgs.Cancel is never set, so focus can leave the field even
    ''' after a failure; only the lblStatus message remains.
    ''' </summary>
    Private Sub txt_PYR_ASF_HM_ENARKS_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_PYR_ASF_HM_ENARKS.Validating
        Validate_PYR_ASF_HM_ENARKS()
    End Sub
    Private Function Validate_PYR_ASF_HM_ENARKS() As Boolean
        lblStatus.Text = ""
        If check_date(txt_PYR_ASF_HM_ENARKS.MyText) = False Then
            lblStatus.Text = "Λάθος Ημερομηνία Έναρξης Ασφάλιστηρίου!"
            Return False
        ElseIf CTOS(txt_PYR_ASF_HM_ENARKS.MyText) <= Todays_Date Then
            lblStatus.Text = "Η ημερομηνία έναρξης ασφάλισης πρέπει να είναι μεγαλύτερη από την σημερινή ημερομηνία !"
            Return False
        ElseIf cmb_PYR_ASF_DIARK.SelectedIndex < 6 Then
            ' For the first six duration entries, the first two characters of the combo text give
            ' the month count, for example "12" becomes 12. The expiry date is then recalculated
            ' from the new start date. For other entries the expiry date is left as it is.
            txt_PYR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(System.Convert.ToInt16(CDec(Mid(cmb_PYR_ASF_DIARK.Text.Trim, 1, 2))), tmpmeres, tmpet_mer))
        End If


        Return True
    End Function
    Private Sub txt_PYR_ASF_HM_LHKS_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_PYR_ASF_HM_LHKS.Validating
        Validate_PYR_ASF_HM_LHKS()
    End Sub
    Private Function Validate_PYR_ASF_HM_LHKS() As Boolean
        lblStatus.Text = ""

        ' A typed expiry date is checked only for duration code "88", which is the only code that
        ' enables the expiry field.
        If Mid(cmb_PYR_ASF_DIARK.Text.Trim, 1, 2) = "88" Then

            If check_date(txt_PYR_ASF_HM_LHKS.MyText) = False Then
                lblStatus.Text = "Λάθος Ημερομηνία Λήξης Ασφαλιστηρίου!"
                Return False
            ElseIf CTOS(txt_PYR_ASF_HM_LHKS.MyText) < CTOS(txt_PYR_ASF_HM_ENARKS.MyText) Then
                lblStatus.Text = "Λάθος Σχέσης Ημερομηνίας Λήξης-Έναρξης Ασφαλιστηρίου !"
                Return False
            End If
        End If
        ' Runs for every duration code. The return value is not used here, so the call matters
        ' only for what it does with tmpmeres and tmpet_mer.
        Calculate_HM_LHKSHS(0, tmpmeres, tmpet_mer)
        Return True
    End Function
    Private Sub txt_PYR_ASF_COMM_VALUE_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_PYR_ASF_COMM_VALUE.Validating
        Validate_PYR_ASF_COMM_VALUE()
    End Sub
    Private Function Validate_PYR_ASF_COMM_VALUE() As Boolean
        lblStatus.Text = ""
        ' Only negative values fail; zero is accepted and copied on.
        If txt_PYR_ASF_COMM_VALUE.MyValue < 0 Then
            lblStatus.Text = "Λάθος την Αξία Οικοδομής !"
            Return False
        Else
            ' The building value becomes the default insured capital.
            txt_PYR_ASF_KEFAL.MyValue = txt_PYR_ASF_COMM_VALUE.MyValue
            Return True
        End If
    End Function

    'KALYPS_KEFPOS 1% , ... etc
    'TEST AN DOSEI X BEBAIO KEFALAIO KE TO ELAXISTO EINAI MEGALYTERO TOTE AUTOMATIKA
    'VALTIONH TO ELAXISTO KEFALAIO GIA TON YPOLOGISMO.
    Private Function ValidateASF_KEF(ByVal KALYPS_AUTKEF As Long, ByVal KALYPS_MINKEF As Long, ByVal KALYPS_MAXKEF As Long, ByVal KALYPS_KTIR_PER As String, ByRef KALYPS_SELECTED_KEF As Long, ByVal KALYPS_KEFPOS As Decimal) As Boolean
        Dim KALYPS_KEFALAIO As Decimal
        Dim mypress As System.Windows.Forms.DialogResult
        KALYPS_KEFALAIO = 0

        If KALYPS_KEFPOS <> 0 Then 'An uparxei katageagrammeno pososto kalindiou
            ' With a percentage set, the capital is that share of the building value; for example,
            ' 100000 at 1 gives 1000. Without a percentage, the whole building value is used.
            KALYPS_KEFALAIO = txt_PYR_ASF_COMM_VALUE.MyValue * KALYPS_KEFPOS / 100
        Else 'An DEN uparxei katageagrammeno pososto kalindiou
            KALYPS_KEFALAIO = txt_PYR_ASF_COMM_VALUE.MyValue
        End If

        ' Range checks run only when KalypsMeKef is set. Otherwise execution goes straight to the
        ' final assignment.
        If KalypsMeKef = True Then
            'PAIRNEI AUTOMATA TO KAT/TO KEFALAIO ANALOGA ME THN KALYPSH KAI OXI KALYPSH ME KEFALAIO
            'TEST AN DOSEI X BEBAIO KEFALAIO KE TO ELAXISTO EINAI MEGALYTERO TOTE AUTOMATA VALTIONH TO ELAXISTO KEFALAIO GIA TON YPOLOGISMO.
            If KALYPS_AUTKEF = KALYPS_MINKEF And KALYPS_AUTKEF = KALYPS_MAXKEF Then
                ' When the automatic, minimum and maximum capitals are all equal, the cover has a
                ' fixed capital, which is taken without any prompt.
                KALYPS_SELECTED_KEF = KALYPS_AUTKEF
                Return True
            Else
                'AN PAIXNEI KEFALAIO H KTIR/CH SYMBALLEI kai dw8ei KEFALAIO Stis Pialies !!!
                If KALYPS_KTIR_PER = "K" Or KALYPS_KTIR_PER = "N" Then
                    'UPOLOGIZETAI AYTOMATA DIOTI DE SYMBALLOUN OI KTIRIOS
                    'UPOLOGIZETAI AYTOMATA LOGW EKTHESIS EISPRAKTORA T.LOIPA
                    'TO MENW POU TO UPOLOGIZEI MONO AYTOMATA AYTO EINAI TO KEFALAIO kai oxi ta posa , kalipsh kai tkg isxuei , embadon kai sinallagma

                    If KALYPS_KEFALAIO = 0 Then
                        ' A computed capital of zero rejects the cover outright, before the
                        ' minimum and maximum are checked.
                        MsgBox("Η ΚΑΛΥΨΗ ΕΧΕΙ ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!", MsgBoxStyle.Information, "ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ")
                        Return False
                    End If

                    ' A zero minimum means no lower bound.
                    If KALYPS_MINKEF <> 0 Then
                        If KALYPS_KEFALAIO < KALYPS_MINKEF Then
                            ' Below the minimum, the user chooses: Yes uses the minimum and
                            ' returns at once, skipping the maximum check. No rejects the cover.
                            ' For example, 50000 against a minimum of 60000 asks, and Yes gives
                            ' 60000.
                            mypress = MsgBox("ΤΟ ΠΟΣΟ ΕΙΝΑΙ ΜΙΚΡΟΤΕΡΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" & vbNewLine & "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & number_format(KALYPS_MINKEF, 0, 10, 1), MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ!")
                            If mypress = Windows.Forms.DialogResult.Yes Then
                                KALYPS_SELECTED_KEF = KALYPS_MINKEF
                                Return True
                            Else
                                Return False
                            End If
                        End If
                    End If

                    ' A zero maximum means no upper bound; the maximum branch mirrors the minimum
                    ' branch.
                    If KALYPS_MAXKEF <> 0 Then
                        If KALYPS_KEFALAIO > KALYPS_MAXKEF Then
                            mypress = MsgBox("ΤΟ ΠΟΣΟ ΥΠΕΡΒΑΙΝΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" & vbNewLine & "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & number_format(KALYPS_MAXKEF, 0, 10, 1), MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ!")
                            If mypress = Windows.Forms.DialogResult.Yes Then
                                KALYPS_SELECTED_KEF = KALYPS_MAXKEF
                                Return True
                            Else
                                Return False
                            End If
                        End If
                    End If
                End If
            End If


        End If

        'PAIRNEI AUTOMATA TO KAT/TO KEFALAIO ANALOGA ME THN KALYPSH KAI OXI KALYPSH ME KEFALAIO
        If KALYPS_KTIR_PER = "K" Or KALYPS_KTIR_PER = "N" Then
            'UPOLOGIZETAI AYTOMATA DIOTI DE SYMBALLOUN OI KTIRIOS
            'UPOLOGIZETAI AYTOMATA LOGW EKTHESIS EISPRAKTORA T.LOIPA
            'TO MENW POU TO UPOLOGIZEI MONO AYTOMATA AYTO EINAI TO KEFALAIO kai oxi ta posa , kalipsh kai tkg isxuei , embadon kai sinallagma

            KALYPS_SELECTED_KEF = KALYPS_KEFALAIO

        End If

        Return True

    End Function

    ''' <summary>
    ''' Follows ValidateASF_KEF, but takes the capital the user typed in txt_PYR_ASF_KEFAL instead
    ''' of deriving it from the building value. There is no percentage step and no fixed-capital
    ''' shortcut. The checks are gated by ChangeKalypsMeKef.
    ''' </summary>
    Private Function ValidateChangeASF_KEF(ByVal KALYPS_AUTKEF As Long, ByVal KALYPS_MINKEF As Long, ByVal KALYPS_MAXKEF As Long, ByVal KALYPS_KTIR_PER As String, ByRef KALYPS_SELECTED_KEF As Long) As Boolean
        'ΑΥΤΟ ΣΤΗΝ ΠΕΡΙΠΤΩΣΗ -ΠΟΥ ΓΙΝΕΙ ΑΛΛΑΓΗ ΚΕΦΑΛΑΙΟΥ ΜΕΤΑ ΤΗΝ ΕΞΙΟΠΟΙΗΣΗ ΤΩΝ ΚΑΛΥΨΕΩΝ-
        Dim mypress As System.Windows.Forms.DialogResult

        If ChangeKalypsMeKef = True Then
            If KALYPS_KTIR_PER = "K" Or KALYPS_KTIR_PER = "N" Then
                'UPOLOGIZETAI AYTOMATA DIOTI DE SYMBALLOUN OI KTIRIOS
                'UPOLOGIZETAI AYTOMATA LOGW EKTHESIS EISPRAKTORA T.LOIPA
                'TO MENW POU TO UPOLOGIZEI MONO AYTOMATA AYTO EINAI TO KEFALAIO kai oxi ta posa , kalipsh kai tkg isxuei , embadon kai sinallagma

                If txt_PYR_ASF_KEFAL.MyValue = 0 Then
                    MsgBox("Η ΚΑΛΥΨΗ ΕΧΕΙ ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!", MsgBoxStyle.Information, "ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ")
                    Return False
                End If

                ' As before, a zero minimum or maximum disables that bound. Accepting a bound
                ' returns at once with that bound as the selected capital.
                If KALYPS_MINKEF <> 0 Then
                    If txt_PYR_ASF_KEFAL.MyValue < KALYPS_MINKEF Then
                        mypress = MsgBox("ΤΟ ΠΟΣΟ ΕΙΝΑΙ ΜΙΚΡΟΤΕΡΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" & vbNewLine & "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & number_format(KALYPS_MINKEF, 0, 10, 1), MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ!")
                        If mypress = Windows.Forms.DialogResult.Yes Then
                            KALYPS_SELECTED_KEF = KALYPS_MINKEF
                            Return True
                        Else
                            Return False
                        End If
                    End If

                End If

                If KALYPS_MAXKEF <> 0 Then
                    If txt_PYR_ASF_KEFAL.MyValue > KALYPS_MAXKEF Then
                        mypress = MsgBox("ΤΟ ΠΟΣΟ ΥΠΕΡΒΑΙΝΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" & vbNewLine & "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & number_format(KALYPS_MAXKEF, 0, 10, 1), MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ!")
                        If mypress = Windows.Forms.DialogResult.Yes Then
                            KALYPS_SELECTED_KEF = KALYPS_MAXKEF
                            Return True
                        Else
                            Return False
                        End If
                    End If
                End If
            End If
        End If

        If KALYPS_KTIR_PER = "K" Or KALYPS_KTIR_PER = "N" Then
            'UPOLOGIZETAI AYTOMATA DIOTI DE SYMBALLOUN OI KTIRIOS
            'UPOLOGIZETAI AYTOMATA LOGW EKTHESIS EISPRAKTORA T.LOIPA
            'TO MENW POU TO UPOLOGIZEI MONO AYTOMATA AYTO EINAI TO KEFALAIO kai oxi ta posa , kalipsh kai tkg isxuei , embadon kai sinallagma

            KALYPS_SELECTED_KEF = txt_PYR_ASF_KEFAL.MyValue

        End If

        Return True

    End Function
    Private Sub txt_PYR_ASF_HM_AGOR_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_PYR_ASF_HM_AGOR.Validating
        Validate_PYR_ASF_HM_AGOR()
    End Sub
    Private Function Validate_PYR_ASF_HM_AGOR() As Boolean
        lblStatus.Text = ""
        ' The first failure returns False without refocusing. The next two branches set the result
        ' to False, move focus back to the field and leave the function through End Function.
        If CTOS(txt_PYR_ASF_HM_AGOR.MyText) = "00000000" Then
            lblStatus.Text = "Λάθος Ημερομηνία Γέννησης!"
            Return False
        ElseIf check_date(txt_PYR_ASF_HM_AGOR.MyText) = False Then
            lblStatus.Text = "Λάθος Ημερομηνία Γέννησης!"
            Validate_PYR_ASF_HM_AGOR = False
            txt_PYR_ASF_HM_AGOR.Focus()
        ElseIf CTOS(txt_PYR_ASF_HM_AGOR.MyText) > Todays_Date Then
            lblStatus.Text = "Η Ημερομηνία Γέννησης Δεν Μπορεί να Είναι Μεγαλύτερη Από Την Σημερινή!"
            Validate_PYR_ASF_HM_AGOR = False
            txt_PYR_ASF_HM_AGOR.Focus()

        Else

            Return True
        End If
    End Function
    Private Sub cmb_PYR_ASF_DIARK_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmb_PYR_ASF_DIARK.SelectedIndexChanged
        'AN DEN EISAI MESA STHN PROSPATHEIA NA TRAVISEIS SYNOLIKA AUTO TO EVENT
        If EventWasRaisedByLoadDetails = True Then Exit Sub

        ' Code "88" proposes a six-month expiry but enables the field for manual editing. Its Exit
        ' Sub also skips the AytomEkptosEpivar call below.
        If Mid(cmb_PYR_ASF_DIARK.Text.Trim, 1, 2) = "88" Then
            txt_PYR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(6, tmpmeres, tmpet_mer))
            txt_PYR_ASF_HM_LHKS.Enabled = True
            Exit Sub
        ElseIf Mid(cmb_PYR_ASF_DIARK.Text.Trim, 1, 2) = "01" Then
            ' Codes 01 to 12 set a computed expiry date and lock the field. Any code not listed
            ' leaves the expiry date as it was.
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

        ' Only for this My_ASFYSAE value is AytomEkptosEpivar called, with the combo's name as its
        ' argument.
        If My_ASFYSAE = 1163 Then
            AytomEkptosEpivar(cmb_PYR_ASF_DIARK.Name.Trim)
        End If

    End Sub
    Private Sub cmdf4_click()
        Dim myctrl As String
        myctrl = lastactivectrl.Name
        ' Dispatches the F4 key on the name of the last active control; only txt_PEL_CIF has an
        ' action.
        Select Case myctrl
            Case txt_PEL_CIF.Name
                txt_PEL_CIF_F4Pressed()
            Case Else

        End Select

        ' Returns focus to the control the user was in, but only if it can still take focus.
        If lastactivectrl.Enabled = True And lastactivectrl.Visible = True Then lastactivectrl.Focus()
    End Sub
    Private Sub cmdf8_click()
        Dim myctrl As String
        myctrl = lastactivectrl.Name
        ' No control has an F8 action, so the key only restores focus.
        Select Case myctrl
            Case Else

        End Select

        If lastactivectrl.Enabled = True And lastactivectrl.Visible = True Then lastactivectrl.Focus()
    End Sub
    Private Sub Load_KatKin()
        Dim rsTemp As ADODB.Recordset
        rsTemp = New ADODB.Recordset
        rsTemp.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rsTemp.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
        rsTemp.LockType = ADODB.LockTypeEnum.adLockOptimistic
        rsTemp.ActiveConnection = connSERVER
        rsTemp.CacheSize = 1
        rsTemp.PageSize = 1
        ' Rows are sorted by EPAG_PERIGRALF, so the combo order follows that column, not
        ' EPAG_PERIGR.
        rsTemp.Open("SELECT  EPAG_PERIGR,EPAG_CODE " &
                    "FROM    EPAGE " &
                    "                ORDER BY  EPAG_PERIGRALF ASC  ")

        cmb_PYR_ASF_KATHG_KIN.Items.Clear()
        With rsTemp
            Do While Not .EOF

                ' Each item joins the description and the code at the fixed widths given to
                ' str_size, 150 and 4, so the code sits at a known position in the item text.
                cmb_PYR_ASF_KATHG_KIN.Items.Add(str_size(.Fields("EPAG_PERIGR").Value, 150) & str_size(.Fields("EPAG_CODE").Value, 4))


                .MoveNext()
            Loop
            .Close()
        End With 'rsTemp
        ' Selects the first entry when any rows came back; an empty table leaves the combo with no
        ' selection.
        If cmb_PYR_ASF_KATHG_KIN.Items.Count > 0 Then cmb_PYR_ASF_KATHG_KIN.SelectedIndex = 0
        rsTemp = Nothing


    End Sub
    Private Sub Load_EidKatas()
        Dim rsTemp As ADODB.Recordset
        rsTemp = New ADODB.Recordset
        rsTemp.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rsTemp.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
        rsTemp.LockType = ADODB.LockTypeEnum.adLockOptimistic
        rsTemp.ActiveConnection = connSERVER
        rsTemp.CacheSize = 1
        rsTemp.PageSize = 1
        ' Excludes rows whose ADRAN is 1 and orders by code; the code is sized to 3 characters
        ' after the 150-character description.
        rsTemp.Open("SELECT PERIGR,CODE " &
                    "FROM   TAMASFAL " &
                    "   WHERE  ADRAN <> 1 " &
                    " ORDER  BY CODE ASC ")

        cmb_PYR_ASF_EIDKATAS.Items.Clear()
        With rsTemp
            Do While Not .EOF

                cmb_PYR_ASF_EIDKATAS.Items.Add(str_size(.Fields("PERIGR").Value, 150) & str_size(.Fields("CODE").Value, 3))


                .MoveNext()
            Loop
            .Close()
        End With 'rsTemp
        If cmb_PYR_ASF_EIDKATAS.Items.Count > 0 Then cmb_PYR_ASF_EIDKATAS.SelectedIndex = 0
        rsTemp = Nothing


    End Sub
    Private Sub Load_Kalypseis()
        Dim rsTemp As ADODB.Recordset
        rsTemp = New ADODB.Recordset
        With rsTemp
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            ' A forward-only, read-only cursor is enough because the rows are read once in order.
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT SKA_KALYPS,SKA_PERIG " &
                         "FROM   PYRKALYPS " &
                         "WHERE  SKA_ADRAN <> -1 " &
                         "AND    SKA_KLADOS = " & YGIAKLADOS & "    " &
                         "ORDER BY SKA_KALYPS ASC " &
                         " ")

            lvw_PYR_ASF_KALYPS.Items.Clear()


            Do While Not rsTemp.EOF


                ' Str puts a leading space before positive numbers, so Trim leaves just the cover
                ' number as the item text.
                lvw_PYR_ASF_KALYPS.Items.Add(Trim(Str(rsTemp.Fields("SKA_KALYPS").Value)))
                lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).Checked = False
                ' Every cover starts unchecked and red.
                lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).ForeColor = Color.Red

                ' The description is followed by ten blank subitems, so each row has all its
                ' columns ready to be filled in later.
                lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add(rsTemp.Fields("SKA_PERIG").Value)
                lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
                lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
                lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
                lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
                lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
                lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
                lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
                lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
                lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
                lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")

                ' Every row starts with Tag "2"; Arrange_Kalypseis later reads and changes this
                ' tag.
                lvw_PYR_ASF_KALYPS.Items.Item(lvw_PYR_ASF_KALYPS.Items.Count - 1).Tag = "2"

                rsTemp.MoveNext()
            Loop
            .Close()
        End With
        rsTemp = Nothing
        ' Column widths are fixed only after all rows have been added.
        FixKalypseisWidth()
    End Sub

End Class
