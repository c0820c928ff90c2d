' Copies the proposal shown on the form into three report tables, REP_PROTMAS, REP_PROTKAL and
' REP_PROTEKPEPI, all inside one transaction on connSERVER. Each table is emptied completely and
' then refilled. REP_PROTMAS gets one header row of customer, driver, vehicle, totals and agency
' data. REP_PROTKAL gets one row per non-blank coverage line, and REP_PROTEKPEPI gets one row per
' checked discount or surcharge. One recordset is reused for all three tables, and any exception
' cancels the pending row, rolls everything back and is rethrown.
Option Strict Off
Option Explicit On

Imports ADODB
Partial Public Class frm_PROTASH_NEW
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Every row written carries PROSF_ID and PROT_ID from the two labels, which ties the rows of
	''' the three tables together.
	''' </summary>
	Private Sub SaveReportData()
		
		
		Dim i As Short
		Dim rs As ADODB.Recordset
		
		Dim tmpEDRA_PERIGR As String
		Dim tmpEKPEPI_ONOM As String
		Dim tmpKALYPS_PERIGR As String
		Dim tmpPROSFORA_CIF As Integer
		Dim tmpPELAT_CIF As Integer
		Dim tmpXRH_PERIG As String
		Dim tmpXROMA_PERIGR As String
		
		' A client-side, keyset, optimistic recordset allows rows to be added through AddNew and
		' Update instead of through INSERT statements.
		rs = New ADODB.Recordset
		rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
		rs.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
		rs.LockType = ADODB.LockTypeEnum.adLockOptimistic
		rs.ActiveConnection = connSERVER
		rs.CacheSize = 1
		rs.PageSize = 1
		
		
		' The transaction begins before the first DELETE, so a failure in any table restores the
		' earlier contents of all three.
		connSERVER.BeginTrans()
		Try
		
		
		
		'---- δομικός πίνακας step1
		With rs
			' The whole table is cleared, not only rows for this proposal. A DELETE returns no
			' rows, so the recordset stays closed and the SELECT can be opened right after it
			' without a Close.
			.Open("DELETE  * FROM  REP_PROTMAS         ")
			' The SELECT TOP 1 only provides an updatable recordset bound to the table's fields
			' for AddNew, and after the delete it is normally empty.
			.Open("SELECT TOP 1 * FROM REP_PROTMAS     ")
		End With
		If rs.EOF Then
			tmpPROSFORA_CIF = 0
			tmpPELAT_CIF = 0
		End If
		
		' The label text passes through CDec and is then narrowed into an Integer. A label reading
		' "0" keeps the id at 0.
		If lblPROSFID.Text.Trim <> "0" Then
			tmpPROSFORA_CIF = CDec(lblPROSFID.Text.Trim)
		End If
		If lblPROTID.Text.Trim <> "0" Then
			tmpPELAT_CIF = CDec(lblPROTID.Text.Trim)
		End If
		
		With rs
			
			.AddNew()
			
			.Fields("PROSF_ID").Value = tmpPROSFORA_CIF
			.Fields("PROT_ID").Value = tmpPELAT_CIF
			
			' A blank customer code is stored as 0 instead of being passed to CDec.
			If Trim(txt_PEL_CIF.MyText) = "" Then
				.Fields("PEL_CIF").Value = 0
			Else
				.Fields("PEL_CIF").Value = CDec(txt_PEL_CIF.MyText)
			End If
			
			.Fields("PEL_EPON").Value = Trim(txt_PEL_EPON.MyText)
			' The key is built from the trimmed surname followed by the trimmed first name, with
			' no separator between them.
			.Fields("PEL_KEYON").Value = COLLATING_SEQUENCE_STRING(txt_PEL_EPON.MyText.Trim + txt_PEL_ONOM.MyText.Trim)
			.Fields("PEL_ONOM").Value = Trim(txt_PEL_ONOM.MyText)
			.Fields("PEL_PATRON").Value = Trim(txt_PEL_PATRON.MyText)
			.Fields("PEL_ODOS").Value = Trim(txt_PEL_ODOS.MyText)
			.Fields("PEL_ODARI").Value = Trim(txt_PEL_ODARI.MyText)
			.Fields("PEL_POLIS").Value = Trim(txt_PEL_POLIS.MyText)
			.Fields("PEL_PERIOX").Value = Trim(txt_PEL_PERIOX.MyText)
			
			If txt_PEL_TAXKO.MyText.Trim = "" Then
				.Fields("PEL_TAXKO").Value = 0
			Else
				.Fields("PEL_TAXKO").Value = CDec(Trim(txt_PEL_TAXKO.MyText))
			End If
			
			.Fields("PEL_AFM").Value = Trim(txt_PEL_AFM.MyText)
			.Fields("PEL_ADT").Value = Trim(txt_PEL_ADT.MyText)
			.Fields("PEL_DOY_ONOM").Value = Trim(txt_PEL_DOY_ONOM.MyText)
			
			.Fields("PEL_EPAG").Value = Trim(lbl_EPAGE_PERIGR.Text)
			
			.Fields("PEL_THLEF").Value = Trim(txt_PEL_THLEF.MyText)
			.Fields("PEL_FAX").Value = Trim(txt_PEL_FAX.MyText)
			.Fields("PEL_MOBILE").Value = Trim(txt_PEL_MOBILE.MyText)
			
			.Fields("PEL_HMGEN").Value = CTOS(txt_PEL_HMGEN.MyText)
			' Str puts a leading space before non-negative numbers, hence the Trim. Index 3
			' becomes " 3" and is stored as "3", and no selection is stored as "-1".
			.Fields("PEL_OIK_KATAST").Value = Trim(Str(cmb_PEL_OIK_KATAST.SelectedIndex))
			.Fields("PEL_CODE_TEKN").Value = Trim(Str(cmb_PEL_CODE_TEKN.SelectedIndex))
			.Fields("PEL_FYLO").Value = Trim(Str(cmb_PEL_FYLO.SelectedIndex))
			
			.Fields("PEL_HM_ADEIAS").Value = CTOS(txt_PEL_HM_ADEIAS.MyText)
			.Fields("PEL_ARI_DIPLOM").Value = Trim(txt_PEL_ARI_DIPLOM.MyText)
			
			
			.Fields("PEL_ODHG_IDIOS").Value = chk_PEL_ODHG_IDIOS.Checked
			
			.Fields("ODHG1_EPON").Value = Trim(txt_ODHG1_EPON.MyText)
			.Fields("ODHG1_ONOM").Value = Trim(txt_ODHG1_ONOM.MyText)
			.Fields("ODHG1_PATRON").Value = Trim(txt_ODHG1_PATRON.MyText)
			
			
			.Fields("ODHG1_HMGEN").Value = CTOS(txt_ODHG1_HMGEN.MyText)
			.Fields("ODHG1_OIK_KATAST").Value = Trim(Str(cmb_ODHG1_OIK_KATAST.SelectedIndex))
			.Fields("ODHG1_CODE_TEKN").Value = Trim(Str(cmb_ODHG1_CODE_TEKN.SelectedIndex))
			.Fields("ODHG1_FYLO").Value = Trim(Str(cmb_ODHG1_FYLO.SelectedIndex))
			
			.Fields("ODHG1_HM_ADEIAS").Value = CTOS(txt_ODHG1_HM_ADEIAS.MyText)
			.Fields("ODHG1_ARI_DIPLOM").Value = Trim(txt_ODHG1_ARI_DIPLOM.MyText)
			
			
			.Fields("ODHG2_EPON").Value = Trim(txt_ODHG2_EPON.MyText)
			.Fields("ODHG2_ONOM").Value = Trim(txt_ODHG2_ONOM.MyText)
			.Fields("ODHG2_PATRON").Value = Trim(txt_ODHG2_PATRON.MyText)
			
			
			.Fields("ODHG2_HMGEN").Value = CTOS(txt_ODHG2_HMGEN.MyText)
			.Fields("ODHG2_OIK_KATAST").Value = Trim(Str(cmb_ODHG2_OIK_KATAST.SelectedIndex))
			.Fields("ODHG2_CODE_TEKN").Value = Trim(Str(cmb_ODHG2_CODE_TEKN.SelectedIndex))
			.Fields("ODHG2_FYLO").Value = Trim(Str(cmb_ODHG2_FYLO.SelectedIndex))
			
			.Fields("ODHG2_HM_ADEIAS").Value = CTOS(txt_ODHG2_HM_ADEIAS.MyText)
			.Fields("ODHG2_ARI_DIPLOM").Value = Trim(txt_ODHG2_ARI_DIPLOM.MyText)
			
			.Fields("ODHG3_EPON").Value = Trim(txt_ODHG3_EPON.MyText)
			.Fields("ODHG3_ONOM").Value = Trim(txt_ODHG3_ONOM.MyText)
			.Fields("ODHG3_PATRON").Value = Trim(txt_ODHG3_PATRON.MyText)
			
			
			.Fields("ODHG3_HMGEN").Value = CTOS(txt_ODHG3_HMGEN.MyText)
			.Fields("ODHG3_OIK_KATAST").Value = Trim(Str(cmb_ODHG3_OIK_KATAST.SelectedIndex))
			.Fields("ODHG3_CODE_TEKN").Value = Trim(Str(cmb_ODHG3_CODE_TEKN.SelectedIndex))
			.Fields("ODHG3_FYLO").Value = Trim(Str(cmb_ODHG3_FYLO.SelectedIndex))
			
			.Fields("ODHG3_HM_ADEIAS").Value = CTOS(txt_ODHG3_HM_ADEIAS.MyText)
			.Fields("ODHG3_ARI_DIPLOM").Value = Trim(txt_ODHG3_ARI_DIPLOM.MyText)
			
			.Fields("CAR_MAS_ETHS").Value = rdb_CAR_ASF_ETHS.Checked
			.Fields("CAR_MAS_EKSAM").Value = rdb_CAR_ASF_EKSAM.Checked
			.Fields("CAR_MAS_TRIM").Value = rdb_CAR_ASF_TRIM.Checked
			.Fields("CAR_MAS_USER_DIARK").Value = rdb_CAR_ASF_USER_DIARK.Checked
			
			
			' The selected item's text is stored, not its index. With no selection, Items(-1)
			' throws and the whole save rolls back.
			.Fields("CAR_MAS_BM_BATH").Value = CDec(Trim(cmb_CAR_ASF_BM_BATH.Items(cmb_CAR_ASF_BM_BATH.SelectedIndex)))
			.Fields("CAR_MAS_HM_ENARKS").Value = CTOS(txt_CAR_ASF_HM_ENARKS.MyText)
			.Fields("CAR_MAS_HM_LHKS").Value = CTOS(txt_CAR_ASF_HM_LHKS.MyText)
			
			' Items in this combo are fixed-width text with the numeric key in characters 41 to 50
			' (Mid is 1-based). For example, a description padded to 40 characters followed by "
			' 12" yields 12. The description stored next is the variable passed to get_edra_perigr
			' with that key.
			.Fields("CAR_MAS_EDRA").Value = CDec(Trim(Mid(cmb_CAR_ASF_EDRA.Items(cmb_CAR_ASF_EDRA.SelectedIndex), 41, 10)))
			get_edra_perigr(CDec(Trim(Mid(cmb_CAR_ASF_EDRA.Items(cmb_CAR_ASF_EDRA.SelectedIndex), 41, 10))), tmpEDRA_PERIGR)
			.Fields("CAR_MAS_EDRA_PERIGR").Value = tmpEDRA_PERIGR
			
			.Fields("CAR_MAS_PROTO_ETOS").Value = CDec(Trim(txt_CAR_ASF_PROTO_ETOS.MyText))
			
			' In this combo the key sits in characters 101 to 110 of the item text.
			.Fields("CAR_MAS_XRH_KEY").Value = CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10)))
			get_xrh_perigr(CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10))), tmpXRH_PERIG)
			.Fields("CAR_MAS_XRH_PERIG").Value = tmpXRH_PERIG
			
			.Fields("CAR_MAS_IPPOI").Value = CDec(Trim(txt_CAR_ASF_IPPOI.MyText))
			.Fields("CAR_MAS_KYB").Value = CDec(Trim(txt_CAR_ASF_KYB.MyText))
			.Fields("CAR_MAS_THESEIS").Value = CDec(Trim(txt_CAR_ASF_THESEIS.MyText))
			' The commercial value is read from MyValue rather than MyText.
			.Fields("CAR_MAS_COMM_VALUE").Value = CDec(Trim(txt_CAR_ASF_COMM_VALUE.MyValue))
			
			.Fields("CAR_MAS_ARITH_KYKL").Value = Trim(txt_CAR_ASF_ARITH_KYKL.MyText)
			.Fields("CAR_MAS_MARKA").Value = Trim(txt_CAR_ASF_MARKA.MyText)
			.Fields("CAR_MAS_MODEL").Value = Trim(txt_CAR_ASF_MODEL.MyText)
			
			.Fields("CAR_MAS_XROMA").Value = CDec(Trim(Mid(cmb_CAR_ASF_XROMA.Items(cmb_CAR_ASF_XROMA.SelectedIndex), 41, 10)))
			get_xroma_perigr(CDec(Trim(Mid(cmb_CAR_ASF_XROMA.Items(cmb_CAR_ASF_XROMA.SelectedIndex), 41, 10))), tmpXROMA_PERIGR)
			.Fields("CAR_MAS_XROMA_PERIGR").Value = tmpXROMA_PERIGR
			
			.Fields("CAR_MAS_ADASM").Value = chk_CAR_ASF_ADASM.Checked
			.Fields("CAR_MAS_PAKET").Value = chk_CAR_ASF_PAKET.Checked
			
			' The package combo is read only when the checkbox is ticked, taking the key from
			' characters 76 to 80. Otherwise the key is 0.
			If chk_CAR_ASF_PAKET.Checked = True Then
				.Fields("CAR_MAS_PAKET_KEY").Value = CDec(Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items(cmb_CAR_ASF_PAKET_KEY.SelectedIndex), 76, 5)))
			Else
				.Fields("CAR_MAS_PAKET_KEY").Value = 0
			End If
			
			' The age, licence and total fields are class-level fields that this method does not
			' set. Whatever they hold at call time is copied.
			.Fields("CAR_MAS_NEOHL").Value = tmpILIKIA_POS
			.Fields("CAR_MAS_NEODH").Value = tmpETHDIPL_POS
			
			.Fields("CAR_MAS_TOTAL_KATH").Value = tmpTOTAL_KATH
			.Fields("CAR_MAS_TOTAL_DIKEO").Value = tmpTOTAL_DIKEO
			.Fields("CAR_MAS_TOTAL_FKE_DEKA").Value = tmpTOTAL_FKE_DEKA
			.Fields("CAR_MAS_TOTAL_FKE_EIKOSI").Value = tmpTOTAL_FKE_EIKOSI
			.Fields("CAR_MAS_TOTAL_TEO").Value = tmpTOTAL_TEOAY
			.Fields("CAR_MAS_TOTAL_EPIKU").Value = tmpTOTAL_EPIKU
			.Fields("CAR_MAS_TOTAL_XARTO").Value = tmpTOTAL_XARTO
			.Fields("CAR_MAS_TOTAL_OLIKA").Value = tmpTOTAL_OLIKA
			
			.Fields("CAR_MAS_PRA_CIF").Value = CDec(Trim(cmb_CAR_ASF_PRA_CIF.Items(cmb_CAR_ASF_PRA_CIF.SelectedIndex)))
			' Only the first 25 characters of the label are kept.
			.Fields("CAR_MAS_PRA_EPON").Value = Mid(lblPraOnom.Text, 1, 25)
			
			If Trim(txt_CAR_ASF_PRA_SYNERGA.MyText) = "" Then
				.Fields("CAR_MAS_PRA_SYNERGA").Value = 0
			Else
				.Fields("CAR_MAS_PRA_SYNERGA").Value = CDec(Trim(txt_CAR_ASF_PRA_SYNERGA.MyText))
			End If
			
			.Fields("CAR_MAS_PRAKT_DIEYTH").Value = LicParameters.ASFDIEYTH
			.Fields("CAR_MAS_PRAKT_THLEF").Value = LicParameters.ASFTHLGRAF
			.Fields("CAR_MAS_PRAKT_POLIS").Value = LicParameters.ASFPOLH
			
			' The "0" is written back into LicParameters itself, so later readers also see "0"
			' instead of a blank.
			If LicParameters.ASFTAXKO.Trim = "" Then
				LicParameters.ASFTAXKO = "0"
			End If
			
			.Fields("CAR_MAS_PRAKT_TAXKO").Value = LicParameters.ASFTAXKO
			.Fields("CAR_MAS_PRAKT_EMAIL").Value = LicParameters.ASFEMAIL
			
			.Fields("TODAYS_DATE").Value = CTOS(txt_TODAYS_DATE.MyText)
			
			' This single Update writes the only header row.
			.Update()
			
		End With
		
		
		'----  πίνακας ανάλυσης κάλυψης
		With rs
			' The SELECT left the recordset open, and Open fails on an open recordset, so it must
			' be closed before the next DELETE.
			.Close()
			.Open("DELETE * FROM REP_PROTKAL      ")
			.Open("SELECT TOP 1 * FROM REP_PROTKAL")
		End With
		
		
		For i = 0 To lvw_CAR_ASF_ANAL.Items.Count() - 1
			
			' Rows whose first column is blank are skipped.
			If lvw_CAR_ASF_ANAL.Items(i).Text.Trim <> "" Then
				With rs
					.AddNew()
					.Fields("PROSF_ID").Value = tmpPROSFORA_CIF
					.Fields("PROT_ID").Value = tmpPELAT_CIF
					' Sub-item 1 is not read. The stored description is the variable passed to
					' get_kalyps_perigr_big with the coverage code and 0.
					.Fields("CAR_MASC_KALYPS").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(i).Text))
					get_kalyps_perigr_big(CDec(Trim(lvw_CAR_ASF_ANAL.Items(i).Text)), tmpKALYPS_PERIGR, 0)
					.Fields("CAR_MASC_PERIG_BIG").Value = tmpKALYPS_PERIGR
					.Fields("CAR_MASC_KEFAL").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(i).SubItems(2).Text))
					.Fields("CAR_MASC_APALAG").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(i).SubItems(3).Text))
					.Fields("CAR_MASC_EKPTOS").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(i).SubItems(4).Text))
					.Fields("CAR_MASC_EPIVAR").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(i).SubItems(5).Text))
					.Fields("CAR_MASC_KATH_ASF").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(i).SubItems(6).Text))
					' Both fields come from sub-item 6, so the two premiums start out equal.
					.Fields("CAR_MASC_KATH_ASF_YPOL").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(i).SubItems(6).Text))
					If lvw_CAR_ASF_ANAL.Items(i).SubItems(7).Text.Trim = "" Then
						.Fields("CAR_MASC_PAKET").Value = 0
					Else
						.Fields("CAR_MASC_PAKET").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(i).SubItems(7).Text))
					End If
					
					' Trim turns a Tag of Nothing into "", so rows without a Tag store 0.
					If Trim(lvw_CAR_ASF_ANAL.Items(i).Tag) = "" Then
						.Fields("CAR_MASC_YPKAL").Value = 0
					Else
						.Fields("CAR_MASC_YPKAL").Value = CDec(Trim(lvw_CAR_ASF_ANAL.Items(i).Tag))
					End If
					
					.Update()
				End With
			End If
		Next 
		
		'---- πίνακας αναλυτικές ερωτήσεις
		With rs
			.Close()
			.Open("DELETE * FROM REP_PROTEKPEPI      ")
			.Open("SELECT TOP 1 * FROM REP_PROTEKPEPI")
		End With
		'---- πρώτα περιλαμβάνονται οι ερωτήσεις του πίνακα "Επίπτωση.." (2 δηλαδή)
		For i = 0 To lvw_CAR_ASF_EKPTOS.Items.Count() - 1
			
			' Only checked rows are written. IS_EKPTOS True with IS_EPIVAR False separates these
			' rows from the surcharges stored in the same table.
			If lvw_CAR_ASF_EKPTOS.Items(i).Checked = True Then
				With rs
					.AddNew()
					.Fields("PROSF_ID").Value = tmpPROSFORA_CIF
					.Fields("PROT_ID").Value = tmpPELAT_CIF
					.Fields("CAR_MASB_EKP_EPI").Value = CDec(Trim(lvw_CAR_ASF_EKPTOS.Items(i).Text))
					get_ekpepi_onom(CDec(Trim(lvw_CAR_ASF_EKPTOS.Items(i).Text)), tmpEKPEPI_ONOM)
					.Fields("CAR_MASB_ONOM").Value = tmpEKPEPI_ONOM
					.Fields("CAR_MASB_POSOSTO").Value = CDec(Trim(lvw_CAR_ASF_EKPTOS.Items(i).SubItems(2).Text))
					.Fields("CAR_MASB_POSO").Value = CDec(Trim(lvw_CAR_ASF_EKPTOS.Items(i).SubItems(3).Text))
					' The end date is written as an empty string for every row.
					.Fields("CAR_MASB_HM_LHKS").Value = ""
					.Fields("CAR_MASB_IS_EKPTOS").Value = True
					.Fields("CAR_MASB_IS_EPIVAR").Value = False
					.Update()
				End With
			End If
		Next 
		
		
		
		'---- μετά περιλαμβάνονται οι ερωτήσεις του πίνακα "Αιτούμαι επιβαρύνσεις"  (3)
		For i = 0 To lvw_CAR_ASF_EPIVAR.Items.Count() - 1
			
			' This loop keeps the same layout as the discount loop but reverses the two flags.
			If lvw_CAR_ASF_EPIVAR.Items(i).Checked = True Then
				With rs
					.AddNew()
					.Fields("PROSF_ID").Value = tmpPROSFORA_CIF
					.Fields("PROT_ID").Value = tmpPELAT_CIF
					
					.Fields("CAR_MASB_EKP_EPI").Value = CDec(Trim(lvw_CAR_ASF_EPIVAR.Items(i).Text))
					get_ekpepi_onom(CDec(Trim(lvw_CAR_ASF_EPIVAR.Items(i).Text)), tmpEKPEPI_ONOM)
					.Fields("CAR_MASB_ONOM").Value = tmpEKPEPI_ONOM
					.Fields("CAR_MASB_POSOSTO").Value = CDec(Trim(lvw_CAR_ASF_EPIVAR.Items(i).SubItems(2).Text))
					.Fields("CAR_MASB_POSO").Value = CDec(Trim(lvw_CAR_ASF_EPIVAR.Items(i).SubItems(3).Text))
					.Fields("CAR_MASB_HM_LHKS").Value = ""
					.Fields("CAR_MASB_IS_EKPTOS").Value = False
					.Fields("CAR_MASB_IS_EPIVAR").Value = True
					.Update()
				End With
			End If
		Next 
		
		' The commit runs only after all three tables have been refilled.
		connSERVER.CommitTrans()
		Catch
			' The State check skips recordsets that a DELETE left closed. CancelUpdate comes first
			' because ADO raises an error when a recordset is closed with an AddNew still pending.
			If rs.State <> ADODB.ObjectStateEnum.adStateClosed Then
				If rs.EditMode <> ADODB.EditModeEnum.adEditNone Then rs.CancelUpdate()
				rs.Close()
			End If
			' The rollback restores all three tables, and Throw rethrows the original exception
			' with its stack to the caller.
			connSERVER.RollbackTrans()
			Throw
		End Try
		
		' After the commit, the recordset from the last SELECT is still open, so it is closed
		' here.
		rs.Close()
	End Sub
End Class
