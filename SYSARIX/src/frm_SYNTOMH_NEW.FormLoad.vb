' Drives a vehicle-insurance entry form: keyboard shortcuts, start-up defaults and the trigger for
' premium calculation. KeyPreview, set in Form_Load, routes every key to Form_KeyDown before the
' focused control. Form_Load fills the lookup combos, then picks defaults from CFG values by
' matching fixed-width columns of each item's text. The arrange button calls Timologisi_OK, which
' clears the shared accumulators, rebuilds the coverages and returns what Calculate_Asf returns.
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid

Partial Public Class frm_SYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    'μεταβλητές συγκεντρώσεων
    '-----------------------------------------------------
    '-----------------------------------------------------

    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' The active control is recorded before any key is handled, so it is stored even for keys
        ' that do nothing here.
        lastactivectrl = Me.ActiveControl

        '-----------------------------------------------------------------------------
        ' Help
        '-----------------------------------------------------------------------------
        If e.KeyCode = Keys.F1 Then
            Try
                ' My_License_Dir is filled in Form_Load. If ShowHelp throws, the key is still
                ' marked handled and the handler stops.
                Help.ShowHelp(Me, My_License_Dir & "PROTNET.chm")
            Catch
                e.Handled = True
                Exit Sub
            End Try
            e.Handled = True
        End If

        '-----------------------------------------------------------------------------
        ' F4
        '-----------------------------------------------------------------------------
        If e.KeyCode = Keys.F4 And e.Shift = 0 Then
            cmdf4_click()
            e.Handled = True
        End If

        '-----------------------------------------------------------------------------
        ' F8
        '-----------------------------------------------------------------------------
        If e.KeyCode = Keys.F8 And e.Shift = 0 Then
            ' F8 is consumed without any action, so controls never receive it.
            e.Handled = True
        End If

        '-----------------------------------------------------------------------------
        ' Escape -> if analysis frame isn't visible then form close
        '-----------------------------------------------------------------------------
        If e.KeyCode = Keys.Escape Then
            ' Escape closes the analysis panel first and re-enables the tabs. The form closes only
            ' when the panel is already hidden.
            If frm_ANAL.Visible = True Then
                frm_ANAL.Visible = False
                tabMASTER.Enabled = True
            Else
                Me.Close()
            End If
            e.Handled = True
        End If

        '-----------------------------------------------------------------------------
        ' F11 = Change to Tab Οχήματα
        '-----------------------------------------------------------------------------
        If e.KeyCode = Keys.F11 And e.Shift = 0 Then
            tabMASTER.SelectedTab = tab_CAR_ASF_PEL_OXHM
            e.Handled = True
        End If

        '-----------------------------------------------------------------------------
        ' F12 = Change to Tab Εκπτώσεις-Επιβαρύνσεις
        '-----------------------------------------------------------------------------
        If e.KeyCode = Keys.F12 And e.Shift = 0 Then
            tabMASTER.SelectedTab = tab_CAR_ASF_EKPTOS_EPIVAR
            e.Handled = True
        End If

    End Sub


    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim I As Short
        pubKLADOS = 19
        ' The date is built as year padded to four digits, then month and day padded to two each,
        ' giving an eight-character string that STOC and Date_Add consume.
        Todays_Date = STRZERO(Year(Date.Now), 4) & STRZERO(Month(Date.Now), 2) & STRZERO(Date.Now.Day, 2)
        ' The last ProductName length plus 4 characters are cut off the path. For C:\App\Prog.exe
        ' with ProductName Prog, that is 15-4-4=7 characters, giving C:\App\. This yields the
        ' folder only when the file name is ProductName plus a four-character extension.
        My_License_Dir = Trim(Mid(Application.ExecutablePath, 1, Len(Application.ExecutablePath) - Len(Application.ProductName) - 4))
        Me.txt_TODAYS_DATE.MyText = STOC(Todays_Date)

        ' Without this, function keys pressed inside a child control would not reach Form_KeyDown.
        KeyPreview = True

        chk_AUT_CALC.Checked = False
        frm_ANAL.Visible = False
        Me.Top = 0
        Me.Left = 0

        '-----------------------------------------------------------------------------
        'φόρτωση ρυθμίσεων πίνακα CFG για Οχήματα
        '-----------------------------------------------------------------------------
        Call load_OXHM_CFG_details()

        ' The date and first-year values set here are replaced further down, ending with the CFG
        ' values, so only those later values remain.
        lblPROSFID.Text = "0"
        txt_CAR_ASF_PROTO_ETOS.MyText = 0
        txt_CAR_ASF_IPPOI.MyText = 0
        txt_CAR_ASF_KYB.MyText = 0
        txt_CAR_ASF_THESEIS.MyText = 0
        txt_CAR_ASF_HM_GENN.MyText = "01/01/1960"
        txt_CAR_ASF_PROTO_ETOS.MyText = STRZERO(Year(Date.Now), 4)

        '-----------------------------------------------------------------------------
        'φόρτωση περιεχομένων κωδικολογίων
        '-----------------------------------------------------------------------------
        Call Load_BM()
        ' The combos must be filled before the CFG matching loops below, or those loops find no
        ' items.
        Call Load_Xroma()
        Call Load_Edres()
        Call Load_Kalypseis()
        Call Load_Ekptoseis()
        Call Load_Epivarinseis()
        Call Load_Paketa()
        Call Load_Xrhseis()
        Call Load_Metav_Dikeo()

        cmb_CAR_ASF_BM_BATH.Focus()
        cmb_CAR_ASF_BM_BATH.Select()

        txt_CAR_ASF_HM_GENN.MyText = "00/00/0000"
        txt_CAR_ASF_HM_ADEIAS.MyText = "00/00/0000"
        txt_CAR_ASF_PROTO_ETOS.MyText = STRZERO(Year(Date.Now), 4)
        cmb_CAR_ASF_PAKET_KEY.Visible = False

        'απο τον πίνακα CFG
        '----------------------
        txt_CAR_ASF_HM_GENN.MyText = STOC(cfg_HM_GENN)
        txt_CAR_ASF_HM_ADEIAS.MyText = STOC(cfg_HM_EKD_DIPL)

        If cmb_CAR_ASF_EDRA.Items.Count > 0 Then
            For I = 0 To cmb_CAR_ASF_EDRA.Items.Count - 1
                ' Each item is fixed-width text, and characters 41 to 50 hold the code. CDec
                ' compares the codes numerically, so "12" in the item matches a CFG value of
                ' "012". A non-numeric slice makes CDec throw.
                If CDec(Trim(Mid(cmb_CAR_ASF_EDRA.Items.Item(I), 41, 10))) = CDec(cfg_OXHM_EDRA) Then
                    cmb_CAR_ASF_EDRA.SelectedIndex = I
                    Exit For
                End If
            Next I
        End If
        ' When no item matches the CFG value, the first item is used.
        If cmb_CAR_ASF_EDRA.Items.Count > 0 AndAlso cmb_CAR_ASF_EDRA.SelectedIndex < 0 Then cmb_CAR_ASF_EDRA.SelectedIndex = 0
        '----------------------
        'από τον πίνακα CFG
        '----------------------
        If cmb_CAR_ASF_XRH_KEY.Items.Count > 0 Then
            For I = 0 To cmb_CAR_ASF_XRH_KEY.Items.Count - 1
                ' The usage code sits in characters 101 to 110. There is no fallback here, so a
                ' failed match leaves the selection as the loader set it.
                If CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items.Item(I), 101, 10))) = CDec(cfg_OXHM_XRHSH) Then
                    cmb_CAR_ASF_XRH_KEY.SelectedIndex = I
                    Exit For
                End If
            Next I
        End If

        txt_CAR_ASF_PROTO_ETOS.MyText = cfg_OXHM_PROTO_ETOS
        txt_CAR_ASF_COMM_VALUE.MyValue = cfg_OXHM_COMM_VALUE
        ' The same CFG value fills both the commercial value and the capital field.
        txt_CAR_ASF_KEFAL.MyValue = cfg_OXHM_COMM_VALUE

        '-----------------------------------------------
        'από τον πίνακα CFG
        '-----------------------------------------------

        If Trim(cfg_PAKETO) = "000" Then
            ' "000" means no package: the combo stays hidden and the package box unchecked.
            cmb_CAR_ASF_PAKET_KEY.Visible = False
        Else
            If cmb_CAR_ASF_PAKET_KEY.Items.Count > 0 Then
                For I = 0 To cmb_CAR_ASF_PAKET_KEY.Items.Count - 1
                    ' The package code occupies characters 76 to 80. Only a match shows the combo
                    ' and ticks the package box, so an unmatched code leaves it hidden as set
                    ' earlier.
                    If CDec(Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items.Item(I), 76, 5))) = CDec(cfg_PAKETO) Then
                        cmb_CAR_ASF_PAKET_KEY.SelectedIndex = I
                        chk_CAR_ASF_PAKET.Checked = True
                        cmb_CAR_ASF_PAKET_KEY.Visible = True
                        Exit For
                    End If
                Next I
            End If
        End If

        ' Cover starts on the day after Todays_Date.
        txt_CAR_ASF_HM_ENARKS.MyText = STOC(Date_Add(Todays_Date, 1))
        txt_CAR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(6, 0, 0))
        rdb_CAR_ASF_EKSAM.Checked = True

        '----------------------------------------------------------------
        'Εφαρμογή Πρότυπου Visual/Color
        '----------------------------------------------------------------
        Call LoadVisualStyle(Me, SelectedVisualStyle, CL, ArrangedVS, ArrangedVSGrid)

        '----------------------------------------------------------------
        ' φόρτωση ρυθμίσεων από regedit για το visual effect
        '----------------------------------------------------------------
        Call LoadVisualEffect()

    End Sub

    Private Sub FORM_UNLOAD(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed

    End Sub

    Private Sub cmdArrangeKalypseis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdArrangeKalypseis.Click
        ' The Boolean result is discarded here.
        Timologisi_OK()
    End Sub

    ''' <summary>
    ''' The position markers and totals must be zeroed before Arrange_Kalypseis and Calculate_Asf.
    ''' Otherwise totals from an earlier calculation would be added into the new one.
    ''' </summary>
    Private Function Timologisi_OK() As Boolean

        tmpILIKIA_POS = 0
        tmpETHDIPL_POS = 0

        '-----------------------------------------------------
        'μεταβλητές συγκεντρώσεων
        '-----------------------------------------------------
        tmpTOTAL_KATH = 0
        tmpTOTAL_DIKEO = 0
        tmpTOTAL_FKE_DEKA = 0
        tmpTOTAL_FKE_EIKOSI = 0
        tmpTOTAL_TEOAY = 0
        tmpTOTAL_EPIKU = 0
        tmpTOTAL_XARTO = 0
        tmpTOTAL_OLIKA = 0
        '-----------------------------------------------------

        txt_CAR_ASF_KEFAL.Focus()
        Call Arrange_Kalypseis()

        ' The success flag comes straight from Calculate_Asf, which runs after the coverages are
        ' arranged.
        Timologisi_OK = Calculate_Asf()

    End Function

End Class
