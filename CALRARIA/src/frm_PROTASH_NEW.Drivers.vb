' Fills and checks the client and driver fields of the form. A client lookup by CIF loads the
' client's record and then, after the user confirms, one of their vehicles. Per-field Validating
' handlers check dates and occupation codes and write any error text to lblStatus; each validator
' clears lblStatus first, so only the last check's message stays. A date left as the all-zero
' value is accepted by every date check, and when chk_AUT_CALC is checked an accepted driver date
' runs Arrange_Kalypseis and then Calculate_Asf. Lookup dialogs exchange values through the shared
' varClipboard, set before ShowDialog and read afterwards, with TracePelOxhm carrying a chosen
' vehicle.
Option Strict Off
Option Explicit On

Imports ADODB
Imports C1.Win.C1FlexGrid

Partial Public Class frm_PROTASH_NEW
	Inherits System.Windows.Forms.Form
	'-----------------------------------------------------
	'EKTELEITAI STO MESAIO APO TIN Validate_PEL_CIF
	'-----------------------------------------------------
	Private Function validate_HMGEN() As Boolean

		' Clears any earlier message before checking, so a valid date leaves the status empty.
		lblStatus.Text = ""

		' An all-zero date means no birth date was entered and is accepted without calling
		' check_date.
		If CTOS(txt_PEL_HMGEN.MyText) = "00000000" Then
			validate_HMGEN = True
		ElseIf check_date(txt_PEL_HMGEN.MyText) = False Then 
			lblStatus.Text = "Μη έγκυρη ημερομηνία γεννήσεως"
			validate_HMGEN = False
		Else 
			validate_HMGEN = True
		End If


		Exit Function
	End Function
	'-----------------------------------------------------
	Private Sub txt_PEL_HM_ADEIAS_Validate(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_PEL_HM_ADEIAS.Validating
		' The Boolean result is discarded and eventArgs.Cancel is not set, so a failed check only
		' shows its message in lblStatus and focus still leaves the field.
		validate_HM_ADEIAS()
	End Sub
	'-----------------------------------------------------
	Private Function validate_HM_ADEIAS() As Boolean
		' Unlike the driver 1 licence check, this one neither compares the licence date with today
		' or the birth date nor triggers recalculation.
		lblStatus.Text = ""

		If CTOS(txt_PEL_HM_ADEIAS.MyText) = "00000000" Then
			validate_HM_ADEIAS = True
		ElseIf check_date(txt_PEL_HM_ADEIAS.MyText) = False Then 
			lblStatus.Text = "Μη έγκυρη Ημερομηνία Αδείας"
			validate_HM_ADEIAS = False

		ElseIf Date_Diff(CTOS(txt_PEL_HMGEN.MyText), CTOS(txt_PEL_HM_ADEIAS.MyText)) < 16 Then 
			' Reached when Date_Diff from the client's birth date to the licence date is below 16.
			lblStatus.Text = "Λάθος σχέση Ημερομηνία Γεννήσεως-Ημερομηνίας Αδείας"
			validate_HM_ADEIAS = False

		Else
			validate_HM_ADEIAS = True
		End If


		Exit Function
	End Function
	'-----------------------------------------------------
	'EKTELEITAI STO MESAIO APO TIN Validate_PEL_CIF
	'-----------------------------------------------------
	Private Sub load_PEL_details()
		' One recordset is used for two queries: it is opened for the client row, closed, then
		' reopened for the vehicle rows.
		Dim rs As New Recordset
		Dim EPAGE_PERIGRAFH As String
		Dim tmp_EPAG_PERIGR As Short
		Dim i As Short
		Dim ANSWER As DialogResult
		Dim frm As frmTPELOXHM

		' A client-side cursor gives an accurate RecordCount, which the later branching on one or
		' several vehicles depends on.
		rs.CursorLocation = CursorLocationEnum.adUseClient
		rs.CursorType = CursorTypeEnum.adOpenKeyset
		rs.LockType = LockTypeEnum.adLockOptimistic
		rs.ActiveConnection = connPROTAS
		rs.CacheSize = 1
		rs.PageSize = 1

		' The CIF text goes through CDec, so it must be numeric or the call raises; TOP 1 limits
		' the result to a single client row.
		rs.Open("SELECT TOP 1 * FROM PELCIF " & _
				"                              WHERE  PEL_CIF  = " & CDec(Trim(txt_PEL_CIF.MyText)) & " ")

		' With no client row, the client and all three driver sections are reset and the vehicle
		' lookup is skipped; the CIF text itself is kept.
		If rs.EOF Then
			' καθαρισμός πεδίων ΟΔΗΓΟΥ
			init_PEL_ODHG_details()

			rs.Close()
			Exit Sub
		Else

			' Ο ΠΕΛΑΤΗΣ έχει ΕΓΓΡΑΦΗ στο αρχείο
			txt_PEL_CIF.MyText = rs.Fields("PEL_CIF").Value
			txt_PEL_EPON.MyText = rs.Fields("PEL_EPON").Value
			txt_PEL_ONOM.MyText = rs.Fields("PEL_ONOM").Value
			txt_PEL_PATRON.MyText = rs.Fields("PEL_PATRON").Value

			txt_PEL_ODOS.MyText = rs.Fields("PEL_ODOS").Value
			txt_PEL_ODARI.MyText = rs.Fields("PEL_ODARI").Value
			txt_PEL_POLIS.MyText = rs.Fields("PEL_POLIS").Value
			txt_PEL_PERIOX.MyText = rs.Fields("PEL_PERIOX").Value
			txt_PEL_TAXKO.MyText = rs.Fields("PEL_TAXKO").Value

			txt_PEL_AFM.MyText = rs.Fields("PEL_AFM").Value
			txt_PEL_ADT.MyText = rs.Fields("PEL_ADT").Value
			txt_PEL_DOY_ONOM.MyText = rs.Fields("PEL_DOY_ONOM").Value

			txt_PEL_CODEPAG.MyText = rs.Fields("PEL_CODEPAG").Value
			' get_epage_perigr fills EPAGE_PERIGRAFH through its argument; its return value is not
			' checked here, unlike in the driver occupation validators.
			Call get_epage_perigr(rs.Fields("PEL_CODEPAG").Value, EPAGE_PERIGRAFH, tmp_EPAG_PERIGR)
			lbl_EPAGE_PERIGR.Text = EPAGE_PERIGRAFH

			txt_PEL_THLEF.MyText = rs.Fields("PEL_THLEF").Value
			txt_PEL_FAX.MyText = rs.Fields("PEL_FAX").Value
			txt_PEL_MOBILE.MyText = rs.Fields("PEL_MOBILE").Value

			' Stored dates pass through STOC for display, as do the all-zero defaults in
			' init_PEL_ODHG_details.
			txt_PEL_HMGEN.MyText = STOC(rs.Fields("PEL_HMGEN").Value)
			' The stored numbers are used directly as combo indexes, so each must lie within its
			' combo's item range or the assignment raises.
			cmb_PEL_OIK_KATAST.SelectedIndex = rs.Fields("PEL_OIK_KATAST").Value

			cmb_PEL_CODE_TEKN.SelectedIndex = rs.Fields("PEL_CODE_TEKN").Value
			cmb_PEL_FYLO.SelectedIndex = rs.Fields("PEL_FYLO").Value

			txt_PEL_HM_ADEIAS.MyText = STOC(rs.Fields("PEL_HM_ADEIAS").Value)
			txt_PEL_ARI_DIPLOM.MyText = rs.Fields("PEL_ARI_DIPLOM").Value

		End If
		' Reached only when the client row existed; closing frees the recordset to be reopened for
		' the vehicle query.
		rs.Close()


		' Joins the client to every PELCIFB row with the same CIF; the number of rows returned
		' decides whether a vehicle is copied directly or picked in frmTPELOXHM.
		rs.Open("SELECT PELCIFB.PEL_ARITH_KYKL, PELCIFB.PEL_KYB," & _
				"PELCIFB.PEL_IPPOI,            " & _
				"PELCIFB.PEL_THESEIS, PELCIFB.PEL_MARKA,                               " & _
				"PELCIFB.PEL_MODEL,                                                    " & _
				"PELCIFB.PEL_XROMA                                              " & _
				"FROM   PELCIF, PELCIFB                                                " & _
				"WHERE  PELCIF.PEL_CIF = PELCIFB.PEL_CIF                               " & _
				"AND    PELCIF.PEL_CIF = " & CDec(Trim(txt_PEL_CIF.MyText)) & "        " & _
				"ORDER BY PELCIF.PEL_CIF ASC                                           ")


		If rs.EOF Then
			rs.Close()

		Else

			' Ο ΠΕΛΑΤΗΣ έχει ΕΓΓΡΑΦΗ στο ΑΡΧΕΙΟ ΟΧΗΜΑΤΩΝ
			' ΕΠΕΙΔΗ ΠΟΛΛΕΣ φορές εμφανιζόταν το ΪΔΙΟ οχημα ( ίδιο αριθμός κυκλοφορίας ) διαφορετικό γραφείο
			' μου έβγαζε ολα τα οχήματα του Πελάτη . Αρχικά ρώτησα τον χρήστη αν είναι ο ίδιος ο ΠΕΛΑΤΗΣ
			' και αν υπάρξει ΠΑΝΩ ΑΠΟ ΕΝΑΣ ΙΔΙΟΣ ΟΝΟΜΑΤΕΠΩΝΥΜΟ - ΠΑΤΡΩΝΥΜΟ  - ΑΦΜ - ΑΡ. ΤΑΥΤΟΤΗΤΑΣ
			' τοτε θα του ανοίγει το φορμακι πελάτες οχημάτων για να διαλέξει τα συγκεκριμένα

			ANSWER = MessageBox.Show("Θέλετε να χρησιμοποιηθούν τα στοιχεία οχήματος του Πελάτη;", "OXHMA ΠΕΛΑΤΗ", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

			' Declining leaves the vehicle section as it was.
			If ANSWER = System.Windows.Forms.DialogResult.No Then
				rs.Close()
				Exit Sub
			End If

			' With exactly one vehicle, its fields are copied straight into the vehicle section.
			If rs.RecordCount = 1 Then
				txt_CAR_ASF_ARITH_KYKL.MyText = rs.Fields("PEL_ARITH_KYKL").Value

				txt_CAR_ASF_KYB.MyText = rs.Fields("PEL_KYB").Value
				txt_CAR_ASF_IPPOI.MyText = rs.Fields("PEL_IPPOI").Value
				txt_CAR_ASF_THESEIS.MyText = rs.Fields("PEL_THESEIS").Value
				txt_CAR_ASF_MARKA.MyText = rs.Fields("PEL_MARKA").Value
				txt_CAR_ASF_MODEL.MyText = rs.Fields("PEL_MODEL").Value
				' The colour code sits in characters 41 to 50 of each combo item. The first item
				' whose trimmed code equals PEL_XROMA is selected; for example, an item with 7
				' padded in that range is chosen when PEL_XROMA is 7. If no item matches, the
				' selection is left unchanged.
				For i = 0 To cmb_CAR_ASF_XROMA.Items.Count - 1 Step 1

					If CDec(Trim(Mid(cmb_CAR_ASF_XROMA.Items.Item(i), 41, 10))) = rs.Fields("PEL_XROMA").Value Then
						cmb_CAR_ASF_XROMA.SelectedIndex = i
						Exit For
					End If

				Next i
				rs.Close()

			ElseIf rs.RecordCount > 1 Then 
				' With several vehicles, the user is asked again and, on Yes, picks one in
				' frmTPELOXHM.
				frm = New frmTPELOXHM

				ANSWER = MessageBox.Show("Ο Πελάτης έχει παραπάνω από ένα οχήματα θέλετε να επιλέξετε ποιό όχημα θα χρησιμοποιήσετε;", "OXHMATA ΠΕΛΑΤΗ", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

				If ANSWER = System.Windows.Forms.DialogResult.No Then
					rs.Close()
					Exit Sub
				End If
				' The CIF reaches the dialog through varClipboard. A non-empty value after the
				' dialog closes signals that a vehicle was chosen and that TracePelOxhm holds its
				' fields.
				varClipboard = Trim(txt_PEL_CIF.MyText)
				Call frm.ShowDialog()
				If Trim(varClipboard) <> "" Then

					txt_CAR_ASF_ARITH_KYKL.MyText = TracePelOxhm.PEL_ARITH_KYKL

					txt_CAR_ASF_KYB.MyText = TracePelOxhm.PEL_KYB
					txt_CAR_ASF_IPPOI.MyText = TracePelOxhm.PEL_IPPOI
					txt_CAR_ASF_THESEIS.MyText = TracePelOxhm.PEL_THESEIS
					txt_CAR_ASF_MARKA.MyText = TracePelOxhm.PEL_MARKA
					txt_CAR_ASF_MODEL.MyText = TracePelOxhm.PEL_MODEL
					For i = 0 To cmb_CAR_ASF_XROMA.Items.Count - 1 Step 1

						' Same colour match as the single-vehicle case, with the dialog's colour
						' value converted by CDec before comparing.
						If CDec(Trim(Mid(cmb_CAR_ASF_XROMA.Items.Item(i), 41, 10))) = CDec(TracePelOxhm.PEL_XROMA) Then
							cmb_CAR_ASF_XROMA.SelectedIndex = i
							Exit For
						End If

					Next i
					varClipboard = ""
				End If
				rs.Close()
			End If
		End If

	End Sub
	'----------------------------------------------------------------------------------------
	Private Sub init_PEL_ODHG_details()
		' Resets the client and all three driver sections: text fields become empty, dates become
		' the all-zero value through STOC, and combos go to their first item, so each combo needs
		' at least one item. The CIF and vehicle fields are not touched.
		txt_PEL_EPON.MyText = ""
		txt_PEL_ONOM.MyText = ""
		txt_PEL_PATRON.MyText = ""

		txt_PEL_ODOS.MyText = ""
		txt_PEL_ODARI.MyText = ""
		txt_PEL_POLIS.MyText = ""
		txt_PEL_PERIOX.MyText = ""
		txt_PEL_TAXKO.MyText = ""

		txt_PEL_AFM.MyText = ""
		txt_PEL_ADT.MyText = ""
		txt_PEL_DOY_ONOM.MyText = ""

		txt_PEL_CODEPAG.MyText = ""
		lbl_EPAGE_PERIGR.Text = ""

		txt_PEL_THLEF.MyText = ""
		txt_PEL_FAX.MyText = ""
		txt_PEL_MOBILE.MyText = ""

		txt_PEL_HMGEN.MyText = STOC("00000000")

		cmb_PEL_OIK_KATAST.SelectedIndex = 0


		cmb_PEL_CODE_TEKN.SelectedIndex = 0
		cmb_PEL_FYLO.SelectedIndex = 0

		txt_PEL_HM_ADEIAS.MyText = STOC("00000000")
		txt_PEL_ARI_DIPLOM.MyText = ""

		' ΟΔΗΓΟΣ 1
		txt_ODHG1_EPON.MyText = ""
		txt_ODHG1_ONOM.MyText = ""
		txt_ODHG1_PATRON.MyText = ""

		txt_ODHG1_CODEPAG.MyText = ""
		lbl_EPAGE_ODHG1_PERIGR.Text = ""

		txt_ODHG1_HMGEN.MyText = STOC("00000000")

		cmb_ODHG1_OIK_KATAST.SelectedIndex = 0

		cmb_ODHG1_CODE_TEKN.SelectedIndex = 0
		cmb_ODHG1_FYLO.SelectedIndex = 0

		txt_ODHG1_HM_ADEIAS.MyText = STOC("00000000")
		txt_ODHG1_ARI_DIPLOM.MyText = ""

		'--------------------------------------------------------
		' ΟΔΗΓΟΣ 2
		txt_ODHG2_EPON.MyText = ""
		txt_ODHG2_ONOM.MyText = ""
		txt_ODHG2_PATRON.MyText = ""

		txt_ODHG2_CODEPAG.MyText = ""
		lbl_EPAGE_ODHG2_PERIGR.Text = ""

		txt_ODHG2_HMGEN.MyText = STOC("00000000")

		cmb_ODHG2_OIK_KATAST.SelectedIndex = 0
		cmb_ODHG2_CODE_TEKN.SelectedIndex = 0

		cmb_ODHG2_FYLO.SelectedIndex = 0

		txt_ODHG2_HM_ADEIAS.MyText = STOC("00000000")

		txt_ODHG2_ARI_DIPLOM.MyText = ""

		'-----
		' ΣΤΟΙΧΕΙΑ για τον ΟΔΗΓΟ 3
		txt_ODHG3_EPON.MyText = ""
		txt_ODHG3_ONOM.MyText = ""
		txt_ODHG3_PATRON.MyText = ""

		txt_ODHG3_CODEPAG.MyText = ""
		lbl_EPAGE_ODHG3_PERIGR.Text = ""

		txt_ODHG3_HMGEN.MyText = STOC("00000000")

		cmb_ODHG3_OIK_KATAST.SelectedIndex = 0

		cmb_ODHG3_CODE_TEKN.SelectedIndex = 0
		cmb_ODHG3_FYLO.SelectedIndex = 0

		txt_ODHG3_HM_ADEIAS.MyText = STOC("00000000")

		txt_ODHG3_ARI_DIPLOM.MyText = ""

	End Sub
	'----------------------------------------------------------------------------------------

	Private Sub chk_PEL_ODHG_IDIOS_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chk_PEL_ODHG_IDIOS.CheckedChanged

		' Checking copies a snapshot of the client's personal fields into driver 1. Later edits to
		' the client are not mirrored, and unchecking clears driver 1 even if it was edited after
		' the copy.
		If chk_PEL_ODHG_IDIOS.Checked = True Then
			txt_ODHG1_EPON.MyText = txt_PEL_EPON.MyText
			txt_ODHG1_ONOM.MyText = txt_PEL_ONOM.MyText
			txt_ODHG1_PATRON.MyText = txt_PEL_PATRON.MyText

			txt_ODHG1_CODEPAG.MyText = txt_PEL_CODEPAG.MyText
			lbl_EPAGE_ODHG1_PERIGR.Text = lbl_EPAGE_PERIGR.Text

			txt_ODHG1_HMGEN.MyText = txt_PEL_HMGEN.MyText

			cmb_ODHG1_OIK_KATAST.SelectedIndex = cmb_PEL_OIK_KATAST.SelectedIndex
			cmb_ODHG1_CODE_TEKN.SelectedIndex = cmb_PEL_CODE_TEKN.SelectedIndex

			cmb_ODHG1_FYLO.SelectedIndex = cmb_PEL_FYLO.SelectedIndex
			txt_ODHG1_HM_ADEIAS.MyText = txt_PEL_HM_ADEIAS.MyText
			txt_ODHG1_ARI_DIPLOM.MyText = txt_PEL_ARI_DIPLOM.MyText
		Else
			txt_ODHG1_EPON.MyText = ""
			txt_ODHG1_ONOM.MyText = ""
			txt_ODHG1_PATRON.MyText = ""

			txt_ODHG1_CODEPAG.MyText = ""
			lbl_EPAGE_ODHG1_PERIGR.Text = ""

			txt_ODHG1_HMGEN.MyText = STOC("00000000")

			cmb_ODHG1_OIK_KATAST.SelectedIndex = 0

			cmb_ODHG1_CODE_TEKN.SelectedIndex = 0
			cmb_ODHG1_FYLO.SelectedIndex = 0

			txt_ODHG1_HM_ADEIAS.MyText = STOC("00000000")
			txt_ODHG1_ARI_DIPLOM.MyText = ""

		End If
	End Sub
	''' <summary>
	''' Opens the occupation lookup with the current code in varClipboard. A non-empty value on
	''' return is taken as the chosen code and validated, and varClipboard is cleared however the
	''' dialog closed.
	''' </summary>
	Private Sub txt_ODHG1_CODEPAG_F4Pressed() Handles txt_ODHG1_CODEPAG.F4Pressed

		Dim frm As New frm_TEPAGE

		varClipboard = Trim(txt_ODHG1_CODEPAG.MyText)
		Call frm.ShowDialog()
		If Trim(varClipboard) <> "" Then
			' CDec normalises the returned code, so a returned 0012 is shown as 12.
			txt_ODHG1_CODEPAG.MyText = CDec(varClipboard)
			Call validate_ODHG1_EPAGE()
		End If
		varClipboard = ""

	End Sub
	'-----------------------------------------------------
	Private Sub txt_ODHG1_CODEPAG_Validate(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_ODHG1_CODEPAG.Validating
		validate_ODHG1_EPAGE()
	End Sub
	'-----------------------------------------------------
	Private Function validate_ODHG1_EPAGE() As Boolean

		Dim tmp_EPAG_PERIGR As Short
		Dim EPAGE_PERIGRAFH As String

		lblStatus.Text = ""
		' Trimming first lets a code made only of spaces count as empty.
		txt_ODHG1_CODEPAG.MyText = Trim(txt_ODHG1_CODEPAG.MyText)

		' Empty and 0 both mean no occupation and are accepted with the description cleared. Any
		' other text must be numeric, because the lookup below converts it with CDec.
		If txt_ODHG1_CODEPAG.MyText = "" Or txt_ODHG1_CODEPAG.MyText = "0" Then
			lbl_EPAGE_ODHG1_PERIGR.Text = ""
			validate_ODHG1_EPAGE = True
			Exit Function
		Else


			'----------------------------------------------------------------------------
			If get_epage_perigr(CDec(txt_ODHG1_CODEPAG.MyText), EPAGE_PERIGRAFH, tmp_EPAG_PERIGR) = True Then
				lbl_EPAGE_ODHG1_PERIGR.Text = EPAGE_PERIGRAFH
				validate_ODHG1_EPAGE = True

			Else
				' For an unknown code, the description is cleared and False is returned.
				lbl_EPAGE_ODHG1_PERIGR.Text = ""
				lblStatus.Text = "Ανύπαρκτος Κωδικός Επαγγέλματος"
				validate_ODHG1_EPAGE = False
				Exit Function

			End If

		End If
		' Reached only after a successful lookup, so the result is already True.
		validate_ODHG1_EPAGE = True

		Exit Function
	End Function
	'-----------------------------------------------------
	Private Sub txt_ODHG1_HMGEN_Validate(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_ODHG1_HMGEN.Validating
		' Like the other Validating handlers here, this ignores the result and leaves
		' eventArgs.Cancel unchanged.
		Validate_ODHG1_HMGEN()
	End Sub
	'-----------------------------------------------------
	Private Function Validate_ODHG1_HMGEN() As Boolean
		lblStatus.Text = ""

		' An empty birth date is accepted and still triggers the recalculation when automatic
		' calculation is on.
		If CTOS(txt_ODHG1_HMGEN.MyText) = "00000000" Then
			Validate_ODHG1_HMGEN = True
			If chk_AUT_CALC.Checked = True Then
				' Arrange_Kalypseis runs before Calculate_Asf wherever the two are called in this
				' file.
				Call Arrange_Kalypseis()
				Call Calculate_Asf()
			End If
		ElseIf check_date(txt_ODHG1_HMGEN.MyText) = False Then 
			lblStatus.Text = "Λάθος Ημερομηνία Γέννησης 1ου Οδηγού!"
			Validate_ODHG1_HMGEN = False
		ElseIf Val(Trim(Mid(CTOS(txt_ODHG1_HMGEN.MyText), 1, 4).ToString)) > Val(Trim(Mid(Todays_Date, 1, 4).ToString)) - 16 Then 
			' Reached when the first four characters of the birth date, read as a year, exceed the
			' current year minus 16. Only years are compared, so a birth year 15 years back fails
			' and one exactly 16 years back passes, whatever the month and day.
			lblStatus.Text = "Ο 1ος Οδηγός πρέπει να είναι Μεγαλύτερος των 16 ετών !"
			Validate_ODHG1_HMGEN = False
		Else
			Validate_ODHG1_HMGEN = True
			If chk_AUT_CALC.Checked = True Then
				Call Arrange_Kalypseis()
				Call Calculate_Asf()
			End If
		End If


		Exit Function
	End Function
	'-----------------------------------------------------
	Private Sub txt_ODHG1_HM_ADEIAS_Validate(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_ODHG1_HM_ADEIAS.Validating
		Validate_ODHG1_HM_ADEIAS()
	End Sub
	'-----------------------------------------------------
	Private Function Validate_ODHG1_HM_ADEIAS() As Boolean
		lblStatus.Text = ""

		If CTOS(txt_ODHG1_HM_ADEIAS.MyText) = "00000000" Then
			Validate_ODHG1_HM_ADEIAS = True
			If chk_AUT_CALC.Checked = True Then
				Call Arrange_Kalypseis()
				Call Calculate_Asf()
			End If
		ElseIf check_date(txt_ODHG1_HM_ADEIAS.MyText) = False Then 
			lblStatus.Text = "Λάθος Ημερομηνία Αδείας 1ου Οδηγού!"
			Validate_ODHG1_HM_ADEIAS = False

		ElseIf CTOS(txt_ODHG1_HM_ADEIAS.MyText) > Todays_Date Then 
			' Reached when the licence date compares greater than Todays_Date. The checks run in
			' order, so a future date is reported before any comparison with the birth date.
			lblStatus.Text = "Λάθος Σχέσης Ημερομηνία Αδείας-Σημερινής Ημερομηνίας 1ου Οδηγού!"
			Validate_ODHG1_HM_ADEIAS = False
		ElseIf CTOS(txt_ODHG1_HM_ADEIAS.MyText) < CTOS(txt_ODHG1_HMGEN.MyText) Then 
			lblStatus.Text = "Λάθος σχέση Ημερομηνία Γεννήσεως-Ημερομηνίας Αδείας 1ου Οδηγού!"
			Validate_ODHG1_HM_ADEIAS = False
		ElseIf Date_Diff(CTOS(txt_ODHG1_HMGEN.MyText), CTOS(txt_ODHG1_HM_ADEIAS.MyText)) < 16 Then 
			' Reached when Date_Diff from birth to licence is below 16; it shares its message with
			' the previous case.
			lblStatus.Text = "Λάθος σχέση Ημερομηνία Γεννήσεως-Ημερομηνίας Αδείας 1ου Οδηγού!"
			Validate_ODHG1_HM_ADEIAS = False
		Else
			Validate_ODHG1_HM_ADEIAS = True
			If chk_AUT_CALC.Checked = True Then
				Call Arrange_Kalypseis()
				Call Calculate_Asf()
			End If
		End If


		Exit Function
	End Function

	'----------------------------------------------------------------------------------------

	Private Sub txt_ODHG2_CODEPAG_F4Pressed() Handles txt_ODHG2_CODEPAG.F4Pressed

		Dim frm As New frm_TEPAGE

		' Same flow as the driver 1 lookup, applied to driver 2's occupation code.
		varClipboard = Trim(txt_ODHG2_CODEPAG.MyText)
		Call frm.ShowDialog()
		If Trim(varClipboard) <> "" Then
			txt_ODHG2_CODEPAG.MyText = CDec(varClipboard)
			Call validate_ODHG2_EPAGE()
		End If
		varClipboard = ""

	End Sub
	'-----------------------------------------------------
	Private Sub txt_ODHG2_CODEPAG_Validate(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_ODHG2_CODEPAG.Validating
		validate_ODHG2_EPAGE()
	End Sub
	'-----------------------------------------------------
	Private Function validate_ODHG2_EPAGE() As Boolean

		Dim tmp_EPAG_PERIGR As Short
		Dim EPAGE_PERIGRAFH As String
		lblStatus.Text = ""
		txt_ODHG2_CODEPAG.MyText = Trim(txt_ODHG2_CODEPAG.MyText)

		' Same rules as validate_ODHG1_EPAGE: empty or 0 is accepted, and an unknown code clears
		' the description and returns False.
		If txt_ODHG2_CODEPAG.MyText = "" Or txt_ODHG2_CODEPAG.MyText = "0" Then
			lbl_EPAGE_ODHG2_PERIGR.Text = ""
			validate_ODHG2_EPAGE = True
			Exit Function
		Else

			If get_epage_perigr(CDec(txt_ODHG2_CODEPAG.MyText), EPAGE_PERIGRAFH, tmp_EPAG_PERIGR) = True Then
				lbl_EPAGE_ODHG2_PERIGR.Text = EPAGE_PERIGRAFH
				validate_ODHG2_EPAGE = True
			Else
				lbl_EPAGE_ODHG2_PERIGR.Text = ""
				lblStatus.Text = "Ανύπαρκτος Κωδικός Επαγγέλματος"
				validate_ODHG2_EPAGE = False
				Exit Function
			End If
		End If
		validate_ODHG2_EPAGE = True

		Exit Function
	End Function
	'-----------------------------------------------------
	Private Sub txt_ODHG2_HMGEN_Validate(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_ODHG2_HMGEN.Validating
		Validate_ODHG2_HMGEN()
	End Sub
	'-----------------------------------------------------
	Private Function Validate_ODHG2_HMGEN() As Boolean
		lblStatus.Text = ""

		' Same checks and recalculation as the driver 1 birth date check, with driver 2's fields
		' and messages.
		If CTOS(txt_ODHG2_HMGEN.MyText) = "00000000" Then
			Validate_ODHG2_HMGEN = True
			If chk_AUT_CALC.Checked = True Then
				Call Arrange_Kalypseis()
				Call Calculate_Asf()
			End If
		ElseIf check_date(txt_ODHG2_HMGEN.MyText) = False Then 
			lblStatus.Text = "Λάθος Ημερομηνία Γέννησης 2ου Οδηγού!"
			Validate_ODHG2_HMGEN = False
		ElseIf Val(Trim(Mid(CTOS(txt_ODHG2_HMGEN.MyText), 1, 4).ToString)) > Val(Trim(Mid(Todays_Date, 1, 4).ToString)) - 16 Then 
			' Reached under the same year-only age rule as driver 1: a birth year above the
			' current year minus 16 is rejected.
			lblStatus.Text = "Ο 2ος Οδηγός πρέπει να είναι Μεγαλύτερος των 16 ετών !"
			Validate_ODHG2_HMGEN = False
		Else
			Validate_ODHG2_HMGEN = True
			If chk_AUT_CALC.Checked = True Then
				Call Arrange_Kalypseis()
				Call Calculate_Asf()
			End If
		End If

	End Function
	'-----------------------------------------------------
	Private Sub txt_ODHG2_HM_ADEIAS_Validate(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_ODHG2_HM_ADEIAS.Validating
		' Runs the driver 2 licence date check; as with the other handlers, its result is not
		' used.
		Validate_ODHG2_HM_ADEIAS()
	End Sub
	'-----------------------------------------------------

	'----------------------------------------------------------------------------------------

End Class
