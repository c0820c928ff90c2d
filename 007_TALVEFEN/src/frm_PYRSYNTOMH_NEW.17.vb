Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frm_PYRSYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True while the focus is in the covers list (its Enter to its Leave), so that only a tick by
    ''' the user gets the cover's figures; the code also sets Checked (package fill, clear, arrange).
    ''' </summary>
    Private KalypsListEnergh As Boolean
    ''' <summary>True while a tick is being handled: FixkKalypsCheck sets Checked itself.</summary>
    Private KalypsCheckSeExelixi As Boolean

#Region "Covers list"
    Private Sub lvw_PYR_ASF_KALYPS_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvw_PYR_ASF_KALYPS.Enter
        KalypsListEnergh = True
        ' A row is selected on entry, so the change-capital command has a target while the list
        ' has items; a row already selected stays the target.
        If lvw_PYR_ASF_KALYPS.Items.Count > 0 AndAlso lvw_PYR_ASF_KALYPS.SelectedItems.Count = 0 Then lvw_PYR_ASF_KALYPS.Items(0).Selected = True
    End Sub

    Private Sub lvw_PYR_ASF_KALYPS_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvw_PYR_ASF_KALYPS.Leave
        KalypsListEnergh = False
    End Sub

    Private Sub lvw_PYR_ASF_KALYPS_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvw_PYR_ASF_KALYPS.ItemCheck
        If Not KalypsListEnergh Or KalypsCheckSeExelixi Or EventWasRaisedByLoadDetails Then Exit Sub

        Dim Item As ListViewItem = lvw_PYR_ASF_KALYPS.Items(e.Index)
        ' A cover of the package keeps the package's figures; a cover that already has its capital
        ' keeps it.
        If VB.Trim(Item.SubItems(10).Text) <> "" Then Exit Sub
        If e.NewValue = CheckState.Checked AndAlso VB.Trim(Item.SubItems(4).Text) <> "" Then Exit Sub

        KalypsCheckSeExelixi = True
        Try
            ' Ticking gives the cover its capital, deductible, rate, discount and surcharge;
            ' unticking clears them. The tick stands only when the cover got its capital.
            Call FixkKalypsCheck(CShort(CDec(Item.Text)), e.NewValue = CheckState.Checked)
            e.NewValue = If(Item.Checked, CheckState.Checked, CheckState.Unchecked)
        Finally
            KalypsCheckSeExelixi = False
        End Try
        Item.Selected = True
    End Sub

    Private Sub lvw_PYR_ASF_KALYPS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvw_PYR_ASF_KALYPS.KeyDown
        ' Enter on a checked cover gives it the capital entered, as the change-capital command does.
        If e.KeyCode = Keys.Return And e.Shift = 0 Then
            Call cmdPYR_ASF_CHANGE_KEFAL_Click(sender, e)
            e.Handled = True
        End If
    End Sub
#End Region

#Region "CHANGE Kefalaio PYR button"
    ''' <summary>
    ''' Gives the selected checked cover the capital in txt_PYR_ASF_KEFAL (which the contract value
    ''' fills), within the cover's limits (ValidateChangeASF_KEF). A package cover whose package
    ''' fixes its capital is not changed.
    ''' </summary>
    Private Sub cmdPYR_ASF_CHANGE_KEFAL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdASFKEF.Click
        lblStatus.Text = ""
        Dim Kalypsh_Kef_Pedio As Long
        Dim Kalypsh_Katastash As String = ""
        Dim KALYPSH_MINKEF, KALYPSH_MAXKEF, KALYPSH_AUTKEF As Long
        Dim KALYPSH_KTIRPER As String = ""
        Dim PYR_CURRENT_ROW As Short = -1
        Dim i As Short

        ' The flag is reset on every click, so only the cover selected now decides the zero check.
        ChangeKalypsMeKef = False
        If lvw_PYR_ASF_KALYPS.SelectedItems.Count = 0 Then
            lblStatus.Text = "Παρακαλώ επιλέξτε πρώτα την Κάλυψη για αλλαγή κεφαλαίου!"
            Exit Sub
        End If
        For i = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
            If lvw_PYR_ASF_KALYPS.Items(i).Selected = True Then
                If lvw_PYR_ASF_KALYPS.Items(i).Checked = False Then
                    lblStatus.Text = "Παρακαλώ επιλέξτε πρώτα την Κάλυψη για αλλαγή κεφαλαίου![2]"
                    Exit Sub
                Else
                    PYR_CURRENT_ROW = i
                    Exit For
                End If
            End If
        Next

        Dim KOD_KALYP As Short = CShort(CDec(lvw_PYR_ASF_KALYPS.Items(PYR_CURRENT_ROW).Text))
        If VB.Trim(lvw_PYR_ASF_KALYPS.Items(PYR_CURRENT_ROW).SubItems(10).Text) <> "" Then
            If PYR_TIMOL_ASSIST.Paket_PyrKalyps_Autkef(DIAFKLADOS, CShort(CDec(VB.Trim(lvw_PYR_ASF_KALYPS.Items(PYR_CURRENT_ROW).SubItems(10).Text))), KOD_KALYP) Then
                lblStatus.Text = "ΔΕΝ ΕΠΙΤΡΕΠΕΤΑΙ Η ΑΛΛΑΓΗ ΚΕΦΑΛΑΙΟΥ ΣΤΗΝ ΣΥΓΚΕΡΙΜΕΝΗ ΚΑΛΥΨΗ !"
                Exit Sub
            End If
        End If

        Call DECODE_EKDOSH.Find_PyrKalypsh_Details(DIAFKLADOS, KOD_KALYP, KAL_MEKEF:=Kalypsh_Katastash, KAL_MINKEF:=KALYPSH_MINKEF, KAL_MAXKEF:=KALYPSH_MAXKEF, _
                                                   KAL_AUTKEF:=KALYPSH_AUTKEF, KAL_KTIRPER:=KALYPSH_KTIRPER)
        If Kalypsh_Katastash = "1" Or Kalypsh_Katastash = "3" Then
            ChangeKalypsMeKef = True
        End If
        If ChangeKalypsMeKef = True AndAlso txt_PYR_ASF_KEFAL.MyValue = 0 Then
            lblStatus.Text = "Η ΚΑΛΥΨΗ ΕΧΕΙ ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!"
            txt_PYR_ASF_COMM_VALUE.Focus()
            Exit Sub
        End If
        If Not ValidateChangeASF_KEF(KALYPSH_AUTKEF, KALYPSH_MINKEF, KALYPSH_MAXKEF, KALYPSH_KTIRPER, Kalypsh_Kef_Pedio) Then txt_PYR_ASF_COMM_VALUE.Focus() : Exit Sub
        lvw_PYR_ASF_KALYPS.Items(PYR_CURRENT_ROW).SubItems(4).Text = NUMERIC_FUNCTIONS.number_format(Kalypsh_Kef_Pedio, 0, 14, 1)
    End Sub
#End Region

End Class
