' Sets up a form on load, routes its function keys and reruns its price calculation. Form_Load
' fills shared globals and the lookup combos. It then selects default entries by matching
' fixed-column codes in the combo items against cfg_ values. When UseSynValues is set, it
' overwrites those defaults from the SyntomhValues snapshot, including four list views, and then
' clears the flag. The arrange button calls Timologisi_OK, which zeroes the tmp totals and then
' runs Arrange_Kalypseis and Calculate_Asf in that order.
Imports PACONTROLS
Partial Public Class frm_PROTASH
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' KeyPreview is set in Form_Load, so this runs before the focused control sees the key. The
	''' active control is recorded first, for every key, including keys that fall through unhandled.
	''' </summary>
	Private Sub Form_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		lastactivectrl = Me.ActiveControl
		If e.KeyCode = Keys.F1 Then
			Try
				' The help file path depends on My_License_Dir from Form_Load. Any failure to open
				' it is swallowed and the key is still marked handled.
				Help.ShowHelp(Me, My_License_Dir & "PROTNET.chm")
			Catch
				e.Handled = True
				Exit Sub
			End Try
			e.Handled = True
		End If

        ' Only unshifted F4, F8, F9, F11 and F12 are acted on. With Shift held, these keys reach
        ' the focused control.
        If e.KeyCode = Keys.F4 And e.Shift = False Then
            Call cmdf4_click()
            e.Handled = True
        ElseIf e.KeyCode = Keys.F8 And e.Shift = False Then
            ' F8 is consumed with no action, so the focused control never receives it.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape works in two stages: the first press hides the frm_ANAL panel and re-enables
            ' TabMaster, and only a press while the panel is hidden closes the form.
            If frm_ANAL.Visible = True Then
                frm_ANAL.Visible = False
                TabMaster.Enabled = True
            Else
                Me.Close()
            End If
            e.Handled = True
        ElseIf e.KeyCode = Keys.F9 And e.Shift = False Then
            TabMaster.SelectedTab = tab_CAR_ASF_PEL
            e.Handled = True
        ElseIf e.KeyCode = Keys.F11 And e.Shift = False Then
            TabMaster.SelectedTab = tab_CAR_ASF_PEL_OXHM
            e.Handled = True
        ElseIf e.KeyCode = Keys.F12 And e.Shift = False Then
            TabMaster.SelectedTab = tab_CAR_ASF_EKPTOS_EPIVAR
            e.Handled = True
        End If
    End Sub

	Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pubKLADOS = 19
        ' Builds an eight-character year-month-day string, zero-padded, which Date_Add and STOC
        ' take further down.
        Todays_Date = STRZERO(Year(Date.Now), 4, "") & STRZERO(Month(Date.Now), 2, "") & STRZERO(Date.Now.Day, 2, "")
        ' Cuts the product name plus 4 characters (the ".exe") off the executable path, leaving
        ' the folder with its trailing separator. For "C:\App\PROT.exe" (15 chars) with
        ' ProductName "PROT", 15-4-4=7 gives "C:\App\". This only works when the exe file name
        ' equals ProductName.
        My_License_Dir = Trim(Mid(Application.ExecutablePath, 1, Len(Application.ExecutablePath) - Len(Application.ProductName) - 4))
        txt_TODAYS_DATE.MyText = STOC(Todays_Date)
		Me.KeyPreview = True
		Me.chk_AUT_CALC.Checked = False
		Me.frm_ANAL.Visible = False
		Me.Top = 0
        Me.Left = 0
        ' Called ahead of the cfg_ lookups further down in this method.
        load_OXHM_CFG_details()
		Call init_PEL_ODHG_details()
        Me.lblPROSFID.Text = "0"
        Me.lblPROTID.Text = "0"
        Me.txtARITHSYMV.MyText = "0"
        txt_CAR_ASF_PROTO_ETOS.MyText = 0
        txt_CAR_ASF_IPPOI.MyText = 0
        txt_CAR_ASF_KYB.MyText = 0
        txt_CAR_ASF_THESEIS.MyText = 0
        txt_CAR_ASF_PROTO_ETOS.MyText = STRZERO(Year(Date.Now), 4, "")
        ' The index-based selections below assume these calls have filled the combos they read.
        Call Load_BM()
        Call Load_Xroma()
        Call Load_Edres()
        Call Load_Kalypseis()
        Call Load_Ekptoseis()
        Call Load_Epivarinseis()
        Call Load_Paketa()
        Call Load_Xrhseis()
        Call Load_Metav_Dikeo()
        Call Load_Praktores()
        Me.cmb_CAR_ASF_BM_BATH.Focus()
        Me.cmb_CAR_ASF_BM_BATH.Select()
        If My_ASFYSAE = 1029 Then Me.chk_CAR_ASF_ADASM.Visible = False
        Me.txt_CAR_ASF_PROTO_ETOS.MyText = STRZERO(Year(Date.Now), 4, "")
        cmb_CAR_ASF_PAKET_KEY.Visible = False
        txt_PEL_HMGEN.MyText = STOC(cfg_HM_GENN)
        txt_PEL_HM_ADEIAS.MyText = STOC(cfg_HM_EKD_DIPL)
        Dim K As Short
        ' Each EDRA item carries its code in characters 41-50. The code is trimmed and compared as
        ' a decimal with cfg_OXHM_EDRA, so "   12" matches 12 regardless of padding. The first
        ' match wins. With no match, the first item is chosen, and CDec throws if that field is
        ' not numeric.
        If Me.cmb_CAR_ASF_EDRA.Items.Count > 0 Then
            For K = 0 To Me.cmb_CAR_ASF_EDRA.Items.Count - 1
                If CDec(Trim(Mid(cmb_CAR_ASF_EDRA.Items(K), 41, 10))) = CDec(cfg_OXHM_EDRA) Then
                    Me.cmb_CAR_ASF_EDRA.SelectedIndex = K
                    Exit For
                End If
            Next K
            If Me.cmb_CAR_ASF_EDRA.SelectedIndex < 0 Then Me.cmb_CAR_ASF_EDRA.SelectedIndex = 0
        End If
        ' Same matching on characters 101-110, but with no fallback. When nothing matches, the
        ' combo keeps whatever selection the load left.
        If Me.cmb_CAR_ASF_XRH_KEY.Items.Count > 0 Then
            For K = 0 To Me.cmb_CAR_ASF_XRH_KEY.Items.Count - 1
                If CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items(K), 101, 10))) = CDec(cfg_OXHM_XRHSH) Then
                    Me.cmb_CAR_ASF_XRH_KEY.SelectedIndex = K
                    Exit For
                End If
            Next K
        End If
        ' This is the last write to PROTO_ETOS during load, so the configured value replaces the
        ' current year set twice above. The snapshot branch does not touch it.
        txt_CAR_ASF_PROTO_ETOS.MyText = cfg_OXHM_PROTO_ETOS
        txt_CAR_ASF_COMM_VALUE.MyValue = cfg_OXHM_COMM_VALUE
        txt_CAR_ASF_KEFAL.MyValue = cfg_OXHM_COMM_VALUE
        ' "000" is compared as text, so only that exact setting hides the package combo here.
        ' Otherwise, characters 76-80 of each item are matched numerically. A match checks the box
        ' and shows the combo, while no match leaves it hidden from the earlier step.
        If Trim(cfg_PAKETO) = "000" Then
            cmb_CAR_ASF_PAKET_KEY.Visible = False
        ElseIf Me.cmb_CAR_ASF_PAKET_KEY.Items.Count > 0 Then
            For K = 0 To Me.cmb_CAR_ASF_PAKET_KEY.Items.Count - 1
                If CDec(Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items(K), 76, 5))) = CDec(cfg_PAKETO) Then
                    Me.cmb_CAR_ASF_PAKET_KEY.SelectedIndex = K
                    Me.chk_CAR_ASF_PAKET.Checked = True
                    Me.cmb_CAR_ASF_PAKET_KEY.Visible = True
                    Exit For
                End If
            Next K
        End If
        ' The default period starts the day after today. The end date is computed with 6 as the
        ' first argument, which pairs with the EKSAM radio chosen next, just as DIARKEIA "6" does
        ' below.
        Me.txt_CAR_ASF_HM_ENARKS.MyText = STOC(Date_Add(Todays_Date, 1))
        txt_CAR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(6, 0, 0))
        Me.rdb_CAR_ASF_EKSAM.Checked = True
        ' Combo selections are restored by raw index. They therefore rely on the Load_ routines
        ' producing the same item order as when the snapshot was stored.
        If UseSynValues Then
            lblPROSFID.Text = SyntomhValues.Prosf_Code
            ' Only "12" selects ETHS. "6", and any other value, selects EKSAM.
            If SyntomhValues.DIARKEIA.Trim = "6" Then
                rdb_CAR_ASF_EKSAM.Checked = True
            ElseIf SyntomhValues.DIARKEIA.Trim = "12" Then
                rdb_CAR_ASF_ETHS.Checked = True
            Else
                rdb_CAR_ASF_EKSAM.Checked = True
            End If
            txt_CAR_ASF_HM_ENARKS.MyText = SyntomhValues.HM_ENARKS
            txt_CAR_ASF_HM_LHKS.MyText = SyntomhValues.HM_LHKS
            txt_PEL_HMGEN.MyText = SyntomhValues.HM_GENN
            txt_PEL_HM_ADEIAS.MyText = SyntomhValues.HM_ADEIAS
            cmb_CAR_ASF_BM_BATH.SelectedIndex = SyntomhValues.BM_BATH_INDEX
            cmb_CAR_ASF_EDRA.SelectedIndex = SyntomhValues.EDRA_INDEX
            cmb_CAR_ASF_XRH_KEY.SelectedIndex = SyntomhValues.XRHSH_INDEX
            txt_CAR_ASF_IPPOI.MyText = SyntomhValues.IPPOI
            txt_CAR_ASF_KYB.MyText = SyntomhValues.KYBIKA
            txt_CAR_ASF_THESEIS.MyText = SyntomhValues.THESEIS
            txt_CAR_ASF_COMM_VALUE.MyValue = SyntomhValues.AKSIA
            txt_CAR_ASF_ARITH_KYKL.MyText = SyntomhValues.ARITH_KYKL
            txt_CAR_ASF_MARKA.MyText = SyntomhValues.MARKA
            txt_CAR_ASF_MODEL.MyText = SyntomhValues.MODEL
            cmb_CAR_ASF_XROMA.SelectedIndex = SyntomhValues.XROMA_INDEX
            chk_CAR_ASF_ADASM.Checked = SyntomhValues.ADASM
            txt_CAR_ASF_KEFAL.MyValue = SyntomhValues.ASF_KEFALAIO
            ' The kept index is applied only when the combo holds an item at that index.
            If cmbMETAV_DIKEO.Items.Count > SyntomhValues.DIKEO_INDEX Then cmbMETAV_DIKEO.SelectedIndex = SyntomhValues.DIKEO_INDEX
            chk_CAR_ASF_PAKET.Checked = SyntomhValues.PAKET_SELECTED
            ' The saved package index is applied only when the saved flag is true. Otherwise the
            ' combo keeps the visibility set by the cfg_PAKETO step.
            If chk_CAR_ASF_PAKET.Checked = True Then
                cmb_CAR_ASF_PAKET_KEY.SelectedIndex = SyntomhValues.PAKET_INDEX
                cmb_CAR_ASF_PAKET_KEY.Visible = True
            End If
            lbl_CAR_ASF_PLHTH_KALYPS.Text = SyntomhValues.PLHTH_KALYPS
            lbl_CAR_ASF_OXHM_KATHARA.Text = SyntomhValues.TOTAL_KATH
            lbl_CAR_ASF_OXHM_OLIKA.Text = SyntomhValues.TOTAL_OLIKA
            ''  Load LISTVIEWS
            'KALYPSEIS
            If SyntomhValues.Kal_Code IsNot Nothing Then
                Me.lvw_CAR_ASF_KALYPS.Items.Clear()
                For K = 0 To UBound(SyntomhValues.Kal_Code)
                    lvw_CAR_ASF_KALYPS.Items.Add(SyntomhValues.Kal_Code(K))
                    lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(SyntomhValues.Kal_Perigr(K))
                    lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(SyntomhValues.Kal_Kefal(K))
                    lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(SyntomhValues.Kal_Kath(K))
                    lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(SyntomhValues.Kal_Paket(K))
                    lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Tag = SyntomhValues.Kal_Tag(K)
                    lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Checked = SyntomhValues.Kal_Checked(K)
                    If SyntomhValues.Kal_Checked(K) = True Then
                        lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).ForeColor = System.Drawing.Color.Green
                    Else
                        lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).ForeColor = Color.Red
                    End If
                Next K
            End If
            'ANALYSEIS
            If SyntomhValues.AnalCol0 IsNot Nothing Then
                Me.lvw_CAR_ASF_ANAL.Items.Clear()
                For K = 0 To UBound(SyntomhValues.AnalCol0)
                    lvw_CAR_ASF_ANAL.Items.Add(SyntomhValues.AnalCol0(K))
                    lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(SyntomhValues.AnalCol1(K))
                    lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(SyntomhValues.AnalCol2(K))
                    lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(SyntomhValues.AnalCol3(K))
                    lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(SyntomhValues.AnalCol4(K))
                    lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(SyntomhValues.AnalCol5(K))
                    lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(SyntomhValues.AnalCol6(K))
                    lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(SyntomhValues.AnalCol7(K))
                    If Not SyntomhValues.AnalCol0(K).Trim = "" Then
                        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Green
                    Else
                        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Red
                    End If
                Next K
            End If
            'EKPTWSEIS
            If SyntomhValues.Ekpt_Code IsNot Nothing Then
                Me.lvw_CAR_ASF_EKPTOS.Items.Clear()
                For K = 0 To UBound(SyntomhValues.Ekpt_Code)
                    lvw_CAR_ASF_EKPTOS.Items.Add(SyntomhValues.Ekpt_Code(K))
                    lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(SyntomhValues.Ekpt_Perigr(K))
                    lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(SyntomhValues.Ekpt_Pososto(K))
                    lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(SyntomhValues.Ekpt_Poso(K))
                    lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).Checked = SyntomhValues.Ekpt_Checked(K)
                    If SyntomhValues.Ekpt_Checked(K) = True Then
                        lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).ForeColor = System.Drawing.Color.Green
                    Else
                        lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).ForeColor = System.Drawing.Color.Red
                    End If
                Next K
            End If
            'EPIBARINSEIS
            If SyntomhValues.Epiv_Code IsNot Nothing Then
                Me.lvw_CAR_ASF_EPIVAR.Items.Clear()
                For K = 0 To UBound(SyntomhValues.Epiv_Code)
                    lvw_CAR_ASF_EPIVAR.Items.Add(SyntomhValues.Epiv_Code(K))
                    lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(SyntomhValues.Epiv_Perigr(K))
                    lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(SyntomhValues.Epiv_Pososto(K))
                    lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(SyntomhValues.Epiv_Poso(K))
                    lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).Checked = SyntomhValues.Epiv_Checked(K)
                    If SyntomhValues.Epiv_Checked(K) = True Then
                        lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).ForeColor = System.Drawing.Color.Green
                    Else
                        lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).ForeColor = System.Drawing.Color.Red
                    End If
                Next K
            End If
        End If
        ' Clearing the flag limits the snapshot to this one load. Later loads use the
        ' configuration defaults unless the flag is set again.
        UseSynValues = False
	End Sub


	Private Sub FORM_UNLOAD(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed
	End Sub

	Private Sub cmdArrangeKalypseis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdArrangeKalypseis.Click
		' The Boolean result of the calculation is not used by this handler.
		Call Timologisi_OK()
	End Sub

	Private Function Timologisi_OK() As Boolean
		' The running totals are zeroed on every call, so each press recomputes them from scratch
		' rather than building on the previous run.
		tmpILIKIA_POS = 0
		tmpETHDIPL_POS = 0
		tmpTOTAL_KATH = 0
		tmpTOTAL_DIKEO = 0
		tmpTOTAL_FKE_DEKA = 0
		tmpTOTAL_FKE_EIKOSI = 0
		tmpTOTAL_TEOAY = 0
		tmpTOTAL_EPIKU = 0
		tmpTOTAL_XARTO = 0
		tmpTOTAL_OLIKA = 0
		Me.txt_CAR_ASF_KEFAL.Focus()
		' A blank first-driver surname makes the customer count as the driver before coverages are
		' arranged.
		If Trim(Me.txt_ODHG1_EPON.MyText) = "" Then
			Me.chk_PEL_ODHG_IDIOS.Checked = True
		End If
		Call Arrange_Kalypseis()
		' Arrange_Kalypseis must run before Calculate_Asf, and the function returns
		' Calculate_Asf's result.
		Timologisi_OK = Calculate_Asf()
	End Function
End Class
