' Partial form class holding the field-validation and capital-check logic of the form. Each
' Validating handler calls a Boolean Validate_ function and discards its result, leaving e.Cancel
' unset, so a failed check only shows text in lblStatus and does not keep focus. Each such
' function clears lblStatus first. ValidateASF_KEF and ValidateChangeASF_KEF check a coverage's
' capital against its minimum and maximum, prompting the user, and return the accepted amount
' through their ByRef argument. Timologisi_OK zeroes the shared tmpTOTAL_ accumulators before
' Arrange_Kalypseis and Calculate_Asf run, and the date checks share tmpmeres and tmpet_mer with
' Calculate_HM_LHKSHS.
Partial Public Class frm_PYRSYNTOMH_NEW
	Inherits System.Windows.Forms.Form

	Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdEXIT.Click

		Me.Close()

	End Sub

	''' <summary>
	''' tabMASTER is disabled so the user works only in frm_ANAL, which is brought to the front.
	''' </summary>
	Private Sub cmdAnalytika_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnalytika.Click

		frm_ANAL.Visible = True
		Call frm_ANAL.BringToFront()

		tabMASTER.Enabled = False

	End Sub

	''' <summary>
	''' The Boolean result of Timologisi_OK is ignored here.
	''' </summary>
	Private Sub cmdArrangeKalypseis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdArrangeKalypseis.Click

		Call Timologisi_OK()

	End Sub

	''' <summary>
	''' The totals must start at zero before Arrange_Kalypseis and Calculate_Asf run. Moving focus
	''' to txt_PYR_ASF_KEFAL first can raise the Validating event of the control that had focus, so
	''' its pending check runs before the calculation.
	''' </summary>
	Private Function Timologisi_OK() As Boolean

		tmpTOTAL_KATH = 0
		tmpTOTAL_DIKEO = 0

		tmpTOTAL_FKE_DEKA = 0
		tmpTOTAL_FKE_EIKOSI = 0
		tmpTOTAL_FKE_DPENTE = 0
		tmpTOTAL_XARTO = 0
		tmpTOTAL_OLIKA = 0

		Call txt_PYR_ASF_KEFAL.Focus()
		Arrange_Kalypseis()
		Return Calculate_Asf()

	End Function

	Private Sub txt_PYR_ASF_HM_ENARKS_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PYR_ASF_HM_ENARKS.Validating

		Call Validate_PYR_ASF_HM_ENARKS()

	End Sub

	''' <summary>
	''' The start date must parse and be strictly later than Todays_Date, so today's date fails. For
	''' combo indexes 0 to 5, the end date is derived from the first two characters of the combo
	''' text: "12 ..." passes 12 to Calculate_HM_LHKSHS, and STOC formats the result into
	''' txt_PYR_ASF_HM_LHKS. At index 6 or above, the end date is left as typed. CDec throws if
	''' those two characters are not numeric.
	''' </summary>
	Private Function Validate_PYR_ASF_HM_ENARKS() As Boolean

		lblStatus.Text = ""

		If check_date(txt_PYR_ASF_HM_ENARKS.MyText) = False Then
			lblStatus.Text = "Λάθος Ημερομηνία Έναρξης Ασφάλιστηρίου!"
			Return False
		Else
			If CTOS(txt_PYR_ASF_HM_ENARKS.MyText) <= Todays_Date Then
				lblStatus.Text = "Η ημερομηνία έναρξης ασφάλισης πρέπει να είναι μεγαλύτερη από την σημερινή ημερομηνία !"
				Return False
			Else
				If cmb_PYR_ASF_DIARK.SelectedIndex < 6 Then
					txt_PYR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(CShort(CDec(Mid(cmb_PYR_ASF_DIARK.Text.Trim, 1, 2))), tmpmeres, tmpet_mer))
				End If
				Return True
			End If
		End If

	End Function

	Private Sub txt_PYR_ASF_HM_LHKS_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PYR_ASF_HM_LHKS.Validating

		Call Validate_PYR_ASF_HM_LHKS()

	End Sub

	''' <summary>
	''' The end date is only checked when the combo text starts with "88". An end date equal to the
	''' start date passes, because the comparison is strict. Every path that returns True calls
	''' Calculate_HM_LHKSHS with 0 and discards its return value.
	''' </summary>
	Private Function Validate_PYR_ASF_HM_LHKS() As Boolean

		lblStatus.Text = ""

		If Mid(cmb_PYR_ASF_DIARK.Text.Trim, 1, 2) = "88" Then

			If check_date(txt_PYR_ASF_HM_LHKS.MyText) = False Then
				lblStatus.Text = "Λάθος Ημερομηνία Λήξης Ασφαλιστηρίου!"
				Return False
			ElseIf CTOS(txt_PYR_ASF_HM_LHKS.MyText) < CTOS(txt_PYR_ASF_HM_ENARKS.MyText) Then
				lblStatus.Text = "Λάθος Σχέσης Ημερομηνίας Λήξης-Έναρξης Ασφαλιστηρίου !"
				Return False
			Else
				Calculate_HM_LHKSHS(0, tmpmeres, tmpet_mer)
				Return True
			End If

		Else

			Calculate_HM_LHKSHS(0, tmpmeres, tmpet_mer)
			Return True

		End If

	End Function

	Private Sub txt_PYR_ASF_HM_LHKS_ERG_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PYR_ASF_HM_LHKS_ERG.Validating

		Call Validate_PYR_ASF_HM_LHKS_ERG()

	End Sub

	''' <summary>
	''' Runs the same date and ordering checks as the "88" branch above, but always, and it does not
	''' call Calculate_HM_LHKSHS.
	''' </summary>
	Private Function Validate_PYR_ASF_HM_LHKS_ERG() As Boolean

		lblStatus.Text = ""

		If check_date(txt_PYR_ASF_HM_LHKS_ERG.MyText) = False Then
			lblStatus.Text = "Λάθος Ημερομηνία Λήξης !"
			Return False
		ElseIf CTOS(txt_PYR_ASF_HM_LHKS_ERG.MyText) < CTOS(txt_PYR_ASF_HM_ENARKS.MyText) Then
			lblStatus.Text = "Λάθος Σχέσης Ημερομηνίας Λήξης-Έναρξης Ασφαλιστηρίου !"
			Return False
		Else
			Return True
		End If

	End Function

	Private Sub txt_PYR_ASF_COMM_VALUE_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PYR_ASF_COMM_VALUE.Validating

		Call Validate_PYR_ASF_COMM_VALUE()

	End Sub

	''' <summary>
	''' Zero is accepted and only negative values fail. On success, the value overwrites whatever is
	''' in txt_PYR_ASF_KEFAL.
	''' </summary>
	Private Function Validate_PYR_ASF_COMM_VALUE() As Boolean

		lblStatus.Text = ""

		If txt_PYR_ASF_COMM_VALUE.MyValue < 0 Then
			lblStatus.Text = "Λάθος την Αξία Οικοδομής !"
			Return False
		End If

		txt_PYR_ASF_KEFAL.MyValue = txt_PYR_ASF_COMM_VALUE.MyValue
		Return True

	End Function

	''' <summary>
	''' The base capital is the sum of five value fields. A non-zero KALYPS_KEFPOS scales it as a
	''' percentage: 200000 at 50 gives 100000. Type "K" and "N" coverages are checked against this
	''' scaled total. Type "P" coverages use txt_PYR_ASF_PER_COMM_VALUE unscaled. A zero minimum or
	''' maximum means no bound. Answering Yes substitutes the bound; answering No returns False.
	''' </summary>
	Private Function ValidateASF_KEF(ByVal KALYPS_AUTKEF As Long, ByVal KALYPS_MINKEF As Long, ByVal KALYPS_MAXKEF As Long, ByVal KALYPS_KTIR_PER As String, ByRef KALYPS_SELECTED_KEF As Long, ByVal KALYPS_KEFPOS As Decimal) As Boolean

		Dim KALYPS_TOTAL_KEFALAIO As Decimal = txt_PYR_ASF_COMM_VALUE.MyValue + txt_PYR_ASF_MAIN_ENG_AKSIA.MyValue + txt_PYR_ASF_LEMB_AKSIA.MyValue + txt_PYR_ASF_EKSOPL_AKSIA.MyValue + txt_PYR_ASF_PRANT_AKSIA.MyValue
		Dim ANSWER As DialogResult

		If KALYPS_KEFPOS <> 0 Then
			KALYPS_TOTAL_KEFALAIO = (KALYPS_TOTAL_KEFALAIO * KALYPS_KEFPOS) / 100
		End If

		If KalypsMeKef = True Then

			' When the minimum and the maximum both equal KALYPS_AUTKEF, the capital is fixed and
			' is accepted without prompting.
			If KALYPS_AUTKEF = KALYPS_MINKEF And KALYPS_AUTKEF = KALYPS_MAXKEF Then
				KALYPS_SELECTED_KEF = KALYPS_AUTKEF
				Return True
			Else
				If KALYPS_KTIR_PER = "K" Or KALYPS_KTIR_PER = "N" Then
					If KALYPS_TOTAL_KEFALAIO = 0 Then
						MsgBox("Η ΚΑΛΥΨΗ ΕΧΕΙ ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!", MsgBoxStyle.Information, "ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ")
						Return False
					ElseIf KALYPS_MINKEF <> 0 AndAlso KALYPS_TOTAL_KEFALAIO < KALYPS_MINKEF Then
						ANSWER = MsgBox("ΤΟ ΠΟΣΟ ΕΙΝΑΙ ΜΙΚΡΟΤΕΡΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" & vbCrLf & "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & number_format(KALYPS_MINKEF, 0, 10, 1), MsgBoxStyle.Information + MsgBoxStyle.YesNo, "ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ!")
						If ANSWER = DialogResult.Yes Then
							KALYPS_SELECTED_KEF = KALYPS_MINKEF
							Return True
						Else
							Return False
						End If
					ElseIf KALYPS_MAXKEF <> 0 AndAlso KALYPS_TOTAL_KEFALAIO > KALYPS_MAXKEF Then
						ANSWER = MsgBox("ΤΟ ΠΟΣΟ ΥΠΕΡΒΑΙΝΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" & vbCrLf & "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & number_format(KALYPS_MAXKEF, 0, 10, 1), MsgBoxStyle.Information + MsgBoxStyle.YesNo, "ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ!")
						If ANSWER = DialogResult.Yes Then
							KALYPS_SELECTED_KEF = KALYPS_MAXKEF
							Return True
						Else
							Return False
						End If
					End If
				End If
				If KALYPS_KTIR_PER = "P" Then
					If txt_PYR_ASF_PER_COMM_VALUE.MyValue = 0 Then
						MsgBox("Η ΚΑΛΥΨΗ ΕΧΕΙ ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!", MsgBoxStyle.Information, "ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ")
						Return False
					ElseIf KALYPS_MINKEF <> 0 AndAlso txt_PYR_ASF_PER_COMM_VALUE.MyValue < KALYPS_MINKEF Then
						ANSWER = MsgBox("ΤΟ ΠΟΣΟ ΕΙΝΑΙ ΜΙΚΡΟΤΕΡΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" & vbCrLf & "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & number_format(KALYPS_MINKEF, 0, 10, 1), MsgBoxStyle.Information + MsgBoxStyle.YesNo, "ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ!")
						If ANSWER = DialogResult.Yes Then
							KALYPS_SELECTED_KEF = KALYPS_MINKEF
							Return True
						Else
							Return False
						End If
					ElseIf KALYPS_MAXKEF <> 0 AndAlso txt_PYR_ASF_PER_COMM_VALUE.MyValue > KALYPS_MAXKEF Then
						ANSWER = MsgBox("ΤΟ ΠΟΣΟ ΥΠΕΡΒΑΙΝΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" & vbCrLf & "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & number_format(KALYPS_MAXKEF, 0, 10, 1), MsgBoxStyle.Information + MsgBoxStyle.YesNo, "ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ!")
						If ANSWER = DialogResult.Yes Then
							KALYPS_SELECTED_KEF = KALYPS_MAXKEF
							Return True
						Else
							Return False
						End If
					End If
				End If
			End If

		End If

		' Amounts that pass the bounds, and all amounts when KalypsMeKef is off, fall through to
		' here. Any other type code leaves KALYPS_SELECTED_KEF unchanged but still returns True.
		' Assigning the Decimal to the Long rounds it.
		If KALYPS_KTIR_PER = "K" Or KALYPS_KTIR_PER = "N" Then
			KALYPS_SELECTED_KEF = KALYPS_TOTAL_KEFALAIO
		End If

		If KALYPS_KTIR_PER = "P" Then
			KALYPS_SELECTED_KEF = txt_PYR_ASF_PER_COMM_VALUE.MyValue
		End If

		Return True

	End Function

	''' <summary>
	''' Unlike ValidateASF_KEF, this checks txt_PYR_ASF_KEFAL for every type code, applies no
	''' percentage, and has no fixed-capital shortcut. The bounds are enforced only when
	''' ChangeKalypsMeKef is set.
	''' </summary>
	Private Function ValidateChangeASF_KEF(ByVal KALYPS_AUTKEF As Long, ByVal KALYPS_MINKEF As Long, ByVal KALYPS_MAXKEF As Long, ByVal KALYPS_KTIR_PER As String, ByRef KALYPS_SELECTED_KEF As Long) As Boolean

		Dim ANSWER As DialogResult

		If ChangeKalypsMeKef = True Then

			If KALYPS_KTIR_PER = "K" Or KALYPS_KTIR_PER = "N" Then
				If txt_PYR_ASF_KEFAL.MyValue = 0 Then
					MsgBox("Η ΚΑΛΥΨΗ ΕΧΕΙ ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!", MsgBoxStyle.Information, "ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ")
					Return False
				ElseIf KALYPS_MINKEF <> 0 AndAlso txt_PYR_ASF_KEFAL.MyValue < KALYPS_MINKEF Then
					ANSWER = MsgBox("ΤΟ ΠΟΣΟ ΕΙΝΑΙ ΜΙΚΡΟΤΕΡΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" & vbCrLf & "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & number_format(KALYPS_MINKEF, 0, 10, 1), MsgBoxStyle.Information + MsgBoxStyle.YesNo, "ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ!")
					If ANSWER = DialogResult.Yes Then
						KALYPS_SELECTED_KEF = KALYPS_MINKEF
						Return True
					Else
						Return False
					End If
				ElseIf KALYPS_MAXKEF <> 0 AndAlso txt_PYR_ASF_KEFAL.MyValue > KALYPS_MAXKEF Then
					ANSWER = MsgBox("ΤΟ ΠΟΣΟ ΥΠΕΡΒΑΙΝΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" & vbCrLf & "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & number_format(KALYPS_MAXKEF, 0, 10, 1), MsgBoxStyle.Information + MsgBoxStyle.YesNo, "ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ!")
					If ANSWER = DialogResult.Yes Then
						KALYPS_SELECTED_KEF = KALYPS_MAXKEF
						Return True
					Else
						Return False
					End If
				End If
			End If
			If KALYPS_KTIR_PER = "P" Then
				If txt_PYR_ASF_KEFAL.MyValue = 0 Then
					MsgBox("Η ΚΑΛΥΨΗ ΕΧΕΙ ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!", MsgBoxStyle.Information, "ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ")
					Return False
				ElseIf KALYPS_MINKEF <> 0 AndAlso txt_PYR_ASF_KEFAL.MyValue < KALYPS_MINKEF Then
					ANSWER = MsgBox("ΤΟ ΠΟΣΟ ΕΙΝΑΙ ΜΙΚΡΟΤΕΡΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" & vbCrLf & "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & number_format(KALYPS_MINKEF, 0, 10, 1), MsgBoxStyle.Information + MsgBoxStyle.YesNo, "ΕΛΑΧΙΣΤΟ ΚΕΦΑΛΑΙΟ!")
					If ANSWER = DialogResult.Yes Then
						KALYPS_SELECTED_KEF = KALYPS_MINKEF
						Return True
					Else
						Return False
					End If
				ElseIf KALYPS_MAXKEF <> 0 AndAlso txt_PYR_ASF_KEFAL.MyValue > KALYPS_MAXKEF Then
					ANSWER = MsgBox("ΤΟ ΠΟΣΟ ΥΠΕΡΒΑΙΝΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΚΑΛΥΨΗ !" & vbCrLf & "ΝΑ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΤΟ ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ; " & number_format(KALYPS_MAXKEF, 0, 10, 1), MsgBoxStyle.Information + MsgBoxStyle.YesNo, "ΜΕΓΙΣΤΟ ΚΕΦΑΛΑΙΟ!")
					If ANSWER = DialogResult.Yes Then
						KALYPS_SELECTED_KEF = KALYPS_MAXKEF
						Return True
					Else
						Return False
					End If
				End If
			End If

		End If

		' Both branches assign the same field, so the type code only decides whether any
		' assignment happens.
		If KALYPS_KTIR_PER = "K" Or KALYPS_KTIR_PER = "N" Then
			KALYPS_SELECTED_KEF = txt_PYR_ASF_KEFAL.MyValue
		End If

		If KALYPS_KTIR_PER = "P" Then
			KALYPS_SELECTED_KEF = txt_PYR_ASF_KEFAL.MyValue
		End If

		Return True

	End Function

	Private Sub txt_PYR_ASF_ETOS_KATAS_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PYR_ASF_ETOS_KATAS.Validating
		Call Validate_PYR_ASF_ETOS_KATAS()
	End Sub
	''' <summary>
	''' When My_ASFYSAE is 1093, a year is demanded only if a checked list item has text 24 or 25,
	''' and then it must be 1960 or later; those errors use a modal box rather than lblStatus.
	''' Otherwise, empty or "0" is rejected. In all cases, a year later than the current year fails,
	''' and an accepted year triggers Calculate_Kefalaia.
	''' </summary>
	Private Function Validate_PYR_ASF_ETOS_KATAS() As Boolean

		Dim Indx As Int16

		lblStatus.Text = ""

		txt_PYR_ASF_ETOS_KATAS.MyText = Trim(txt_PYR_ASF_ETOS_KATAS.MyText)

		If My_ASFYSAE = 1093 Then

			For Indx = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
				If lvw_PYR_ASF_KALYPS.Items(Indx).Checked = True Then
					' CDec requires each checked item's text to be numeric.
					If CDec(lvw_PYR_ASF_KALYPS.Items(Indx).Text) = 24 Or CDec(lvw_PYR_ASF_KALYPS.Items(Indx).Text) = 25 Then
						If (txt_PYR_ASF_ETOS_KATAS.MyText = "") Or (txt_PYR_ASF_ETOS_KATAS.MyText = "0") Then
							System.Windows.Forms.MessageBox.Show("ΓΙΑ ΤΙΜΟΛΟΓΗΣΗ ΣΕΙΣΜΟΥ ΣΥΜΠΛΗΡΩΣΤΕ ΕΤΟΣ ΚΑΤΑΣΚΕΥΗΣ !", "ΛΑΘΟΣ ΕΤΟΣ ΚΑΤΑΣΚΕΥΗΣ", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
							Return False
						ElseIf CDec(txt_PYR_ASF_ETOS_KATAS.MyText) < 1960 Then
							System.Windows.Forms.MessageBox.Show("ΓΙΑ ΤΙΜΟΛΟΓΗΣΗ ΣΕΙΣΜΟΥ ΑΠΟΔΕΚΤΟ ΕΤΟΣ ΚΑΤΑΣΚΕΥΗΣ 1960 ΚΑΙ ΜΕΤΑΓΕΝΕΣΤΕΡΟ !", "ΛΑΘΟΣ ΕΤΟΣ ΚΑΤΑΣΚΕΥΗΣ", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
							Return False
						End If
					End If
				End If
			Next Indx

		Else
			If (txt_PYR_ASF_ETOS_KATAS.MyText = "") Or (txt_PYR_ASF_ETOS_KATAS.MyText = "0") Then
				lblStatus.Text = "Λάθος Έτος Κατασκευής"
				Return False
			End If
		End If

		If CDec(txt_PYR_ASF_ETOS_KATAS.MyText) > Year(Date.Now) Then
			lblStatus.Text = "Λάθος Έτος Κατασκευής"
			Return False
		Else
			Call Calculate_Kefalaia()
			Return True
		End If

	End Function

	''' <summary>
	''' A blank year is replaced with 0, which is why the validator treats "0" like empty.
	''' </summary>
	Private Sub txt_PYR_ASF_ETOS_KATAS_Text_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_PYR_ASF_ETOS_KATAS.Text_Changed

		If txt_PYR_ASF_ETOS_KATAS.MyText.Trim = "" Then
			txt_PYR_ASF_ETOS_KATAS.MyText = 0
			Call txt_PYR_ASF_ETOS_KATAS.Focus()
		End If

	End Sub

	Private Sub txt_PYR_ASF_SQM_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PYR_ASF_SQM.Validating

		Call Validate_PYR_ASF_SQM()

	End Sub

	''' <summary>
	''' There is no range check: the value is trimmed, the capitals are recalculated, and the
	''' function always returns True.
	''' </summary>
	Private Function Validate_PYR_ASF_SQM() As Boolean

		lblStatus.Text = ""

		txt_PYR_ASF_SQM.MyText = Trim(txt_PYR_ASF_SQM.MyText)

		Call Calculate_Kefalaia()
		Return True

	End Function

	''' <summary>
	''' Like the year field, a blank area becomes 0 and the field keeps focus.
	''' </summary>
	Private Sub txt_PYR_ASF_SQM_Text_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_PYR_ASF_SQM.Text_Changed

		If txt_PYR_ASF_SQM.MyText.Trim = "" Then
			txt_PYR_ASF_SQM.MyText = 0
			Call txt_PYR_ASF_SQM.Focus()
		End If

	End Sub

End Class
