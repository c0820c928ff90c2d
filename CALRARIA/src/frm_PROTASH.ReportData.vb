' Copies the form's current policy data into three report tables as one transaction, so a report
' can read them afterwards. The REP_PROTMAS header table gets one row with customer, driver,
' vehicle, premium total and agency details. REP_PROTKAL gets one row per coverage line.
' REP_PROTEKPEPI gets the checked discounts and then the checked surcharges. A single recordset is
' reused: each table is emptied, reopened for appending, filled and closed before the next one.
' Any exception undoes all three tables and passes the error on.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports C1.Win.C1FlexGrid
Partial Public Class frm_PROTASH
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Each table is emptied before it is refilled, so after a successful call the tables hold only
	''' this form's data, tagged with the same PROSF_ID and PROT_ID pair.
	''' </summary>
	Private Sub SaveReportData()
		
		
		
		Dim Rs As New ADODB.Recordset
		Dim i As Short
		Dim edra_perigr As String
		Dim onoma As String
		Dim pEpon As String
		
		Dim prosf_id As Integer
		Dim prot_id As Integer
		Dim ProsfOnoma As String
		Dim ProsfFathname As String
		
		Dim AsfKal As Decimal
		Dim AsfKcp As Decimal
		
		Dim xrh_key As String
		Dim xroma_perigr As String
		Dim kal_big As Short
		Dim xrh_key_int As Short
		
		' A client-side, keyset, optimistic-lock recordset can be updated, which the AddNew/Update
		' calls below depend on.
		Rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
		Rs.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
		Rs.LockType = ADODB.LockTypeEnum.adLockOptimistic
		Rs.ActiveConnection = connSERVER
		Rs.CacheSize = 1
		Rs.PageSize = 1
		' The transaction starts before the Try, so the Catch can always roll back to the table
		' contents that existed before the deletes.
		connSERVER.BeginTrans()
		Try
		
		Rs.Open("DELETE  * FROM  REP_PROTMAS         ")
		' TOP 1 is only a way to open an updatable recordset on the table's columns. After the
		' delete it has no rows, so EOF is true and both ids start at zero.
		Rs.Open("SELECT TOP 1 * FROM REP_PROTMAS     ")
		If Rs.EOF Then
			prosf_id = 0
			prot_id = 0
		End If
		
		
		' A label showing "0" keeps the id at zero. Other text goes through CDec and then CInt, so
		' "15" becomes 15.
		If lblPROSFID.Text.Trim <> "0" Then
			prosf_id = CInt(CDec(lblPROSFID.Text.Trim))
		End If
		If lblPROTID.Text.Trim <> "0" Then
			prot_id = CInt(CDec(lblPROTID.Text.Trim))
		End If
		
		
		
		' The header table always receives exactly one row per call.
		Rs.AddNew()
		Rs.Fields("PROSF_ID").Value = prosf_id
		Rs.Fields("PROT_ID").Value = prot_id
		
		
		' A blank CIF is stored as 0. Non-numeric text makes CDec throw, which rolls everything
		' back.
		If Trim(txt_PEL_CIF.MyText) = "" Then
			Rs.Fields("PEL_CIF").Value = 0
		Else
			Rs.Fields("PEL_CIF").Value = CDec(txt_PEL_CIF.MyText)
		End If
		
		
		Rs.Fields("PEL_EPON").Value = Trim(txt_PEL_EPON.MyText)
		' The key is built from the trimmed surname and first name joined with no separator, then
		' passed through COLLATING_SEQUENCE_STRING.
		Rs.Fields("PEL_KEYON").Value = COLLATING_SEQUENCE.COLLATING_SEQUENCE_STRING(txt_PEL_EPON.MyText.Trim & txt_PEL_ONOM.MyText.Trim)
		Rs.Fields("PEL_ONOM").Value = Trim(txt_PEL_ONOM.MyText)
		Rs.Fields("PEL_PATRON").Value = Trim(txt_PEL_PATRON.MyText)
		Rs.Fields("PEL_ODOS").Value = Trim(txt_PEL_ODOS.MyText)
		Rs.Fields("PEL_ODARI").Value = Trim(txt_PEL_ODARI.MyText)
		Rs.Fields("PEL_POLIS").Value = Trim(txt_PEL_POLIS.MyText)
		Rs.Fields("PEL_PERIOX").Value = Trim(txt_PEL_PERIOX.MyText)
		
		If txt_PEL_TAXKO.MyText.Trim = "" Then
			Rs.Fields("PEL_TAXKO").Value = 0
		Else
			Rs.Fields("PEL_TAXKO").Value = CDec(Trim(txt_PEL_TAXKO.MyText))
		End If
		
		Rs.Fields("PEL_AFM").Value = Trim(txt_PEL_AFM.MyText)
		Rs.Fields("PEL_ADT").Value = Trim(txt_PEL_ADT.MyText)
		Rs.Fields("PEL_DOY_ONOM").Value = Trim(txt_PEL_DOY_ONOM.MyText)
		Rs.Fields("PEL_EPAG").Value = Trim(lbl_EPAGE_PERIGR.Text)
		Rs.Fields("PEL_THLEF").Value = Trim(txt_PEL_THLEF.MyText)
		Rs.Fields("PEL_FAX").Value = Trim(txt_PEL_FAX.MyText)
		Rs.Fields("PEL_MOBILE").Value = Trim(txt_PEL_MOBILE.MyText)
		Rs.Fields("PEL_HMGEN").Value = DATE_FUNCTIONS.CTOS(txt_PEL_HMGEN.MyText)
		
		' The combo index is stored as text. Str puts a leading space before non-negative numbers,
		' which Trim removes: index 3 becomes "3", and no selection (-1) becomes "-1".
		Rs.Fields("PEL_OIK_KATAST").Value = Trim(Str(cmb_PEL_OIK_KATAST.SelectedIndex))
		Rs.Fields("PEL_CODE_TEKN").Value = Trim(Str(cmb_PEL_CODE_TEKN.SelectedIndex))
		Rs.Fields("PEL_FYLO").Value = Trim(Str(cmb_PEL_FYLO.SelectedIndex))
		Rs.Fields("PEL_HM_ADEIAS").Value = DATE_FUNCTIONS.CTOS(txt_PEL_HM_ADEIAS.MyText)
		Rs.Fields("PEL_ARI_DIPLOM").Value = Trim(txt_PEL_ARI_DIPLOM.MyText)
		
		Rs.Fields("PEL_ODHG_IDIOS").Value = chk_PEL_ODHG_IDIOS.Checked
		
		
		' Each of the three extra drivers uses the same field pattern as the customer: names,
		' CTOS-converted dates, combo indexes as text and licence number.
		Rs.Fields("ODHG1_EPON").Value = Trim(txt_ODHG1_EPON.MyText)
		Rs.Fields("ODHG1_ONOM").Value = Trim(txt_ODHG1_ONOM.MyText)
		Rs.Fields("ODHG1_PATRON").Value = Trim(txt_ODHG1_PATRON.MyText)
		Rs.Fields("ODHG1_HMGEN").Value = DATE_FUNCTIONS.CTOS(txt_ODHG1_HMGEN.MyText)
		
		Rs.Fields("ODHG1_OIK_KATAST").Value = Trim(Str(cmb_ODHG1_OIK_KATAST.SelectedIndex))
		Rs.Fields("ODHG1_CODE_TEKN").Value = Trim(Str(cmb_ODHG1_CODE_TEKN.SelectedIndex))
		Rs.Fields("ODHG1_FYLO").Value = Trim(Str(cmb_ODHG1_FYLO.SelectedIndex))
		Rs.Fields("ODHG1_HM_ADEIAS").Value = DATE_FUNCTIONS.CTOS(txt_ODHG1_HM_ADEIAS.MyText)
		Rs.Fields("ODHG1_ARI_DIPLOM").Value = Trim(txt_ODHG1_ARI_DIPLOM.MyText)
		
		
		Rs.Fields("ODHG2_EPON").Value = Trim(txt_ODHG2_EPON.MyText)
		Rs.Fields("ODHG2_ONOM").Value = Trim(txt_ODHG2_ONOM.MyText)
		Rs.Fields("ODHG2_PATRON").Value = Trim(txt_ODHG2_PATRON.MyText)
		Rs.Fields("ODHG2_HMGEN").Value = DATE_FUNCTIONS.CTOS(txt_ODHG2_HMGEN.MyText)
		
		Rs.Fields("ODHG2_OIK_KATAST").Value = Trim(Str(cmb_ODHG2_OIK_KATAST.SelectedIndex))
		Rs.Fields("ODHG2_CODE_TEKN").Value = Trim(Str(cmb_ODHG2_CODE_TEKN.SelectedIndex))
		Rs.Fields("ODHG2_FYLO").Value = Trim(Str(cmb_ODHG2_FYLO.SelectedIndex))
		Rs.Fields("ODHG2_HM_ADEIAS").Value = DATE_FUNCTIONS.CTOS(txt_ODHG2_HM_ADEIAS.MyText)
		Rs.Fields("ODHG2_ARI_DIPLOM").Value = Trim(txt_ODHG2_ARI_DIPLOM.MyText)
		
		
		Rs.Fields("ODHG3_EPON").Value = Trim(txt_ODHG3_EPON.MyText)
		Rs.Fields("ODHG3_ONOM").Value = Trim(txt_ODHG3_ONOM.MyText)
		Rs.Fields("ODHG3_PATRON").Value = Trim(txt_ODHG3_PATRON.MyText)
		Rs.Fields("ODHG3_HMGEN").Value = DATE_FUNCTIONS.CTOS(txt_ODHG3_HMGEN.MyText)
		
		Rs.Fields("ODHG3_OIK_KATAST").Value = Trim(Str(cmb_ODHG3_OIK_KATAST.SelectedIndex))
		Rs.Fields("ODHG3_CODE_TEKN").Value = Trim(Str(cmb_ODHG3_CODE_TEKN.SelectedIndex))
		Rs.Fields("ODHG3_FYLO").Value = Trim(Str(cmb_ODHG3_FYLO.SelectedIndex))
		Rs.Fields("ODHG3_HM_ADEIAS").Value = DATE_FUNCTIONS.CTOS(txt_ODHG3_HM_ADEIAS.MyText)
		Rs.Fields("ODHG3_ARI_DIPLOM").Value = Trim(txt_ODHG3_ARI_DIPLOM.MyText)
		
		
		' The four period radio buttons are stored as four separate booleans, not as one code.
		Rs.Fields("CAR_MAS_ETHS").Value = rdb_CAR_ASF_ETHS.Checked
		Rs.Fields("CAR_MAS_EKSAM").Value = rdb_CAR_ASF_EKSAM.Checked
		Rs.Fields("CAR_MAS_TRIM").Value = rdb_CAR_ASF_TRIM.Checked
		Rs.Fields("CAR_MAS_USER_DIARK").Value = rdb_CAR_ASF_USER_DIARK.Checked
		' The selected item's text must be numeric. A combo with no selection has index -1, which
		' throws and rolls back.
		Rs.Fields("CAR_MAS_BM_BATH").Value = CDec(Trim(CStr(cmb_CAR_ASF_BM_BATH.Items(cmb_CAR_ASF_BM_BATH.SelectedIndex))))
		
		Rs.Fields("CAR_MAS_HM_ENARKS").Value = DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_ENARKS.MyText)
		Rs.Fields("CAR_MAS_HM_LHKS").Value = DATE_FUNCTIONS.CTOS(txt_CAR_ASF_HM_LHKS.MyText)
		
		
		' The code is read from fixed columns of the item text: Mid(…, 41, 10) takes characters 41
		' to 50. For example, "   12     " in those columns trims to "12" and is stored as 12.
		Rs.Fields("CAR_MAS_EDRA").Value = CDec(Trim(Mid(CStr(cmb_CAR_ASF_EDRA.Items(cmb_CAR_ASF_EDRA.SelectedIndex)), 41, 10)))
		
		' The same slice is parsed again as an Integer, and get_edra_perigr puts the matching
		' description into edra_perigr through its second argument.
		Call DECODE_CORPORATE_TABLES.get_edra_perigr(CInt(CDec(Trim(Mid(CStr(cmb_CAR_ASF_EDRA.Items(cmb_CAR_ASF_EDRA.SelectedIndex)), 41, 10)))), edra_perigr)
		Rs.Fields("CAR_MAS_EDRA_PERIGR").Value = edra_perigr
		
		Rs.Fields("CAR_MAS_PROTO_ETOS").Value = CDec(Trim(txt_CAR_ASF_PROTO_ETOS.MyText))
		' For this combo the code sits in characters 101 to 110 of the item text.
		Rs.Fields("CAR_MAS_XRH_KEY").Value = CDec(Trim(Mid(CStr(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex)), 101, 10)))
		
		' xrh_key receives the description text, not the numeric key.
		Call PROT_DECODE.get_xrh_perigr(CShort(CDec(Trim(Mid(CStr(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex)), 101, 10)))), xrh_key)
		Rs.Fields("CAR_MAS_XRH_PERIG").Value = xrh_key
		
		Rs.Fields("CAR_MAS_IPPOI").Value = CDec(Trim(txt_CAR_ASF_IPPOI.MyText))
		Rs.Fields("CAR_MAS_KYB").Value = CDec(Trim(txt_CAR_ASF_KYB.MyText))
		Rs.Fields("CAR_MAS_THESEIS").Value = CDec(Trim(txt_CAR_ASF_THESEIS.MyText))
		Rs.Fields("CAR_MAS_COMM_VALUE").Value = CDec(Trim(CStr(txt_CAR_ASF_COMM_VALUE.MyValue)))
		Rs.Fields("CAR_MAS_ARITH_KYKL").Value = Trim(txt_CAR_ASF_ARITH_KYKL.MyText)
		Rs.Fields("CAR_MAS_MARKA").Value = Trim(txt_CAR_ASF_MARKA.MyText)
		Rs.Fields("CAR_MAS_MODEL").Value = Trim(txt_CAR_ASF_MODEL.MyText)
		' The colour code uses the same 41-to-50 slice as the seat combo.
		Rs.Fields("CAR_MAS_XROMA").Value = CDec(Trim(Mid(CStr(cmb_CAR_ASF_XROMA.Items(cmb_CAR_ASF_XROMA.SelectedIndex)), 41, 10)))
		
		Call DECODE_CORPORATE_TABLES.get_xroma_perigr(CShort(CDec(Trim(Mid(CStr(cmb_CAR_ASF_XROMA.Items(cmb_CAR_ASF_XROMA.SelectedIndex)), 41, 10)))), xroma_perigr)
		Rs.Fields("CAR_MAS_XROMA_PERIGR").Value = xroma_perigr
		
		Rs.Fields("CAR_MAS_ADASM").Value = chk_CAR_ASF_ADASM.Checked
		Rs.Fields("CAR_MAS_PAKET").Value = chk_CAR_ASF_PAKET.Checked
		' The package key, from characters 76 to 80, is read only when the package box is checked.
		' Otherwise 0 is stored, so the package combo's selection is ignored.
		If chk_CAR_ASF_PAKET.Checked Then
			Rs.Fields("CAR_MAS_PAKET_KEY").Value = CDec(Trim(Mid(CStr(cmb_CAR_ASF_PAKET_KEY.Items(cmb_CAR_ASF_PAKET_KEY.SelectedIndex)), 76, 5)))
		Else
			Rs.Fields("CAR_MAS_PAKET_KEY").Value = 0
		End If
		
		' These and the following totals are copied from form-level fields as they stand when this
		' method runs.
		Rs.Fields("CAR_MAS_NEOHL").Value = tmpILIKIA_POS
		Rs.Fields("CAR_MAS_NEODH").Value = tmpETHDIPL_POS
		
		Rs.Fields("CAR_MAS_TOTAL_KATH").Value = tmpTOTAL_KATH
		Rs.Fields("CAR_MAS_TOTAL_DIKEO").Value = tmpTOTAL_DIKEO
		Rs.Fields("CAR_MAS_TOTAL_FKE_DEKA").Value = tmpTOTAL_FKE_DEKA
		Rs.Fields("CAR_MAS_TOTAL_FKE_EIKOSI").Value = tmpTOTAL_FKE_EIKOSI
		
		Rs.Fields("CAR_MAS_TOTAL_TEO").Value = tmpTOTAL_TEOAY
		Rs.Fields("CAR_MAS_TOTAL_EPIKU").Value = tmpTOTAL_EPIKU
		Rs.Fields("CAR_MAS_TOTAL_XARTO").Value = tmpTOTAL_XARTO
		Rs.Fields("CAR_MAS_TOTAL_OLIKA").Value = tmpTOTAL_OLIKA
		
		Rs.Fields("CAR_MAS_PRA_CIF").Value = CDec(Trim(CStr(cmb_CAR_ASF_PRA_CIF.Items(cmb_CAR_ASF_PRA_CIF.SelectedIndex))))
		' Only the first 25 characters of the displayed name are kept.
		Rs.Fields("CAR_MAS_PRA_EPON").Value = Mid(lblPraOnom.Text, 1, 25)
		If Trim(txt_CAR_ASF_PRA_SYNERGA.MyText) = "" Then
			Rs.Fields("CAR_MAS_PRA_SYNERGA").Value = 0
		Else
			Rs.Fields("CAR_MAS_PRA_SYNERGA").Value = CDec(Trim(txt_CAR_ASF_PRA_SYNERGA.MyText))
		End If
		
		
		Rs.Fields("CAR_MAS_PRAKT_DIEYTH").Value = LicParameters.ASFDIEYTH
		Rs.Fields("CAR_MAS_PRAKT_THLEF").Value = LicParameters.ASFTHLGRAF
		Rs.Fields("CAR_MAS_PRAKT_POLIS").Value = LicParameters.ASFPOLH
		' A blank value is replaced with "0" in the shared LicParameters object itself, not just
		' in the row, so later readers see "0" too.
		If LicParameters.ASFTAXKO.Trim = "" Then LicParameters.ASFTAXKO = "0"
		Rs.Fields("CAR_MAS_PRAKT_TAXKO").Value = LicParameters.ASFTAXKO
		Rs.Fields("CAR_MAS_PRAKT_EMAIL").Value = LicParameters.ASFEMAIL
		Rs.Fields("TODAYS_DATE").Value = DATE_FUNCTIONS.CTOS(txt_TODAYS_DATE.MyText)
		Rs.Update()
		
		' The recordset must be closed before it can be reopened on the next table.
		Rs.Close()
		Rs.Open("DELETE * FROM REP_PROTKAL      ")
		Rs.Open("SELECT TOP 1 * FROM REP_PROTKAL")
		' Each list item with non-blank key text gives one coverage row. Rows with blank text are
		' skipped.
		For i = 0 To lvw_CAR_ASF_ANAL.Items.Count - 1
			If lvw_CAR_ASF_ANAL.Items(i).Text.Trim <> "" Then
				Rs.AddNew()
				Rs.Fields("PROSF_ID").Value = prosf_id
				Rs.Fields("PROT_ID").Value = prot_id
				Rs.Fields("CAR_MASC_KALYPS").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(i).Text))
				' pEpon receives the coverage description.
				Call PROT_DECODE.get_kalyps_perigr_big(CShort(CDec(Trim(lvw_CAR_ASF_ANAL.Items(i).Text))), pEpon, 0)
				Rs.Fields("CAR_MASC_PERIG_BIG").Value = pEpon
				' Subitems 2 to 6 map to the numeric columns, and subitem 1 is not stored. Subitem
				' 6 is written to both KATH_ASF and KATH_ASF_YPOL, so the two start out equal.
				Rs.Fields("CAR_MASC_KEFAL").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(i).SubItems(2).Text))
				Rs.Fields("CAR_MASC_APALAG").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(i).SubItems(3).Text))
				Rs.Fields("CAR_MASC_EKPTOS").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(i).SubItems(4).Text))
				Rs.Fields("CAR_MASC_EPIVAR").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(i).SubItems(5).Text))
				Rs.Fields("CAR_MASC_KATH_ASF").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(i).SubItems(6).Text))
				Rs.Fields("CAR_MASC_KATH_ASF_YPOL").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(i).SubItems(6).Text))
				If lvw_CAR_ASF_ANAL.Items(i).SubItems(7).Text.Trim = "" Then
					Rs.Fields("CAR_MASC_PAKET").Value = 0
				Else
					Rs.Fields("CAR_MASC_PAKET").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(i).SubItems(7).Text))
				End If
				' The item's Tag holds the sub-coverage key. A missing Tag converts to an empty
				' string and is stored as 0.
				If Trim(CStr(lvw_CAR_ASF_ANAL.Items(i).Tag)) = "" Then
					Rs.Fields("CAR_MASC_YPKAL").Value = 0
				Else
					Rs.Fields("CAR_MASC_YPKAL").Value = CDec(Trim(CStr(lvw_CAR_ASF_ANAL.Items(i).Tag)))
				End If
				Rs.Update()
			End If
		Next 
		Rs.Close()
		' Discounts and surcharges share this table, and the IS_EKPTOS and IS_EPIVAR flags tell
		' them apart.
		Rs.Open("DELETE * FROM REP_PROTEKPEPI      ")
		Rs.Open("SELECT TOP 1 * FROM REP_PROTEKPEPI")
		For i = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
			' Only checked items are written, so a list with nothing checked adds no rows.
			If lvw_CAR_ASF_EKPTOS.Items(i).Checked Then
				Rs.AddNew()
				Rs.Fields("PROSF_ID").Value = prosf_id
				Rs.Fields("PROT_ID").Value = prot_id
				Rs.Fields("CAR_MASB_EKP_EPI").Value = CDec(Trim(lvw_CAR_ASF_EKPTOS.Items(i).Text))
				Call PROT_DECODE.get_ekpepi_onom(CShort(CDec(Trim(lvw_CAR_ASF_EKPTOS.Items(i).Text))), onoma)
				Rs.Fields("CAR_MASB_ONOM").Value = onoma
				Rs.Fields("CAR_MASB_POSOSTO").Value = CDec(Trim(lvw_CAR_ASF_EKPTOS.Items(i).SubItems(2).Text))
				Rs.Fields("CAR_MASB_POSO").Value = CDec(Trim(lvw_CAR_ASF_EKPTOS.Items(i).SubItems(3).Text))
				' An empty end date is stored for every row from either list.
				Rs.Fields("CAR_MASB_HM_LHKS").Value = ""
				Rs.Fields("CAR_MASB_IS_EKPTOS").Value = True
				Rs.Fields("CAR_MASB_IS_EPIVAR").Value = False
				Rs.Update()
			End If
		Next 
		' This loop is the same as the discount loop except for the list it reads and the reversed
		' flags.
		For i = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
			If lvw_CAR_ASF_EPIVAR.Items(i).Checked Then
				Rs.AddNew()
				Rs.Fields("PROSF_ID").Value = prosf_id
				Rs.Fields("PROT_ID").Value = prot_id
				Rs.Fields("CAR_MASB_EKP_EPI").Value = CDec(Trim(lvw_CAR_ASF_EPIVAR.Items(i).Text))
				Call PROT_DECODE.get_ekpepi_onom(CShort(CDec(Trim(lvw_CAR_ASF_EPIVAR.Items(i).Text))), onoma)
				Rs.Fields("CAR_MASB_ONOM").Value = onoma
				Rs.Fields("CAR_MASB_POSOSTO").Value = CDec(Trim(lvw_CAR_ASF_EPIVAR.Items(i).SubItems(2).Text))
				Rs.Fields("CAR_MASB_POSO").Value = CDec(Trim(lvw_CAR_ASF_EPIVAR.Items(i).SubItems(3).Text))
				Rs.Fields("CAR_MASB_HM_LHKS").Value = ""
				Rs.Fields("CAR_MASB_IS_EKPTOS").Value = False
				Rs.Fields("CAR_MASB_IS_EPIVAR").Value = True
				Rs.Update()
			End If
		Next 
		
		' The commit is reached only after all three tables have been fully written.
		connSERVER.CommitTrans()
		Catch
			' An AddNew left pending by the failure is cancelled before Close, so the Close does
			' not try to write a half-filled row.
			If (Rs.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then
				If Rs.EditMode <> ADODB.EditModeEnum.adEditNone Then Rs.CancelUpdate()
				Rs.Close()
			End If
			' The rollback restores the rows deleted from all three tables, and Throw then
			' re-raises the original exception to the caller.
			connSERVER.RollbackTrans()
			Throw
		End Try
		
		' After the commit the recordset is still open on REP_PROTEKPEPI, so it is closed here.
		Rs.Close()
		
	End Sub
End Class
