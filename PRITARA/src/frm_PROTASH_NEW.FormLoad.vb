' Sets up frm_PROTASH_NEW when it loads, routes its function keys, and runs the recalculation
' behind cmdArrangeKalypseis. Form_Load fills the lookup combos through the Load_* routines, picks
' defaults from the cfg_* settings and then, when UseSynValues is set, overwrites those defaults
' with the values and list rows held in SyntomhValues before clearing the flag. Visual styling and
' Init_ASFYSAE_1163 run last, so their settings win over restored ones. Timologisi_OK zeroes the
' shared tmp totals before Arrange_Kalypseis and Calculate_Asf run, so each recalculation starts
' from zero.
Imports System.Data.SqlClient
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command
Imports C1.Win.C1Preview
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Partial Public Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form

    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The active control is recorded before any key is handled, so lastactivectrl holds it
        ' even when the key then closes a panel or switches tabs.
        lastactivectrl = Me.ActiveControl

        If e.KeyCode = Keys.F1 Then
            ' A missing or unreadable help file under My_License_Dir is swallowed here: the key is
            ' marked handled and nothing else runs for F1.
            Try
                Help.ShowHelp(Me, My_License_Dir & "PROTNET.chm")
            Catch ex As Exception
                e.Handled = True
                Exit Sub
            End Try
            e.Handled = True
        End If

        ' Shift is excluded on F4, F8, F9, F11 and F12, so Shift plus one of these keys passes
        ' through to the focused control.
        If e.KeyCode = Keys.F4 And e.Shift = False Then
            cmdf4_click()
            e.Handled = True
        ElseIf e.KeyCode = Keys.F8 And e.Shift = False Then
            ' F8 is consumed with no action, so the focused control never sees it.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape first closes the frm_ANAL panel and re-enables TabMaster, and it closes the
            ' form only when that panel is already hidden, so it takes two presses to leave while
            ' the panel is open.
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

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Count As Short

        ' Set before the Load_* routines below run, so any of them that read pubKLADOS see 19.
        pubKLADOS = 19

        ' The year, month and day go through STRZERO with widths 4, 2 and 2 and are concatenated
        ' in that order, and Date_Add below starts from this value.
        Todays_Date = STRZERO(Year(Date.Now), 4, "") & STRZERO(Month(Date.Now), 2, "") & STRZERO(Date.Now.Day, 2, "")
        ' Keeps the first Len(path) - Len(ProductName) - 4 characters of the executable path: a
        ' 40-character path with an 8-character product name keeps 28. This yields the folder only
        ' when the executable is named after ProductName with a four-character extension such as
        ' .exe.
        My_License_Dir = Trim(Mid(Application.ExecutablePath, 1, Len(Application.ExecutablePath) - Len(Application.ProductName) - 4))

        txt_TODAYS_DATE.MyText = STOC(Todays_Date)

        ' Lets Form_KeyDown see keys before the focused control does.
        Me.KeyPreview = True
        chk_AUT_CALC.Checked = False
        frm_ANAL.Visible = False

        Me.Top = 0
        Me.Left = 0

        load_OXHM_CFG_details()
        Call init_PEL_ODHG_details()

        ' IDs and numeric fields are zeroed before the loaders and defaults run, so a new proposal
        ' starts at zero unless the restore block below overwrites them.
        lblPROSFID.Text = "0"
        lblPROTID.Text = "0"

        txtARITHSYMV.MyText = "0"
        txt_CAR_ASF_PROTO_ETOS.MyText = 0
        txt_CAR_ASF_IPPOI_DIN.MyText = 0
        txt_CAR_ASF_IPPOI.MyText = 0
        txt_CAR_ASF_KYB.MyText = 0
        txt_CAR_ASF_THESEIS.MyText = 0

        txt_CAR_ASF_PROTO_ETOS.MyText = 0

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
        Call Load_Markes()
        Call Load_Kausima()

        cmb_CAR_ASF_BM_BATH.Focus()
        cmb_CAR_ASF_BM_BATH.Select()
        ' Stays hidden unless a package matches cfg_PAKETO, a restored package is checked, or the
        ' 1163 settings show it.
        cmb_CAR_ASF_PAKET_KEY.Visible = False
        ' Requires the combo to already hold at least one item, since index 0 on an empty combo
        ' raises an exception.
        cmb_CAR_ASF_IDIOT.SelectedIndex = 0

        ' These config dates are only defaults; the restore block replaces them when UseSynValues
        ' is set.
        txt_PEL_HMGEN.MyText = STOC(cfg_HM_GENN)
        txt_PEL_HM_ADEIAS.MyText = STOC(cfg_HM_EKD_DIPL)

        If cmb_CAR_ASF_EDRA.Items.Count > 0 Then
            For Count = 0 To cmb_CAR_ASF_EDRA.Items.Count - 1
                ' The key is the first three characters of each item, compared as numbers by CDec,
                ' so an item starting "012" matches a config value of "12". Each item must hold a
                ' number there.
                If CDec(Trim(Mid(CStr(cmb_CAR_ASF_EDRA.Items.Item(Count)), 1, 3))) = CDec(cfg_OXHM_EDRA) Then
                    cmb_CAR_ASF_EDRA.SelectedIndex = Count
                    Exit For
                End If
            Next
        End If
        ' Falls back to the first item when no item matched the configured value.
        If cmb_CAR_ASF_EDRA.Items.Count > 0 Then
            If cmb_CAR_ASF_EDRA.SelectedIndex < 0 Then
                cmb_CAR_ASF_EDRA.SelectedIndex = 0
            End If
        End If

        If cmb_CAR_ASF_XRH_KEY.Items.Count > 0 Then
            For Count = 0 To cmb_CAR_ASF_XRH_KEY.Items.Count - 1
                ' Here the key sits in characters 101-110 of the item. Unlike the block above, no
                ' fallback follows when nothing matches.
                If CDec(Trim(Mid(CStr(cmb_CAR_ASF_XRH_KEY.Items.Item(Count)), 101, 10))) = CDec(cfg_OXHM_XRHSH) Then
                    cmb_CAR_ASF_XRH_KEY.SelectedIndex = Count
                    Exit For
                End If
            Next
        End If

        ' Both fields start at 1 and take cfg_OXHM_COMM_VALUE instead when it is nonzero, so a
        ' zero config value never reaches them.
        txt_CAR_ASF_COMM_VALUE.MyValue = 1
        If cfg_OXHM_COMM_VALUE <> 0 Then
            txt_CAR_ASF_COMM_VALUE.MyValue = cfg_OXHM_COMM_VALUE
        End If

        txt_CAR_ASF_KEFAL.MyValue = 1
        If cfg_OXHM_COMM_VALUE <> 0 Then
            txt_CAR_ASF_KEFAL.MyValue = cfg_OXHM_COMM_VALUE
        End If

        ' "000" means no default package. Otherwise the key in characters 76-80 is matched
        ' numerically, and on a match the package box is checked and the combo shown; with no
        ' match the combo stays hidden.
        If Trim(cfg_PAKETO) = "000" Then
            cmb_CAR_ASF_PAKET_KEY.Visible = False
        Else
            If cmb_CAR_ASF_PAKET_KEY.Items.Count > 0 Then
                For Count = 0 To cmb_CAR_ASF_PAKET_KEY.Items.Count - 1
                    If CDec(Trim(Mid(CStr(cmb_CAR_ASF_PAKET_KEY.Items.Item(Count)), 76, 5))) = CDec(cfg_PAKETO) Then
                        cmb_CAR_ASF_PAKET_KEY.SelectedIndex = Count
                        chk_CAR_ASF_PAKET.Checked = True
                        cmb_CAR_ASF_PAKET_KEY.Visible = True
                        Exit For
                    End If
                Next
            End If
        End If

        ' Date_Add shifts Todays_Date by 1 for the start date, and its result is passed through
        ' STOC before display like the other dates.
        txt_CAR_ASF_HM_ENARKS.MyText = STOC(Date_Add(Todays_Date, 1))
        txt_CAR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(6, 0, 0))
        rdb_CAR_ASF_EKSAM.Checked = True

        ' SyntomhValues overwrites the defaults set above. Each SelectedIndex it sets must be
        ' valid for its combo as the Load_* routines filled it, since an out-of-range index raises
        ' an exception; only DIKEO_INDEX is checked first.
        If UseSynValues = True Then
            lblPROSFID.Text = SyntomhValues.Prosf_Code
            ' DIARKEIA "12" selects rdb_CAR_ASF_ETHS; "6" or any other value keeps
            ' rdb_CAR_ASF_EKSAM.
            If SyntomhValues.DIARKEIA.Trim() = "6" Then
                rdb_CAR_ASF_EKSAM.Checked = True
            ElseIf SyntomhValues.DIARKEIA.Trim() = "12" Then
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
            txt_CAR_ASF_KEFAL.MyValue = SyntomhValues.ASF_KEFALAIO
            ' The transfer-of-right choice is restored only when its combo holds that item. The
            ' combo is filled only when it is shown.
            If cmbMETAV_DIKEO.Items.Count > SyntomhValues.DIKEO_INDEX Then
                cmbMETAV_DIKEO.SelectedIndex = SyntomhValues.DIKEO_INDEX
            End If

            chk_CAR_ASF_PAKET.Checked = SyntomhValues.PAKET_SELECTED
            ' The package index is applied only when the package box is checked, which also keeps
            ' an unused PAKET_INDEX from being checked against the combo.
            If chk_CAR_ASF_PAKET.Checked = True Then
                cmb_CAR_ASF_PAKET_KEY.SelectedIndex = SyntomhValues.PAKET_INDEX
                cmb_CAR_ASF_PAKET_KEY.Visible = True
            End If

            lbl_CAR_ASF_PLHTH_KALYPS.Text = SyntomhValues.PLHTH_KALYPS
            lbl_CAR_ASF_OXHM_KATHARA.Text = SyntomhValues.TOTAL_KATH
            lbl_CAR_ASF_OXHM_OLIKA.Text = SyntomhValues.TOTAL_OLIKA

            ' A list is cleared and rebuilt only when its code array is set; otherwise it keeps
            ' the rows the loaders gave it. The Kal_* arrays are parallel and indexed by Count, so
            ' each must reach at least UBound(Kal_Code).
            If SyntomhValues.Kal_Code IsNot Nothing Then
                lvw_CAR_ASF_KALYPS.Items.Clear()
                For Count = 0 To UBound(SyntomhValues.Kal_Code)
                    lvw_CAR_ASF_KALYPS.Items.Add(SyntomhValues.Kal_Code(Count))
                    lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(SyntomhValues.Kal_Perigr(Count))
                    lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(SyntomhValues.Kal_Kefal(Count))
                    lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(SyntomhValues.Kal_Kath(Count))
                    lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(SyntomhValues.Kal_Paket(Count))
                    lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).Tag = SyntomhValues.Kal_Tag(Count)
                    lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).Checked = SyntomhValues.Kal_Checked(Count)
                    If SyntomhValues.Kal_Checked(Count) = True Then
                        lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).ForeColor = System.Drawing.Color.Black
                    Else
                        lvw_CAR_ASF_KALYPS.Items.Item(lvw_CAR_ASF_KALYPS.Items.Count - 1).ForeColor = System.Drawing.Color.Black
                    End If
                Next
            End If

            ' Rebuilds each row from the eight parallel AnalCol0 to AnalCol7 arrays, one per
            ' column, with AnalCol0 as the item text.
            If SyntomhValues.AnalCol0 IsNot Nothing Then
                lvw_CAR_ASF_ANAL.Items.Clear()
                For Count = 0 To UBound(SyntomhValues.AnalCol0)
                    lvw_CAR_ASF_ANAL.Items.Add(SyntomhValues.AnalCol0(Count))
                    lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(SyntomhValues.AnalCol1(Count))
                    lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(SyntomhValues.AnalCol2(Count))
                    lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(SyntomhValues.AnalCol3(Count))
                    lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(SyntomhValues.AnalCol4(Count))
                    lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(SyntomhValues.AnalCol5(Count))
                    lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(SyntomhValues.AnalCol6(Count))
                    lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(SyntomhValues.AnalCol7(Count))
                    If SyntomhValues.AnalCol0(Count).Trim() <> "" Then
                        lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Black
                    Else
                        lvw_CAR_ASF_ANAL.Items.Item(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = System.Drawing.Color.Black
                    End If
                Next
            End If

            ' Same rebuild for the Ekpt_* arrays, with code, description, percentage and amount
            ' columns plus the checked state.
            If SyntomhValues.Ekpt_Code IsNot Nothing Then
                lvw_CAR_ASF_EKPTOS.Items.Clear()
                For Count = 0 To UBound(SyntomhValues.Ekpt_Code)
                    lvw_CAR_ASF_EKPTOS.Items.Add(SyntomhValues.Ekpt_Code(Count))
                    lvw_CAR_ASF_EKPTOS.Items.Item(lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(SyntomhValues.Ekpt_Perigr(Count))
                    lvw_CAR_ASF_EKPTOS.Items.Item(lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(SyntomhValues.Ekpt_Pososto(Count))
                    lvw_CAR_ASF_EKPTOS.Items.Item(lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(SyntomhValues.Ekpt_Poso(Count))
                    lvw_CAR_ASF_EKPTOS.Items.Item(lvw_CAR_ASF_EKPTOS.Items.Count - 1).Checked = SyntomhValues.Ekpt_Checked(Count)
                    If SyntomhValues.Ekpt_Checked(Count) = True Then
                        lvw_CAR_ASF_EKPTOS.Items.Item(lvw_CAR_ASF_EKPTOS.Items.Count - 1).ForeColor = System.Drawing.Color.Black
                    Else
                        lvw_CAR_ASF_EKPTOS.Items.Item(lvw_CAR_ASF_EKPTOS.Items.Count - 1).ForeColor = System.Drawing.Color.Black
                    End If
                Next
            End If

            ' Same rebuild for the Epiv_* arrays, laid out like the Ekpt_* columns above.
            If SyntomhValues.Epiv_Code IsNot Nothing Then
                lvw_CAR_ASF_EPIVAR.Items.Clear()
                For Count = 0 To UBound(SyntomhValues.Epiv_Code)
                    lvw_CAR_ASF_EPIVAR.Items.Add(SyntomhValues.Epiv_Code(Count))
                    lvw_CAR_ASF_EPIVAR.Items.Item(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(SyntomhValues.Epiv_Perigr(Count))
                    lvw_CAR_ASF_EPIVAR.Items.Item(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(SyntomhValues.Epiv_Pososto(Count))
                    lvw_CAR_ASF_EPIVAR.Items.Item(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(SyntomhValues.Epiv_Poso(Count))
                    lvw_CAR_ASF_EPIVAR.Items.Item(lvw_CAR_ASF_EPIVAR.Items.Count - 1).Checked = SyntomhValues.Epiv_Checked(Count)
                    If SyntomhValues.Epiv_Checked(Count) = True Then
                        lvw_CAR_ASF_EPIVAR.Items.Item(lvw_CAR_ASF_EPIVAR.Items.Count - 1).ForeColor = System.Drawing.Color.Black
                    Else
                        lvw_CAR_ASF_EPIVAR.Items.Item(lvw_CAR_ASF_EPIVAR.Items.Count - 1).ForeColor = System.Drawing.Color.Black
                    End If
                Next
            End If
        End If

        ' Cleared on every load, so saved values are applied once and the next opening starts from
        ' defaults unless the flag is set again.
        UseSynValues = False

        ' Styling runs after the controls are filled, so items added by the loaders and the
        ' restore block get the style too.
        LoadVisualStyle(Me, SelectedVisualStyle, CL, ArrangedVS, ArrangedVSGrid)
        LoadVisualEffect()

        ' Runs last so the 1163 settings override both the defaults and any restored package
        ' choice.
        Call Init_ASFYSAE_1163(sender, e)
    End Sub

    ''' <summary>
    ''' The 1163 settings that Form_Load applies last, and a new proposal again.
    ''' </summary>
    Private Sub Init_ASFYSAE_1163(ByVal sender As Object, ByVal e As System.EventArgs)
        ' For any other My_ASFYSAE value nothing changes.
        If My_ASFYSAE = 1163 Then
            cmdAnalytika.Visible = False
            lvw_CAR_ASF_EKPTOS.Enabled = False
            lvw_CAR_ASF_EPIVAR.Enabled = False
            cmdASFKEF.Visible = False
            txt_CAR_ASF_COMM_VALUE.Visible = False
            lbl_CAR_ASF_COMM_VALUE.Visible = False
            chk_CAR_ASF_PAKET.Checked = True
            cmb_CAR_ASF_PAKET_KEY.Visible = True
            ' With no packages loaded the box stays checked and the combo shown, but nothing is
            ' selected or loaded.
            If cmb_CAR_ASF_PAKET_KEY.Items.Count > 0 Then
                cmb_CAR_ASF_PAKET_KEY.SelectedIndex = 0
                Call Load_KalypPackXrhOptional()
                ' The change handler is called directly with Form_Load's sender and arguments,
                ' because setting SelectedIndex above is not relied on to apply the package.
                cmb_CAR_ASF_PAKETO_SelectedIndexChanged(sender, e)
            End If

        End If

    End Sub

    Private Sub FORM_UNLOAD(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
    End Sub

    Private Sub cmdArrangeKalypseis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdArrangeKalypseis.Click
        ' The Boolean result of Timologisi_OK is discarded here.
        Timologisi_OK()
    End Sub

    Private Function Timologisi_OK() As Boolean
        ' These shared totals are zeroed before each run, so repeated clicks do not add onto the
        ' previous results.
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

        ' Moves focus to the capital field before the coverages are arranged and priced.
        txt_CAR_ASF_KEFAL.Focus()

        Arrange_Kalypseis()

        ' Calculate_Asf runs only after Arrange_Kalypseis, and its result becomes this function's
        ' result.
        Timologisi_OK = Calculate_Asf()
    End Function


End Class
