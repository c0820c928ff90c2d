' Handles this form's keyboard shortcuts, its startup setup and its print command. Form_Load
' stores today's date and the application folder in PROT_COMMON and loads the lookup lists through
' the Load_ methods. It then sets default values and shows or hides controls depending on
' PROT_COMMON.My_ASFYSAE, and applies the visual style last. Because KeyPreview is set on load,
' Form_KeyDown sees keys before the focused control does and routes them. Printing runs its checks
' in order, saves the report data, and opens a print dialog for only one My_ASFYSAE value.
Option Strict Off
Option Explicit On

Partial Public Class frm_PYRSYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    'TO EVENT TOU KEYBOARD

    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The active control is recorded before any key is handled, including keys that close the
        ' panel or the form.
        lastactivectrl = Me.ActiveControl
        ' e.Shift = 0 means Shift is not held, so Shift+F4 and the other shifted keys fall through
        ' unhandled.
        If e.KeyCode = Keys.F4 And e.Shift = 0 Then 'F4
            cmdf4_click()
            e.Handled = True
        ElseIf e.KeyCode = Keys.F8 And e.Shift = 0 Then 'F8
            ' F8 is swallowed with no action, so the focused control never receives it.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then 'ESC
            ' Esc closes in two stages: it first hides the frm_ANAL panel and re-enables
            ' tabMASTER, and only closes the form when the panel is already hidden.
            If frm_ANAL.Visible Then
                frm_ANAL.Visible = False
                tabMASTER.Enabled = True
            Else
                Me.Close()
            End If

            e.Handled = True
        ElseIf e.KeyCode = Keys.F7 And e.Shift = 0 Then 'F7
            tabMASTER.SelectedTab = tab_PYR_ASF_LOIPA
            e.Handled = True
        ElseIf e.KeyCode = Keys.F11 And e.Shift = 0 Then 'F11
            tabMASTER.SelectedTab = tab_PYR_ASF_BAS
            e.Handled = True
        ElseIf e.KeyCode = Keys.F12 And e.Shift = 0 Then 'F12
            tabMASTER.SelectedTab = tab_PYR_ASF_EKP_EPI
            e.Handled = True
        End If
    End Sub

    ' TO EVENT TIS FORMAS
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'STIN EPIVEVAIOSI 
        Dim ndate As String = NUMERIC_FUNCTIONS.STRZERO(Year(Date.Now), 4, "")
        Dim mdate As String = NUMERIC_FUNCTIONS.STRZERO(Month(Date.Now), 2, "")
        Dim dat As DateTime = Date.Now
        ' Todays_Date is held as yyyymmdd text: the four-digit year followed by zero-padded month
        ' and day, so month 3 and day 5 append "03" and "05".
        PROT_COMMON.Todays_Date = ndate & mdate & NUMERIC_FUNCTIONS.STRZERO(dat.Day, 2, "")

        ' TO MY_LICENCE_DIR INE TO FAKELAKI OPOU DIATIRIONTE TA XML APO TIN EFARMOGI
        PROT_COMMON.My_License_Dir = Trim(Mid(System.Windows.Forms.Application.ExecutablePath, 1, Len(System.Windows.Forms.Application.ExecutablePath) - Len(System.Windows.Forms.Application.ProductName) - 4))

        ' The shared yyyymmdd value is converted by DATE_FUNCTIONS.STOC before it is shown.
        txt_TODAYS_DATE.MyText = DATE_FUNCTIONS.STOC(PROT_COMMON.Todays_Date)

        ' EPILOGI GIA TO PEDIO KINITO TIS OTHONIS (DEN DIALEGONTAI TA KOUMPIA)
        Me.KeyPreview = True

        ' TO PANEL TO ANAL DEN ELEGXE KANONIKA TIN OPSI TOU STO designer
        frm_ANAL.Visible = False
        Me.Top = 0
        Me.Left = 0

        Me.Text = Me.Text & " ΤΕΧΝΙΚΩΝ ΑΣΦΑΛΙΣΕΩΝ "

        ' The lookup lists must be loaded before the check further down, which reads the discount
        ' and surcharge list counts.
        Load_Kalypseis()

        Load_Ekptoseis()

        Load_Epivarinseis()

        Load_Paketa()

        Load_Praktores()

        'SETS DEFAULT VALUES
        lblPROSFID.Text = "0"
        lblPROTID.Text = "0"
        txt_PYR_ASF_KEFAL.MyValue = 0
        txt_PYR_ASF_COMM_VALUE.MyValue = 0
        txt_PYR_ASF_PER_COMM_VALUE.MyValue = 0

        txt_PYR_ASF_ETOS_KATAS.MyText = "0"
        txt_PYR_ASF_SQM.MyText = ""
        txt_PYR_ASF_SQM.MyText = "0"

        lbl_PYR_ASF_PRA_BAS_DIKEO.Enabled = False
        txt_PYR_ASF_PRA_BAS_DIKEO.Enabled = False

        ' TO EIDOS KATASKEVIS KOITAEI APO TO EIDOS KATASKEVIS KAI TON ORO TOU FORM PROTASIS
        txt_PYR_ASF_KEFAL.Visible = False
        lbl_PYR_ASF_KEFAL.Visible = False
        cmdASFKEF.Visible = False
        frmDEMCOADDKAL.Visible = False

        ' For this company value, the base value is preset to 20 and the zone and analytic
        ' controls are hidden.
        If PROT_COMMON.My_ASFYSAE = 1093 Then
            'general data only, no analytical data
            txt_PYR_ASF_PRA_BAS_DIKEO.MyValue = 20
            cmb_PYR_ASF_ZONES.Visible = False
            lbl_PYR_ASF_ZONES.Visible = False
            cmdAnalytika.Visible = False
        End If

        ' For this value, the base value is preset to 25, the protection frames are hidden and the
        ' label text is changed.
        If PROT_COMMON.My_ASFYSAE = 1163 Then
            txt_PYR_ASF_PRA_BAS_DIKEO.MyValue = 25
            cmb_PYR_ASF_ZONES.Visible = False
            lbl_PYR_ASF_ZONES.Visible = False
            cmdAnalytika.Visible = False
            frmPROSTPYR.Visible = False
            frmPROSTKLOP.Visible = False
            lblEIDKATAS.Text = "Χρήση "
        End If


        'VALUES FOR DATES

        txt_PYR_ASF_HM_ENARKS.MyText = DATE_FUNCTIONS.STOC(DATE_FUNCTIONS.Date_Add(PROT_COMMON.Todays_Date, 1))

        ' Both end-date fields start with the same computed date.
        txt_PYR_ASF_HM_LHKS.MyText = DATE_FUNCTIONS.STOC(Calculate_HM_LHKSHS(12, 0, 0))
        txt_PYR_ASF_HM_LHKS_ERG.MyText = DATE_FUNCTIONS.STOC(Calculate_HM_LHKSHS(12, 0, 0))

        ' Index 2 is the third entry. For company value 1163 the combo is then disabled and stays
        ' on this choice.
        cmb_PYR_ASF_DIARK.SelectedIndex = 2

        cmb_PYR_ASF_DIARK.Enabled = True

        If PROT_COMMON.My_ASFYSAE = 1163 Then

            cmb_PYR_ASF_DIARK.Enabled = False

        End If

        cmb_PYR_ASF_PAKETO.Visible = True

        chk_PYR_ASF_PAKETO.Visible = False

        cmb_PYR_ASF_DIARK.Focus()

        ' The tab is removed only when both lists are empty. In that case both counts are zero, so
        ' both frames are hidden.
        If lvw_PYR_ASF_EKPTOS.Items.Count = 0 And lvw_PYR_ASF_EPIVAR.Items.Count = 0 Then
            tabMASTER.TabPages.Remove(tab_PYR_ASF_EKP_EPI)
            If lvw_PYR_ASF_EKPTOS.Items.Count = 0 Then
                frm_EKPTOS.Visible = False
            End If
            If lvw_PYR_ASF_EPIVAR.Items.Count = 0 Then
                frm_EPIVAR.Visible = False
            End If
        End If

        cmdOPEN.Visible = False
        cmdOPEN.Enabled = False
        cmdSAVE.Visible = False
        cmdSAVE.Enabled = False

        lblPROTID.Visible = False
        labelPROTID.Visible = False
        lblPROSFID.Visible = False
        labelPROSFID.Visible = False

        If PROT_COMMON.My_ASFYSAE = 1163 Then

        End If

        ' The style is applied after all visibility changes above.
        PROT_COMMON.LoadVisualStyle(Me, TALVEFEN_MODULE.SelectedVisualStyle, CL, ArrangedVS, ArrangedVSGrid)

        LoadVisualEffect()

        tabMASTER.SelectedTab = tab_PYR_ASF_BAS

        lblMINASF.Visible = False

        ' This later focus call overrides the earlier focus on cmb_PYR_ASF_DIARK.
        txt_PYR_ASF_COMM_VALUE.Focus()
        txt_PYR_ASF_COMM_VALUE.Select()

    End Sub

    ' TO EVENT TIS EPILOGIS TOU MENOU PROTASIS EKTYPOSIS (DEN URUME PERIGRAFI KE XAVO TIPOTA)
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdPRINT.Click

        lblStatus.Text = ""

        txt_PYR_ASF_COMM_VALUE.Focus()

        ' The checks run in order: start date, end date, work end date, then pricing. The first
        ' failure exits, so SaveReportData runs only when all of them pass.
        If Validate_PYR_ASF_HM_ENARKS() = False Then Exit Sub
        If Validate_PYR_ASF_HM_LHKS() = False Then Exit Sub
        If Validate_PYR_ASF_HM_LHKS_ERG() = False Then Exit Sub

        If Timologisi_OK() = False Then Exit Sub

        SaveReportData()

        ' Only this company value has a print form. The Using block disposes the dialog once it
        ' closes, and every other value only gets a message.
        If PROT_COMMON.My_ASFYSAE = 1163 Then

            Using F As New frm_PRINT_PROTASH_BRIVELIA_NEW
                F.ShowDialog()
            End Using

        Else

            MessageBox.Show("ΔΕΝ ΥΠΑΡΧΕΙ ΕΚΤΥΠΩΣΗ ΓΙΑ ΤΗΝ ΕΤΑΙΡΕΙΑ ! ", "ΕΚΤΥΠΩΣΗ ΠΡΟΣΦΟΡΑΣ", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub


End Class
