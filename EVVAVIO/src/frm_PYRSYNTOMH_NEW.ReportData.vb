' Rebuilds four tables (REP_PYR_PROTMAS, REP_PYR_PROTKAL, REP_PYR_PROTEKPEPI and
' REP_PYR_PROTKAL_NOT) from the current state of the form, inside one transaction on connSERVER.
' SaveReportData reuses one client-side recordset for each table in turn: it empties the table,
' opens an updatable view of it, and appends rows built from text boxes, combo items, list views
' and lookup helpers. Every row carries the same PROSF_ID and PROT_ID pair, read from the form's
' labels. Any exception cancels a pending row, rolls back all four tables and is rethrown;
' otherwise the work is committed at the end.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Partial Public Class frm_PYRSYNTOMH_NEW
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Each table is cleared before it is refilled, so after a successful call the four tables hold
	''' only rows for the form as it stands now. Nothing is reported here, so the caller must handle
	''' the rethrown exception.
	''' </summary>
	Private Sub SaveReportData()
        Dim w_rs As New ADODB.Recordset
        Dim tmpperigr_big As String
        Dim w_prosfid As Integer
		Dim w_prot_id As Integer
		
		Dim ind As Short
		Dim pyrkalypsh_perigrafh As String
		
		' A client-side keyset cursor with optimistic locking gives an updatable recordset that
		' AddNew and Update can write through. The same object is reopened for each table.
		w_rs.CursorLocation = CursorLocationEnum.adUseClient
		w_rs.CursorType = CursorTypeEnum.adOpenKeyset
		w_rs.LockType = LockTypeEnum.adLockOptimistic
		w_rs.ActiveConnection = connSERVER
		w_rs.CacheSize = 1
		w_rs.PageSize = 1
		
		' The transaction starts before the Try, so the rollback in the Catch covers every delete
		' and insert below. It does not cover a failure of BeginTrans itself.
		connSERVER.BeginTrans()
		Try
		
		' The DELETE returns no rows, which leaves the recordset closed, so the SELECT on the next
		' line can open the same object.
		w_rs.Open("DELETE  *      FROM  REP_PYR_PROTMAS  ")
		
		' This is opened only to get an updatable recordset with the table's columns for AddNew.
		' The table was just emptied, so it normally returns no rows.
		w_rs.Open("SELECT TOP 1 * FROM  REP_PYR_PROTMAS  ")
		
        ' With the table empty this branch runs, and both ids start at zero before the labels are
        ' checked.
        If w_rs.EOF Then
            w_prosfid = 0
            w_prot_id = 0
        End If

        ' A label reading "0" keeps the id at zero. Any other text goes through CDec and then
        ' CInt, so "57" gives 57; non-numeric text throws, which rolls everything back.
        If Not lblPROSFID.Text.Trim() = "0" Then
            w_prosfid = CInt(CDec(lblPROSFID.Text.Trim()))
        End If
        If Not lblPROTID.Text.Trim() = "0" Then
            w_prot_id = CInt(CDec(lblPROTID.Text.Trim()))
        End If

        w_rs.AddNew()
        w_rs.Fields("PROSF_ID").Value = w_prosfid
        w_rs.Fields("PROT_ID").Value = w_prot_id
        ' Only the first two characters of the selected item are used, trimmed and converted, so
        ' an item starting "3 " stores 3. With no selection SelectedIndex is -1, and the item
        ' lookup throws.
        w_rs.Fields("PYR_MAS_DIARK").Value = CDec(VB.Trim(VB.Mid(cmb_PYR_ASF_DIARK.Items(cmb_PYR_ASF_DIARK.SelectedIndex), 1, 2)))
        w_rs.Fields("PYR_MAS_HM_ENARKS").Value = txt_PYR_ASF_HM_ENARKS.MyText
        w_rs.Fields("PYR_MAS_HM_LHKS").Value = txt_PYR_ASF_HM_LHKS.MyText
        ' The key sits at character positions 205 to 209 of the selected item's text. Those five
        ' characters are trimmed and converted, so the item must reach that position with digits
        ' there or CDec throws.
        w_rs.Fields("PYR_MAS_PAKET_KEY").Value = CDec(VB.Trim(VB.Mid(cmb_PYR_ASF_PAKETO.Items(cmb_PYR_ASF_PAKETO.SelectedIndex), 205, 5)))

        ' The variable is reset to empty before the lookup, so the field never carries an earlier
        ' value. The description is then trimmed and cut to 200 characters.
        tmpperigr_big = ""

        get_paket_big_perigr(YGIAKLADOS, w_rs.Fields("PYR_MAS_PAKET_KEY").Value, tmpperigr_big)
        w_rs.Fields("PYR_MAS_PAKET_PERIGR").Value = VB.Mid(tmpperigr_big.Trim(), 1, 200)

        ' Each description takes the first 150 characters of the selected item, trims them, and
        ' then keeps at most 50.
        w_rs.Fields("PYR_MAS_KIND_PERIG").Value = VB.Mid(VB.Trim(VB.Mid(cmb_PYR_ASF_KATHG_KIN.Items(cmb_PYR_ASF_KATHG_KIN.SelectedIndex), 1, 150)), 1, 50)
        w_rs.Fields("PYR_MAS_EID_PERIG").Value = VB.Mid(VB.Trim(VB.Mid(cmb_PYR_ASF_EIDKATAS.Items(cmb_PYR_ASF_EIDKATAS.SelectedIndex), 1, 150)), 1, 50)
        w_rs.Fields("PYR_MAS_PIOT_PERIG").Value = VB.Mid(VB.Trim(VB.Mid(cmb_PYR_ASF_PIOTKATAS.Items(cmb_PYR_ASF_PIOTKATAS.SelectedIndex), 1, 150)), 1, 50)
		
		w_rs.Fields("PYR_MAS_ETOS_KATAS").Value = 0
		w_rs.Fields("PYR_MAS_SQM").Value = 0
		w_rs.Fields("PYR_MAS_ZONE_CODE").Value = 0
		w_rs.Fields("PYR_MAS_ZONE_PERIG").Value = 0
		
		w_rs.Fields("PYR_MAS_AKSIA_OIK").Value = txt_PYR_ASF_COMM_VALUE.MyValue
		w_rs.Fields("PYR_MAS_AKSIA_PER").Value = 0
		
		' Index 0 stores the first word. Any other index, including -1 when nothing is selected,
		' stores the second.
		w_rs.Fields("PYR_ODOS").Value = VB.IIf(cmb_PYR_ASF_PLASTO.SelectedIndex = 0, "Άνδρας", "Γυναίκα")
        w_rs.Fields("PYR_ODARI").Value = ""
        w_rs.Fields("PYR_PERIOX").Value = txt_PYR_ASF_HM_AGOR.MyText

        ' A blank entry stores 0 in the numeric column and an empty string in the text column.
        ' Otherwise both columns get the trimmed text, the numeric one through CDec, which throws
        ' on non-digits. The same pattern repeats for the PEL_ and ASF_ pairs below.
        If txt_PYR_ASF_TAXKO.MyText.Trim() = "" Then
            w_rs.Fields("PYR_TAXKO").Value = 0
            w_rs.Fields("PYR_TAXKO2").Value = ""
        Else
            w_rs.Fields("PYR_TAXKO").Value = CDec(VB.Trim(txt_PYR_ASF_TAXKO.MyText))
            w_rs.Fields("PYR_TAXKO2").Value = VB.Trim(txt_PYR_ASF_TAXKO.MyText)
        End If

        w_rs.Fields("PYR_MAS_OROF").Value = 0
        w_rs.Fields("PYR_MAS_PLITH_OROF").Value = 0

        ' Blank stores 0; any other text is converted with CDec.
        If VB.Trim(txt_PEL_CIF.MyText) = "" Then
            w_rs.Fields("PEL_CIF").Value = 0
        Else
            w_rs.Fields("PEL_CIF").Value = CDec(txt_PEL_CIF.MyText)
        End If
        w_rs.Fields("PEL_EPON").Value = VB.Trim(txt_PEL_EPON.MyText)
        w_rs.Fields("PEL_ONOM").Value = VB.Trim(txt_PEL_ONOM.MyText)
        w_rs.Fields("PEL_ODOS").Value = VB.Trim(txt_PEL_ODOS.MyText)
        w_rs.Fields("PEL_ODARI").Value = VB.Trim(txt_PEL_ODARI.MyText)
        w_rs.Fields("PEL_POLIS").Value = VB.Trim(txt_PEL_POLIS.MyText)
        w_rs.Fields("PEL_PERIOX").Value = VB.Trim(txt_PEL_PERIOX.MyText)
        If txt_PEL_TAXKO.MyText.Trim() = "" Then
            w_rs.Fields("PEL_TAXKO").Value = 0
            w_rs.Fields("PEL_TAXKO2").Value = ""
        Else
            w_rs.Fields("PEL_TAXKO").Value = CDec(VB.Trim(txt_PEL_TAXKO.MyText))
            w_rs.Fields("PEL_TAXKO2").Value = VB.Trim(txt_PEL_TAXKO.MyText)
        End If
        w_rs.Fields("PEL_AFM").Value = VB.Trim(txt_PEL_AFM.MyText)
        w_rs.Fields("PEL_ADT").Value = VB.Trim(txt_PEL_ADT.MyText)
        w_rs.Fields("PEL_DOY_ONOM").Value = VB.Trim(txt_PEL_DOY_ONOM.MyText)
        w_rs.Fields("PEL_THLEF").Value = VB.Trim(txt_PEL_THLEF.MyText)

        w_rs.Fields("ASF_EPON").Value = VB.Trim(txt_ASF_EPON.MyText)
        w_rs.Fields("ASF_ONOM").Value = VB.Trim(txt_ASF_ONOM.MyText)
        w_rs.Fields("ASF_ODOS").Value = VB.Trim(txt_ASF_ODOS.MyText)
        w_rs.Fields("ASF_ODARI").Value = VB.Trim(txt_ASF_ODARI.MyText)
        w_rs.Fields("ASF_POLIS").Value = VB.Trim(txt_ASF_POLIS.MyText)
        w_rs.Fields("ASF_PERIOX").Value = VB.Trim(txt_ASF_PERIOX.MyText)
        If txt_ASF_TAXKO.MyText.Trim() = "" Then
            w_rs.Fields("ASF_TAXKO").Value = 0
            w_rs.Fields("ASF_TAXKO2").Value = ""
        Else
            w_rs.Fields("ASF_TAXKO").Value = CDec(VB.Trim(txt_ASF_TAXKO.MyText))
            w_rs.Fields("ASF_TAXKO2").Value = VB.Trim(txt_ASF_TAXKO.MyText)
        End If
        w_rs.Fields("ASF_AFM").Value = VB.Trim(txt_ASF_AFM.MyText)
        w_rs.Fields("ASF_ADT").Value = VB.Trim(txt_ASF_ADT.MyText)
        w_rs.Fields("ASF_DOY_ONOM").Value = VB.Trim(txt_ASF_DOY_ONOM.MyText)
        w_rs.Fields("ASF_THLEF").Value = VB.Trim(txt_ASF_THLEF.MyText)

        ' The totals are copied from the form's tmpTOTAL_ values as they are when this runs;
        ' nothing here recalculates them.
        w_rs.Fields("PYR_MAS_TOTAL_KATH").Value = tmpTOTAL_KATH
        w_rs.Fields("PYR_MAS_TOTAL_DIKEO").Value = tmpTOTAL_DIKEO
		
		w_rs.Fields("PYR_MAS_TOTAL_FKE_DEKA").Value = tmpTOTAL_FKE_DEKA
		w_rs.Fields("PYR_MAS_TOTAL_FKE_DPENTE").Value = tmpTOTAL_FKE_DPENTE
        w_rs.Fields("PYR_MAS_TOTAL_FKE_EIKOSI").Value = tmpTOTAL_FKE_EIKOSI
        
        w_rs.Fields("PYR_MAS_TOTAL_XARTO").Value = tmpTOTAL_XARTO
        w_rs.Fields("PYR_MAS_TOTAL_OLIKA").Value = tmpTOTAL_OLIKA
		
		' Here the whole selected item, trimmed, is taken as the numeric value.
		w_rs.Fields("PYR_MAS_PRA_CIF").Value = CDec(VB.Trim(cmb_CAR_ASF_PRA_CIF.Items(cmb_CAR_ASF_PRA_CIF.SelectedIndex)))
		w_rs.Fields("PYR_MAS_PRA_EPON").Value = lblPraOnom.Text
		If VB.Trim(txt_CAR_ASF_PRA_SYNERGA.MyText) = "" Then
			w_rs.Fields("PYR_MAS_PRA_SYNERGA").Value = 0
		Else
			w_rs.Fields("PYR_MAS_PRA_SYNERGA").Value = CDec(VB.Trim(txt_CAR_ASF_PRA_SYNERGA.MyText))
        End If
		
		w_rs.Fields("PYR_MAS_PRAKT_DIEYTH").Value = LicParameters.ASFDIEYTH
		w_rs.Fields("PYR_MAS_PRAKT_THLEF").Value = LicParameters.ASFTHLGRAF
		w_rs.Fields("PYR_MAS_PRAKT_POLIS").Value = LicParameters.ASFPOLH
		' Blank stores 0. Otherwise the license text is assigned as it is and left to the field's
		' own type conversion.
		If LicParameters.ASFTAXKO.Trim = "" Then
			w_rs.Fields("PYR_MAS_PRAKT_TAXKO").Value = 0
		Else
			w_rs.Fields("PYR_MAS_PRAKT_TAXKO").Value = LicParameters.ASFTAXKO
        End If
        w_rs.Fields("PYR_MAS_PRAKT_TAXKO2").Value = LicParameters.ASFTAXKO

        ' The text column gets the first three characters, a space, then the next two, so "12345"
        ' becomes "123 45". If that assignment throws, the unformatted value is stored instead.
        Try
            w_rs.Fields("PYR_MAS_PRAKT_TAXKO2").Value = VB.Mid(LicParameters.ASFTAXKO, 1, 3) & " " & VB.Mid(LicParameters.ASFTAXKO, 4, 2)
        Catch
            w_rs.Fields("PYR_MAS_PRAKT_TAXKO2").Value = LicParameters.ASFTAXKO
        End Try
		
		w_rs.Fields("PYR_MAS_PRAKT_EMAIL").Value = LicParameters.ASFEMAIL
		w_rs.Fields("TODAYS_DATE").Value = CTOS(txt_TODAYS_DATE.MyText)

        ' These two calls come before the rich-text boxes are read, so the stored text is whatever
        ' the boxes hold after the calls have run.
        GET_YPOORIA()
        GET_APALLAG()

        w_rs.Fields("PYR_YPOORIA").Value = rchtxt_PYR_ASF_YPOORIA.Text
        w_rs.Fields("PYR_APALLAG").Value = rchtxt_PYR_ASFAL_APALLAG.Text

		' These flags are stored as the string "0", not as a number.
		w_rs.Fields("PYR_SYNAGE_APL").Value = "0"
		w_rs.Fields("PYR_SYNAGE_SEC").Value = "0"
		w_rs.Fields("PYR_ROLLAS_KAG").Value = "0"
		w_rs.Fields("PYR_PYR_FWL").Value = "0"
		w_rs.Fields("PYR_FOR_PYROSV").Value = "0"
		w_rs.Fields("PYR_ANIXN_KAPN").Value = "0"
		w_rs.Fields("PYR_SPRINKLERS").Value = "0"
		
		' This writes the single master row. The recordset is then closed so it can be reopened
		' for the next table.
		w_rs.Update()
		
		'====== ΑΝΑΛΗΨΕΙΣ =================================================
		
		w_rs.Close()
		
		' This uses the same clear-then-open pattern as the master table.
		w_rs.Open("DELETE *       FROM REP_PYR_PROTKAL ")
		
		w_rs.Open("SELECT TOP 1 * FROM REP_PYR_PROTKAL ")
		
		Dim pyr_omad_ext As Short
		Dim pyr_omad_per As String
		
		pyr_omad_ext = 0
		pyr_omad_per = CStr(0)
		
		For ind = 0 To lvw_PYR_ASF_ANAL.Items.Count - 1
			
			' Rows with blank text are skipped. The text is a numeric code that serves both as the
			' stored value and as the lookup key, and it must fit a Short for the lookups.
			If lvw_PYR_ASF_ANAL.Items(CInt(ind)).Text.Trim() <> "" Then
				
				' The group values are reset before each lookup, so a row does not inherit the
				' previous row's values.
				pyr_omad_ext = 0
				pyr_omad_per = CStr(0)
				
				w_rs.AddNew()
				w_rs.Fields("PROSF_ID").Value = w_prosfid
				w_rs.Fields("PROT_ID").Value = w_prot_id
				w_rs.Fields("PYR_MASC_KALYPS").Value = CDec(VB.Trim(lvw_PYR_ASF_ANAL.Items(CInt(ind)).Text))
				
				get_pyrkalyps_perigr_big(YGIAKLADOS, CShort(CDec(VB.Trim(lvw_PYR_ASF_ANAL.Items(CInt(ind)).Text))), pyrkalypsh_perigrafh)
				
				w_rs.Fields("PYR_MASC_PERIG_BIG").Value = pyrkalypsh_perigrafh
				
				' Subitems 2 to 6 must hold numbers, or CDec throws and the whole save rolls back.
				' Column 6 is written to both KATH_ASF and KATH_ASF_YPOL.
				w_rs.Fields("PYR_MASC_KEFAL").Value = CDec(VB.Trim(lvw_PYR_ASF_ANAL.Items(CInt(ind)).SubItems(2).Text))
				w_rs.Fields("PYR_MASC_APALAG").Value = CDec(VB.Trim(lvw_PYR_ASF_ANAL.Items(CInt(ind)).SubItems(3).Text))
				w_rs.Fields("PYR_MASC_EKPTOS").Value = CDec(VB.Trim(lvw_PYR_ASF_ANAL.Items(CInt(ind)).SubItems(4).Text))
				w_rs.Fields("PYR_MASC_EPIVAR").Value = CDec(VB.Trim(lvw_PYR_ASF_ANAL.Items(CInt(ind)).SubItems(5).Text))
                w_rs.Fields("PYR_MASC_KATH_ASF").Value = CDec(VB.Trim(lvw_PYR_ASF_ANAL.Items(CInt(ind)).SubItems(6).Text))
                w_rs.Fields("PYR_MASC_KATH_ASF_YPOL").Value = CDec(VB.Trim(lvw_PYR_ASF_ANAL.Items(CInt(ind)).SubItems(6).Text))

                ' An empty subitem 7 or an empty Tag stores 0 rather than failing the conversion.
                If lvw_PYR_ASF_ANAL.Items(CInt(ind)).SubItems(7).Text.Trim() = "" Then
                    w_rs.Fields("PYR_MASC_PAKET").Value = 0
                Else
                    w_rs.Fields("PYR_MASC_PAKET").Value = CDec(VB.Trim(lvw_PYR_ASF_ANAL.Items(CInt(ind)).SubItems(7).Text))
                End If
                If VB.Trim(CStr(lvw_PYR_ASF_ANAL.Items(CInt(ind)).Tag)) = "" Then
                    w_rs.Fields("PYR_MASC_YPKAL").Value = 0
                Else
                    w_rs.Fields("PYR_MASC_YPKAL").Value = CDec(VB.Trim(CStr(lvw_PYR_ASF_ANAL.Items(CInt(ind)).Tag)))
                End If

                get_pyrkalyps_omad_ektyp(YGIAKLADOS, CShort(CDec(VB.Trim(lvw_PYR_ASF_ANAL.Items(CInt(ind)).Text))), pyr_omad_ext, pyr_omad_per)

                w_rs.Fields("PYR_MASC_OMEKT").Value = pyr_omad_ext
                w_rs.Fields("PYR_MASC_OMPER").Value = pyr_omad_per

                w_rs.Update()
            End If
        Next ind
		
		'Περίπτωση καταβολής στο εκπτωτικό
		
		w_rs.Close()
		
		w_rs.Open("DELETE *       FROM REP_PYR_PROTEKPEPI ")
		
		w_rs.Open("SELECT TOP 1 * FROM REP_PYR_PROTEKPEPI ")
		
        ' Only checked discount items are written. The two flag columns mark these rows as
        ' discounts, so they can share the table with the charge rows written next.
        For ind = 0 To lvw_PYR_ASF_EKPTOS.Items.Count - 1

            If lvw_PYR_ASF_EKPTOS.Items(CInt(ind)).Checked Then
                w_rs.AddNew()
                w_rs.Fields("PROSF_ID").Value = w_prosfid
                w_rs.Fields("PROT_ID").Value = w_prot_id
                w_rs.Fields("PYR_MASB_EKP_EPI").Value = CDec(VB.Trim(lvw_PYR_ASF_EKPTOS.Items(CInt(ind)).Text))
                w_rs.Fields("PYR_MASB_ONOM").Value = VB.Trim(lvw_PYR_ASF_EKPTOS.Items(CInt(ind)).SubItems(1).Text)
                w_rs.Fields("PYR_MASB_POSOSTO").Value = CDec(VB.Trim(lvw_PYR_ASF_EKPTOS.Items(CInt(ind)).SubItems(2).Text))
                w_rs.Fields("PYR_MASB_POSO").Value = CDec(VB.Trim(lvw_PYR_ASF_EKPTOS.Items(CInt(ind)).SubItems(3).Text))
                w_rs.Fields("PYR_MASB_HM_LHKS").Value = ""
                w_rs.Fields("PYR_MASB_IS_EKPTOS").Value = True
                w_rs.Fields("PYR_MASB_IS_EPIVAR").Value = False
                w_rs.Update()
            End If

        Next ind

		' Περίπτωση καταβολής στις επιβαρύνσεις
        For ind = 0 To lvw_PYR_ASF_EPIVAR.Items.Count - 1

            ' Checked charge items go into the same table through the same open recordset, with
            ' the two flags reversed.
            If lvw_PYR_ASF_EPIVAR.Items(CInt(ind)).Checked Then
                w_rs.AddNew()
                w_rs.Fields("PROSF_ID").Value = w_prosfid
                w_rs.Fields("PROT_ID").Value = w_prot_id
                w_rs.Fields("PYR_MASB_EKP_EPI").Value = CDec(VB.Trim(lvw_PYR_ASF_EPIVAR.Items(CInt(ind)).Text))
                w_rs.Fields("PYR_MASB_ONOM").Value = VB.Trim(lvw_PYR_ASF_EPIVAR.Items(CInt(ind)).SubItems(1).Text)
                w_rs.Fields("PYR_MASB_POSOSTO").Value = CDec(VB.Trim(lvw_PYR_ASF_EPIVAR.Items(CInt(ind)).SubItems(2).Text))
                w_rs.Fields("PYR_MASB_POSO").Value = CDec(VB.Trim(lvw_PYR_ASF_EPIVAR.Items(CInt(ind)).SubItems(3).Text))
                w_rs.Fields("PYR_MASB_HM_LHKS").Value = ""
                w_rs.Fields("PYR_MASB_IS_EKPTOS").Value = False
                w_rs.Fields("PYR_MASB_IS_EPIVAR").Value = True
                w_rs.Update()
            End If

        Next ind

        w_rs.Close()


		' This table receives the unchecked coverage items, subject to the amount tests below.
		w_rs.Open("DELETE *       FROM REP_PYR_PROTKAL_NOT ")
		
		w_rs.Open("SELECT TOP 1 * FROM REP_PYR_PROTKAL_NOT ")
		
		Dim w_omad_ekt_pcr As Short
		Dim w_omad_per_pcr As String
		
		w_omad_ekt_pcr = 0
		w_omad_per_pcr = CStr(0)
		
		Dim w_kodikos_pcr As Short
		Dim w_periexomeno_pcr As String
		
		w_kodikos_pcr = 0
		w_periexomeno_pcr = ""
		
        ' Προσθέτω τους διαφόρους κινδύνους που τα ποσοστά τους είναι 0.00
        For ind = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1

            If Not lvw_PYR_ASF_KALYPS.Items(CInt(ind)).Checked Then
                ' Only unchecked items reach this lookup. Its long argument list is fixed except
                ' for w_periexomeno_pcr, the one value read back afterwards.
                Find_PyrKalypsh_Details(YGIAKLADOS, CDec(lvw_PYR_ASF_KALYPS.Items(CInt(ind)).Text), "", "", CLng("0"), CLng("0"), CLng("0"), "", CDec("0"), CDec("0"), CDec("0"), "", CDec("0"), CDec("0"), CDec("0"), "", CDec("0"), CDec("0"), CDec("0"), "", CDec("0"), CDec("0"), CDec("0"), CShort("0"), CShort("0"), CShort("0"), False, False, CDec("0"), CDec("0"), w_periexomeno_pcr, "", False, CShort("0"), CInt("0"), False, CShort("0"), False, CDec("0"), CShort("0"), CShort("0"), False, False, False, CDec("0"), False, False, False, False, False, False, False, False, False, False, False, False)

                ' The group values are reset before they are looked up for this item.
                w_omad_ekt_pcr = 0
                w_omad_per_pcr = CStr(0)

                ' A result of "K" adds a row only when txt_PYR_ASF_COMM_VALUE is nonzero, and "P"
                ' only when txt_PYR_ASF_PER_COMM_VALUE is nonzero; any other result adds nothing.
                ' For example, an unchecked item whose lookup gives "P" while that second amount
                ' is 0 is left out.
                If w_periexomeno_pcr.Trim() = "K" Then
                    If txt_PYR_ASF_COMM_VALUE.MyValue <> 0 Then
                        w_rs.AddNew()
                        w_rs.Fields("PROSF_ID").Value = w_prosfid
                        w_rs.Fields("PROT_ID").Value = w_prot_id
                        w_rs.Fields("PYR_MASC_KALYPS").Value = CDec(lvw_PYR_ASF_KALYPS.Items(CInt(ind)).Text)
                        get_pyrkalyps_perigr_big(YGIAKLADOS, CShort(CDec(lvw_PYR_ASF_KALYPS.Items(CInt(ind)).Text)), pyrkalypsh_perigrafh)
                        w_rs.Fields("PYR_MASC_PERIG_BIG").Value = pyrkalypsh_perigrafh

                        get_pyrkalyps_omad_ektyp(YGIAKLADOS, CShort(CDec(lvw_PYR_ASF_KALYPS.Items(CInt(ind)).Text)), w_omad_ekt_pcr, w_omad_per_pcr)
                        w_rs.Fields("PYR_MASC_OMEKT").Value = w_omad_ekt_pcr
                        w_rs.Fields("PYR_MASC_OMPER").Value = w_omad_per_pcr
                        w_rs.Update()
                    End If
                End If

                If w_periexomeno_pcr.Trim() = "P" Then
                    If txt_PYR_ASF_PER_COMM_VALUE.MyValue <> 0 Then
                        w_rs.AddNew()
                        w_rs.Fields("PROSF_ID").Value = w_prosfid
                        w_rs.Fields("PROT_ID").Value = w_prot_id
                        w_rs.Fields("PYR_MASC_KALYPS").Value = CDec(lvw_PYR_ASF_KALYPS.Items(CInt(ind)).Text)
                        get_pyrkalyps_perigr_big(YGIAKLADOS, CShort(CDec(lvw_PYR_ASF_KALYPS.Items(CInt(ind)).Text)), pyrkalypsh_perigrafh)
                        w_rs.Fields("PYR_MASC_PERIG_BIG").Value = pyrkalypsh_perigrafh

                        get_pyrkalyps_omad_ektyp(YGIAKLADOS, CShort(CDec(lvw_PYR_ASF_KALYPS.Items(CInt(ind)).Text)), w_omad_ekt_pcr, w_omad_per_pcr)
                        w_rs.Fields("PYR_MASC_OMEKT").Value = w_omad_ekt_pcr
                        w_rs.Fields("PYR_MASC_OMPER").Value = w_omad_per_pcr
                        w_rs.Update()
                    End If
                End If

            End If


        Next ind



		Catch
			' If the failure happened mid-row, CancelUpdate discards the pending AddNew before
			' Close. Closing with an edit still in progress would raise its own error.
			If w_rs.State <> ObjectStateEnum.adStateClosed Then
				If w_rs.EditMode <> EditModeEnum.adEditNone Then w_rs.CancelUpdate()
				w_rs.Close()
			End If
			' Rollback undoes the deletes and inserts in all four tables, and Throw passes the
			' original exception on to the caller.
			connSERVER.RollbackTrans()
			Throw
		End Try

		' Commit is reached only after all four tables are rebuilt. The recordset still open on
		' the last table is closed afterwards.
		connSERVER.CommitTrans()
		w_rs.Close()
	End Sub
End Class
