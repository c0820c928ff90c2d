' Sets up and drives the form for entering and pricing an insurance record. Form_Load sets
' pubKLADOS to 19, builds today's date, derives the license folder, fills every lookup list
' through the Load_ routines, and then preselects combos from saved settings. When UseSynValues is
' set, it then overwrites the fields with the values held in SyntomhValues. KeyPreview lets
' Form_KeyDown handle function keys before the focused control does. The pricing button resets the
' shared running totals, arranges the covers and then calculates.
Imports CALRARIA.PROT_COMMON
Imports CALRARIA.PROT_SETTINGS
Partial Public Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' F4, F8, F9, F11 and F12 act only when Shift is not held, because e.Shift = 0 is true only
    ''' for False. F8 is marked handled with no action, so the key is consumed without reaching the
    ''' focused control.
    ''' </summary>
    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Set on every key press before any branch, so it always holds the control that had focus
        ' when the key arrived.
        lastactivectrl = Me.ActiveControl
        If e.KeyCode = Keys.F1 Then
            Try
                ' My_License_Dir already ends with a path separator (see Form_Load), so the file
                ' name is appended directly. If opening help fails, the error is swallowed and the
                ' key is still marked handled.
                Help.ShowHelp(Me, My_License_Dir + "PROTNET.chm")
            Catch
                e.Handled = True
                Return
            End Try
            e.Handled = True
        ElseIf e.KeyCode = Keys.F4 And e.Shift = 0 Then
            cmdf4_click()
            e.Handled = True
        ElseIf e.KeyCode = Keys.F8 And e.Shift = 0 Then
            e.Handled = True

        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape first dismisses the analysis panel and re-enables TabMaster. The form closes
            ' only when the panel is already hidden.
            If frm_ANAL.Visible Then
                frm_ANAL.Visible = False
                TabMaster.Enabled = True
            Else
                Me.Close()
            End If
            e.Handled = True
        ElseIf e.KeyCode = Keys.F9 And e.Shift = 0 Then
            TabMaster.SelectedTab = tab_CAR_ASF_PEL
            e.Handled = True
        ElseIf e.KeyCode = Keys.F11 And e.Shift = 0 Then
            TabMaster.SelectedTab = tab_CAR_ASF_PEL_OXHM
            e.Handled = True
        ElseIf e.KeyCode = Keys.F12 And e.Shift = 0 Then
            TabMaster.SelectedTab = tab_CAR_ASF_EKPTOS_EPIVAR
            e.Handled = True
        End If
    End Sub
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mYear As String
        Dim mMonth As String
        Dim I As Int16

        PROT_COMMON.pubKLADOS = 19


        ' Each part is zero-padded (month 3 becomes "03"), so Todays_Date is an 8-character
        ' yyyymmdd string that DATE_FUNCTIONS.STOC and Date_Add take as input.
        mYear = NUMERIC_FUNCTIONS.STRZERO(Year(Date.Now), 4)
        mMonth = NUMERIC_FUNCTIONS.STRZERO(Month(Date.Now), 2)
        Todays_Date = mYear + mMonth + NUMERIC_FUNCTIONS.STRZERO(Date.Now.Day, 2)

        ' Removes ProductName's length plus 4 (".exe") from the end of the executable path,
        ' leaving the folder with its trailing separator. For example, "C:\App\X.exe" (12 chars)
        ' with product "X" keeps 12-1-4=7 chars, giving "C:\App\". This holds only when the
        ' executable file is named after ProductName.
        PROT_COMMON.My_License_Dir = Trim(Mid(Application.ExecutablePath, 1, Len(Application.ExecutablePath) - Len(Application.ProductName) - 4))
        txt_TODAYS_DATE.MyText = DATE_FUNCTIONS.STOC(Todays_Date)

        ' Lets Form_KeyDown see keys before the focused child control does.
        Me.KeyPreview = True

        chk_AUT_CALC.Checked = False
        frm_ANAL.Visible = False
        Me.Top = 0
        Me.Left = 0
        ' Must run before the preselection code below, which reads the cfg_ values it loads.
        PROT_SETTINGS.load_OXHM_CFG_details()
        init_PEL_ODHG_details()
        lblPROSFID.Text = "0"
        lblPROTID.Text = "0"
        txtARITHSYMV.MyText = "0"
        txt_CAR_ASF_PROTO_ETOS.MyText = 0
        txt_CAR_ASF_IPPOI.MyText = 0
        txt_CAR_ASF_KYB.MyText = 0
        txt_CAR_ASF_THESEIS.MyText = 0
        ' This year value is set again further down and finally replaced by cfg_OXHM_PROTO_ETOS;
        ' that last assignment is the one that remains.
        txt_CAR_ASF_PROTO_ETOS.MyText = NUMERIC_FUNCTIONS.STRZERO(Year(Date.Now), 4)


        ' The lists must be filled before the loops below scan the combos' Items for the saved
        ' codes.
        Load_BM()

        Load_Xroma()

        Load_Edres()


        Load_Kalypseis()


        Load_Ekptoseis()


        Load_Epivarinseis()


        Load_Paketa()

        Load_Xrhseis()


        Load_Metav_Dikeo()

        Load_Praktores()


        cmb_CAR_ASF_BM_BATH.Focus()
        cmb_CAR_ASF_BM_BATH.Select()

        ' Αν είμαστε στο Λιμεναρχείο τότε εξαφανίζω την προϋπαρχουσα άδεια

        If My_ASFYSAE = 1029 Then
            chk_CAR_ASF_ADASM.Visible = False
        End If

        'Αρχικοποίηση του έτους του Προτύπου

        txt_CAR_ASF_PROTO_ETOS.MyText = NUMERIC_FUNCTIONS.STRZERO(Year(Date.Now), 4)

        'Αρχικοποίηση του flag του πακέτου
        cmb_CAR_ASF_PAKET_KEY.Visible = False

        txt_PEL_HMGEN.MyText = DATE_FUNCTIONS.STOC(PROT_SETTINGS.cfg_HM_GENN)
        txt_PEL_HM_ADEIAS.MyText = DATE_FUNCTIONS.STOC(PROT_SETTINGS.cfg_HM_EKD_DIPL)

        If cmb_CAR_ASF_EDRA.Items.Count > 0 Then


            For I = 0 To cmb_CAR_ASF_EDRA.Items.Count - 1

                ' Items are fixed-width text, and this code sits in characters 41–50. It is
                ' trimmed and compared with CDec, so padding and leading zeros do not matter:
                ' "0012" matches "12". A slice that is not numeric makes CDec throw.
                If CDec(Trim(Mid(cmb_CAR_ASF_EDRA.Items(I), 41, 10))) = CDec(PROT_SETTINGS.cfg_OXHM_EDRA) Then
                    cmb_CAR_ASF_EDRA.SelectedIndex = I
                    Exit For
                End If

            Next I
        End If
        ' If no item matched the saved code, the first item is selected so the combo is never left
        ' empty.
        If cmb_CAR_ASF_EDRA.Items.Count > 0 AndAlso cmb_CAR_ASF_EDRA.SelectedIndex < 0 Then
            cmb_CAR_ASF_EDRA.SelectedIndex = 0
        End If

        If cmb_CAR_ASF_XRH_KEY.Items.Count > 0 Then
            For I = 0 To cmb_CAR_ASF_XRH_KEY.Items.Count - 1
                ' Here the code is in characters 101–110. Unlike the previous combo there is no
                ' fallback, so a missing match leaves nothing selected.
                If CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items(I), 101, 10))) = CDec(PROT_SETTINGS.cfg_OXHM_XRHSH) Then
                    cmb_CAR_ASF_XRH_KEY.SelectedIndex = I
                    Exit For
                End If
            Next I
        End If

        txt_CAR_ASF_PROTO_ETOS.MyText = PROT_SETTINGS.cfg_OXHM_PROTO_ETOS
        txt_CAR_ASF_COMM_VALUE.MyValue = PROT_SETTINGS.cfg_OXHM_COMM_VALUE
        txt_CAR_ASF_KEFAL.MyValue = PROT_SETTINGS.cfg_OXHM_COMM_VALUE


        ' "000" means no package. Otherwise the code is in characters 76–80, and the checkbox is
        ' ticked and the combo shown only when an item matches. With no match the combo stays
        ' hidden.
        If Trim(PROT_SETTINGS.cfg_PAKETO) = "000" Then
            cmb_CAR_ASF_PAKET_KEY.Visible = False
        Else
            If cmb_CAR_ASF_PAKET_KEY.Items.Count > 0 Then
                For I = 0 To cmb_CAR_ASF_PAKET_KEY.Items.Count - 1
                    If CDec(Trim(Mid(cmb_CAR_ASF_PAKET_KEY.Items(I), 76, 5))) = CDec(PROT_SETTINGS.cfg_PAKETO) Then
                        cmb_CAR_ASF_PAKET_KEY.SelectedIndex = I
                        chk_CAR_ASF_PAKET.Checked = True
                        cmb_CAR_ASF_PAKET_KEY.Visible = True
                        Exit For
                    End If
                Next I
            End If
        End If

        ' Cover starts tomorrow (Todays_Date plus one day). The end date is computed with 6 as the
        ' first argument, which matches the six-month option selected just after.
        txt_CAR_ASF_HM_ENARKS.MyText = DATE_FUNCTIONS.STOC(DATE_FUNCTIONS.Date_Add(Todays_Date, 1))
        txt_CAR_ASF_HM_LHKS.MyText = DATE_FUNCTIONS.STOC(Calculate_HM_LHKSHS(6, 0, 0))

        rdb_CAR_ASF_EKSAM.Checked = True

        ''' 1/7/2011
        '' ΔΙΑΒΑΖΩ ΤΑ ΣΤΟΙΧΕΙΑ ΤΗΣ ΑΣΦΑΛΙΣΗΣ ΑΠΟ ΤΟ ΣΥΝΤΟΜΟΓΡΑΦΗΤΗ (αν το επέλεξα)
        If UseSynValues = True Then
            ' These values override the defaults set above. The stored indexes are assigned
            ' directly, so each must be valid for the lists just loaded, or setting SelectedIndex
            ' throws.
            With SyntomhValues
                lblPROSFID.Text = .Prosf_Code
                ' Only "12" selects the yearly option; "6" and any other value fall back to six
                ' months.
                If .DIARKEIA.Trim = "6" Then
                    rdb_CAR_ASF_EKSAM.Checked = True
                ElseIf .DIARKEIA.Trim = "12" Then
                    rdb_CAR_ASF_ETHS.Checked = True
                Else
                    rdb_CAR_ASF_EKSAM.Checked = True
                End If
                txt_CAR_ASF_HM_ENARKS.MyText = .HM_ENARKS
                txt_CAR_ASF_HM_LHKS.MyText = .HM_LHKS
                txt_PEL_HMGEN.MyText = .HM_GENN
                txt_PEL_HM_ADEIAS.MyText = .HM_ADEIAS
                cmb_CAR_ASF_BM_BATH.SelectedIndex = .BM_BATH_INDEX
                cmb_CAR_ASF_EDRA.SelectedIndex = .EDRA_INDEX
                cmb_CAR_ASF_XRH_KEY.SelectedIndex = .XRHSH_INDEX
                txt_CAR_ASF_IPPOI.MyText = .IPPOI
                txt_CAR_ASF_KYB.MyText = .KYBIKA
                txt_CAR_ASF_THESEIS.MyText = .THESEIS

                txt_CAR_ASF_COMM_VALUE.MyValue = .AKSIA
                txt_CAR_ASF_ARITH_KYKL.MyText = .ARITH_KYKL
                txt_CAR_ASF_MARKA.MyText = .MARKA
                txt_CAR_ASF_MODEL.MyText = .MODEL
                cmb_CAR_ASF_XROMA.SelectedIndex = .XROMA_INDEX

                chk_CAR_ASF_ADASM.Checked = .ADASM
                txt_CAR_ASF_KEFAL.MyValue = .ASF_KEFALAIO
                ' The transfer-of-right choice is restored only when its combo holds that item. The
                ' combo is filled only when it is shown.
                If cmbMETAV_DIKEO.Items.Count > .DIKEO_INDEX Then
                    cmbMETAV_DIKEO.SelectedIndex = .DIKEO_INDEX
                End If

                ' The package combo is shown only when the stored flag is set. Otherwise it keeps
                ' the visibility set earlier from cfg_PAKETO.
                chk_CAR_ASF_PAKET.Checked = .PAKET_SELECTED
                If chk_CAR_ASF_PAKET.Checked Then
                    cmb_CAR_ASF_PAKET_KEY.SelectedIndex = .PAKET_INDEX
                    cmb_CAR_ASF_PAKET_KEY.Visible = True
                End If
                lbl_CAR_ASF_PLHTH_KALYPS.Text = .PLHTH_KALYPS


                lbl_CAR_ASF_OXHM_KATHARA.Text = .TOTAL_KATH
                lbl_CAR_ASF_OXHM_OLIKA.Text = .TOTAL_OLIKA

                ' Εισάγω όλες τις καλύψεις στο lvw_CAR_ASF_KALYPS αν βρίσκονται στον Συντομογράφηο
                If .Kal_Code IsNot Nothing Then
                    ' The list is cleared only when stored covers exist. The Kal_ arrays are
                    ' parallel and read with the same index, so each must be at least as long as
                    ' Kal_Code. Checked rows are shown green and unchecked rows red.
                    lvw_CAR_ASF_KALYPS.Items.Clear()
                    For I = 0 To UBound(.Kal_Code)
                        lvw_CAR_ASF_KALYPS.Items.Add(.Kal_Code(I))
                        lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(.Kal_Perigr(I))
                        lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(.Kal_Kefal(I))
                        lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(.Kal_Kath(I))
                        lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(.Kal_Paket(I))
                        lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Tag = .Kal_Tag(I)
                        lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Checked = .Kal_Checked(I)
                        If .Kal_Checked(I) Then
                            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).ForeColor = Color.Green
                        Else
                            lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).ForeColor = Color.Red
                        End If
                    Next I
                End If
                ' Εισάγω τα ποσοσστά του Ανάλόγο στο lvw_CAR_ASF_ANAL αν βρίσκονται στον Συντομογράφο
                If .AnalCol0 IsNot Nothing Then
                    ' Unlike the other lists, these rows have no checked flag. Their colour
                    ' depends on whether the first column is blank.
                    lvw_CAR_ASF_ANAL.Items.Clear()
                    For I = 0 To UBound(.AnalCol0)
                        lvw_CAR_ASF_ANAL.Items.Add(.AnalCol0(I))
                        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(.AnalCol1(I))
                        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(.AnalCol2(I))
                        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(.AnalCol3(I))
                        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(.AnalCol4(I))
                        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(.AnalCol5(I))
                        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(.AnalCol6(I))
                        lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).SubItems.Add(.AnalCol7(I))
                        If .AnalCol0(I).Trim <> "" Then
                            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = Color.Green
                        Else
                            lvw_CAR_ASF_ANAL.Items(lvw_CAR_ASF_ANAL.Items.Count - 1).ForeColor = Color.Red
                        End If
                    Next I
                End If

                ' Εισάγω όλες τις εκπτώσεις στο lvw_CAR_ASF_EKPTOS αν βρίσκονται στον Συντομογράφηο
                If .Ekpt_Code IsNot Nothing Then
                    ' Same layout as the covers list: parallel Ekpt_ arrays indexed together,
                    ' coloured by their checked flag.
                    lvw_CAR_ASF_EKPTOS.Items.Clear()
                    For I = 0 To UBound(.Ekpt_Code)
                        lvw_CAR_ASF_EKPTOS.Items.Add(.Ekpt_Code(I))
                        lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(.Ekpt_Perigr(I))
                        lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(.Ekpt_Pososto(I))
                        lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(.Ekpt_Poso(I))
                        lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).Checked = .Ekpt_Checked(I)
                        If .Ekpt_Checked(I) Then
                            lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).ForeColor = Color.Green
                        Else
                            lvw_CAR_ASF_EKPTOS.Items(lvw_CAR_ASF_EKPTOS.Items.Count - 1).ForeColor = Color.Red
                        End If
                    Next I
                End If
                ' Εισάγω όλες τις Επιβαρύνσεις στο lvw_CAR_ASF_EPIVAR αν βρίσκονται στον Συντομογράφηο
                If .Epiv_Code IsNot Nothing Then
                    ' Same pattern for the Epiv_ arrays.
                    lvw_CAR_ASF_EPIVAR.Items.Clear()
                    For I = 0 To UBound(.Epiv_Code)
                        lvw_CAR_ASF_EPIVAR.Items.Add(.Epiv_Code(I))
                        lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(.Epiv_Perigr(I))
                        lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(.Epiv_Pososto(I))
                        lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).SubItems.Add(.Epiv_Poso(I))
                        lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).Checked = .Epiv_Checked(I)
                        If .Epiv_Checked(I) Then
                            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).ForeColor = Color.Green
                        Else
                            lvw_CAR_ASF_EPIVAR.Items(lvw_CAR_ASF_EPIVAR.Items.Count - 1).ForeColor = Color.Red
                        End If

                    Next I
                End If
            End With
        End If
        ' Cleared after use so the next load of the form starts from settings instead of
        ' reapplying the stored values.
        UseSynValues = False

        ' Styling is applied last, after every control has been filled and shown or hidden.
        LoadVisualStyle(Me, SelectedVisualStyle, CL, ArrangedVS, ArrangedVSGrid)
        LoadVisualEffect()
    End Sub
    Private Sub FORM_UNLOAD(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
    End Sub
    Private Sub cmdArrangeKalypseis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdArrangeKalypseis.Click

        ' The Boolean result is not used here; the click only triggers the calculation.
        Timologisi_OK()

    End Sub
    ''' <summary>
    ''' Zeroes the shared tmp running totals first so a repeated calculation does not add onto the
    ''' previous run. It then arranges the covers and returns what Calculate_Asf reports.
    ''' Arrange_Kalypseis runs before Calculate_Asf, so the calculation sees the arranged cover
    ''' list.
    ''' </summary>
    Private Function Timologisi_OK() As Boolean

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


        txt_CAR_ASF_KEFAL.Focus()

        ' With no first-driver surname entered, chk_PEL_ODHG_IDIOS is ticked before the covers are
        ' arranged and priced.
        If Trim(txt_ODHG1_EPON.MyText) = "" Then
            chk_PEL_ODHG_IDIOS.Checked = True
        End If


        Arrange_Kalypseis()


        Timologisi_OK = Calculate_Asf()
    End Function


End Class
