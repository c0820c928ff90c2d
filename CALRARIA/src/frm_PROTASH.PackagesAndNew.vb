' Handles the car proposal form's package choice, its discount and surcharge lists, the checks run
' before pricing, printing and the New command. The state they share is the cover list
' lvw_CAR_ASF_KALYPS. Its text is the cover code, SubItems(1) the description, SubItems(2) the
' capital, SubItems(3) an amount reset to zero and SubItems(4) the package code. Its Tag is "0"
' for covers New adds for the use, "1" for covers a package adds and "2" for rows that were reset.
' Combo items are fixed-width text read by position: the use code at characters 101–110, the
' package at 76–80 and cmb_CAR_ASF_EDRA at 41–50. The package handler always ends in
' Arrange_Kalypseis; the list handlers call it only when chk_AUT_CALC is checked, and
' Calculate_Asf runs only with chk_AUT_CALC checked.
Imports VB = Microsoft.VisualBasic
Imports ADODB
Partial Public Class frm_PROTASH
	Inherits System.Windows.Forms.Form

	' The handlers and checks of frm_PROTASH_NEW that this form's designer and code name but it
	' lacked: the package choice, the discount and surcharge lists, the pricing checks and New.

	Public Sub New()
		InitializeComponent()
	End Sub

	''' <summary>
	''' Applies the chosen package to the cover list. It rejects the package when the use forbids it
	''' or the bonus-malus class is above the package's limit. Otherwise it checks and fills each
	''' listed cover the package contains, and clears rows still marked with another package.
	''' </summary>
	Private Sub cmb_CAR_ASF_PAKETO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_CAR_ASF_PAKET_KEY.SelectedIndexChanged
		Dim xsif_perigrafh As String
		Dim xsif_xrisis As Short
		Dim maxKef As Long
		Dim minKef As Long
		Dim xsif_enotitas As Short
		Dim AsfKef As Long
		Dim rsSPAB As Recordset
		Dim I As Short
		
		
		rsSPAB = New Recordset
		
		
		' While EventWasRaisedByLoadDetails is set the handler changes nothing, not even
		' lblStatus.
		If EventWasRaisedByLoadDetails Then
			Exit Sub
		End If
		
		lblStatus.Text = ""
		
		
		'---------------------------------------------------------------
		Dim pYpoxr_Xrhsh As Short = CShort(CDec(Mid(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10)))
		
		
		Dim xsif_lr As String = ""
		Dim xsif_kilhsis As Short = 0
		Dim astyen As String = ""
		Dim astyen_odos As String = ""
		Dim k_poso As Decimal = Nothing
		Dim xsif_omada As Short = 0
		Dim xsif_klasis_41 As Short = 0
		Dim b_xrhsh As Boolean = False
		
		' Arguments are positional. The fifth, xsif_xrisis, is the value the package check below
		' needs; the other outputs are overwritten later or not read here.
		DECODE_EKDOSH.Find_Xrhsh_Details(pYpoxr_Xrhsh, xsif_lr, xsif_kilhsis, astyen, xsif_xrisis, xsif_perigrafh, astyen_odos, k_poso, _
		 xsif_omada, xsif_klasis_41, b_xrhsh)
		
		'---------------------------------- Έλεγχος ότι το επιλεγμένο Πακέτο επιτρέπεται στην χρήση: -------------------------
		If Paketo_Not_Allowed_InBasXrh(xsif_xrisis, CShort(CDec(Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items(cmb_CAR_ASF_PAKET_KEY.SelectedIndex), 76, 5))))) Then
			lblStatus.Text = "Το Πακέτο Αυτό δεν Επιτρέπεται στην Χρήση αυτή!"
			'                       ' Εάν δεν επιτρέπεται, απεπιλογή των καλύψεων του πακέτου: ------------------------------------------------
			For I = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
				If Trim(lvw_CAR_ASF_KALYPS.Items(I).SubItems(4).Text) <> "" Then
					lvw_CAR_ASF_KALYPS.Items(I).Checked = False
					lvw_CAR_ASF_KALYPS.Items(I).ForeColor = System.Drawing.Color.Red
					lvw_CAR_ASF_KALYPS.Items(I).SubItems(2).Text = ""
					lvw_CAR_ASF_KALYPS.Items(I).SubItems(3).Text = number_format(0, 2, 7, 1)
					lvw_CAR_ASF_KALYPS.Items(I).SubItems(4).Text = ""
				End If
			Next 
			
			Exit Sub
		End If
		
		'------------------------------------------------------------------------------------------------------------
		
		Dim pPaketo As Short = CShort(CDec(Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items(cmb_CAR_ASF_PAKET_KEY.SelectedIndex), 76, 5))))
		Dim xsif_eos As Short
		xsif_klasis_41 = 0
		
		' Fills xsif_eos with the highest bonus-malus class the package accepts.
		Find_Paketo_BM_Eos(pPaketo, xsif_eos, xsif_klasis_41)
		
		' A class above that limit stops here with a message and leaves the list unchanged. For
		' example, class 5 against a limit of 3 is rejected, while class 3 passes.
		If CDec(cmb_CAR_ASF_BM_BATH.Items(cmb_CAR_ASF_BM_BATH.SelectedIndex)) > xsif_eos Then
			lblStatus.Text = "Το BONUS/MALUS είναι Μεγαλύτερο από το επιτρεπόμενο BONUS/MALUS του Πακέτου!"
			Exit Sub
		End If
		'-------------------------------------------------------------------------------------------------------------------------- 
		
		
		With rsSPAB
			.CursorLocation = CursorLocationEnum.adUseClient
			.CursorType = CursorTypeEnum.adOpenForwardOnly
			.LockType = LockTypeEnum.adLockReadOnly
			.ActiveConnection = connSERVER
			.CacheSize = 1
			.PageSize = 1
			' Reads every cover of the package in cover order. The client cursor makes RecordCount
			' known and lets the set be rewound for each list row.
			.Open("SELECT * FROM PAKETAB " & " WHERE    " & "SPAB_PAKET  = " & CStr(CDec(Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items(cmb_CAR_ASF_PAKET_KEY.SelectedIndex), 76, 5)))) & " ORDER    BY SPAB_KALYPS ASC  ")
		End With
		
		For I = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
			' MoveFirst runs only when rows exist, since ADO raises an error on MoveFirst over an
			' empty recordset. Each list row is then compared against the whole package.
			If rsSPAB.RecordCount > 0 Then
				rsSPAB.MoveFirst()
			End If
			Do While Not rsSPAB.EOF
				If CDec(lvw_CAR_ASF_KALYPS.Items(I).Text) = rsSPAB.Fields("SPAB_KALYPS").Value Then
					
					Dim xsif_kalypshs As Short = CShort(rsSPAB.Fields("SPAB_KALYPS").Value)
					astyen_odos = ""
					astyen = ""
					Dim kal_orio As Long = 0
					xsif_lr = ""
					k_poso = 0
					
					Dim simetoxi As Decimal = Nothing
					Dim minposo As Decimal = Nothing
					Dim asfKod As String = ""
					Dim basA As Decimal = Nothing
					Dim basB As Decimal = Nothing
					Dim basG As Decimal = Nothing
					Dim basKod As String = ""
					Dim basD As Decimal = Nothing
					Dim basE As Decimal = Nothing
					Dim basKey As Decimal = Nothing
					Dim basA40_lr As String = ""
					Dim ftasmos As Decimal = Nothing
					Dim eks As Decimal = Nothing
					Dim fare As Decimal = Nothing
					xsif_klasis_41 = 0
					Dim Bas_41_lr As String = ""
					b_xrhsh = False
					Dim b_asf_41 As Boolean = False
					Dim exous_41_ksuv As Decimal = Nothing
					Dim lim1 As Decimal = Nothing
					Dim vasi_41 As Decimal = Nothing
					Dim ath_41 As Decimal = Nothing
					Dim kod_41_lr As String = ""
					Dim v_41b_exous As Boolean = False
					Dim b_41b_eidikes As Boolean = False
					Dim MEQ_41 As Boolean = False
					Dim v_XnK_41 As Boolean = False
					xsif_omada = 0
					Dim P_LHXHS_41 As Boolean = False
					xsif_kilhsis = 0
					Dim sygk_etareias_41 As Boolean = False
					Dim omad_asx_41 As Boolean = False
					Dim efergetika41 As Boolean = False
					Dim d41xrisKatach As Boolean = False
					Dim b_ekptosi_41 As Boolean = False
					Dim b_epivar_41 As Boolean = False
					Dim b_paketo_41 As Boolean = False
					Dim b_oria_41 As Boolean = False
					Dim b_xrhsh_41 As Boolean = False
					Dim b_klasi_41 As Boolean = False
					Dim b_enotita_41 As Boolean = False
					Dim b_ektakto_41 As Boolean = False
					Dim kodKal As Long = 0
					Dim afK As Decimal = Nothing
					Dim k_asfalistea_41_poso As Decimal = Nothing
					Dim ypoxrK As Boolean = False
					Dim efix41 As Short = 0
					
					' From this positional call only minKef and maxKef, the third and fourth
					' outputs, are used. The locals above exist to receive the other outputs and
					' are reset for each match.
					DECODE_EKDOSH.Find_Kalypsh_Details(xsif_kalypshs, astyen_odos, astyen, minKef, maxKef, kal_orio, xsif_lr, k_poso, simetoxi, minposo, asfKod, basA, basB, basG, _
					 basKod, basD, basE, basKey, basA40_lr, ftasmos, eks, fare, xsif_klasis_41, xsif_enotitas, Bas_41_lr, b_xrhsh, b_asf_41, exous_41_ksuv, lim1, _
					 vasi_41, ath_41, kod_41_lr, v_41b_exous, b_41b_eidikes, MEQ_41, v_XnK_41, xsif_omada, P_LHXHS_41, xsif_kilhsis, sygk_etareias_41, omad_asx_41, _
					 efergetika41, d41xrisKatach, b_ekptosi_41, b_epivar_41, b_paketo_41, b_oria_41, b_xrhsh_41, b_klasi_41, b_enotita_41, b_ektakto_41, kodKal, afK, _
					 k_asfalistea_41_poso, ypoxrK, efix41)
					
					' An SPAB_KEF of 0 means the package sets no capital, so the user's capital is
					' held between the cover's limits. With limits 1000 and 5000, a capital of
					' 7000 becomes 5000 and 500 becomes 1000. Any other SPAB_KEF is used as it
					' stands.
					If rsSPAB.Fields("SPAB_KEF").Value = 0 Then
						If txt_CAR_ASF_KEFAL.MyValue < minKef Then
							AsfKef = minKef
							
						ElseIf txt_CAR_ASF_KEFAL.MyValue > maxKef Then 
							AsfKef = maxKef
						Else
							AsfKef = txt_CAR_ASF_KEFAL.MyValue
						End If
					Else
						AsfKef = rsSPAB.Fields("SPAB_KEF").Value
					End If
					
					
					' The capital is written with no decimals and the amount column is reset. The
					' package code goes into SubItems(4), which the clearing loop below and
					' Validations_ForTimologisi both read.
					lvw_CAR_ASF_KALYPS.Items(I).SubItems(2).Text = number_format(AsfKef, 0, 10, 1)
					
					lvw_CAR_ASF_KALYPS.Items(I).SubItems(3).Text = number_format(0, 2, 7, 1)
					lvw_CAR_ASF_KALYPS.Items(I).SubItems(4).Text = rsSPAB.Fields("SPAB_PAKET").Value
					' Tag "1" marks a row that the package put in.
					lvw_CAR_ASF_KALYPS.Items(I).Tag = "1"
					lvw_CAR_ASF_KALYPS.Items(I).Checked = True
				End If
				rsSPAB.MoveNext()
			Loop 
		Next 
		rsSPAB.Close()
		rsSPAB = Nothing
		
		' Rows left over from an earlier package are cleared, unchecked and tagged "2". The
		' comparison is between text and a Decimal, so it is numeric: a stored "3" matches package
		' 3, while a row of package 2 is cleared.
		For I = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
			If Trim(lvw_CAR_ASF_KALYPS.Items(I).SubItems(4).Text) <> "" Then
				If Trim(lvw_CAR_ASF_KALYPS.Items(I).SubItems(4).Text) <> CDec(Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items(cmb_CAR_ASF_PAKET_KEY.SelectedIndex), 76, 5))) Then
					lvw_CAR_ASF_KALYPS.Items(I).SubItems(2).Text = ""
					lvw_CAR_ASF_KALYPS.Items(I).SubItems(3).Text = number_format(0, 2, 7, 1)
					lvw_CAR_ASF_KALYPS.Items(I).SubItems(4).Text = ""
					lvw_CAR_ASF_KALYPS.Items(I).Tag = "2"
					lvw_CAR_ASF_KALYPS.Items(I).Checked = False
				End If
			End If
		Next 
		
		' The list is arranged after every accepted package, but pricing runs only when automatic
		' calculation is checked.
		Arrange_Kalypseis()
		If chk_AUT_CALC.Checked Then
			Calculate_Asf()
		End If
	End Sub
	''' <summary>
	''' The colour follows NewValue because ItemCheck is raised before the item's Checked changes.
	''' </summary>
	Private Sub lvw_CAR_ASF_EKPTOS_ItemCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ItemCheckEventArgs) Handles lvw_CAR_ASF_EKPTOS.ItemCheck
		' While UseSynValues is set, the check goes through with no colour change, lookup or
		' repricing.
		If Not UseSynValues Then
			If eventArgs.NewValue = System.Windows.Forms.CheckState.Checked Then
				lvw_CAR_ASF_EKPTOS.Items.Item(eventArgs.Index).ForeColor = System.Drawing.Color.Green
			End If
			If eventArgs.NewValue = System.Windows.Forms.CheckState.Unchecked Then
				lvw_CAR_ASF_EKPTOS.Items.Item(eventArgs.Index).ForeColor = System.Drawing.Color.Red
			End If
			
			'---Decode_Ekptos_Epibarynsh
			Dim xel_enotita As Short = CShort((CDec(lvw_CAR_ASF_EKPTOS.Items.Item(eventArgs.Index).Text)))
			Dim XSIF_KLADOS As Short = pubKLADOS
			Dim posoEKPEPI As Decimal
			Dim POSO_EKPEPI_perc As Decimal
			Dim pr_enotita_isxyei As Boolean
			Dim pr_EKPEPI_isxyei As Boolean
			
			Dim k_perigrafh_ekptosis As String
			Dim κωδ_ΑΣΦ_ΕΚΠ As String = ""
			Dim KSKP_BAS_A As Decimal = Nothing
			Dim KSKP_BAS_B As Decimal = Nothing
			Dim KSKP_BAS_C As Boolean = False
			
			Dim ekpexemp As Boolean
			
			' Looks up the discount code within the current branch, pubKLADOS. Of the positional
			' outputs only the percentage and the amount are shown, and they are refreshed on
			' uncheck as well as on check.
			DECODE_CORPORATE_TABLES.Find_EkptEpiv_Details(xel_enotita, XSIF_KLADOS, pr_EKPEPI_isxyei, pr_enotita_isxyei, ekpexemp, k_perigrafh_ekptosis, _
			 κωδ_ΑΣΦ_ΕΚΠ, KSKP_BAS_A, KSKP_BAS_B, POSO_EKPEPI_perc, posoEKPEPI, KSKP_BAS_C)
			
			
			' The percentage is shown with two decimals and the amount with none.
			lvw_CAR_ASF_EKPTOS.Items.Item(eventArgs.Index).SubItems(2).Text = number_format(POSO_EKPEPI_perc, 2, 7, 1)
			lvw_CAR_ASF_EKPTOS.Items.Item(eventArgs.Index).SubItems(3).Text = number_format(posoEKPEPI, 0, 10, 1)
			
			' A check change reprices the proposal only when automatic calculation is on.
			If chk_AUT_CALC.Checked Then
				Arrange_Kalypseis()
				Calculate_Asf()
			End If
		End If
	End Sub
	
	''' <summary>
	''' Makes sure the list has a selected row whenever it takes focus.
	''' </summary>
	Private Sub lvw_CAR_ASF_EKPTOS_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvw_CAR_ASF_EKPTOS.Enter
		If lvw_CAR_ASF_EKPTOS.Items.Count > 0 Then
			lvw_CAR_ASF_EKPTOS.Items.Item(0).Selected = True
		End If
	End Sub
	''' <summary>
	''' Follows the same steps as the discount list, for surcharges: colour from NewValue, lookup of
	''' percentage and amount, and repricing when automatic calculation is on.
	''' </summary>
	Private Sub lvw_CAR_ASF_EPIVAR_ItemCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ItemCheckEventArgs) Handles lvw_CAR_ASF_EPIVAR.ItemCheck
		If Not UseSynValues Then
			If eventArgs.NewValue = System.Windows.Forms.CheckState.Checked Then
				lvw_CAR_ASF_EPIVAR.Items.Item(eventArgs.Index).ForeColor = System.Drawing.Color.Green
			End If
			
			If eventArgs.NewValue = System.Windows.Forms.CheckState.Unchecked Then
				lvw_CAR_ASF_EPIVAR.Items.Item(eventArgs.Index).ForeColor = System.Drawing.Color.Red
			End If
			
			'---Decode_Ekptos_Epibarynsh
			Dim xel_enotita As Short = CShort((CDec(lvw_CAR_ASF_EPIVAR.Items.Item(eventArgs.Index).Text)))
			Dim XSIF_KLADOS As Short = pubKLADOS
			Dim posoEKPEPI As Decimal
			Dim POSO_EKPEPI_perc As Decimal
			Dim pr_enotita_isxyei As Boolean
			Dim pr_EKPEPI_isxyei As Boolean
			
			Dim k_perigrafh_ekptosis As String
			Dim κωδ_ΑΣΦ_ΕΚΠ As String = ""
			Dim KSKP_BAS_A As Decimal = Nothing
			Dim KSKP_BAS_B As Decimal = Nothing
			Dim KSKP_BAS_C As Boolean = False
			
			Dim ekpexemp As Boolean
			
			DECODE_CORPORATE_TABLES.Find_EkptEpiv_Details(xel_enotita, XSIF_KLADOS, pr_EKPEPI_isxyei, pr_enotita_isxyei, ekpexemp, k_perigrafh_ekptosis, _
			 κωδ_ΑΣΦ_ΕΚΠ, KSKP_BAS_A, KSKP_BAS_B, POSO_EKPEPI_perc, posoEKPEPI, KSKP_BAS_C)
			
			
			lvw_CAR_ASF_EPIVAR.Items.Item(eventArgs.Index).SubItems(2).Text = number_format(POSO_EKPEPI_perc, 2, 7, 1)
			lvw_CAR_ASF_EPIVAR.Items.Item(eventArgs.Index).SubItems(3).Text = number_format(posoEKPEPI, 0, 10, 1)
			
			If chk_AUT_CALC.Checked Then
				Arrange_Kalypseis()
				Calculate_Asf()
			End If
		End If
	End Sub
	
	Private Sub lvw_CAR_ASF_EPIVAR_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvw_CAR_ASF_EPIVAR.Enter
		If lvw_CAR_ASF_EPIVAR.Items.Count > 0 Then
			lvw_CAR_ASF_EPIVAR.Items.Item(0).Selected = True
		End If
	End Sub
	''' <summary>
	''' Runs the checks that must pass before pricing, in order, and returns False at the first
	''' failure after showing its message. The bound-cover reminder is the only message that lets
	''' the checks carry on. Checked rows need a capital, and package-only covers need a package
	''' code. A chosen package needs a checked cover of its own. No two checked covers, discounts or
	''' surcharges may share a group.
	''' </summary>
	Private Function Validations_ForTimologisi() As Boolean
		Dim Kal_seletwn() As Short
		Dim i As Short
		Dim ii As Short
		
		If lvw_CAR_ASF_KALYPS.Items.Count = 0 Then
			MsgBox("ΑΝΥΠΑΡΚΤΕΣ ΚΑΛΥΨΕΙΣ! ", MsgBoxStyle.OkOnly, "ΑΝΥΠΑΡΚΤΕΣ ΚΑΛΥΨΕΙΣ")
			Validations_ForTimologisi = False
			Exit Function
		End If
		
		
		If lvw_CAR_ASF_KALYPS.CheckedItems.Count = 0 Then
			MsgBox("ΜΑΛΛΟΝ ΞΕΧΑΣΑΤΕ ΤΙΣ ΚΑΛΥΨΕΙΣ! ", MsgBoxStyle.OkOnly, "ΜΗ ΕΠΙΛΕΓΜΕΝΕΣ ΚΑΛΥΨΕΙΣ")
			Validations_ForTimologisi = False
			Exit Function
		End If
		
		If Not Validate_YPOXR_KALYPS() Then
			MsgBox("ΔΕΝ ΕΧΕΤΕ ΣΥΜΠΕΡΙΛΑΒΕΙ ΤΙΣ ΥΠΟΧΡΕΩΤΙΚΕΣ ΚΑΛΥΨΕΙΣ!", MsgBoxStyle.OkOnly, "ΜΗ ΕΠΙΛΕΓΜΕΝΕΣ ΥΠΟΧΡΩΤΙΚΕΣ ΚΑΛΥΨΕΙΣ")
			Validations_ForTimologisi = False
			Exit Function
		End If
		
		
		Dim bas_kalypsh1() As Short
		
		Dim ii_K As Short = 0
		Dim κεφVal As String
		
		For i = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
			If lvw_CAR_ASF_KALYPS.Items(i).Checked Then
				κεφVal = ""
				' Erase sets the array to Nothing, so the bound-cover list of the previous row
				' cannot be read again for this one.
				Erase bas_kalypsh1
				If BindedKalypseisFound(CShort(CDec(lvw_CAR_ASF_KALYPS.Items(i).Text)), bas_kalypsh1) Then
					' Builds the bound codes into one text for the message: covers 4 and 7 give
					' "4-7-", which is then cut to "4-7".
					For ii = 0 To UBound(bas_kalypsh1)
						κεφVal = κεφVal & CStr(bas_kalypsh1(ii)) & "-"
					Next 
					κεφVal = Mid(κεφVal, 1, Len(κεφVal) - 1)
					' For each bound code every row is scanned, and a bound cover that is listed
					' but unchecked brings up the reminder.
					For ii = 0 To UBound(bas_kalypsh1)
						For j As Short = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
							If CDec(lvw_CAR_ASF_KALYPS.Items(j).Text.Trim) = bas_kalypsh1(ii) And Not (lvw_CAR_ASF_KALYPS.Items(j).Checked) Then
								'ΥΠΕΝΘΥΜΙΣΗ ΑΛΛΗΛΕΝΔΕΤΩΝ ΚΑΛΥΨΕΩΝ
								
								MsgBox("ΥΠΕΝΘΥΜΙΣΗ: " & vbCrLf & "Η Κάλυψη " & lvw_CAR_ASF_KALYPS.Items(i).Text & "-" & lvw_CAR_ASF_KALYPS.Items(i).SubItems(1).Text & " πρέπει να συμπεριληφθεί μαζί ή με μία από τις Καλύψεις: " & κεφVal & vbCrLf & " (Η ΤΙΜΟΛΟΓΗΣΗ ΘΑ ΠΡΟΧΩΡΗΣΕΙ ΚΑΝΟΝΙΚΑ! )", MsgBoxStyle.OkOnly, "ΥΠΕΝΘΥΜΙΣΗ ΑΛΛΗΛΕΝΔΕΤΩΝ ΚΑΛΥΨΕΩΝ")
								' The bound-cover reminder does not stop pricing. It is shown once
								' for this cover, and the checks below still run.
								ii = UBound(bas_kalypsh1)
								Exit For
							End If
						Next 
					Next 
				End If
				
				' A blank capital column stops pricing. The package handler and New's cover rows
				' fill this column, and every reset empties it.
				If Trim(lvw_CAR_ASF_KALYPS.Items(i).SubItems(2).Text) = "" Then
					'ΚΕΦΑΛΑΙΟ ΚΑΛΥΨΗΣ
					MsgBox("Η Κάλυψη " & lvw_CAR_ASF_KALYPS.Items(i).SubItems(1).Text & "δεν έχει κεφάλαιο!", MsgBoxStyle.OkOnly, "ΚΕΦΑΛΑΙΟ ΚΑΛΥΨΗΣ")
					Validations_ForTimologisi = False
					Exit Function
				End If
				
				' A cover that KalypshOnlyInPaket marks can be priced only when its row carries a
				' package code.
				If KalypshOnlyInPaket(CShort(CDec(lvw_CAR_ASF_KALYPS.Items(i).Text))) And Trim(lvw_CAR_ASF_KALYPS.Items(i).SubItems(4).Text) = "" Then
					'ΚΑΛΥΨΗ ΜΟΝΟ ΣΕ ΠΑΚΕΤΟ
					MsgBox("Η Κάλυψη " & lvw_CAR_ASF_KALYPS.Items(i).SubItems(1).Text & " μπαίνει μόνο με Πακέτο!", MsgBoxStyle.OkOnly, "ΚΑΛΥΨΗ ΜΟΝΟ ΣΕ ΠΑΚΕΤΟ")
					Validations_ForTimologisi = False
					Exit Function
				End If
				' ReDim Preserve grows the array by one for each checked row and keeps the codes
				' gathered so far for the group check.
				ReDim Preserve Kal_seletwn(ii_K)
				Kal_seletwn(ii_K) = CShort(CDec(lvw_CAR_ASF_KALYPS.Items(i).Text))
				ii_K = ii_K + 1
			End If
		Next 
		
		' Runs only when the package box is checked and its combo is shown; the search stops at
		' the first checked row that has a package code.
		If chk_CAR_ASF_PAKET.Checked And cmb_CAR_ASF_PAKET_KEY.Visible Then
			For i = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
				If lvw_CAR_ASF_KALYPS.Items(i).Checked Then
					If lvw_CAR_ASF_KALYPS.Items(i).SubItems(4).Text.Trim <> "" Then
						Exit For
					End If
				End If
			Next 
			' When the loop runs to its end, the For counter is one past the last index, which
			' equals Items.Count. With 5 rows and no match, i is 5 and the package choice is
			' rejected.
			If i = lvw_CAR_ASF_KALYPS.Items.Count Then
				MsgBox("ΕΧΕΤΕ ΚΑΝΕΙ ΕΠΙΛΟΓΗ ΠΑΚΕΤΟΥ ΧΩΡΙΣ ΝΑ ΕΧΕΤΕ ΣΥΜΠΕΡΙΛΑΒΕΙ ΤΙΣ ΚΑΛΥΨΕΙΣ ΤΟΥ! ", MsgBoxStyle.OkOnly, "ΚΑΛΥΨΕΙΣ ΠΑΚΕΤΟΥ")
				Validations_ForTimologisi = False
				Exit Function
			End If
		End If
		
		' Kal_seletwn is Nothing when no row was checked, so the group check runs only on a filled
		' array.
		If Not Kal_seletwn Is Nothing Then
			If Car_Kal_Omad_Has_Duplicates(Kal_seletwn) Then
				MsgBox("Έχετε Συμπεριλάβει Καλύψεις που Ανήκουν στη Ίδια Ομάδα!", MsgBoxStyle.OkOnly, "ΟΜΟΕΙΔΕΙΣ ΚΑΛΥΨΕΙΣ")
				Validations_ForTimologisi = False
				Exit Function
			End If
		End If
		
		
		ii_K = 0
		Dim ekptos_selected() As Short
		
		' The checked discount codes are gathered the same way and tested for two codes of one
		' group within pubKLADOS.
		For i = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
			If lvw_CAR_ASF_EKPTOS.Items(i).Checked Then
				ReDim Preserve ekptos_selected(ii_K)
				ekptos_selected(ii_K) = CShort(CDec(lvw_CAR_ASF_EKPTOS.Items(i).Text))
				ii_K = ii_K + 1
			End If
		Next 
		
		If Not ekptos_selected Is Nothing Then
			If EkpEpi_Omad_Has_Duplicates(ekptos_selected, pubKLADOS) Then
				MsgBox("Έχετε Συμπεριλάβει Εκπτώσεις που Ανήκουν στη Ίδια Ομάδα!", MsgBoxStyle.OkOnly, "ΟΜΟΕΙΔΕΙΣ ΕΚΠΤΩΣΕΙΣ")
				Validations_ForTimologisi = False
				Exit Function
			End If
		End If
		
		ii_K = 0
		Dim epivar_selected() As Short
		
		' Surcharges get the same group check as discounts.
		For i = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
			If lvw_CAR_ASF_EPIVAR.Items(i).Checked Then
				ReDim Preserve epivar_selected(ii_K)
				epivar_selected(ii_K) = CShort(CDec(lvw_CAR_ASF_EPIVAR.Items(i).Text))
				ii_K = ii_K + 1
			End If
		Next 
		
		If Not epivar_selected Is Nothing Then
			If EkpEpi_Omad_Has_Duplicates(epivar_selected, pubKLADOS) Then
				MsgBox("Έχετε Συμπεριλάβει Επιβαρύνσεις που Ανήκουν στη Ίδια Ομάδα!", MsgBoxStyle.OkOnly, "ΟΜΟΕΙΔΕΙΣ ΕΠΙΒΑΡΥΝΣΕΙΣ")
				Validations_ForTimologisi = False
				Exit Function
			End If
		End If
		
		' Every check passed.
		Return True
		
	End Function

    ''' <summary>
    ''' Clears the form for a new proposal. It resets the customer panel and lookup lists, swaps in
    ''' the covers of the selected use, then applies defaults from the settings.
    ''' </summary>
    ''' <summary>Prices the proposal, writes the report tables and opens the print form, as frm_PROTASH_NEW does.</summary>
    Private Sub cmdPRINT_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdPRINT.Click
        ' Nothing is saved or printed when Timologisi_OK returns False.
        If Timologisi_OK() = False Then Exit Sub
        SaveReportData()
        ' The print form is shown modally and disposed once it closes.
        Dim print_form As New frm_PRINT_PROTASH
        print_form.ShowDialog()
        print_form.Dispose()
    End Sub

    ''' <summary>
    ''' Order matters here. First the ids, the client panel and the lookup lists are reset, and the
    ''' covers are read for the use still selected. Old rows are then removed or reset and the use's
    ''' covers are added. Only after that are the dates and the defaults from the settings applied,
    ''' including the use and package combos.
    ''' </summary>
    Private Sub cmdNEW_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdNEW.Click
        Dim kod_ekdoshs As String
        Dim xrhsh_key As Int16
        Dim dwdea As Decimal
        Dim returned_xrhsh_descr As String
        Dim ind As Int16
        Dim r_xrhsh As New ADODB.Recordset


        cmb_CAR_ASF_BM_BATH.Select()
        '--------------------------------------------------------------------
        lblPROSFID.Text = "0"
        lblPROTID.Text = "0"
        txtARITHSYMV.MyText = "0"
        txt_PEL_CIF.MyText = "0"

        init_PEL_ODHG_details()     '--- ΑΡΧΙΚΟΠΟΙΗΣΗ ΠΛΑΙΣΙΟΥ ΣΤΟΙΧΕΙΩΝ ΠΕΛΑΤΗ
        Load_BM()
        Load_Ekptoseis()
        Load_Epivarinseis()
        Load_Kalypseis()

        '--- ΕΥΡΕΣΗ ΠΑΡΑΜΕΤΡΩΝ ΑΝΑΛΟΓΑ ΜΕ ΤΟΝ ΑΡΙΘΜΟ ΤΟΥ ΧΡΗΣΗ
        Find_Xrhsh_Details(CShort(CDec(Trim(Mid(CStr(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex)), 101, 10)))), _
                           "", _
                           0, _
                           "", _
                           xrhsh_key, _
                           kod_ekdoshs, _
                           "", _
                           0, _
                           0, _
                           0, _
                           False)
        '------------------------------
        r_xrhsh.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        r_xrhsh.CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
        r_xrhsh.LockType = ADODB.LockTypeEnum.adLockReadOnly
        r_xrhsh.ActiveConnection = connSERVER
        r_xrhsh.CacheSize = 1
        r_xrhsh.PageSize = 1
        ' xrhsh_key, the fifth output of the positional Find_Xrhsh_Details call above, picks the
        ' covers of the use: BASXRHA is joined to BASXRHB on that key, giving one row per cover in
        ' BASXRHB_KALYPS.
        r_xrhsh.Open("SELECT * FROM BASXRHA, BASXRHB " & _
                     "        WHERE BASXRHA_KEY = BASXRHB_KEY" & _
                     "        AND   BASXRHA_KEY = " & CStr(xrhsh_key) & "  ")
        ' Removes every row tagged "0". RemoveAt shifts the later rows down, so after each removal
        ' the GoTo restarts the scan from the top, and the While ends when a full pass removes
        ' nothing. With tags 0, 2, 0, the first pass removes row 0, the second removes the new row
        ' 1, and the third finds none.
        While True
            For ind = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                If Trim(lvw_CAR_ASF_KALYPS.Items(ind).Tag) = "0" Then
                    lvw_CAR_ASF_KALYPS.Items.RemoveAt(ind)
                    GoTo cnt_main_ser_po
                End If
            Next
            Exit While
cnt_main_ser_po:
        End While

        ' Every row left, including those a package put in, is unchecked, shown red, emptied and
        ' tagged "2".
        For ind = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            lvw_CAR_ASF_KALYPS.Items(ind).Checked = False
            lvw_CAR_ASF_KALYPS.Items(ind).ForeColor = Color.Red
            lvw_CAR_ASF_KALYPS.Items(ind).SubItems(2).Text = ""
            lvw_CAR_ASF_KALYPS.Items(ind).SubItems(3).Text = number_format(0D, 2, 7, 1)
            lvw_CAR_ASF_KALYPS.Items(ind).SubItems(4).Text = ""
            lvw_CAR_ASF_KALYPS.Items(ind).Tag = "2"
        Next

        While Not r_xrhsh.EOF
            ' From this positional call only the second output, the description, and the sixth,
            ' dwdea, are used; dwdea becomes the row's capital. The literals fill the other ByRef
            ' places, which VB passes as temporary copies.
            Call Find_Kalypsh_Details(CShort(r_xrhsh.Fields("BASXRHB_KALYPS").Value), _
                                      returned_xrhsh_descr, _
                                      "", _
                                      0, _
                                      0, _
                                      dwdea, _
                                      "", _
                                      0, _
                                      0, _
                                      0, _
                                      "", _
                                      0, _
                                      0, _
                                      0, _
                                      "", _
                                      0, _
                                      0, _
                                      0, _
                                      "", _
                                      0, _
                                      0, _
                                      0, _
                                      0, _
                                      0, _
                                      "", _
                                      False, _
                                      False, _
                                      0, _
                                      0, _
                                      0, _
                                      0, _
                                      "", _
                                      False, _
                                      False, _
                                      False, _
                                      False, _
                                      0, _
                                      False, _
                                      0, _
                                      False, _
                                      False, _
                                      False, _
                                      False, _
                                      False, _
                                      False, _
                                      False, _
                                      False, _
                                      False, _
                                      False, _
                                      False, _
                                      False, _
                                      0, _
                                      0, _
                                      0, _
                                      False, _
                                      0)

            '----- Τοποθέτηση δεδομένων στη Λίστα Άμεσα Χρηματοδοτούμενων ΚΑΛΥΨΕΩΝ
            lvw_CAR_ASF_KALYPS.Items.Add(Trim(Str(r_xrhsh.Fields("BASXRHB_KALYPS").Value)))
            ' The use's covers enter checked and green, with capital dwdea, a zero amount, no
            ' package code and Tag "0". This is why the next New removes them, while all other
            ' rows are only reset.
            lvw_CAR_ASF_KALYPS.Items.Item((lvw_CAR_ASF_KALYPS.Items.Count - 1)).Checked = True
            lvw_CAR_ASF_KALYPS.Items.Item((lvw_CAR_ASF_KALYPS.Items.Count - 1)).ForeColor = Color.Green
            lvw_CAR_ASF_KALYPS.Items.Item((lvw_CAR_ASF_KALYPS.Items.Count - 1)).SubItems.Add(returned_xrhsh_descr)
            lvw_CAR_ASF_KALYPS.Items.Item((lvw_CAR_ASF_KALYPS.Items.Count - 1)).SubItems.Add(number_format(dwdea, 0, 10, 1))
            lvw_CAR_ASF_KALYPS.Items.Item((lvw_CAR_ASF_KALYPS.Items.Count - 1)).SubItems.Add(number_format(0D, 2, 7, 1))
            lvw_CAR_ASF_KALYPS.Items.Item((lvw_CAR_ASF_KALYPS.Items.Count - 1)).SubItems.Add("")
            lvw_CAR_ASF_KALYPS.Items.Item((lvw_CAR_ASF_KALYPS.Items.Count - 1)).Tag = "0"
            r_xrhsh.MoveNext()
        End While
        r_xrhsh.Close()
        r_xrhsh = Nothing

        ' The start date is the day after today.
        txt_CAR_ASF_HM_ENARKS.MyText = STOC(Date_Add(Todays_Date, 1))
        txt_CAR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(6, 0, 0))
        rdb_CAR_ASF_EKSAM.Checked = True
        chk_CAR_ASF_PAKET.Checked = False
        cmb_CAR_ASF_PAKET_KEY.Visible = False
        chk_PEL_ODHG_IDIOS.Checked = False
        Arrange_Kalypseis()

        ' The totals and the analysis list from the last pricing are cleared, so no old amounts
        ' stay on screen.
        lbl_CAR_ASF_PLHTH_KALYPS.Text = ""
        lbl_CAR_ASF_OXHM_OLIKA.Text = ""
        lbl_CAR_ASF_OXHM_KATHARA.Text = ""
        lvw_CAR_ASF_ANAL.Items.Clear()

        txt_CAR_ASF_ARITH_KYKL.MyText = ""
        txt_CAR_ASF_KYB.MyText = "0"                           '-- KYLINDROI
        txt_CAR_ASF_IPPOI.MyText = "0"                         '--- Ιπποδυνάμεις
        txt_CAR_ASF_THESEIS.MyText = "0"
        txt_CAR_ASF_MARKA.MyText = ""
        txt_CAR_ASF_MODEL.MyText = ""
        cmb_CAR_ASF_XROMA.SelectedIndex = 0

        '---------------------------------------------------
        txt_TODAYS_DATE.MyText = STOC(Todays_Date)

        txt_PEL_HMGEN.MyText = STOC(cfg_HM_GENN)
        txt_PEL_HM_ADEIAS.MyText = STOC(cfg_HM_EKD_DIPL)

        '------------- Εύρεση Έδρας Υποθήκης απο Αρχείο Ρυθμίσεων
        If cmb_CAR_ASF_EDRA.Items.Count > 0 Then
            For ind = 0 To cmb_CAR_ASF_EDRA.Items.Count - 1
                If CDec(Trim(Mid(CStr(cmb_CAR_ASF_EDRA.Items(ind)), 41, 10))) = CDec(cfg_OXHM_EDRA) Then
                    cmb_CAR_ASF_EDRA.SelectedIndex = ind
                    Exit For
                End If
            Next
        End If
        If cmb_CAR_ASF_EDRA.Items.Count > 0 Then
            If cmb_CAR_ASF_EDRA.SelectedIndex < 0 Then
                cmb_CAR_ASF_EDRA.SelectedIndex = 0
            End If
        End If
        '----------- ΤΟΠΟΘΕΤΗΣΗ ΥΠΟΧΡΕΩΤΙΚΩΝ ΠΛΟΗΓΗΣΗΣ
        If cmb_CAR_ASF_XRH_KEY.Items.Count > 0 Then
            For ind = 0 To cmb_CAR_ASF_XRH_KEY.Items.Count - 1
                If CDec(Trim(Mid(CStr(cmb_CAR_ASF_XRH_KEY.Items(ind)), 101, 10))) = CDec(cfg_OXHM_XRHSH) Then
                    cmb_CAR_ASF_XRH_KEY.SelectedIndex = ind
                    Exit For
                End If
            Next
        End If
        txt_CAR_ASF_PROTO_ETOS.MyText = cfg_OXHM_PROTO_ETOS
        txt_CAR_ASF_COMM_VALUE.MyValue = cfg_OXHM_COMM_VALUE
        ' The capital starts out equal to the configured commercial value.
        txt_CAR_ASF_KEFAL.MyValue = cfg_OXHM_COMM_VALUE
        '------------------------------
        '----- Έλεγχος Οριαμού Πακέτου
        If Trim(cfg_PAKETO) = "000" Then
            cmb_CAR_ASF_PAKET_KEY.Visible = False
        Else
            If (cmb_CAR_ASF_PAKET_KEY.Items.Count > 0) Then
                For ind = 0 To cmb_CAR_ASF_PAKET_KEY.Items.Count - 1
                    If CDec(Trim(Mid(CStr(cmb_CAR_ASF_PAKET_KEY.Items(ind)), 76, 5))) = CDec(cfg_PAKETO) Then
                        cmb_CAR_ASF_PAKET_KEY.SelectedIndex = ind
                        chk_CAR_ASF_PAKET.Checked = True
                        cmb_CAR_ASF_PAKET_KEY.Visible = True
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
End Class
