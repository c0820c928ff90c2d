' Resets the form for a new entry: it reloads the form's lists, reads the base key of the entry
' selected in cmb_CAR_ASF_XRH_KEY, and rebuilds lvw_CAR_ASF_KALYPS from the rows the
' BASXRHA/BASXRHB join returns for that key. It then fills dates, vehicle fields and combo
' selections from the cfg_ values. Rows it adds to the list carry Tag "0", so the next run can
' find and remove them before adding fresh ones.
Option Strict Off
Option Explicit On

Partial Public Class frm_SYNTOMH_NEW
	Inherits System.Windows.Forms.Form
	
	Private Sub cmdNEW_Click(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.C1Command.ClickEventArgs) Handles cmdNEW.Click
		
		Dim xrec As New ADODB.Recordset
		Dim i As Short
		
		Dim sXrhText As String
		Dim nBasXrhKey As Short
		Dim dKefalaio As Decimal
		Dim sKalDescr As String
		Dim nXrhKey As Short
		Dim nKalypsh As Short
		
		Dim sText1, sText2, sText3, sText4, sText5, sText6, sText7 As String
		Dim nNum1, nNum2, nNum3, nNum4, nNum5 As Short
		Dim lNum1, lNum2, lNum3, lKefalaio As Long
		Dim dNum1, dNum2, dNum3, dNum4, dNum5, dNum6, dNum7, dNum8, dNum9 As Decimal
		Dim dNum10, dNum11, dNum12, dNum13, dNum14, dNum15, dNum16, dNum17, dNum18 As Decimal
		Dim bFlag1, bFlag2, bFlag3, bFlag4, bFlag5, bFlag6, bFlag7, bFlag8, bFlag9, bFlag10 As Boolean
		Dim bFlag11, bFlag12, bFlag13, bFlag14, bFlag15, bFlag16, bFlag17, bFlag18, bFlag19, bFlag20 As Boolean
		
		cmb_CAR_ASF_BM_BATH.Select()
		
		lblPROSFID.Text = "0"
		
		Call Load_BM()
		
		Call Load_Ekptoseis()
		Call Load_Epivarinseis()
		
		Call Load_Kalypseis()
		
		' The key is the numeric text in characters 101 to 110 of the selected item's fixed-width
		' text, so a selection must exist and that slice must be numeric.
		nXrhKey = CShort(CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items.Item(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10))))
		
		sText1 = ""
		nNum1 = 0
		sText2 = ""
		sText3 = ""
		dNum1 = 0
		nNum2 = 0
		nNum3 = 0
		bFlag1 = False
		
		' Of this call's results, only nBasXrhKey is used afterwards, as the key in the query
		' below.
		Call DECODE_EKDOSH.Find_Xrhsh_Details(nXrhKey, sText1, nNum1, sText2, nBasXrhKey, sXrhText, sText3, dNum1, nNum2, nNum3, bFlag1)
		
		With xrec
			.CursorLocation = ADODB.CursorLocationEnum.adUseClient
			.CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
			.LockType = ADODB.LockTypeEnum.adLockReadOnly
			.ActiveConnection = connSERVER
			.CacheSize = 1
			.PageSize = 1
			.Open("SELECT * FROM BASXRHA, BASXRHB         WHERE BASXRHA_KEY = BASXRHB_KEY        AND   BASXRHA_KEY = " & nBasXrhKey & "  ")
			
' Each RemoveAt shifts the later rows down while the For bound stays fixed, so the scan restarts
' from index 0 after every removal until no row tagged "0" is left.
Remove_Again:
			For i = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
				If Trim(lvw_CAR_ASF_KALYPS.Items(i).Tag) = "0" Then
					lvw_CAR_ASF_KALYPS.Items.RemoveAt(i)
					GoTo Remove_Again
				End If
			Next i
			
			' The rows that remain are reset: unchecked, red, text cleared, amount zeroed and Tag
			' "2".
			For i = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
				lvw_CAR_ASF_KALYPS.Items(i).Checked = False
				lvw_CAR_ASF_KALYPS.Items(i).ForeColor = System.Drawing.Color.Red
				lvw_CAR_ASF_KALYPS.Items(i).SubItems(2).Text = ""
				lvw_CAR_ASF_KALYPS.Items(i).SubItems(3).Text = number_format(0, 2, 7, 1)
				lvw_CAR_ASF_KALYPS.Items(i).SubItems(4).Text = ""
				lvw_CAR_ASF_KALYPS.Items(i).Tag = "2"
			Next i
			
			Do While Not .EOF
				nKalypsh = CShort(.Fields("BASXRHB_KALYPS").Value)
				
				' Every argument is cleared before each call, so nothing left from the previous
				' record is passed to Find_Kalypsh_Details.
				sText3 = ""
				lNum1 = 0
				lNum2 = 0
				' dKefalaio is 0 for the first record and then holds the amount returned for the
				' previous record, so each call receives that value as input.
				lKefalaio = CLng(dKefalaio)
				sText2 = ""
				dNum1 = 0
				dNum2 = 0
				dNum3 = 0
				sText1 = ""
				dNum4 = 0
				dNum5 = 0
				dNum6 = 0
				sText4 = ""
				dNum7 = 0
				dNum8 = 0
				dNum9 = 0
				sText5 = ""
				dNum10 = 0
				dNum11 = 0
				dNum12 = 0
				nNum3 = 0
				nNum2 = 0
				sText6 = ""
				bFlag1 = False
				bFlag2 = False
				dNum13 = 0
				dNum14 = 0
				dNum15 = 0
				dNum16 = 0
				sText7 = ""
				bFlag3 = False
				bFlag4 = False
				bFlag5 = False
				bFlag6 = False
				nNum1 = 0
				bFlag7 = False
				nNum4 = 0
				bFlag8 = False
				bFlag9 = False
				bFlag10 = False
				bFlag11 = False
				bFlag12 = False
				bFlag13 = False
				bFlag14 = False
				bFlag15 = False
				bFlag16 = False
				bFlag17 = False
				bFlag18 = False
				bFlag19 = False
				lNum3 = 0
				dNum17 = 0
				dNum18 = 0
				bFlag20 = False
				nNum5 = 0
				
				Call DECODE_EKDOSH.Find_Kalypsh_Details(nKalypsh, sKalDescr, sText3, lNum1, lNum2, lKefalaio, sText2, dNum1, dNum2, dNum3, sText1, dNum4, dNum5, dNum6, sText4, dNum7, dNum8, dNum9, sText5, dNum10, dNum11, dNum12, nNum3, nNum2, sText6, bFlag1, bFlag2, dNum13, dNum14, dNum15, dNum16, sText7, bFlag3, bFlag4, bFlag5, bFlag6, nNum1, bFlag7, nNum4, bFlag8, bFlag9, bFlag10, bFlag11, bFlag12, bFlag13, bFlag14, bFlag15, bFlag16, bFlag17, bFlag18, bFlag19, lNum3, dNum17, dNum18, bFlag20, nNum5)
				
				' The Long amount is shown with no decimals, so a returned 15000 becomes
				' number_format(15000, 0, 10, 1) in column 2.
				dKefalaio = lKefalaio
				
				' Each row added here is checked and green, with its description, amount, a zero
				' in column 3 and an empty column 4. Tag "0" marks it for removal the next time
				' this routine runs.
				lvw_CAR_ASF_KALYPS.Items.Add(Trim(Str(.Fields("BASXRHB_KALYPS").Value)))
				lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Checked = True
				lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).ForeColor = System.Drawing.Color.Green
				lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(sKalDescr)
				lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(number_format(dKefalaio, 0, 10, 1))
				lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(number_format(0, 2, 7, 1))
				lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")
				lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Tag = "0"
				
				.MoveNext()
			Loop
			.Close()
		End With
		
		' The start date is the day after today, and the end date comes from
		' Calculate_HM_LHKSHS(6, 0, 0).
		txt_CAR_ASF_HM_ENARKS.MyText = STOC(Date_Add(Todays_Date, 1))
		txt_CAR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(6, 0, 0))
		
		rdb_CAR_ASF_EKSAM.Checked = True
		chk_CAR_ASF_PAKET.Checked = False
		cmb_CAR_ASF_PAKET_KEY.Visible = False
		
		Call Arrange_Kalypseis()
		
		lbl_CAR_ASF_PLHTH_KALYPS.Text = ""
		lbl_CAR_ASF_OXHM_OLIKA.Text = ""
		lbl_CAR_ASF_OXHM_KATHARA.Text = ""
		
		lvw_CAR_ASF_ANAL.Items.Clear()
		
		txt_CAR_ASF_ARITH_KYKL.MyText = ""
		txt_CAR_ASF_KYB.MyText = "0"
		txt_CAR_ASF_IPPOI.MyText = "0"
		txt_CAR_ASF_THESEIS.MyText = "0"
		txt_CAR_ASF_MARKA.MyText = ""
		txt_CAR_ASF_MODEL.MyText = ""
		cmb_CAR_ASF_XROMA.SelectedIndex = 0
		txt_TODAYS_DATE.MyText = STOC(Todays_Date)
		
		txt_CAR_ASF_HM_GENN.MyText = STOC(cfg_HM_GENN)
		txt_CAR_ASF_HM_ADEIAS.MyText = STOC(cfg_HM_EKD_DIPL)
		
		' This selects the entry whose characters 41 to 50 equal cfg_OXHM_EDRA. If none matches,
		' the next block falls back to the first entry.
		If cmb_CAR_ASF_EDRA.Items.Count > 0 Then
			For i = 0 To cmb_CAR_ASF_EDRA.Items.Count - 1
				If CDec(Trim(Mid(cmb_CAR_ASF_EDRA.Items.Item(i), 41, 10))) = CDec(cfg_OXHM_EDRA) Then
					cmb_CAR_ASF_EDRA.SelectedIndex = i
					Exit For
				End If
			Next i
		End If
		If cmb_CAR_ASF_EDRA.Items.Count > 0 Then
			If cmb_CAR_ASF_EDRA.SelectedIndex < 0 Then
				cmb_CAR_ASF_EDRA.SelectedIndex = 0
			End If
		End If
		
		' Unlike the block above, this one has no fallback, so the selection stays unchanged if no
		' entry's characters 101 to 110 equal cfg_OXHM_XRHSH.
		If cmb_CAR_ASF_XRH_KEY.Items.Count > 0 Then
			For i = 0 To cmb_CAR_ASF_XRH_KEY.Items.Count - 1
				If CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items.Item(i), 101, 10))) = CDec(cfg_OXHM_XRHSH) Then
					cmb_CAR_ASF_XRH_KEY.SelectedIndex = i
					Exit For
				End If
			Next i
		End If
		
		txt_CAR_ASF_PROTO_ETOS.MyText = cfg_OXHM_PROTO_ETOS
		' Both fields start with the same configured value.
		txt_CAR_ASF_COMM_VALUE.MyValue = cfg_OXHM_COMM_VALUE
		txt_CAR_ASF_KEFAL.MyValue = cfg_OXHM_COMM_VALUE
		
		' A cfg_PAKETO of "000" keeps the combo hidden. Otherwise the combo is shown and the box
		' checked only when an entry's characters 76 to 80 match cfg_PAKETO. With no match, both
		' stay as set earlier: hidden and unchecked.
		If Trim(cfg_PAKETO) = "000" Then
			cmb_CAR_ASF_PAKET_KEY.Visible = False
		Else
			If cmb_CAR_ASF_PAKET_KEY.Items.Count > 0 Then
				For i = 0 To cmb_CAR_ASF_PAKET_KEY.Items.Count - 1
					If CDec(Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items.Item(i), 76, 5))) = CDec(cfg_PAKETO) Then
						cmb_CAR_ASF_PAKET_KEY.SelectedIndex = i
						chk_CAR_ASF_PAKET.Checked = True
						cmb_CAR_ASF_PAKET_KEY.Visible = True
						Exit For
					End If
				Next i
			End If
		End If
		
	End Sub
End Class
