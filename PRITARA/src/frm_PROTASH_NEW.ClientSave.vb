Option Strict Off
Option Explicit On
Imports ADODB
Partial Public Class frm_PROTASH_NEW
	Inherits System.Windows.Forms.Form
	'----------------------------------------------------------------
	' ΣΥΝΑΡΤΗΣΗ ΥΠΟΛ/ΜΟΥ ΗΜΕΡΟΜΗΝΙΑΣ ΛΗΞΗΣ ΗΜΕΡΟΜΗΝΙΑΣ ΕΝΑΡΞΗΣ ΚΑΙ ΔΙΑΡΚΕΙΑΣ
	Private Function Calculate_HM_LHKSHS(Optional ByRef Duration As Short = 0, Optional ByRef meres As Short = 0, Optional ByRef et_mer As Short = 0) As String
		Dim mHMLhxhs As String
		Dim New_Start_Date As Decimal
		Dim Remainder As Decimal
		'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
		Dim i_tmp As Short
		Dim Dur_tmp As Short
		Dim Ending_Year As Short

		' Duration is in months. A nonzero Duration works the end date out from the start date;
		' zero takes the end date typed by the user. Both paths return a yyyymmdd string and set
		' meres/et_mer as a fraction of a year.
		If Duration <> 0 Then
			mHMLhxhs = ""
			New_Start_Date = CDec(Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 1, 4))
			' Dates become a month count, year*12 + month, so adding Duration needs no carry
			' logic. For 2023-06, 2023*12+6 = 24282.
			New_Start_Date = New_Start_Date * 12
			New_Start_Date = New_Start_Date + CDec(Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 5, 2))
			'Update the Correct Date with the duration
			New_Start_Date = New_Start_Date + Duration
			' The month count must fit a Short. Year*12 stays under 32767 only up to about year
			' 2730.
			Dur_tmp = Convert.ToInt16(New_Start_Date)
			'Round the New Date To the Whole Years and get the correct Ending ear
			New_Start_Date = New_Start_Date / 12
			' An exact multiple of 12 means December. 2023-06 plus 6 gives 24288, and 24288/12 =
			' 2024, so the year steps back to 2023 with month 12.
			If Dur_tmp Mod 12 = 0 Then
				New_Start_Date = New_Start_Date - 1
				Remainder = 12
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object NUMERIC_FUNCTIONS.STRZERO(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				Remainder = CDec(NUMERIC_FUNCTIONS.STRZERO(CLng(Str(Int(New_Start_Date))), 4, ""))
				' Gets the month by taking whole years times 12 off the count. 2023-06 plus 12
				' gives 24294, Int(24294/12) = 2024, and 24294 - 24288 = 6, so 2024-06.
				Remainder = Remainder * 12
				Remainder = Dur_tmp - Remainder
			End If
			' February is leap only when the year divides by 4. No century rule is applied.
			If Remainder = 2 Then
				'Checking if it is leap yeat so Feb has 29 days
				i_tmp = IIf(Int(New_Start_Date) Mod 4 = 0, 29, 28)
			Else
				i_tmp = IIf(Remainder = 4 Or Remainder = 6 Or Remainder = 9 Or Remainder = 11, 30, 31)
			End If
			' The end day is the start day, capped at the last day of the end month. For example,
			' 31 January plus 1 month gives 28 or 29 February.
			If i_tmp > CDec(Trim(Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 7, 2))) Then
				i_tmp = Convert.ToInt16(CDec(Trim(Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 7, 2))))
			End If
			'UPGRADE_WARNING: Couldn't resolve default property of object NUMERIC_FUNCTIONS.STRZERO(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object NUMERIC_FUNCTIONS.STRZERO(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			'UPGRADE_WARNING: Couldn't resolve default property of object NUMERIC_FUNCTIONS.STRZERO(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			mHMLhxhs = NUMERIC_FUNCTIONS.STRZERO(CLng(Str(Int(New_Start_Date))), 4, "") & NUMERIC_FUNCTIONS.STRZERO(CLng(Str(Remainder)), 2, "") & NUMERIC_FUNCTIONS.STRZERO(i_tmp, 2, "")

			'If the date found is the same as the end date given by user
			If CDec(Mid(mHMLhxhs, 7, 2)) = CDec(Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 7, 2)) Then

				'Calculate the months that are left (credit)
				New_Start_Date = CDec(Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 1, 4))
				New_Start_Date = New_Start_Date * 12
				New_Start_Date = New_Start_Date + CDec(Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 5, 2))

				' meres = end month count minus start month count, with et_mer = 12. This gives a
				' fraction of meres/12 years.
				meres = Convert.ToInt16(CDec(Mid(mHMLhxhs, 1, 4)))
				meres = meres * 12
				meres = Convert.ToInt16(meres + CDec(Mid(mHMLhxhs, 5, 2)))
				meres = Convert.ToInt16(meres - New_Start_Date)
				'Last Insurance Year has 12 months so the month value of the year
				et_mer = 12
			Else
				'Calculate the days which are left
				Ending_Year = Convert.ToInt16(CDec(Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 1, 4)))
				If Ending_Year Mod 4 = 0 Then
					et_mer = 366
				Else
					et_mer = 365
				End If
				' When days are used, meres is the day count from Date_Diff over a base of et_mer
				' days.
				meres = DATE_FUNCTIONS.Date_Diff(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), mHMLhxhs)
			End If

		Else
			'Just the imput from the user
			mHMLhxhs = DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_LHKS.MyText)

			'If the date found is the same as the end date of extension given by user
			If CDec(Mid(mHMLhxhs, 7, 2)) = CDec(Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 7, 2)) Then

				'Calculate the months
				New_Start_Date = CDec(Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 1, 4))
				New_Start_Date = New_Start_Date * 12
				New_Start_Date = New_Start_Date + CDec(Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 5, 2))

				meres = Convert.ToInt16(CDec(Mid(mHMLhxhs, 1, 4)))
				meres = meres * 12
				meres = Convert.ToInt16(meres + CDec(Mid(mHMLhxhs, 5, 2)))
				meres = Convert.ToInt16(meres - New_Start_Date)

				'Last Insurance Year has 12 months so the month value is 12
				et_mer = 12
			Else
				'Calculate the days which are left
				Ending_Year = Convert.ToInt16(CDec(Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 1, 4)))
				If Ending_Year Mod 4 = 0 Then
					et_mer = 366
				Else
					et_mer = 365
				End If
				meres = DATE_FUNCTIONS.Date_Diff(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), mHMLhxhs)
			End If
		End If
		' The returned string is yyyy + mm + dd, each part zero-padded.
		Calculate_HM_LHKSHS = mHMLhxhs
	End Function
	'------------------------------------------------------------------------------------------------
	Private Sub cmdAnalytika_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAnalytika.Click
		frm_ANAL.Visible = True
		frm_ANAL.BringToFront()
		' The tabs stay disabled while the details panel is shown. cmdOK_Click turns them back on.
		TabMaster.Enabled = False
	End Sub
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		frm_ANAL.Visible = False
		frm_ANAL.SendToBack()
		TabMaster.Enabled = True
	End Sub
	Private Sub lvw_CAR_ASF_KALYPS_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvw_CAR_ASF_KALYPS.DoubleClick
		Calculate_Asf()
	End Sub
	Private Sub cmb_CAR_ASF_PRA_CIF_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmb_CAR_ASF_PRA_CIF.SelectedIndexChanged
		Dim mOnoma As String
		' The label is cleared first, so only the name that get_praktora returns is shown.
		lblPraOnom.Text = ""
		PRITARA_MODULE.get_praktora(Trim(CStr(cmb_CAR_ASF_PRA_CIF.Items(cmb_CAR_ASF_PRA_CIF.SelectedIndex))), mOnoma)
		lblPraOnom.Text = mOnoma
	End Sub
	'-----------------------------------------------------------------------------------
	Private Sub Fix_Arith_Protasis(Optional ByRef ProtId As Integer = 0, Optional ByVal IncrementProtId As Boolean = False)
		' PROT_PARAMS is a single-row counter. Only the first row is read or changed.
		Dim recPROT_PARAMS As ADODB.Recordset
		recPROT_PARAMS = New ADODB.Recordset
		With recPROT_PARAMS
			.CursorLocation = ADODB.CursorLocationEnum.adUseClient
			.CursorType = ADODB.CursorTypeEnum.adOpenDynamic
			.LockType = ADODB.LockTypeEnum.adLockOptimistic
			'UPGRADE_WARNING: Couldn't resolve default property of object connSERVER. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			.ActiveConnection = connSERVER
			.CacheSize = 1
			.PageSize = 1
			.Open("SELECT TOP 1 PROT_ID FROM PROT_PARAMS")
		End With

		' With IncrementProtId, the counter goes up by one and ProtId is left untouched. When
		' there is no row yet, a row is created holding 1.
		If IncrementProtId Then
			'Ενημέρωση με αύξηση Αριθμ.Πρωτοκόλλου Ταξινόμησης
			If recPROT_PARAMS.EOF Then
				recPROT_PARAMS.AddNew()
				recPROT_PARAMS.Fields("PROT_ID").Value = 1
				recPROT_PARAMS.Update()
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object recPROT_PARAMS().Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				recPROT_PARAMS.Fields("PROT_ID").Value = recPROT_PARAMS.Fields("PROT_ID").Value + 1
				recPROT_PARAMS.Update()
			End If
			recPROT_PARAMS.Close()
		Else
			'Αποθήκευση τρέχοντος Αριθμ.Πρωτοκόλλου Ταξινόμησης
			If recPROT_PARAMS.EOF Then
				ProtId = 1
				recPROT_PARAMS.AddNew()
				recPROT_PARAMS.Fields("PROT_ID").Value = 1
				recPROT_PARAMS.Update()
				recPROT_PARAMS.Close()
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object recPROT_PARAMS().Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				ProtId = CInt(recPROT_PARAMS.Fields("PROT_ID").Value)
				recPROT_PARAMS.Close()
				recPROT_PARAMS = Nothing
			End If
		End If
	End Sub
	'-------------------------------------------------------------------------------------
	Private Sub cmdSAVEPEL_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSAVEPEL.Click
		Dim RESPONSE As System.Windows.Forms.DialogResult
		Dim recPELCIF As New ADODB.Recordset


		'check if the CIF is given
		If Trim(txt_PEL_CIF.MyText) = "" Or Trim(txt_PEL_CIF.MyText) = "0" Then
			lblStatus.Text = "Δώστε Κωδικό Πελάτη"
			Exit Sub
		Else
			' The checks run in this order, and the first failure puts focus on its field. The
			' transaction starts only after all of them pass, so these exits need no rollback.
			If validate_PEL_EPON = False Then
				txt_PEL_EPON.Focus()
				Exit Sub
			End If
			If validate_PEL_AFM = False Then
				txt_PEL_AFM.Focus()
				Exit Sub
			End If
			If validate_EPAGE = False Then
				txt_PEL_CODEPAG.Focus()
				Exit Sub
			End If
			If validate_HMGEN = False Then
				txt_PEL_HMGEN.Focus()
				Exit Sub
			End If
			If validate_HM_ADEIAS = False Then
				txt_PEL_HM_ADEIAS.Focus()
				Exit Sub
			End If
			connPROTAS.BeginTrans()

			With recPELCIF
				.CursorLocation = ADODB.CursorLocationEnum.adUseClient
				.CursorType = ADODB.CursorTypeEnum.adOpenDynamic
				.LockType = ADODB.LockTypeEnum.adLockOptimistic
				.ActiveConnection = connPROTAS
				.CacheSize = 1
				.PageSize = 1
				.Open("SELECT TOP 1 * FROM PELCIF                               WHERE  PEL_CIF  = " & CDec(Trim(txt_PEL_CIF.MyText)) & " ")

				' An existing client is updated only after the user confirms. Saying No rolls back
				' and writes nothing.
				If Not .EOF Then
					RESPONSE = System.Windows.Forms.MessageBox.Show("Ο Πελάτης με αυτό τον Κωδικό υπάρχει ήδη. Θέλετε να γίνει μεταβολή των στοιχείων του;", "ΣΤΟΙΧΕΙΑ ΠΕΛΑΤΗ", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question)

					If RESPONSE = System.Windows.Forms.DialogResult.No Then
						connPROTAS.RollbackTrans()
						.Close()
						Exit Sub
					End If
				End If
				' The same field writes serve both insert and update. A new row is added only when
				' the code was not found.
				If .EOF Then .AddNew()


				'UPGRADE_WARNING: Couldn't resolve default property of object recPELCIF().Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				'Item Key - Display Key
				.Fields("PEL_CIF").Value = txt_PEL_CIF.MyText
				'UPGRADE_WARNING: Couldn't resolve default property of object recPELCIF().Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Fields("PEL_EPON").Value = Trim(txt_PEL_EPON.MyText)
				'UPGRADE_WARNING: Couldn't resolve default property of object recPELCIF().Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Fields("PEL_KEYON").Value = COLLATING_SEQUENCE.COLLATING_SEQUENCE_STRING(txt_PEL_EPON.MyText.Trim & txt_PEL_ONOM.MyText.Trim)
				'UPGRADE_WARNING: Couldn't resolve default property of object recPELCIF().Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Fields("PEL_ONOM").Value = Trim(txt_PEL_ONOM.MyText)
				'UPGRADE_WARNING: Couldn't resolve default property of object recPELCIF().Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Fields("PEL_PATRON").Value = Trim(txt_PEL_PATRON.MyText)
				'UPGRADE_WARNING: Couldn't resolve default property of object recPELCIF().Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Fields("PEL_ODOS").Value = Trim(txt_PEL_ODOS.MyText)
				'UPGRADE_WARNING: Couldn't resolve default property of object recPELCIF().Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Fields("PEL_ODARI").Value = Trim(txt_PEL_ODARI.MyText)
				'UPGRADE_WARNING: Couldn't resolve default property of object recPELCIF().Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Fields("PEL_POLIS").Value = Trim(txt_PEL_POLIS.MyText)
				'UPGRADE_WARNING: Couldn't resolve default property of object recPELCIF().Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Fields("PEL_PERIOX").Value = Trim(txt_PEL_PERIOX.MyText)
				' An empty field is stored as "0", matching the "0" that the validators treat as
				' not given.
				If txt_PEL_TAXKO.MyText.Trim = "" Then
					'UPGRADE_WARNING: Couldn't resolve default property of object recPELCIF().Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					.Fields("PEL_TAXKO").Value = "0"
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object recPELCIF().Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					.Fields("PEL_TAXKO").Value = CDec(Trim(txt_PEL_TAXKO.MyText))
				End If
				'UPGRADE_WARNING: Couldn't resolve default property of object recPELCIF().Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Fields("PEL_AFM").Value = Trim(txt_PEL_AFM.MyText)
				'UPGRADE_WARNING: Couldn't resolve default property of object recPELCIF().Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Fields("PEL_ADT").Value = Trim(txt_PEL_ADT.MyText)
				'UPGRADE_WARNING: Couldn't resolve default property of object recPELCIF().Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Fields("PEL_DOY_ONOM").Value = Trim(txt_PEL_DOY_ONOM.MyText)
				If txt_PEL_CODEPAG.MyText.Trim = "" Then
					'UPGRADE_WARNING: Couldn't resolve default property of object recPELCIF().Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					.Fields("PEL_CODEPAG").Value = "0"
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object recPELCIF().Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					.Fields("PEL_CODEPAG").Value = txt_PEL_CODEPAG.MyText.Trim
				End If
				'UPGRADE_WARNING: Couldn't resolve default property of object recPELCIF().Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Fields("PEL_THLEF").Value = Trim(txt_PEL_THLEF.MyText)
				'UPGRADE_WARNING: Couldn't resolve default property of object recPELCIF().Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Fields("PEL_FAX").Value = Trim(txt_PEL_FAX.MyText)
				'UPGRADE_WARNING: Couldn't resolve default property of object recPELCIF().Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Fields("PEL_MOBILE").Value = Trim(txt_PEL_MOBILE.MyText)
				'UPGRADE_WARNING: Couldn't resolve default property of object recPELCIF().Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Fields("PEL_HMGEN").Value = DATE_FUNCTIONS.CTOS(txt_PEL_HMGEN.MyText)
				'UPGRADE_WARNING: Couldn't resolve default property of object recPELCIF().Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Fields("PEL_OIK_KATAST").Value = cmb_PEL_OIK_KATAST.SelectedIndex
				'UPGRADE_WARNING: Couldn't resolve default property of object recPELCIF().Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Fields("PEL_CODE_TEKN").Value = cmb_PEL_CODE_TEKN.SelectedIndex
				'UPGRADE_WARNING: Couldn't resolve default property of object recPELCIF().Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Fields("PEL_FYLO").Value = cmb_PEL_FYLO.SelectedIndex
				'UPGRADE_WARNING: Couldn't resolve default property of object recPELCIF().Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Fields("PEL_HM_ADEIAS").Value = DATE_FUNCTIONS.CTOS(txt_PEL_HM_ADEIAS.MyText)
				'UPGRADE_WARNING: Couldn't resolve default property of object recPELCIF().Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Fields("PEL_ARI_DIPLOM").Value = Trim(txt_PEL_ARI_DIPLOM.MyText)
				'UPGRADE_WARNING: Couldn't resolve default property of object recPELCIF.Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Fields("PEL_SYSTINON").Value = ""
				'UPGRADE_WARNING: Couldn't resolve default property of object recPELCIF.Fields. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				.Fields("PEL_SXOLIA").Value = ""

				.Update()
			End With
			' Vehicle data is offered only when a registration number is entered. With no
			' registration number, the client row is committed at the commit below the vehicle
			' block.
			If txt_CAR_ASF_ARITH_KYKL.MyText.Trim <> "" Then
				RESPONSE = System.Windows.Forms.MessageBox.Show("Θέλετε να Αποθηκευτούν και τα στοιχεία όχηματος;", "ΣΤΟΙΧΕΙΑ ΟΧΗΜΑΤΟΣ ΠΕΛΑΤΗ", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question)

				If RESPONSE = System.Windows.Forms.DialogResult.No Then
					' Saying No commits the client row alone.
					connPROTAS.CommitTrans()
					recPELCIF.Close()
					System.Windows.Forms.MessageBox.Show("Ο Πελάτης αποθηκεύτηκε επιτυχώς!", "ΣΤΟΙΧΕΙΑ ΠΕΛΑΤΗ", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
					Exit Sub
				End If

				' The same recordset and connection are reused, so the vehicle row joins the
				' client's transaction.
				Try
				With recPELCIF
					.Close()
					'ItemKey - ItemKey
					.Open("SELECT TOP 1 * FROM PELCIFB                                                    WHERE  PEL_CIF        =  " & CDec(Trim(txt_PEL_CIF.MyText)) & "                AND    PEL_ARITH_KYKL = '" & Replace(COLLATING_SEQUENCE.MAZEMA_STRING(txt_CAR_ASF_ARITH_KYKL.MyText), "'", "''") & "' ")

					If .EOF Then .AddNew()

					'Item Key - Item Key
					.Fields("PEL_CIF").Value = CDec(txt_PEL_CIF.MyText)
					.Fields("PEL_ARITH_KYKL").Value = COLLATING_SEQUENCE.MAZEMA_STRING(txt_CAR_ASF_ARITH_KYKL.MyText)
					.Fields("PEL_KYB").Value = CDec(txt_CAR_ASF_KYB.MyText)
					.Fields("PEL_IPPOI").Value = CDec(txt_CAR_ASF_IPPOI.MyText)
					.Fields("PEL_THESEIS").Value = CDec(txt_CAR_ASF_THESEIS.MyText)
					.Fields("PEL_MARKA").Value = Trim(txt_CAR_ASF_MARKA.MyText)
					.Fields("PEL_MODEL").Value = Trim(txt_CAR_ASF_MODEL.MyText)
					' The colour code is read from a fixed position in the item text, characters
					' 41 to 50. The item layout must keep that column.
					.Fields("PEL_XROMA").Value = CDec(Trim(Mid(CStr(cmb_CAR_ASF_XROMA.Items(cmb_CAR_ASF_XROMA.SelectedIndex)), 41, 10)))
					.Update()
					.Close()
				End With
				Catch
					connPROTAS.RollbackTrans()
					If recPELCIF.State <> ADODB.ObjectStateEnum.adStateClosed Then
						If recPELCIF.EditMode <> ADODB.EditModeEnum.adEditNone Then recPELCIF.CancelUpdate()
						recPELCIF.Close()
					End If
					Throw
				End Try
			End If
			' One commit covers the client and, when chosen, the vehicle.
			connPROTAS.CommitTrans()
			System.Windows.Forms.MessageBox.Show("Ο Πελάτης και τα στοιχεία οχήματος αποθηκεύτηκαν επιτυχώς!", "ΣΤΟΙΧΕΙΑ ΠΕΛΑΤΗ-ΟΧΗΜΑΤΟΣ", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
		End If
	End Sub
	Private Sub txt_PEL_CIF_F4Pressed() Handles txt_PEL_CIF.F4Pressed
		Dim main_form As New frm_TPELCIF
		' varClipboard passes values to frm_TPELCIF and back. It holds the current code going in,
		' and whatever is left in it afterwards is taken as the chosen code.
		varClipboard = Trim(txt_PEL_CIF.MyText)
		main_form.ShowDialog()
		If Trim(varClipboard) <> "" Then
			' CDec normalises the code, so "007" becomes "7".
			txt_PEL_CIF.MyText = CStr(CDec(varClipboard))
		End If
		' It is cleared so a later lookup does not pick up this value.
		varClipboard = ""
	End Sub
	Private Sub txt_PEL_CIF_Text_Changed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_PEL_CIF.Text_Changed
		If txt_PEL_CIF.MyText.Trim = "" Then
			' A blank code is replaced with "0". Setting "0" raises this event again, but the
			' value is no longer blank, so it does not loop.
			txt_PEL_CIF.MyText = CStr(0)
			txt_PEL_CIF.Focus()
		End If
	End Sub
	Private Sub txt_PEL_CIFKey_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_PEL_CIF.Validating
		' The result only sets lblStatus. Cancel is never set, so focus can leave the field.
		validate_PEL_CIF()
	End Sub
	Private Function validate_PEL_CIF() As Boolean
		' Every validator clears lblStatus first, so only the most recent message is shown.
		lblStatus.Text = ""
		txt_PEL_CIF.MyText = Trim(txt_PEL_CIF.MyText)
		'check if the CIF is given
		If Trim(txt_PEL_CIF.MyText) = "" Or Trim(txt_PEL_CIF.MyText) = "0" Then
			lblStatus.Text = "Δώστε Κωδικό Πελάτη"
			validate_PEL_CIF = False
			Exit Function
		End If
		' Details are loaded only for a nonzero code.
		load_PEL_details()
		validate_PEL_CIF = True
	End Function
	Private Sub txt_PEL_EPON_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_PEL_EPON.Validating
		validate_PEL_EPON()
	End Sub
	Private Function validate_PEL_EPON() As Boolean
		lblStatus.Text = ""
		txt_PEL_EPON.MyText = Trim(txt_PEL_EPON.MyText)
		'check if Epon is given
		If Trim(txt_PEL_EPON.MyText) = "" Then
			lblStatus.Text = "Δώστε Επίθετο"
			validate_PEL_EPON = False
			Exit Function
		End If
		validate_PEL_EPON = True
	End Function
	Private Sub txt_PEL_AFM_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_PEL_AFM.Validating
		validate_PEL_AFM()
	End Sub
	Private Function validate_PEL_AFM() As Boolean
		lblStatus.Text = ""
		txt_PEL_AFM.MyText = Trim(txt_PEL_AFM.MyText)
		'check if AFM is given
		If txt_PEL_AFM.MyText = "" Or txt_PEL_AFM.MyText = "0" Then
			validate_PEL_AFM = True
			Exit Function
		End If
		If Not AFM_CHECK.CHECK_AFM(txt_PEL_AFM.MyText) Then
			lblStatus.Text = "Δώστε Σωστό Α.Φ.Μ"
			validate_PEL_AFM = False
			Exit Function
		End If
		validate_PEL_AFM = True
	End Function
	Private Sub txt_PEL_CODEPAG_F4Pressed() Handles txt_PEL_CODEPAG.F4Pressed
		Dim main_form As New frm_TEPAGE
		varClipboard = Trim(txt_PEL_CODEPAG.MyText)
		main_form.ShowDialog()
		If Trim(varClipboard) <> "" Then
			txt_PEL_CODEPAG.MyText = CStr(CDec(varClipboard))
			validate_EPAGE()
		End If
		varClipboard = ""
	End Sub
	Private Sub txt_PEL_CODEPAG_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_PEL_CODEPAG.Validating
		validate_EPAGE()
	End Sub
	Private Function validate_EPAGE() As Boolean
		Dim CODEPAG As String
		lblStatus.Text = ""
		txt_PEL_CODEPAG.MyText = Trim(txt_PEL_CODEPAG.MyText)
		' A blank or "0" occupation code is accepted and clears the description.
		If txt_PEL_CODEPAG.MyText = "" Or txt_PEL_CODEPAG.MyText = "0" Then
			lbl_EPAGE_PERIGR.Text = ""
			validate_EPAGE = True
			Exit Function
		End If
		' The code is converted to Integer before the lookup. A non-numeric code makes the
		' conversion throw.
		Dim epagg_code As Integer = CDec(txt_PEL_CODEPAG.MyText)
		Dim epagelm_type As Short = 0
		If DECODE_CORPORATE_TABLES.get_epage_perigr(epagg_code, CODEPAG, epagelm_type) Then
			lbl_EPAGE_PERIGR.Text = CODEPAG
			validate_EPAGE = True
		Else
			lbl_EPAGE_PERIGR.Text = ""
			lblStatus.Text = "Ανύπαρκτος Κωδικός Επαγγέλματος"
			validate_EPAGE = False
			Exit Function
		End If
		validate_EPAGE = True
	End Function
	Private Sub txt_PEL_HMGEN_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_PEL_HMGEN.Validating
		validate_HMGEN()
	End Sub
End Class
