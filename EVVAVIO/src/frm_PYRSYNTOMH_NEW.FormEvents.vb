' Runs a dialog form that collects the data for a health insurance offer and prints it through a
' separate form. Form_Load builds today's date, fills the combo boxes and lists, sets defaults and
' hides or removes controls, with extra steps when My_ASFYSAE is 1163. Form_KeyDown turns F4, F7,
' F11, F12 and Escape into actions, which works because Form_Load sets KeyPreview. cmdPrint_Click
' checks the dates and the pricing in turn, saves the report data and only then opens the print
' form.
Partial Public Class frm_PYRSYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The active control is stored in lastactivectrl before any key is handled, so it is
        ' updated even for keys with no branch.
        lastactivectrl = Me.ActiveControl
        If e.KeyCode = Keys.F4 And e.Shift = 0 Then
            cmdf4_click()
            e.Handled = True
        ElseIf e.KeyCode = Keys.F8 And e.Shift = 0 Then
            ' F8 is consumed without any action.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape first closes the frm_ANAL panel and unlocks tabMASTER if it is showing; the
            ' form closes only when the panel is already hidden.
            If Me.frm_ANAL.Visible = True Then
                Me.frm_ANAL.Visible = False
                Me.tabMASTER.Enabled = True
            Else
                Me.Close()
            End If
            e.Handled = True
        ElseIf e.KeyCode = Keys.F7 And e.Shift = 0 Then
            Me.tabMASTER.SelectedTab = tab_PYR_ASF_LOIPA
            e.Handled = True
        ElseIf e.KeyCode = Keys.F11 And e.Shift = 0 Then
            Me.tabMASTER.SelectedTab = tab_PYR_ASF_BAS
            e.Handled = True
        ElseIf e.KeyCode = Keys.F12 And e.Shift = 0 Then
            Me.tabMASTER.SelectedTab = tab_PYR_ASF_EKP_EPI
            e.Handled = True
        End If

    End Sub
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim My_Year As String = STRZERO(Year(System.DateTime.Now), 4)
        Dim My_Month As String = STRZERO(Month(System.DateTime.Now), 2)

        ' Gives an eight-character year-month-day string, with the year padded to 4 digits and the
        ' month and day to 2.
        Todays_Date = My_Year + My_Month + STRZERO(System.DateTime.Now.Day, 2)
        ' Cuts the ProductName length plus four characters off the end of the executable path;
        ' with a 20-character path and a 7-character product name, the first 9 characters remain.
        My_License_Dir = Trim(Mid(Application.ExecutablePath, 1, Len(Application.ExecutablePath) - Len(Application.ProductName) - 4))


        Me.txt_TODAYS_DATE.MyText = STOC(Todays_Date)
        ' Without this, Form_KeyDown would not see keys pressed while a child control has focus.
        Me.KeyPreview = True
        Me.frm_ANAL.Visible = False
        Me.Top = 0
        Me.Left = 0
        Me.Text = Me.Text & " ΥΓΕΙΑΣ "

        Load_Kalypseis()
        Load_KatKin()

        Load_EidKatas()
        Load_Ekptoseis()
        Load_Epivarinseis()

        Load_Paketa()
        Load_Praktores()
        cmb_PYR_ASF_PLASTO.SelectedIndex = 0
        cmb_PYR_ASF_PIOTKATAS.SelectedIndex = 0

        lblPROSFID.Text = "0"
        lblPROTID.Text = "0"
        Me.txt_PYR_ASF_KEFAL.MyValue = 0
        Me.txt_PYR_ASF_COMM_VALUE.MyValue = 0
        Me.txt_PYR_ASF_PER_COMM_VALUE.MyValue = 0
        Me.txt_PYR_ASF_ETOS_KATAS.MyText = "0"
        Me.txt_PYR_ASF_SQM.MyText = ""
        Me.txt_PYR_ASF_SQM.MyText = "0"
        Me.lbl_PYR_ASF_PRA_BAS_DIKEO.Enabled = False
        Me.txt_PYR_ASF_PRA_BAS_DIKEO.Enabled = False

        Me.txt_PYR_ASF_KEFAL.Visible = False
        Me.lbl_PYR_ASF_KEFAL.Visible = False
        Me.cmdASFKEF.Visible = False

        If My_ASFYSAE = 1163 Then
            Me.txt_PYR_ASF_PRA_BAS_DIKEO.MyValue = 0
        End If


        ' The start date defaults to the day after Todays_Date.
        Me.txt_PYR_ASF_HM_ENARKS.MyText = STOC(Date_Add(Todays_Date, 1))
        Me.txt_PYR_ASF_HM_LHKS.MyText = STOC(Calculate_HM_LHKSHS(12, 0, 0))

        Me.cmb_PYR_ASF_DIARK.SelectedIndex = 2

        Me.cmb_PYR_ASF_PAKETO.Visible = True
        Me.chk_PYR_ASF_PAKETO.Visible = False

        Me.cmb_PYR_ASF_DIARK.Focus()

        ' The inner checks repeat the outer condition, so whenever the tab is removed both frames
        ' are hidden too.
        If Me.lvw_PYR_ASF_EKPTOS.Items.Count = 0 And Me.lvw_PYR_ASF_EPIVAR.Items.Count = 0 Then
            Me.tabMASTER.TabPages.Remove(Me.tab_PYR_ASF_EKP_EPI)
            If Me.lvw_PYR_ASF_EKPTOS.Items.Count = 0 Then
                Me.frm_EKPTOS.Visible = False
            End If

            If Me.lvw_PYR_ASF_EPIVAR.Items.Count = 0 Then
                Me.frm_EPIVAR.Visible = False
            End If
        End If

        Me.cmdOPEN.Visible = False
        Me.cmdOPEN.Enabled = False
        Me.cmdSAVE.Visible = False
        Me.cmdSAVE.Enabled = False

        Me.lblPROTID.Visible = False
        Me.labelPROTID.Visible = False
        Me.lblPROSFID.Visible = False
        Me.labelPROSFID.Visible = False

        ' Runs after the lists and the duration default are loaded, because it is given the
        ' duration combo's name.
        If My_ASFYSAE = 1163 Then
            AytomEkptosEpivar(Me.cmb_PYR_ASF_DIARK.Name)
        End If

        LoadVisualStyle(Me, EVVAVIO_MODULE.SelectedVisualStyle, CL, ArrangedVS, ArrangedVSGrid)
        LoadVisualEffect()


        Me.tabMASTER.SelectedTab = Me.tab_PYR_ASF_BAS
    End Sub

    Private Sub Form_Unload(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed

    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

    End Sub
    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdPRINT.Click
        Me.lblStatus.Text = ""

        Me.txt_PYR_ASF_COMM_VALUE.Focus()

        ' Each check returns early, so nothing is saved or printed unless both dates and
        ' Timologisi_OK pass.
        If Not Validate_PYR_ASF_HM_ENARKS() Then Return
        If Not Validate_PYR_ASF_HM_LHKS() Then Return

        If Not Timologisi_OK() Then
            Return
        End If

        ' Data is saved before the print form opens.
        SaveReportData()

        If My_ASFYSAE = 1163 Then
            Dim frm_PROT_ASH_PRINT2_NEW As New frm_PRINT_PROTASH_BRIVELIA_NEW

            frm_PROT_ASH_PRINT2_NEW.ShowDialog()
            ' Disposed as soon as the modal dialog closes.
            frm_PROT_ASH_PRINT2_NEW.Dispose()

        Else
            MessageBox.Show("ΔΕΝ ΥΠΑΡΧΕΙ ΕΚΤΥΠΩΣΞ ΓΙΑ ΤΗΝ ΕΤΑΙΡΕΙΑ ! ", "ΕΚΤΥΠΩΣΗ ΠΡΟΣΦΟΡΑΣ", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub


End Class
