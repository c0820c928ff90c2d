' Hands the quote on to the full proposal form and keeps the quote's coverage list in shape. The
' click handler closes any open CALRARIA form after confirmation, then runs the
' Validate_YPOXR_KALYPS and Timologisi_OK gates. It then copies the form's fields and four list
' views, row by row, into a VALUES_FROM_SYNTOMH structure and passes that to CALVOVAN3_CLASS.
' Dates are yyyymmdd text read at fixed positions. Coverage rows come from KALYPSEIS minus those
' that BASXRHB holds for the chosen use. Duplicate codes are counted in the shared DuplKalInList
' array, and rows are removed from the list view.
Option Strict Off
Option Explicit On
Imports ADODB
Partial Public Class frm_SYNTOMH_NEW
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Returns the period end as yyyymmdd and fills meres and et_mer with a count and its units per
	''' year. A non-zero Duration moves the start date forward that many months. A zero Duration
	''' takes the end date from txt_CAR_ASF_HM_LHKS.
	''' </summary>
	Private Function Calculate_HM_LHKSHS(Optional ByRef Duration As Short = Nothing, Optional ByRef meres As Short = Nothing, Optional ByRef et_mer As Short = Nothing) As String
		
		Dim Imera_Tem As String
		Dim tmpMonth As Decimal
		Dim tmpDAYS As Short
		Dim mm As Decimal
		Dim yy As Short
		If Duration <> 0 Then
			
			Imera_Tem = ""
			
			' Turns the start date into a month count: 20230315 with Duration 12 gives 2023*12 + 3
			' + 12 = 24291.
			mm = CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 1, 4))
			mm = mm * 12
			mm = mm + CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 5, 2))
			mm = mm + Duration
			
			' yy keeps the whole month count while mm becomes years with a fraction, so 24291 / 12
			' = 2024.25. As a Short, yy limits the count to 32767 months.
			yy = Convert.ToInt16(mm)
			
			mm = mm / 12
			
			' A count divisible by 12 is December of the year before. 24300 / 12 = 2025, so the
			' year becomes 2024 and the month 12. Otherwise the month is the remainder: 24291 -
			' 2024*12 = 3.
			If yy Mod 12 = 0 Then
				mm = mm - 1
				tmpMonth = 12
			Else
				tmpMonth = STRZERO(Str(Int(mm)), 4)
				tmpMonth = tmpMonth * 12
				tmpMonth = yy - tmpMonth
			End If
			
			' Any year divisible by 4 is taken as a leap year here.
			If CDec(tmpMonth) = CDec(2) Then
				tmpDAYS = IIf(Int(mm) Mod 4 = 0, 29, 28)
			Else
				tmpDAYS = IIf(tmpMonth = 4 Or tmpMonth = 6 Or tmpMonth = 9 Or tmpMonth = 11, 30, 31)
			End If
			
			' Keeps the start day unless the target month is shorter. So 20230131 plus 1 month
			' gives 20230228, and 20230315 plus 12 gives 20240315.
			If CShort(tmpDAYS) > CDec(Trim(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 7, 2))) Then
				tmpDAYS = Convert.ToInt16(CDec(Trim(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 7, 2))))
			End If
			
			Imera_Tem = STRZERO(Str(Int(mm)), 4) & STRZERO(Str(tmpMonth), 2) & STRZERO(tmpDAYS, 2)
			
			' If the end day equals the start day, the period counts as whole months: meres is the
			' month difference and et_mer is 12. Otherwise meres is the Date_Diff result and
			' et_mer is 365 or 366.
			If CDec(Mid(Imera_Tem, 7, 2)) = CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 7, 2)) Then
				
				mm = CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 1, 4))
				mm = mm * 12
				mm = mm + CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 5, 2))
				
				meres = Convert.ToInt16(CDec(Mid(Imera_Tem, 1, 4)))
				meres = meres * 12
				meres = meres + CDec(Mid(Imera_Tem, 5, 2))
				' For the example, 2024*12+3 minus 2023*12+3 leaves meres at 12.
				meres = meres - mm
				
				et_mer = 12
				
			Else
				
				yy = Convert.ToInt16(CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 1, 4)))
				
				' The leap test uses the start year, not the end year.
				If yy Mod 4 = 0 Then
					et_mer = 366
				Else
					et_mer = 365
				End If
				
				meres = Date_Diff(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), Imera_Tem)
				
			End If
			
		Else
			
			' The typed end date goes through the same whole-month or Date_Diff split as above.
			Imera_Tem = CTOS(txt_CAR_ASF_HM_LHKS.MyText)
			
			If CDec(Mid(Imera_Tem, 7, 2)) = CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 7, 2)) Then
				
				mm = CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 1, 4))
				mm = mm * 12
				mm = mm + CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 5, 2))
				
				meres = Convert.ToInt16(CDec(Mid(Imera_Tem, 1, 4)))
				meres = meres * 12
				meres = meres + CDec(Mid(Imera_Tem, 5, 2))
				meres = meres - mm
				
				et_mer = 12
				
			Else
				
				yy = Convert.ToInt16(CDec(Mid(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), 1, 4)))
				
				If yy Mod 4 = 0 Then
					et_mer = 366
				Else
					et_mer = 365
				End If
				
				meres = Date_Diff(CTOS(txt_CAR_ASF_HM_ENARKS.MyText), Imera_Tem)
				
			End If
			
		End If
		
		Calculate_HM_LHKSHS = Imera_Tem
		
	End Function
	''' <summary>
	''' Hands the quote to the full proposal form. An open CALRARIA form would have its entered data
	''' replaced, so it is closed only after confirmation; answering No leaves everything as it is.
	''' </summary>
	Private Sub cmdFULLPROTASH_Click(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.C1Command.ClickEventArgs) Handles cmdFULLPROTASH.Click
		
		Dim FORM_LAST As Short
		Dim A As Short
		
		' Walking down from the last index keeps the lower indices valid. Closed forms drop out of
		' MdiChildren, which is read anew on each use.
		FORM_LAST = MdiParent.MdiChildren.Length - 1
		
		For A = FORM_LAST To 0 Step -1
			' Both the child's type name and "CALRARIA" pass through LIT_2_CODE before the
			' case-insensitive containment test.
			If InStr(LIT_2_CODE(MdiParent.MdiChildren.GetValue(A).GetType.ToString), Trim(LIT_2_CODE("CALRARIA")), CompareMethod.Text) > 0 Then
				Select Case MsgBox("Εάν συνεχίσετε τυχόν στοιχεία που έχετε καταχωρήσει στην πλήρη πρόταση θα αντικατασταθούν!" & vbCrLf & "                              Θέλετε να προχωρήσετε;                                      ", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "ΑΝΤΙΚΑΤΑΣΤΑΣΗ ΣΤΟΙΧΕΙΩΝ")
					' MsgBox returns a MsgBoxResult, compared here with DialogResult members. Yes
					' and No carry the same numeric values in both enums.
					Case DialogResult.No
						Exit Sub
					Case DialogResult.Yes
						MdiParent.MdiChildren(A).Close()
				End Select
			End If
		Next A
		
		' These checks run after the loop, so a failing check still leaves a confirmed CALRARIA
		' form closed.
		If Not Validate_YPOXR_KALYPS Then
			lblStatus.Text = "Δεν έχουν συμπεριληφθεί οι υποχρεωτικές Καλύψεις!!"
			Exit Sub
		End If
		
		' The field itself is rewritten with MAZEMA_STRING's result, so the form and the hand-off
		' below show the same text.
		txt_CAR_ASF_ARITH_KYKL.MyText = MAZEMA_STRING(txt_CAR_ASF_ARITH_KYKL.MyText)
		
		If Not Timologisi_OK Then Exit Sub
		
		Dim MyCALRARIA_Class As New CALRARIA.CALVOVAN3_CLASS
		Dim SYNTOMH_VALUES As CALRARIA.CALVOVAN3_CLASS.VALUES_FROM_SYNTOMH
		
		' If neither button is checked, DIARKEIA keeps the structure's default.
		If rdb_CAR_ASF_EKSAM.Checked Then
			SYNTOMH_VALUES.DIARKEIA = "6"
		End If
		If rdb_CAR_ASF_ETHS.Checked Then
			SYNTOMH_VALUES.DIARKEIA = "12"
		End If
		
		' A label that is not numeric makes CDec throw.
		SYNTOMH_VALUES.Prosf_Code = CDec(lblPROSFID.Text.Trim)
		SYNTOMH_VALUES.HM_ENARKS = txt_CAR_ASF_HM_ENARKS.MyText
		SYNTOMH_VALUES.HM_LHKS = txt_CAR_ASF_HM_LHKS.MyText
		SYNTOMH_VALUES.HM_GENN = txt_CAR_ASF_HM_GENN.MyText
		SYNTOMH_VALUES.HM_ADEIAS = txt_CAR_ASF_HM_ADEIAS.MyText
		SYNTOMH_VALUES.BM_BATH_INDEX = cmb_CAR_ASF_BM_BATH.SelectedIndex
		SYNTOMH_VALUES.EDRA_INDEX = cmb_CAR_ASF_EDRA.SelectedIndex
		SYNTOMH_VALUES.XRHSH_INDEX = cmb_CAR_ASF_XRH_KEY.SelectedIndex
		SYNTOMH_VALUES.IPPOI = txt_CAR_ASF_IPPOI.MyText
		SYNTOMH_VALUES.KYBIKA = txt_CAR_ASF_KYB.MyText
		SYNTOMH_VALUES.THESEIS = txt_CAR_ASF_THESEIS.MyText
		SYNTOMH_VALUES.AKSIA = txt_CAR_ASF_COMM_VALUE.MyValue
		SYNTOMH_VALUES.ARITH_KYKL = txt_CAR_ASF_ARITH_KYKL.MyText
		SYNTOMH_VALUES.MARKA = txt_CAR_ASF_MARKA.MyText
		SYNTOMH_VALUES.MODEL = txt_CAR_ASF_MODEL.MyText
		SYNTOMH_VALUES.XROMA_INDEX = cmb_CAR_ASF_XROMA.SelectedIndex
		SYNTOMH_VALUES.ADASM = chk_CAR_ASF_ADASM.Checked
		SYNTOMH_VALUES.ASF_KEFALAIO = txt_CAR_ASF_KEFAL.MyValue
		SYNTOMH_VALUES.DIKEO_INDEX = cmbMETAV_DIKEO.SelectedIndex
		SYNTOMH_VALUES.PAKET_SELECTED = chk_CAR_ASF_PAKET.Checked
		SYNTOMH_VALUES.PAKET_INDEX = cmb_CAR_ASF_PAKET_KEY.SelectedIndex
		SYNTOMH_VALUES.PLHTH_KALYPS = lbl_CAR_ASF_PLHTH_KALYPS.Text
		SYNTOMH_VALUES.TOTAL_KATH = lbl_CAR_ASF_OXHM_KATHARA.Text
		SYNTOMH_VALUES.TOTAL_OLIKA = lbl_CAR_ASF_OXHM_OLIKA.Text
		
		
		' Each list view fills a group of parallel arrays sized to its row count, so index A is
		' the same row in every array of the group. An empty list leaves its group unallocated.
		' The columns match the layout written by Load_KalypseisFromXrhsh, whose rows carry Tag
		' "1".
		If lvw_CAR_ASF_KALYPS.Items.Count > 0 Then
			
			ReDim SYNTOMH_VALUES.Kal_Code(lvw_CAR_ASF_KALYPS.Items.Count - 1)
			ReDim SYNTOMH_VALUES.Kal_Perigr(lvw_CAR_ASF_KALYPS.Items.Count - 1)
			ReDim SYNTOMH_VALUES.Kal_Kefal(lvw_CAR_ASF_KALYPS.Items.Count - 1)
			ReDim SYNTOMH_VALUES.Kal_Kath(lvw_CAR_ASF_KALYPS.Items.Count - 1)
			ReDim SYNTOMH_VALUES.Kal_Paket(lvw_CAR_ASF_KALYPS.Items.Count - 1)
			ReDim SYNTOMH_VALUES.Kal_Tag(lvw_CAR_ASF_KALYPS.Items.Count - 1)
			ReDim SYNTOMH_VALUES.Kal_Checked(lvw_CAR_ASF_KALYPS.Items.Count - 1)
			
			For A = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
				
				SYNTOMH_VALUES.Kal_Code(A) = lvw_CAR_ASF_KALYPS.Items(A).Text
				SYNTOMH_VALUES.Kal_Perigr(A) = lvw_CAR_ASF_KALYPS.Items(A).SubItems(1).Text
				SYNTOMH_VALUES.Kal_Kefal(A) = lvw_CAR_ASF_KALYPS.Items(A).SubItems(2).Text
				SYNTOMH_VALUES.Kal_Kath(A) = lvw_CAR_ASF_KALYPS.Items(A).SubItems(3).Text
				SYNTOMH_VALUES.Kal_Paket(A) = lvw_CAR_ASF_KALYPS.Items(A).SubItems(4).Text
				SYNTOMH_VALUES.Kal_Tag(A) = lvw_CAR_ASF_KALYPS.Items(A).Tag
				SYNTOMH_VALUES.Kal_Checked(A) = lvw_CAR_ASF_KALYPS.Items(A).Checked
				
			Next 
		End If
		
		' Eight columns are copied: the item text plus SubItems 1 to 7. Every row must have all of
		' them, or the indexer throws.
		If lvw_CAR_ASF_ANAL.Items.Count > 0 Then
			
			ReDim SYNTOMH_VALUES.AnalCol0(lvw_CAR_ASF_ANAL.Items.Count - 1)
			ReDim SYNTOMH_VALUES.AnalCol1(lvw_CAR_ASF_ANAL.Items.Count - 1)
			ReDim SYNTOMH_VALUES.AnalCol2(lvw_CAR_ASF_ANAL.Items.Count - 1)
			ReDim SYNTOMH_VALUES.AnalCol3(lvw_CAR_ASF_ANAL.Items.Count - 1)
			ReDim SYNTOMH_VALUES.AnalCol4(lvw_CAR_ASF_ANAL.Items.Count - 1)
			ReDim SYNTOMH_VALUES.AnalCol5(lvw_CAR_ASF_ANAL.Items.Count - 1)
			ReDim SYNTOMH_VALUES.AnalCol6(lvw_CAR_ASF_ANAL.Items.Count - 1)
			ReDim SYNTOMH_VALUES.AnalCol7(lvw_CAR_ASF_ANAL.Items.Count - 1)
			
			For A = 0 To lvw_CAR_ASF_ANAL.Items.Count - 1
				
				SYNTOMH_VALUES.AnalCol0(A) = lvw_CAR_ASF_ANAL.Items(A).Text
				SYNTOMH_VALUES.AnalCol1(A) = lvw_CAR_ASF_ANAL.Items(A).SubItems(1).Text
				SYNTOMH_VALUES.AnalCol2(A) = lvw_CAR_ASF_ANAL.Items(A).SubItems(2).Text
				SYNTOMH_VALUES.AnalCol3(A) = lvw_CAR_ASF_ANAL.Items(A).SubItems(3).Text
				SYNTOMH_VALUES.AnalCol4(A) = lvw_CAR_ASF_ANAL.Items(A).SubItems(4).Text
				SYNTOMH_VALUES.AnalCol5(A) = lvw_CAR_ASF_ANAL.Items(A).SubItems(5).Text
				SYNTOMH_VALUES.AnalCol6(A) = lvw_CAR_ASF_ANAL.Items(A).SubItems(6).Text
				SYNTOMH_VALUES.AnalCol7(A) = lvw_CAR_ASF_ANAL.Items(A).SubItems(7).Text
				
			Next 
		End If
		
		' Item text, SubItems 1 to 3 and the checked state are copied for each row; the EPIVAR
		' block below uses the same shape.
		If lvw_CAR_ASF_EKPTOS.Items.Count > 0 Then
			
			ReDim SYNTOMH_VALUES.Ekpt_Code(lvw_CAR_ASF_EKPTOS.Items.Count - 1)
			ReDim SYNTOMH_VALUES.Ekpt_Perigr(lvw_CAR_ASF_EKPTOS.Items.Count - 1)
			ReDim SYNTOMH_VALUES.Ekpt_Pososto(lvw_CAR_ASF_EKPTOS.Items.Count - 1)
			ReDim SYNTOMH_VALUES.Ekpt_Poso(lvw_CAR_ASF_EKPTOS.Items.Count - 1)
			ReDim SYNTOMH_VALUES.Ekpt_Checked(lvw_CAR_ASF_EKPTOS.Items.Count - 1)
			
			For A = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
				
				SYNTOMH_VALUES.Ekpt_Code(A) = lvw_CAR_ASF_EKPTOS.Items(A).Text
				SYNTOMH_VALUES.Ekpt_Perigr(A) = lvw_CAR_ASF_EKPTOS.Items(A).SubItems(1).Text
				SYNTOMH_VALUES.Ekpt_Pososto(A) = lvw_CAR_ASF_EKPTOS.Items(A).SubItems(2).Text
				SYNTOMH_VALUES.Ekpt_Poso(A) = lvw_CAR_ASF_EKPTOS.Items(A).SubItems(3).Text
				SYNTOMH_VALUES.Ekpt_Checked(A) = lvw_CAR_ASF_EKPTOS.Items(A).Checked
				
			Next 
		End If
		
		If lvw_CAR_ASF_EPIVAR.Items.Count > 0 Then
			
			ReDim SYNTOMH_VALUES.Epiv_Code(lvw_CAR_ASF_EPIVAR.Items.Count - 1)
			ReDim SYNTOMH_VALUES.Epiv_Perigr(lvw_CAR_ASF_EPIVAR.Items.Count - 1)
			ReDim SYNTOMH_VALUES.Epiv_Pososto(lvw_CAR_ASF_EPIVAR.Items.Count - 1)
			ReDim SYNTOMH_VALUES.Epiv_Poso(lvw_CAR_ASF_EPIVAR.Items.Count - 1)
			ReDim SYNTOMH_VALUES.Epiv_Checked(lvw_CAR_ASF_EPIVAR.Items.Count - 1)
			
			For A = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
				
				SYNTOMH_VALUES.Epiv_Code(A) = lvw_CAR_ASF_EPIVAR.Items(A).Text
				SYNTOMH_VALUES.Epiv_Perigr(A) = lvw_CAR_ASF_EPIVAR.Items(A).SubItems(1).Text
				SYNTOMH_VALUES.Epiv_Pososto(A) = lvw_CAR_ASF_EPIVAR.Items(A).SubItems(2).Text
				SYNTOMH_VALUES.Epiv_Poso(A) = lvw_CAR_ASF_EPIVAR.Items(A).SubItems(3).Text
				SYNTOMH_VALUES.Epiv_Checked(A) = lvw_CAR_ASF_EPIVAR.Items(A).Checked
				
			Next 
		End If
		
		
		' Passing MdiParent lets the new form open among this form's MDI siblings.
		MyCALRARIA_Class.Show_Form_With_Values(connSERVER, connPROTAS, MdiParent, My_ASFYSAE, LicParameters, SYNTOMH_VALUES, True, "", SelectedVisualStyle)
		
	End Sub
	''' <summary>
	''' Rebuilds DuplKalInList from scratch with one entry per code, counting that code's rows, then
	''' deletes rows while any count is above 1. For codes 5, 7, 5, entry 5 has count 2. The pass
	''' removes row 2 and resets the count, and the next pass ends the loop.
	''' </summary>
	Private Sub Eliminate_Duplicate_Kalypseis()
		
		DuplKalInList = Nothing
		
		Dim A As Short
		For A = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
			
			Dim Kal_Key As Short
			Kal_Key = CDec(lvw_CAR_ASF_KALYPS.Items(A).Text.Trim)
			
			Dim Kal_Position As Short
			Kal_Position = A
			
			Dim Kal_Checked As Boolean
			Kal_Checked = lvw_CAR_ASF_KALYPS.Items(A).Checked
			
			Call SetDuplKal_ArrayElement(Kal_Key, Kal_Position, Kal_Checked)
		Next 
		
		' GoTo REDO restarts the scan at entry 0. The loop ends only after a full pass finds no
		' count above 1. Each hit is reset to 1, so the same entry cannot fire twice.
		Do While True
			
			' Each repeated code loses one row, the last one that still holds the code, found by
			' searching the list as it stands after the earlier removals. Kal_Count is reset to 1
			' so the rescan passes over it.
			For A = 0 To UBound(DuplKalInList)
				If DuplKalInList(A).Kal_Count > 1 Then
					DuplKalInList(A).Kal_Count = 1
					lvw_CAR_ASF_KALYPS.Items.RemoveAt(FindLastKalRow(DuplKalInList(A).Kal_Key))
					GoTo REDO
				End If
			Next 
			Exit Do
REDO: 
		Loop 
		
	End Sub
	
	''' <summary>
	''' Scans from the bottom, so among equal codes the highest index wins; it returns -1 when no
	''' row matches. Codes are compared as numbers, so " 05" matches 5.
	''' </summary>
	Private Function FindLastKalRow(ByVal Kal_Key As Short) As Short
		Dim RowIdx As Short
		For RowIdx = lvw_CAR_ASF_KALYPS.Items.Count - 1 To 0 Step -1
			If CShort(CDec(lvw_CAR_ASF_KALYPS.Items(RowIdx).Text.Trim)) = Kal_Key Then
				Return RowIdx
			End If
		Next
		Return -1
	End Function
	''' <summary>
	''' Finds the entry for SkaKey or appends a zeroed one, then raises its count. Kal_Position and
	''' Kal_Checked end up holding the last row seen for that code.
	''' </summary>
	Private Sub SetDuplKal_ArrayElement(ByRef SkaKey As Short, ByRef ListPosition As Short, ByRef IsChecked As Boolean)
		
		Dim RiaIndex As Short
		Dim A As Short
		
		' On the first call the array is created with a single element 0.
		If DuplKalInList Is Nothing Then
			
			RiaIndex = 0
			
			ReDim Preserve DuplKalInList(RiaIndex)
			DuplKalInList(RiaIndex).Kal_Key = 0
			DuplKalInList(RiaIndex).Kal_Position = 0
			DuplKalInList(RiaIndex).Kal_Count = 0
			DuplKalInList(RiaIndex).Kal_Checked = False
			
		Else
			
			' A linear search; a match jumps past the append to MyNext.
			For A = 0 To UBound(DuplKalInList)
				If DuplKalInList(A).Kal_Key = SkaKey Then
					RiaIndex = A
					GoTo MyNext
				End If
			Next 
			
			RiaIndex = UBound(DuplKalInList) + 1
			
			ReDim Preserve DuplKalInList(RiaIndex)
			DuplKalInList(RiaIndex).Kal_Key = 0
			DuplKalInList(RiaIndex).Kal_Position = 0
			DuplKalInList(RiaIndex).Kal_Count = 0
			DuplKalInList(RiaIndex).Kal_Checked = False
			
		End If
		
MyNext: 
		DuplKalInList(RiaIndex).Kal_Key = SkaKey
		DuplKalInList(RiaIndex).Kal_Position = ListPosition
		DuplKalInList(RiaIndex).Kal_Count = DuplKalInList(RiaIndex).Kal_Count + 1
		DuplKalInList(RiaIndex).Kal_Checked = IsChecked
		
	End Sub
	Private Sub cmb_CAR_ASF_EDRA_SelectedValueChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmb_CAR_ASF_EDRA.SelectedValueChanged
	End Sub
	''' <summary>
	''' Replaces the coverage list with the coverages of KALYPSEIS (SKA_ADRAN other than 1) that
	''' have no BASXRHB row for the selected use.
	''' </summary>
	Private Sub Load_KalypseisFromXrhsh()
		
		Dim mrcKalypseis As New ADODB.Recordset
		
		Dim Adrash As Short
		
		Dim tmpBASXRH As Short
		' The use key sits in characters 101 to 110 of the selected item's text, so the combo
		' items must keep that padded layout.
		tmpBASXRH = CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10)))
		
		' Adrash, as left by this call, is the key checked against BASXRHB below.
		Call Find_Xrhsh_Details(tmpBASXRH, "", 0, "", Adrash, "", "", 0, 0, 0, False)
		
		With mrcKalypseis
			.CursorLocation = ADODB.CursorLocationEnum.adUseClient
			.CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
			.LockType = ADODB.LockTypeEnum.adLockReadOnly
			.ActiveConnection = connSERVER
			.CacheSize = 1
			.PageSize = 1
			' Ordered by SKA_KALYPS, so the list follows coverage code order.
			.Open("SELECT SKA_KALYPS,SKA_PERIG FROM   KALYPSEIS            WHERE  SKA_ADRAN <> 1       ORDER BY SKA_KALYPS ASC     ")
		End With
		
		' Clearing first drops any rows and checks the user had set.
		lvw_CAR_ASF_KALYPS.Items.Clear()
		
		While Not mrcKalypseis.EOF
			
			' Each coverage costs one more query against BASXRHB.
			If Kalypsh_In_BasxrhB_Prot(Adrash, mrcKalypseis.Fields("SKA_KALYPS").Value) Then GoTo MyNext
			
			' Each row gets the code, description, an empty column, a zero amount formatted by
			' number_format, and another empty column. It starts red and unchecked with Tag "1",
			' matching the columns cmdFULLPROTASH_Click reads.
			lvw_CAR_ASF_KALYPS.Items.Add(Trim(Str(mrcKalypseis.Fields("SKA_KALYPS").Value)))
			lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).Checked = False
			lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).ForeColor = System.Drawing.Color.Red
			lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(mrcKalypseis.Fields("SKA_PERIG").Value)
			lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
			lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(number_format(0, 2, 7, 1))
			lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
			lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).Tag = "1"
			
MyNext: 
			mrcKalypseis.MoveNext()
			
		End While 
		
		mrcKalypseis.Close()
		mrcKalypseis = Nothing
		
	End Sub
	''' <summary>
	''' Returns True when any BASXRHB row matches both the key and the coverage code. Both numbers
	''' are joined into the SQL text, and the recordset is closed on either path.
	''' </summary>
	Private Function Kalypsh_In_BasxrhB_Prot(ByVal tmpBASXRH As Short, ByVal Kal_Kalyps As Short) As Boolean
		
		Dim mrcXRHSHS_Kalyp As New ADODB.Recordset '΄Ελεγχος αν υπάρχει η Καλυψη στο αρχείο ΒΑΣΙΚΩΝ ΚΑΛΥΨΕΩΝ ΧΡΗΣΗΣ
		
		With mrcXRHSHS_Kalyp
			.CursorLocation = ADODB.CursorLocationEnum.adUseClient
			.CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
			.LockType = ADODB.LockTypeEnum.adLockReadOnly
			.ActiveConnection = connSERVER
			.CacheSize = 1
			.PageSize = 1
			.Open("SELECT TOP 1 * FROM BASXRHB                 WHERE  BASXRHB_KEY    = " & tmpBASXRH & "  AND    BASXRHB_KALYPS = " & Kal_Kalyps & "  ")
		End With
		
		If mrcXRHSHS_Kalyp.EOF Then
			Kalypsh_In_BasxrhB_Prot = False
			mrcXRHSHS_Kalyp.Close()
		Else
			Kalypsh_In_BasxrhB_Prot = True
			mrcXRHSHS_Kalyp.Close()
		End If
		
	End Function
End Class
