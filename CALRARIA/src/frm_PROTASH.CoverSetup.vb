' Checks the second and third drivers' licence and birth dates and the third driver's occupation
' code, showing errors in lblStatus. When chk_AUT_CALC is ticked, each accepted date calls
' Arrange_Kalypseis and then Calculate_Asf. The file also loads the cover list for the selected
' usage version, removes repeated cover rows from lvw_CAR_ASF_KALYPS by tallying codes in the
' shared DuplKalInList array, and pre-sets charge code 19 in lvw_CAR_ASF_EPIVAR from the policy
' period and start month. Dates are compared as the digit strings from DATE_FUNCTIONS.CTOS, year
' first, with "00000000" meaning the field is empty.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Partial Public Class frm_PROTASH
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' One cover entry's code, description and premium fields, mostly held as text.
	''' </summary>
	Public Structure Kal_Rec
		Dim Kal_Code As Short        'KALYPSEIS
		Dim Kal_Perigr As String      'KALYPSEIS
		Dim Kal_Timol As String       'KALYPSEIS
		Dim Kal_Kefal As String       'KALYPSEIS
		Dim Kal_Apal As String        'KALYPSEIS
		Dim Kal_Asf As String         'Ασφάλιστρα
		Dim Kal_Ekpt As String        '% Ασφαλίστρων που Αποκρούονται
		Dim Kal_Epiv As String        '% Επιβαρύνσεων
		Dim Kal_Kath As String        'Κατηγορία Οχήματος
		Dim Kal_Paket As String       'Κατηγορία Οχήματος
		Dim Kal_Tag As String         'TAG για την Καταχώριση των Εγγραφών στην Βάση Πρότασης
	End Structure
	''' <summary>
	''' Tally for one cover code in lvw_CAR_ASF_KALYPS: the code, the index of its last row seen,
	''' how many rows carry it, and that row's checked state.
	''' </summary>
	Private Structure DUPLICATE_KALYPSEIS
		Dim Kal_Key As Short
		Dim Kal_Position As Short
		Dim Kal_Count As Short
		Dim Kal_Checked As Boolean
	End Structure
	
	''' <summary>
	''' Returns True for an empty licence date or one that passes every check. The first failed
	''' check sets its message and returns False without recalculating.
	''' </summary>
	Private Function Validate_ODHG2_HM_ADEIAS() As Boolean
		
		lblStatus.Text = ""
		
		' An empty date is accepted, but the premium is still refreshed because the change may
		' affect covers.
		If DATE_FUNCTIONS.CTOS(txt_ODHG2_HM_ADEIAS.MyText) = "00000000" Then
			Validate_ODHG2_HM_ADEIAS = True
			If chk_AUT_CALC.Checked = True Then
				Arrange_Kalypseis()
				Calculate_Asf()
			End If
			Exit Function
		End If
		
		If DATE_FUNCTIONS.check_date(txt_ODHG2_HM_ADEIAS.MyText) = False Then
			lblStatus.Text = "Λάθος Ημερομηνία Αδείας 2ου Οδηγού!"
			Validate_ODHG2_HM_ADEIAS = False
			Exit Function
		End If
		
		'Αν Ημερομηνία Αδείας μεγαλύτερη από το Σημερινή Ημερ. τότε λάθος
		If DATE_FUNCTIONS.CTOS(txt_ODHG2_HM_ADEIAS.MyText) > PROT_COMMON.Todays_Date Then
			lblStatus.Text = "Λάθος Σχέσης Ημερομηνία Αδείας-Σημερινής Ημερομηνίας 2ου Οδηγού!"
			Validate_ODHG2_HM_ADEIAS = False
			Exit Function
		End If
		
		If DATE_FUNCTIONS.CTOS(txt_ODHG2_HM_ADEIAS.MyText) < DATE_FUNCTIONS.CTOS(txt_ODHG2_HMGEN.MyText) Then
			lblStatus.Text = "Λάθος σχέση Ημερομηνία Γεννήσεως-Ημερομηνίας Αδείας 2ου Οδηγού!"
			Validate_ODHG2_HM_ADEIAS = False
			Exit Function
		End If
		
		' A Date_Diff result below 16 between the birth and licence dates is rejected.
		If DATE_FUNCTIONS.Date_Diff(DATE_FUNCTIONS.CTOS(txt_ODHG2_HMGEN.MyText), DATE_FUNCTIONS.CTOS(txt_ODHG2_HM_ADEIAS.MyText)) < 16 Then
			lblStatus.Text = "Λάθος σχέση Ημερομηνία Γεννήσεως-Ημερομηνίας Αδείας 2ου Οδηγού!"
			Validate_ODHG2_HM_ADEIAS = False
			Exit Function
		End If
		
		Validate_ODHG2_HM_ADEIAS = True
		
		If chk_AUT_CALC.Checked = True Then
			Arrange_Kalypseis()
			Calculate_Asf()
		End If
		
	End Function
	
	''' <summary>
	''' varClipboard is a shared slot. It carries the current code into frm_TEPAGE and brings the
	''' chosen code back, and it is cleared afterwards so later lookups start empty.
	''' </summary>
	Private Sub txt_ODHG3_CODEPAG_F4Pressed() Handles txt_ODHG3_CODEPAG.F4Pressed
		
		Dim Frm As New frm_TEPAGE
		
		varClipboard = VB.Trim(txt_ODHG3_CODEPAG.MyText)
		Frm.ShowDialog()
		
		If VB.Trim(varClipboard) <> "" Then
			' Passing the code through CDec and CStr normalises it, e.g. "007" becomes "7", before
			' it is validated.
			txt_ODHG3_CODEPAG.MyText = CStr(CDec(varClipboard))
			validate_ODHG3_EPAGE()
		End If
		
		varClipboard = ""
		
	End Sub
	
	Private Sub txt_ODHG3_CODEPAG_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_ODHG3_CODEPAG.Validating
		Call validate_ODHG3_EPAGE()
	End Sub
	
	''' <summary>
	''' Blank or "0" means no occupation and is accepted with an empty description. Any other code
	''' must be found by get_epage_perigr. The label shows its description, or is cleared when the
	''' code is unknown.
	''' </summary>
	Private Function validate_ODHG3_EPAGE() As Boolean
		Dim tmpPerigr As String
		Dim tmpKyriosEpagg As Short
		
		lblStatus.Text = ""
		
		txt_ODHG3_CODEPAG.MyText = VB.Trim(txt_ODHG3_CODEPAG.MyText)
		
		If txt_ODHG3_CODEPAG.MyText = "" Or txt_ODHG3_CODEPAG.MyText = "0" Then
			lbl_EPAGE_ODHG3_PERIGR.Text = ""
			validate_ODHG3_EPAGE = True
		Else
			' CDec then CInt turns the text into the numeric code for the lookup. The second
			' output, tmpKyriosEpagg, is not read here.
			If DECODE_CORPORATE_TABLES.get_epage_perigr(CInt(CDec(txt_ODHG3_CODEPAG.MyText)), tmpPerigr, tmpKyriosEpagg) = True Then
				lbl_EPAGE_ODHG3_PERIGR.Text = tmpPerigr
				validate_ODHG3_EPAGE = True
			Else
				lbl_EPAGE_ODHG3_PERIGR.Text = ""
				lblStatus.Text = "Ανύπαρκτος Κωδικός Επαγγέλματος"
				validate_ODHG3_EPAGE = False
				Exit Function
			End If
			validate_ODHG3_EPAGE = True
		End If
		
	End Function
	
	Private Sub txt_ODHG3_HMGEN_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_ODHG3_HMGEN.Validating
		Call Validate_ODHG3_HMGEN()
	End Sub
	
	''' <summary>
	''' Returns True for an empty birth date or one that passes the checks, recalculating when
	''' auto-calc is ticked.
	''' </summary>
	Private Function Validate_ODHG3_HMGEN() As Boolean
		
		lblStatus.Text = ""
		
		If DATE_FUNCTIONS.CTOS(txt_ODHG3_HMGEN.MyText) = "00000000" Then
			Validate_ODHG3_HMGEN = True
			If chk_AUT_CALC.Checked = True Then
				Arrange_Kalypseis()
				Calculate_Asf()
			End If
			Exit Function
		End If
		
		If DATE_FUNCTIONS.check_date(txt_ODHG3_HMGEN.MyText) = False Then
			Validate_ODHG3_HMGEN = False
			lblStatus.Text = "Λάθος Ημερομηνία Γέννησης 3ου Οδηγού!"
			Exit Function
		End If
		
		' Only the four-digit years are compared. If the current year is Y, any birth year after
		' Y-16 is rejected, so a birth late in year Y-16 passes even before the sixteenth
		' birthday.
		If Val(VB.Trim(VB.Mid(DATE_FUNCTIONS.CTOS(txt_ODHG3_HMGEN.MyText), 1, 4).ToString)) > Val(VB.Trim(VB.Mid(PROT_COMMON.Todays_Date, 1, 4).ToString)) - 16 Then
			lblStatus.Text = "Ο 3ος Οδηγός πρέπει να είναι Μεγαλύτερος των 16 ετών !"
			Validate_ODHG3_HMGEN = False
			Exit Function
		End If
		
		Validate_ODHG3_HMGEN = True
		
		If chk_AUT_CALC.Checked = True Then
			Arrange_Kalypseis()
			Calculate_Asf()
		End If
		
	End Function
	
	Private Sub txt_ODHG3_HM_ADEIAS_Validate(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_ODHG3_HM_ADEIAS.Validating
		Call Validate_ODHG3_HM_ADEIAS()
	End Sub
	
	''' <summary>
	''' Uses the same checks as the second driver's licence date, applied to the third driver's
	''' fields.
	''' </summary>
	Private Function Validate_ODHG3_HM_ADEIAS() As Boolean
		
		lblStatus.Text = ""
		
		If DATE_FUNCTIONS.CTOS(txt_ODHG3_HM_ADEIAS.MyText) = "00000000" Then
			Validate_ODHG3_HM_ADEIAS = True
			If chk_AUT_CALC.Checked = True Then
				Arrange_Kalypseis()
				Calculate_Asf()
			End If
			Exit Function
		End If
		
		If DATE_FUNCTIONS.check_date(txt_ODHG3_HM_ADEIAS.MyText) = False Then
			lblStatus.Text = "Λάθος Ημερομηνία Αδείας 3ου Οδηγού!"
			Validate_ODHG3_HM_ADEIAS = False
			Exit Function
		End If
		
		'Αν Ημερομηνία Αδείας μεγαλύτερη από το Σημερινή Ημερ. τότε λάθος
		If DATE_FUNCTIONS.CTOS(txt_ODHG3_HM_ADEIAS.MyText) > PROT_COMMON.Todays_Date Then
			lblStatus.Text = "Λάθος Σχέσης Ημερομηνία Αδείας-Σημερινής Ημερομηνίας 3ου Οδηγού!"
			Validate_ODHG3_HM_ADEIAS = False
			Exit Function
		End If
		
		If DATE_FUNCTIONS.CTOS(txt_ODHG3_HM_ADEIAS.MyText) < DATE_FUNCTIONS.CTOS(txt_ODHG3_HMGEN.MyText) Then
			lblStatus.Text = "Λάθος σχέση Ημερομηνία Γεννήσεως-Ημερομηνίας Αδείας 3ου Οδηγού!"
			Validate_ODHG3_HM_ADEIAS = False
			Exit Function
		End If
		
		If DATE_FUNCTIONS.Date_Diff(DATE_FUNCTIONS.CTOS(txt_ODHG3_HMGEN.MyText), DATE_FUNCTIONS.CTOS(txt_ODHG3_HM_ADEIAS.MyText)) < 16 Then
			lblStatus.Text = "Λάθος σχέση Ημερομηνία Γεννήσεως-Ημερομηνίας Αδείας 3ου Οδηγού!"
			Validate_ODHG3_HM_ADEIAS = False
			Exit Function
		End If
		
		Validate_ODHG3_HM_ADEIAS = True
		
		If chk_AUT_CALC.Checked = True Then
			Arrange_Kalypseis()
			Calculate_Asf()
		End If
		
	End Function
	
	''' <summary>
	''' Keeps only the first row for each cover code. Pass one tallies every row into DuplKalInList.
	''' Pass two repeatedly removes the last row of any code still counted more than once. Example:
	''' codes 5,5,5,7 give a count of 3 for code 5. Rows 2 and then 1 are removed, leaving 5,7.
	''' </summary>
	Private Sub Eliminate_Duplicate_Kalypseis()
		
		Dim Kal_Position As Short
		Dim ListPosition As Short
		
		Dim Kal_Key As Short
		Dim tmpKalIDX As Short
		Dim IsChecked As Boolean
		
		' Clearing the shared array makes each call tally only the rows present now.
		DuplKalInList = Nothing
		
		For Kal_Position = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
			
			' The row text must parse as a number, because CDec is applied to it directly.
			Kal_Key = CShort(CDec(lvw_CAR_ASF_KALYPS.Items.Item(Kal_Position).Text.Trim))
			tmpKalIDX = Kal_Position
			IsChecked = lvw_CAR_ASF_KALYPS.Items.Item(Kal_Position).Checked
			Call SetDuplKal_ArrayElement(Kal_Key, tmpKalIDX, IsChecked)
			
		Next 
		' An empty list view leaves the array as Nothing, and UBound on it below would fail.
		If DuplKalInList Is Nothing Then Exit Sub
continue_listing: 
		
		'DuplKalInList
		For ListPosition = 0 To UBound(DuplKalInList)
			
			If DuplKalInList(ListPosition).Kal_Count > 1 Then
				' The count is lowered by one before the restart, so this code is removed again
				' only while more than one row with it remains.
				DuplKalInList(ListPosition).Kal_Count = DuplKalInList(ListPosition).Kal_Count - 1
				' The last row still in the list with this code is removed.
				lvw_CAR_ASF_KALYPS.Items.RemoveAt(FindLastKalRow(DuplKalInList(ListPosition).Kal_Key))
				' The scan restarts from the start after each removal, so the loop ends only when
				' every count is at most 1.
				GoTo continue_listing
			End If
			
		Next 
	End Sub
	
	''' <summary>
	''' Searches from the bottom, so the removal targets the last matching row. Indices are looked
	''' up again on each call because earlier removals shift row positions. Returns -1 when the code
	''' is absent.
	''' </summary>
	Private Function FindLastKalRow(ByVal Kal_Key As Short) As Short
		Dim RowIdx As Short
		For RowIdx = lvw_CAR_ASF_KALYPS.Items.Count - 1 To 0 Step -1
			If CShort(CDec(lvw_CAR_ASF_KALYPS.Items.Item(RowIdx).Text.Trim)) = Kal_Key Then
				Return RowIdx
			End If
		Next
		Return -1
	End Function
	
	''' <summary>
	''' Finds the entry for SkaKey in DuplKalInList, or appends a zeroed one, then increments its
	''' count and overwrites the position and checked state with the latest row's values. An entry
	''' created for the very first row skips the search, because the array was empty.
	''' </summary>
	Private Sub SetDuplKal_ArrayElement(ByRef SkaKey As Short, ByRef ListPosition As Short, ByRef IsChecked As Boolean)
		
		Dim DuplKalCounter As Short
		Dim tmCounter As Short
		
		If DuplKalInList Is Nothing Then
			
			DuplKalCounter = 0
			ReDim Preserve DuplKalInList(DuplKalCounter)
			DuplKalInList(DuplKalCounter).Kal_Key = 0
			DuplKalInList(DuplKalCounter).Kal_Position = 0
			DuplKalInList(DuplKalCounter).Kal_Count = 0
			DuplKalInList(DuplKalCounter).Kal_Checked = False
			
		Else
			
			For tmCounter = 0 To UBound(DuplKalInList)
				' A match jumps straight to the update, so an existing entry keeps its running
				' count.
				If DuplKalInList(tmCounter).Kal_Key = SkaKey Then
					DuplKalCounter = tmCounter
					GoTo DuplKalFound
				End If
			Next 
			
			DuplKalCounter = UBound(DuplKalInList) + 1
			ReDim Preserve DuplKalInList(DuplKalCounter)
			DuplKalInList(DuplKalCounter).Kal_Key = 0
			DuplKalInList(DuplKalCounter).Kal_Position = 0
			DuplKalInList(DuplKalCounter).Kal_Count = 0
			DuplKalInList(DuplKalCounter).Kal_Checked = False
			
		End If
		
DuplKalFound: 
		
		DuplKalInList(DuplKalCounter).Kal_Key = SkaKey
		DuplKalInList(DuplKalCounter).Kal_Position = ListPosition
		DuplKalInList(DuplKalCounter).Kal_Count = DuplKalInList(DuplKalCounter).Kal_Count + 1
		DuplKalInList(DuplKalCounter).Kal_Checked = IsChecked
		
		Exit Sub
		
	End Sub
	
	''' <summary>
	''' Fills lvw_CAR_ASF_KALYPS with every KALYPSEIS cover whose SKA_ADRAN is not 1, in code order,
	''' skipping covers found in BASXRHB for the selected usage version. Each added row is unchecked
	''' and red, with description, blank, formatted zero, blank sub-items and Tag "1".
	''' </summary>
	Private Sub Load_KalypseisFromXrhsh()
		Dim RecSetKalypseis As New ADODB.Recordset
		
		Dim tmpXRH_KEY As Short
		Dim tmpXRH_VER As Short
		Dim tmpXRH_Perigraph As String
		Dim tmpXRH_KATHG As Short
		Dim tmpXRH_XILOST As String
		Dim tmpXRH_DATEBEGIN As String
		Dim tmpXRH_DATEEND As String
		Dim tmpXRH_OriginalRtnAP As Decimal
		Dim tmpKod_Burst As Short
		Dim tmpKod_Sxol As Short
		Dim tmpXRH_Karta As Boolean
		
		' The usage key is read from characters 101 to 110 of the selected combo entry, so the
		' entry text must keep that fixed-width layout.
		tmpXRH_KEY = CShort(CDec(Trim(VB.Mid(CStr(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex)), 101, 10))))
		' Find_Xrhsh_Details fills the ByRef variables. tmpXRH_VER is the one passed on as the
		' BASXRHB key.
		Call DECODE_EKDOSH.Find_Xrhsh_Details(tmpXRH_KEY, tmpXRH_Perigraph, tmpXRH_KATHG, tmpXRH_DATEBEGIN, tmpXRH_VER, tmpXRH_DATEEND, tmpXRH_XILOST, tmpXRH_OriginalRtnAP, tmpKod_Burst, tmpKod_Sxol, tmpXRH_Karta)
		
		With RecSetKalypseis
			.CursorLocation = ADODB.CursorLocationEnum.adUseClient
			.CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
			.LockType = ADODB.LockTypeEnum.adLockReadOnly
			.ActiveConnection = CALRARIA_MODULE.connSERVER
			.CacheSize = 1
			.PageSize = 1
			
			.Open("SELECT SKA_KALYPS,SKA_PERIG FROM   KALYPSEIS " & "           WHERE  SKA_ADRAN <> 1       " & "ORDER BY SKA_KALYPS ASC     ")
		End With
		
		lvw_CAR_ASF_KALYPS.Items.Clear()
		Do While RecSetKalypseis.EOF = False
			' Runs one extra query per cover, and covers present in BASXRHB for this version are
			' left out of the list.
			If Kalypsh_In_BasxrhB_Prot(tmpXRH_VER, CShort(RecSetKalypseis.Fields("SKA_KALYPS").Value)) = True Then
				
			Else
				lvw_CAR_ASF_KALYPS.Items.Add(Trim(Str(RecSetKalypseis.Fields("SKA_KALYPS").Value)))
				lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).Checked = False
				lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).ForeColor = System.Drawing.Color.Red
				lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(RecSetKalypseis.Fields("SKA_PERIG").Value)
				lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
				lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(NUMERIC_FUNCTIONS.number_format(CDec(0), 2, 7, 1))
				lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
				lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).Tag = "1"
			End If
			
			RecSetKalypseis.MoveNext()
			
		Loop 
		
		RecSetKalypseis.Close()
		RecSetKalypseis = Nothing
		
	End Sub
	
	''' <summary>
	''' Existence test. TOP 1 fetches at most one BASXRHB row for the version and cover, and EOF
	''' after opening means no such row exists. Both values are Short, so they are inserted into the
	''' SQL as plain numbers.
	''' </summary>
	Private Function Kalypsh_In_BasxrhB_Prot(ByVal tmpBASXRH As Short, ByVal Kal_Kalyps As Short) As Boolean
		
		Dim tmpRecSetBasxrhB_Prot As New ADODB.Recordset
		
		With tmpRecSetBasxrhB_Prot
			.CursorLocation = ADODB.CursorLocationEnum.adUseClient
			.CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
			.LockType = ADODB.LockTypeEnum.adLockReadOnly
			.ActiveConnection = CALRARIA_MODULE.connSERVER
			.CacheSize = 1
			.PageSize = 1
			.Open("SELECT TOP 1 * FROM BASXRHB " & "                WHERE  BASXRHB_KEY    = " & tmpBASXRH & "  AND    BASXRHB_KALYPS = " & Kal_Kalyps & "  ")
		End With
		
		If tmpRecSetBasxrhB_Prot.EOF Then
			Kalypsh_In_BasxrhB_Prot = False
			tmpRecSetBasxrhB_Prot.Close()
		Else
			Kalypsh_In_BasxrhB_Prot = True
			tmpRecSetBasxrhB_Prot.Close()
		End If
		
	End Function
	
	''' <summary>
	''' Acts on the first lvw_CAR_ASF_EPIVAR row with code 19 and then stops. The row is first reset
	''' to unchecked with a zero value. The value is then chosen from the selected period (annual,
	''' six-month or quarterly) and the year-month of the start date. Each listed start month maps
	''' to a value one higher than the month before it.
	''' </summary>
	Private Sub FixEpiOriwnYdrog()
		
		Dim vars_counter As Short
		Dim EpiOriwnYdrog As Decimal
		
		EpiOriwnYdrog = 0
		
		For vars_counter = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
			
			If CDec(lvw_CAR_ASF_EPIVAR.Items.Item(vars_counter).SubItems(0).Text) = 19 Then
				
				'Do not Charge OriwnYdrogoviwn by Default
				lvw_CAR_ASF_EPIVAR.Items.Item(vars_counter).Checked = False
				lvw_CAR_ASF_EPIVAR.Items.Item(vars_counter).SubItems(2).Text = NUMERIC_FUNCTIONS.number_format(0, 2, 7, 1)
				lvw_CAR_ASF_EPIVAR.Items.Item(vars_counter).SubItems(3).Text = NUMERIC_FUNCTIONS.number_format(0, 0, 10, 1)
				
				' Any start month not listed leaves the row in its reset state and leaves the
				' method at once.
				If rdb_CAR_ASF_ETHS.Checked = True Then
					Select Case Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText.Trim), 1, 6).Trim
						Case "200812"
							EpiOriwnYdrog = 6
						Case "200901"
							EpiOriwnYdrog = 7
						Case "200902"
							EpiOriwnYdrog = 8
						Case "200903"
							EpiOriwnYdrog = 9
						Case "200904"
							EpiOriwnYdrog = 10
						Case "200905"
							EpiOriwnYdrog = 11
						Case "200906"
							EpiOriwnYdrog = 12
						Case Else
							EpiOriwnYdrog = 0
							Exit Sub
					End Select
				ElseIf rdb_CAR_ASF_EKSAM.Checked = True Then
					Select Case Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText.Trim), 1, 6).Trim
						Case "200901"
							EpiOriwnYdrog = 1
						Case "200902"
							EpiOriwnYdrog = 2
						Case "200903"
							EpiOriwnYdrog = 3
						Case "200904"
							EpiOriwnYdrog = 4
						Case "200905"
							EpiOriwnYdrog = 5
						Case "200906"
							EpiOriwnYdrog = 6
						Case Else
							EpiOriwnYdrog = 0
							Exit Sub
					End Select
				ElseIf rdb_CAR_ASF_TRIM.Checked = True Then
					Select Case Mid(DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText.Trim), 1, 6).Trim
						Case "200904"
							EpiOriwnYdrog = 1
						Case "200905"
							EpiOriwnYdrog = 2
						Case "200906"
							EpiOriwnYdrog = 3
						Case Else
							EpiOriwnYdrog = 0
							Exit Sub
					End Select
				ElseIf rdb_CAR_ASF_USER_DIARK.Checked = True Then
					' For a user-defined period, no value is set, and the user is only warned that
					' premiums may change.
					MessageBox.Show("Λόγω Αύξησης Ορίων Αστικής Ευθύνης τα Υπολογιζόμενα Ασφάλιστρα ενδέχεται να αλλάξουν!", "ΟΡΙΑ Α.Ε.", MessageBoxButtons.OK, MessageBoxIcon.Information)
					EpiOriwnYdrog = 0
					Exit Sub
				Else
					EpiOriwnYdrog = 0
					Exit Sub
				End If
				
				' Reached only when a listed month matched. The row is checked, the chosen value
				' is written to sub-item 2, and sub-item 3 is set to zero.
				lvw_CAR_ASF_EPIVAR.Items.Item(vars_counter).Checked = True
				lvw_CAR_ASF_EPIVAR.Items.Item(vars_counter).SubItems(2).Text = NUMERIC_FUNCTIONS.number_format(EpiOriwnYdrog, 2, 7, 1)
				lvw_CAR_ASF_EPIVAR.Items.Item(vars_counter).SubItems(3).Text = NUMERIC_FUNCTIONS.number_format(0, 0, 10, 1)
				
				Exit Sub
				
			End If
			
		Next 
	End Sub
End Class
