' Holds the customer-save part of the proposal form, plus a date helper for the insurance period,
' an analysis-panel toggle, a broker-name lookup and a proposal counter kept in PROT_PARAMS.
' cmdSAVEPEL_Click runs the field validators in a fixed order and stops at the first failure,
' focusing that field. It then writes the customer row (PELCIF) and, if the user agrees, the
' vehicle row (PELCIFB) inside one transaction on connPROTAS. The validators are also wired to
' each text box's Validating event and report problems only through lblStatus. The F4 lookup
' dialogs pass values back and forth through the shared varClipboard variable.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB
Partial Public Class frm_PROTASH
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Works on dates that DATE_FUNCTIONS.CTOS returns as yyyymmdd text, which is why it takes
	''' substrings 1-4, 5-2 and 7-2. When Duration is non-zero, the end date is the start date in
	''' txt_CAR_ASF_HM_ENARKS moved forward Duration months; when it is zero, the end date is read
	''' from txt_CAR_ASF_HM_LHKS. Through the ByRef arguments, meres returns the period length and
	''' et_mer returns its unit base: 12 when months are counted, 365/366 when days are counted.
	''' </summary>
	Private Function Calculate_HM_LHKSHS(Optional ByRef Duration As Short = 0, Optional ByRef meres As Short = 0, Optional ByRef et_mer As Short = 0) As String
		Dim MHNES As Decimal
		Dim HR2 As Short
		Dim proto_mera As Decimal
		Dim DIA, NEO_ETOS As Short
		
		If Duration <> 0 Then
			Calculate_HM_LHKSHS = ""
			
			' Converts the start date to a running month count: year*12+month. Example: 20230315
			' gives 2023*12+3 = 24279, and Duration 12 then gives 24291.
			proto_mera = CDec(Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 1, 4))
			proto_mera = proto_mera * 12
			proto_mera = proto_mera + CDec(Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 5, 2))
			proto_mera = proto_mera + Duration
			
			' NEO_ETOS keeps the whole month count, while proto_mera becomes a fractional year
			' (24291/12 = 2024.25), so its integer part is the target year.
			NEO_ETOS = proto_mera
			proto_mera = proto_mera / 12
			' A count divisible by 12 means December of the previous year. Example: 24288/12 =
			' 2024 exactly, so the year becomes 2023 and the month 12.
			If NEO_ETOS Mod 12 = 0 Then
				proto_mera = proto_mera - 1
				MHNES = 12
			Else
				' Otherwise the month is the count minus year*12: 24291 - 2024*12 = 3.
				MHNES = CDec(NUMERIC_FUNCTIONS.STRZERO(Str(Int(proto_mera)), 4))
				MHNES = MHNES * 12
				MHNES = NEO_ETOS - MHNES
			End If
			
			' February's length uses only the Year Mod 4 test; every other month gets 30 or 31
			' days.
			If MHNES = 2 Then
				DIA = (IIf(Int(proto_mera) Mod 4 = 0, 29, 28))
			Else
				DIA = IIf(MHNES = 4 Or MHNES = 6 Or MHNES = 9 Or MHNES = 11, 30, 31)
			End If
			' Keeps the start day unless the target month is shorter. Day 15 stays 15, but 31
			' moved into April becomes 30.
			If DIA > CDec(Trim(Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 7, 2))) Then
				DIA = CDec(Trim(Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 7, 2)))
			End If
			Calculate_HM_LHKSHS = NUMERIC_FUNCTIONS.STRZERO(Str(Int(proto_mera)), 4) & NUMERIC_FUNCTIONS.STRZERO(Str(MHNES), 2) & NUMERIC_FUNCTIONS.STRZERO(DIA, 2)
			' If the day survived the clamp, the period is a whole number of months (20230315 to
			' 20240315 gives 12, based on 12). A clamped day falls through to a day count from
			' Date_Diff, based on the start year's 365/366.
			If CDec(Mid(Calculate_HM_LHKSHS, 7, 2)) = CDec(Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 7, 2)) Then
				proto_mera = CDec(Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 1, 4))
				proto_mera = proto_mera * 12
				proto_mera = proto_mera + CDec(Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 5, 2))
				meres = CDec(Mid(Calculate_HM_LHKSHS, 1, 4))
				meres = meres * 12
				meres = meres + CDec(Mid(Calculate_HM_LHKSHS, 5, 2))
				meres = meres - proto_mera
				et_mer = 12
			Else
				HR2 = CDec(Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 1, 4))
				If HR2 Mod 4 = 0 Then
					et_mer = 366
				Else
					et_mer = 365
				End If
				meres = DATE_FUNCTIONS.Date_Diff(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), Calculate_HM_LHKSHS)
			End If
		Else
			' With no duration, the user-entered end date is used as is, and the same
			' months-or-days choice follows.
			Calculate_HM_LHKSHS = DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_LHKS.MyText)
			If CDec(Mid(Calculate_HM_LHKSHS, 7, 2)) = CDec(Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 7, 2)) Then
				proto_mera = CDec(Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 1, 4))
				proto_mera = proto_mera * 12
				proto_mera = proto_mera + CDec(Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 5, 2))
				meres = CDec(Mid(Calculate_HM_LHKSHS, 1, 4))
				meres = meres * 12
				meres = meres + CDec(Mid(Calculate_HM_LHKSHS, 5, 2))
				meres = meres - proto_mera
				et_mer = 12
			Else
				HR2 = CDec(Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 1, 4))
				If HR2 Mod 4 = 0 Then
					et_mer = 366
				Else
					et_mer = 365
				End If
				meres = DATE_FUNCTIONS.Date_Diff(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText), Calculate_HM_LHKSHS)
			End If
		End If
	End Function
	
	''' <summary>
	''' Shows the analysis panel on top and locks the tabs until cmdOK hides it again.
	''' </summary>
	Private Sub cmdAnalytika_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnalytika.Click
		frm_ANAL.Visible = True
		frm_ANAL.BringToFront()
		Me.TabMaster.Enabled = False
	End Sub
	
	Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
		frm_ANAL.Visible = False
		frm_ANAL.SendToBack()
		Me.TabMaster.Enabled = True
	End Sub
	
	Private Sub lvw_CAR_ASF_KALYPS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvw_CAR_ASF_KALYPS.DoubleClick
		Call Calculate_Asf()
	End Sub
	
	''' <summary>
	''' The label is cleared first, so a failed lookup leaves it empty rather than showing the
	''' previous broker; get_praktora fills praktoras by reference.
	''' </summary>
	Private Sub cmb_CAR_ASF_PRA_CIF_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_CAR_ASF_PRA_CIF.SelectedIndexChanged
		Dim praktoras As String
		
		lblPraOnom.Text = ""
		Call get_praktora((Trim(cmb_CAR_ASF_PRA_CIF.Items(cmb_CAR_ASF_PRA_CIF.SelectedIndex))), praktoras)
		
		lblPraOnom.Text = praktoras
	End Sub
	
	''' <summary>
	''' Treats the first row of PROT_PARAMS as a single counter. When IncrementProtId is True, it
	''' adds 1 and writes the value back without setting ProtId, creating the row with 1 if the
	''' table is empty. Otherwise it returns the stored value in ProtId, seeding the table with 1
	''' when empty.
	''' </summary>
	Private Sub Fix_Arith_Protasis(Optional ByRef ProtId As Integer = 0, Optional ByVal IncrementProtId As Boolean = False)
		Dim RST As ADODB.Recordset
		RST = New ADODB.Recordset
		With RST
			.CursorLocation = ADODB.CursorLocationEnum.adUseClient
			.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
			.LockType = ADODB.LockTypeEnum.adLockOptimistic
			.ActiveConnection = connSERVER
			.CacheSize = 1
			.PageSize = 1
			.Open("SELECT TOP 1 PROT_ID FROM PROT_PARAMS")
		End With
		If IncrementProtId Then
			If RST.EOF Then
				RST.AddNew()
				RST.Fields("PROT_ID").Value = 1
				RST.Update()
			Else
				RST.Fields("PROT_ID").Value = RST.Fields("PROT_ID").Value + 1
				RST.Update()
			End If
			RST.Close()
		Else
			If RST.EOF Then
				ProtId = 1
				RST.AddNew()
				RST.Fields("PROT_ID").Value = 1
				RST.Update()
				RST.Close()
			Else
				ProtId = RST.Fields("PROT_ID").Value
				RST.Close()
				RST = Nothing
			End If
		End If
	End Sub
	
	''' <summary>
	''' Validation runs before the transaction opens, so a rejected field never leaves a transaction
	''' pending.
	''' </summary>
	Private Sub cmdSAVEPEL_Click(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.C1Command.ClickEventArgs) Handles cmdSAVEPEL.Click
		Dim Ans As DialogResult
		Dim FIRSTRST As New ADODB.Recordset
		Dim RST As ADODB.Recordset
		
		If Trim(txt_PEL_CIF.MyText) = "" Or Trim(txt_PEL_CIF.MyText) = "0" Then
			lblStatus.Text = "Δώστε Κωδικό Πελάτη"
			Exit Sub
		End If
		
		If Not validate_PEL_EPON() Then
			txt_PEL_EPON.Focus()
			Exit Sub
		End If
		
		If Not validate_PEL_AFM() Then
			txt_PEL_AFM.Focus()
			Exit Sub
		End If
		
		If Not validate_EPAGE() Then
			txt_PEL_CODEPAG.Focus()
			Exit Sub
		End If
		
		If Not validate_HMGEN() Then
			txt_PEL_HMGEN.Focus()
			Exit Sub
		End If
		
		If Not validate_HM_ADEIAS() Then
			txt_PEL_HM_ADEIAS.Focus()
			Exit Sub
		End If
		
		' The customer and vehicle writes share this transaction, so a vehicle failure also rolls
		' back the customer row.
		connPROTAS.BeginTrans()
		' RST and FIRSTRST point to the same recordset. Setting RST to Nothing later only drops
		' one reference, which is why the recordset is reopened and closed through FIRSTRST.
		RST = FIRSTRST
		With RST
			.CursorLocation = ADODB.CursorLocationEnum.adUseClient
			.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
			.LockType = ADODB.LockTypeEnum.adLockOptimistic
			.ActiveConnection = connPROTAS
			.CacheSize = 1
			.PageSize = 1
			.Open("SELECT TOP 1 * FROM PELCIF " & "                              WHERE  PEL_CIF  = " & CDec(Trim(txt_PEL_CIF.MyText)) & " ")
		End With
		
		' An existing code means this save edits the existing customer; declining rolls back and
		' leaves the row untouched.
		If Not RST.EOF Then
			Ans = MessageBox.Show("Ο Πελάτης με αυτό τον Κωδικό υπάρχει ήδη. Θέλετε να γίνει μεταβολή των στοιχείων του;", "ΣΤΟΙΧΕΙΑ ΠΕΛΑΤΗ", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
			If Ans = System.Windows.Forms.DialogResult.No Then
				connPROTAS.RollbackTrans()
				RST.Close()
				Exit Sub
			End If
		End If
		
		If RST.EOF Then
			RST.AddNew()
		End If
		RST.Fields("PEL_CIF").Value = txt_PEL_CIF.MyText
		RST.Fields("PEL_EPON").Value = Trim(txt_PEL_EPON.MyText)
		' PEL_KEYON stores surname plus first name passed through COLLATING_SEQUENCE_STRING,
		' giving a second key built from the name.
		RST.Fields("PEL_KEYON").Value = COLLATING_SEQUENCE.COLLATING_SEQUENCE_STRING(txt_PEL_EPON.MyText.Trim & txt_PEL_ONOM.MyText.Trim)
		RST.Fields("PEL_ONOM").Value = Trim(txt_PEL_ONOM.MyText)
		RST.Fields("PEL_PATRON").Value = Trim(txt_PEL_PATRON.MyText)
		RST.Fields("PEL_ODOS").Value = Trim(txt_PEL_ODOS.MyText)
		RST.Fields("PEL_ODARI").Value = Trim(txt_PEL_ODARI.MyText)
		RST.Fields("PEL_POLIS").Value = Trim(txt_PEL_POLIS.MyText)
		RST.Fields("PEL_PERIOX").Value = Trim(txt_PEL_PERIOX.MyText)
		' An empty tax office or profession code is stored as "0", the same value the validators
		' treat as "none".
		If txt_PEL_TAXKO.MyText.Trim = "" Then
			RST.Fields("PEL_TAXKO").Value = "0"
		Else
			RST.Fields("PEL_TAXKO").Value = CDec(Trim(txt_PEL_TAXKO.MyText))
		End If
		RST.Fields("PEL_AFM").Value = Trim(txt_PEL_AFM.MyText)
		RST.Fields("PEL_ADT").Value = Trim(txt_PEL_ADT.MyText)
		RST.Fields("PEL_DOY_ONOM").Value = Trim(txt_PEL_DOY_ONOM.MyText)
		If txt_PEL_CODEPAG.MyText.Trim = "" Then
			RST.Fields("PEL_CODEPAG").Value = "0"
		Else
			RST.Fields("PEL_CODEPAG").Value = txt_PEL_CODEPAG.MyText.Trim
		End If
		
		RST.Fields("PEL_THLEF").Value = Trim(txt_PEL_THLEF.MyText)
		RST.Fields("PEL_FAX").Value = Trim(txt_PEL_FAX.MyText)
		RST.Fields("PEL_MOBILE").Value = Trim(txt_PEL_MOBILE.MyText)
		RST.Fields("PEL_HMGEN").Value = DATE_FUNCTIONS.CTOS(txt_PEL_HMGEN.MyText)
		' The combo boxes are stored by SelectedIndex, not item text, so reordering their items
		' changes the meaning of saved rows.
		RST.Fields("PEL_OIK_KATAST").Value = (cmb_PEL_OIK_KATAST.SelectedIndex)
		RST.Fields("PEL_CODE_TEKN").Value = (cmb_PEL_CODE_TEKN.SelectedIndex)
		RST.Fields("PEL_FYLO").Value = (cmb_PEL_FYLO.SelectedIndex)
		RST.Fields("PEL_HM_ADEIAS").Value = DATE_FUNCTIONS.CTOS(txt_PEL_HM_ADEIAS.MyText)
		RST.Fields("PEL_ARI_DIPLOM").Value = Trim(txt_PEL_ARI_DIPLOM.MyText)
		RST.Fields("PEL_SYSTINON").Value = ""
		RST.Fields("PEL_SXOLIA").Value = ""
		
		RST.Update()
		RST = Nothing
		' The vehicle is only offered when a plate number was typed. Answering No commits the
		' customer alone.
		If txt_CAR_ASF_ARITH_KYKL.MyText.Trim <> "" Then
			Ans = MessageBox.Show("Θέλετε να Αποθηκευτούν και τα στοιχεία όχηματος;", "ΣΤΟΙΧΕΙΑ ΟΧΗΜΑΤΟΣ ΠΕΛΑΤΗ", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
			
			If Ans = System.Windows.Forms.DialogResult.No Then
				connPROTAS.CommitTrans()
				FIRSTRST.Close()
				MessageBox.Show("Ο Πελάτης αποθηκεύτηκε επιτυχώς!", "ΣΤΟΙΧΕΙΑ ΠΕΛΑΤΗ", MessageBoxButtons.OK, MessageBoxIcon.Information)
				Exit Sub
			End If
			RST = FIRSTRST
			With RST
				.Close()
				' The vehicle row is keyed by customer code plus the plate as normalised by
				' MAZEMA_STRING; quotes are doubled so the plate can sit inside the SQL literal.
				.Open("SELECT TOP 1 * FROM PELCIFB " & "                                                   WHERE  PEL_CIF        =  " & CDec(Trim(txt_PEL_CIF.MyText)) & "" & "                AND    PEL_ARITH_KYKL = '" & Replace(COLLATING_SEQUENCE.MAZEMA_STRING(txt_CAR_ASF_ARITH_KYKL.MyText), "'", "''") & "' " _
					)
			End With
			
			If RST.EOF Then
				RST.AddNew()
			End If
			
			Try
			RST.Fields("PEL_CIF").Value = CDec(txt_PEL_CIF.MyText)
			RST.Fields("PEL_ARITH_KYKL").Value = COLLATING_SEQUENCE.MAZEMA_STRING(txt_CAR_ASF_ARITH_KYKL.MyText)
			RST.Fields("PEL_KYB").Value = CDec(txt_CAR_ASF_KYB.MyText)
			RST.Fields("PEL_IPPOI").Value = CDec(txt_CAR_ASF_IPPOI.MyText)
			RST.Fields("PEL_THESEIS").Value = CDec(txt_CAR_ASF_THESEIS.MyText)
			RST.Fields("PEL_MARKA").Value = Trim(txt_CAR_ASF_MARKA.MyText)
			RST.Fields("PEL_MODEL").Value = Trim(txt_CAR_ASF_MODEL.MyText)
			' The colour code is read from characters 41-50 of the selected combo item's text, so
			' the item layout must keep it there.
			RST.Fields("PEL_XROMA").Value = CDec(Trim(Mid(cmb_CAR_ASF_XROMA.Items(cmb_CAR_ASF_XROMA.SelectedIndex), 41, 10)))
			
			RST.Update()
			Catch ex As Exception
				If RST.EditMode <> ADODB.EditModeEnum.adEditNone Then
					RST.CancelUpdate()
				End If
				RST.Close()
				RST = Nothing
				connPROTAS.RollbackTrans()
				MessageBox.Show(ex.Message, "ΣΤΟΙΧΕΙΑ ΟΧΗΜΑΤΟΣ ΠΕΛΑΤΗ", MessageBoxButtons.OK, MessageBoxIcon.Error)
				Exit Sub
			End Try
			RST.Close()
			RST = Nothing
		Else
			FIRSTRST.Close()
		End If
		connPROTAS.CommitTrans()
		MessageBox.Show("Ο Πελάτης και τα στοιχεία οχήματος αποθηκεύτηκαν επιτυχώς!", "ΣΤΟΙΧΕΙΑ ΠΕΛΑΤΗ-ΟΧΗΜΑΤΟΣ", MessageBoxButtons.OK, MessageBoxIcon.Information)
	End Sub
	
	''' <summary>
	''' varClipboard carries the current code into the lookup dialog and the chosen code back out.
	''' It is cleared afterwards so the next lookup starts empty.
	''' </summary>
	Private Sub txt_PEL_CIF_F4Pressed() Handles txt_PEL_CIF.F4Pressed
		Dim F4 As frm_TPELCIF
		F4 = New frm_TPELCIF
		varClipboard = Trim(txt_PEL_CIF.MyText)
		F4.ShowDialog()
		If Trim(varClipboard) <> "" Then
			txt_PEL_CIF.MyText = CDec(varClipboard)
		End If
		varClipboard = ""
	End Sub
	
	Private Sub txt_PEL_CIF_Text_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_PEL_CIF.Text_Changed
		' An emptied code box is reset to 0, which validate_PEL_CIF then reports as a missing
		' code.
		If txt_PEL_CIF.MyText.Trim = "" Then
			txt_PEL_CIF.MyText = 0
			Me.txt_PEL_CIF.Focus()
		End If
	End Sub
	
	''' <summary>
	''' The result is discarded and e.Cancel is never set, so focus can leave an invalid field; the
	''' real gate is cmdSAVEPEL_Click.
	''' </summary>
	Private Sub txt_PEL_CIFKey_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_CIF.Validating
		
		
		validate_PEL_CIF()
		
	End Sub
	
	
	Private Function validate_PEL_CIF() As Boolean
		lblStatus.Text = ""
		txt_PEL_CIF.MyText = Trim(txt_PEL_CIF.MyText)
		If Trim(txt_PEL_CIF.MyText) = "" Or Trim(txt_PEL_CIF.MyText) = "0" Then
			lblStatus.Text = "Δώστε Κωδικό Πελάτη"
			validate_PEL_CIF = False
			Exit Function
		Else
			' A valid code triggers load_PEL_details, so leaving the code box reloads that
			' customer's details.
			Call load_PEL_details()
		End If
		validate_PEL_CIF = True
	End Function
	
	Private Sub txt_PEL_EPON_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_EPON.Validating
		
		validate_PEL_EPON()
	End Sub
	
	Private Function validate_PEL_EPON() As Boolean
		
		lblStatus.Text = ""
		txt_PEL_EPON.MyText = Trim(txt_PEL_EPON.MyText)
		If Trim(txt_PEL_EPON.MyText) = "" Then
			lblStatus.Text = "Δώστε Επίθετο"
			validate_PEL_EPON = False
			Exit Function
		End If
		validate_PEL_EPON = True
	End Function
	
	
	Private Sub txt_PEL_AFM_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_AFM.Validating
		
		validate_PEL_AFM()
	End Sub
	
	Private Function validate_PEL_AFM() As Boolean
		lblStatus.Text = ""
		txt_PEL_AFM.MyText = Trim(txt_PEL_AFM.MyText)
		' The tax number is optional: empty or 0 passes, and only a filled-in value must pass
		' AFM_CHECK.CHECK_AFM.
		If txt_PEL_AFM.MyText = "" Or txt_PEL_AFM.MyText = "0" Then
			validate_PEL_AFM = True
			Exit Function
		End If
		If Not AFM_CHECK.CHECK_AFM((txt_PEL_AFM.MyText)) Then
			lblStatus.Text = "Δώστε Σωστό Α.Φ.Μ"
			validate_PEL_AFM = False
			Exit Function
		End If
		validate_PEL_AFM = True
	End Function
	
	
	Private Sub txt_PEL_CODEPAG_F4Pressed() Handles txt_PEL_CODEPAG.F4Pressed
		Dim F4 As frm_TEPAGE
		F4 = New frm_TEPAGE
		varClipboard = Trim(txt_PEL_CODEPAG.MyText)
		F4.ShowDialog()
		If Trim(varClipboard) <> "" Then
			txt_PEL_CODEPAG.MyText = CDec(varClipboard)
			validate_EPAGE()
		End If
		varClipboard = ""
	End Sub
	
	Private Sub txt_PEL_CODEPAG_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_CODEPAG.Validating
		
		validate_EPAGE()
	End Sub
	
	''' <summary>
	''' An empty or 0 profession code is accepted and clears the description. Any other code must be
	''' found by get_epage_perigr, which also supplies the description shown in lbl_EPAGE_PERIGR.
	''' </summary>
	Private Function validate_EPAGE() As Boolean
		Dim PER_EPAG As String
		Dim REC_EPAG As Short
		
		lblStatus.Text = ""
		txt_PEL_CODEPAG.MyText = Trim(txt_PEL_CODEPAG.MyText)
		If txt_PEL_CODEPAG.MyText = "" Or txt_PEL_CODEPAG.MyText = "0" Then
			lbl_EPAGE_PERIGR.Text = ""
			validate_EPAGE = True
			Exit Function
		End If
		
		Dim EPAGGELM As Integer = CDec(txt_PEL_CODEPAG.MyText)
		If DECODE_CORPORATE_TABLES.get_epage_perigr(EPAGGELM, PER_EPAG, REC_EPAG) Then
			lbl_EPAGE_PERIGR.Text = PER_EPAG
			validate_EPAGE = True
			Exit Function
		Else
			lbl_EPAGE_PERIGR.Text = ""
			lblStatus.Text = "Ανύπαρκτος Κωδικός Επαγγέλματος"
			validate_EPAGE = False
			Exit Function
		End If
	End Function
	
	''' <summary>
	''' As with the other Validating handlers, the result only updates lblStatus; it does not stop
	''' focus from leaving the field.
	''' </summary>
	Private Sub txt_PEL_HMGEN_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PEL_HMGEN.Validating
		
		validate_HMGEN()
		
	End Sub
	
End Class
