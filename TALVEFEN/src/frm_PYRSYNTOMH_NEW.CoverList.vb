' Fills and clears the figures of the covers list and changes a row's capital. A user tick on a
' row fills its capital, rates, discount, surcharge and month/year column from lookups, and an
' untick clears them. The change-capital command, or the Enter key on the list, replaces the
' capital of the selected ticked row. The Enter and Leave handlers keep KalypsListEnergh true only
' while the list has focus, and ItemCheck acts only then. ItemCheck sets KalypsCheckSeExelixi
' around its call to FixkKalypsCheck, so that method's own Checked changes do not re-enter, and
' then makes the pending check state match what it left. Rows are matched by the numeric cover
' code in their first column, and a row with column 10 filled is neither filled nor cleared.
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
        ' ItemCheck is raised before Checked changes, so this handler decides the outcome through
        ' e.NewValue. It returns at once when the focus is elsewhere (code-driven changes), when
        ' FixkKalypsCheck re-enters it by setting Checked, or while EventWasRaisedByLoadDetails is
        ' set, and in each of those cases the change goes through as requested.
        If Not KalypsListEnergh Or KalypsCheckSeExelixi Or EventWasRaisedByLoadDetails Then Exit Sub

        Dim Item As ListViewItem = lvw_PYR_ASF_KALYPS.Items(e.Index)
        ' A cover of the package keeps the package's figures; a cover that already has its capital
        ' keeps it.
        If VB.Trim(Item.SubItems(10).Text) <> "" Then Exit Sub
        ' Only the tick is skipped here; unticking a row that already has a capital goes on and
        ' clears its figures.
        If e.NewValue = CheckState.Checked AndAlso VB.Trim(Item.SubItems(4).Text) <> "" Then Exit Sub

        ' The guard must be set before the call, because FixkKalypsCheck assigns Checked on the
        ' row and each assignment raises ItemCheck again.
        KalypsCheckSeExelixi = True
        Try
            ' Ticking gives the cover its capital, deductible, rate, discount and surcharge;
            ' unticking clears them. The tick stands only when the cover got its capital.
            Call FixkKalypsCheck(CShort(CDec(Item.Text)), e.NewValue = CheckState.Checked)
            ' FixkKalypsCheck leaves Item.Checked at the outcome: False after a failed zero check
            ' or validation, True once the figures are filled. Copying it to NewValue stops the
            ' ListView from overwriting that outcome when it applies the pending change.
            e.NewValue = If(Item.Checked, CheckState.Checked, CheckState.Unchecked)
        Finally
            ' Clearing the guard in Finally still happens if a lookup or a conversion throws;
            ' otherwise every later tick would be ignored.
            KalypsCheckSeExelixi = False
        End Try
        ' Selecting the ticked row makes it the target of the change-capital command.
        Item.Selected = True
    End Sub

    Private Sub lvw_PYR_ASF_KALYPS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvw_PYR_ASF_KALYPS.KeyDown
        ' Enter on a checked cover gives it the capital entered, as the change-capital command does.
        If e.KeyCode = Keys.Return And e.Shift = 0 Then
            Call cmdPYR_ASF_CHANGE_KEFAL_Click(sender, e)
            ' Marking the key handled keeps the list from processing Enter any further.
            e.Handled = True
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Finds the row whose first column, read as a number, equals Kalyps, then fills or clears it.
    ''' Unticking clears every row with that code, since that branch does not leave the loop;
    ''' ticking stops after the first row that gets its figures. A failed tick leaves the row
    ''' unchecked.
    ''' </summary>
    Private Sub FixkKalypsCheck(ByVal Kalyps As Short, ByVal CheckState As Boolean)
        Dim i As Short
        Dim KalFlag As Boolean
        Dim Fthinotero As Decimal
        Dim Symbolaio As String
        Dim Apal As Short
        Dim DueTypos As Long
        Dim DueTyposOsosto As Decimal
        Dim DueTyposEkptosh As Decimal
        Dim DueTyposEpivarynsh As Decimal
        Dim DueYposArxiko As Long
        Dim DueYposSynol As Long
        Dim DueTyposKalyp As String
        Dim DueYposSymp As Long
        Dim DueYpologismos As Long
        Dim TimolA As Long
        Dim TimolB As Long
        Dim NoKefCheck As Boolean

        For i = 0 To Me.lvw_PYR_ASF_KALYPS.Items.Count - 1
            If CDec(Me.lvw_PYR_ASF_KALYPS.Items(i).Text) = Kalyps Then

                ' A row with column 10 filled ends the whole method, so neither branch touches it.
                If Trim(Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(10).Text) <> Space(0) Then
                    'already done item
                    Exit Sub
                Else

                    If CheckState = False Then
                        Me.lvw_PYR_ASF_KALYPS.Items(i).Checked = False
                        Me.lvw_PYR_ASF_KALYPS.Items(i).ForeColor = Color.Red
                        ' Clearing also drops a leading "!" from the column 1 text.
                        If Trim(Mid(Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(1).Text.Trim(), 1, 1)) = "!" Then
                            Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(1).Text = Trim(Mid(Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(1).Text.Trim(), 2))
                        End If
                        ' Columns 2-4 and 9-11 are blanked and columns 5-8 are reset to formatted
                        ' zeros, so the row reads as an unfilled cover.
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(2).Text = Space(1)
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(3).Text = Space(1)
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(4).Text = Space(1)
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(5).Text = NUMERIC_FUNCTIONS.number_format(0, 0, 10, 1)
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(6).Text = NUMERIC_FUNCTIONS.number_format(0, 5, 10, 1)
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(7).Text = NUMERIC_FUNCTIONS.number_format(0, 2, 7, 1)
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(8).Text = NUMERIC_FUNCTIONS.number_format(0, 2, 7, 1)
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(9).Text = Space(1)
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(10).Text = Space(1)
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(11).Text = Space(1)
                        Me.lvw_PYR_ASF_KALYPS.Refresh()
                    End If
                    If CheckState = True Then
                        ' These locals hold nothing before the call and are read below:
                        ' DueTyposKalyp, DueYposArxiko, DueYposSymp, DueYposSynol, DueTypos,
                        ' DueTyposOsosto, DueTyposEkptosh, DueTyposEpivarynsh, Symbolaio, Apal and
                        ' Fthinotero.
                        Call DECODE_EKDOSH.Find_PyrKalypsh_Details(DIAFKLADOS, CShort(CDec(Me.lvw_PYR_ASF_KALYPS.Items(i).Text)), "", DueTyposKalyp, DueYposSymp, DueYposSynol, DueYposArxiko, "", 0, 0, DueTypos, "", 0, 0, DueTyposOsosto, "", 0, 0, DueTyposEkptosh, _
                         "", 0, 0, DueTyposEpivarynsh, 0, 0, 0, False, False, 0, 0, Symbolaio, "", False, 0, 0, False, Apal, False, 0, 0, 0, False, False, False, Fthinotero, KalFlag, _
                         False, False, False, False, False, False, False, False, False, False, False)

                        ' Types "1" and "3" set KalypsMeKef, which turns on the checks below; any
                        ' other type leaves it as it was.
                        If DueTyposKalyp = "1" Or _
                           DueTyposKalyp = "3" Then
                            Me.KalypsMeKef = True
                        End If

                        NoKefCheck = False
                        If KalypsMeKef = True Then
                            ' When all three values are equal, that value becomes the capital and
                            ' ValidateASF_KEF is skipped; with all three at 50000, column 4 gets
                            ' 50000.
                            If DueYposArxiko = DueYposSymp And DueYposArxiko = DueYposSynol Then
                                'No Checking For Kef
                                DueYpologismos = DueYposArxiko
                                NoKefCheck = True
                            Else
                                ' Before validation, a zero contract value stops the tick. "K" and
                                ' "N" read txt_PYR_ASF_COMM_VALUE, "P" reads
                                ' txt_PYR_ASF_PER_COMM_VALUE, and any other Symbolaio passes with
                                ' no check.
                                If Symbolaio = "K" Or Symbolaio = "N" Then
                                    If Me.txt_PYR_ASF_COMM_VALUE.MyValue = 0 Then
                                        Me.lvw_PYR_ASF_KALYPS.Items(i).Checked = False
                                        Me.tabMASTER.SelectedTab = Me.tab_PYR_ASF_BAS
                                        Me.txt_PYR_ASF_COMM_VALUE.Focus()
                                        Exit Sub
                                    End If
                                ElseIf Symbolaio = "P" Then
                                    If Me.txt_PYR_ASF_PER_COMM_VALUE.MyValue = 0 Then
                                        Me.lvw_PYR_ASF_KALYPS.Items(i).Checked = False
                                        Me.tabMASTER.SelectedTab = Me.tab_PYR_ASF_BAS
                                        Me.txt_PYR_ASF_PER_COMM_VALUE.Focus()
                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If

                        If NoKefCheck = False Then
                            ' DueYpologismos is passed to ValidateASF_KEF and written to column 4
                            ' afterwards. On failure the row is unchecked, and for "K", "N" or "P"
                            ' the focus goes to the matching contract value field.
                            If ValidateASF_KEF(DueYposArxiko, DueYposSymp, DueYposSynol, Symbolaio, DueYpologismos, Fthinotero) = False Then
                                Me.lvw_PYR_ASF_KALYPS.Items(i).Checked = False
                                If Symbolaio = "K" Or Symbolaio = "N" Then
                                    Me.tabMASTER.SelectedTab = Me.tab_PYR_ASF_BAS
                                    Me.txt_PYR_ASF_COMM_VALUE.Focus()
                                ElseIf Symbolaio = "P" Then
                                    Me.tabMASTER.SelectedTab = Me.tab_PYR_ASF_BAS
                                    Me.txt_PYR_ASF_PER_COMM_VALUE.Focus()
                                End If
                                Exit Sub
                            End If
                        End If

                        ' Column 4 gets the capital, column 5 DueTypos and column 6
                        ' DueTyposOsosto.
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(4).Text = NUMERIC_FUNCTIONS.number_format(DueYpologismos, 0, 14, 1)
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(5).Text = NUMERIC_FUNCTIONS.number_format(DueTypos, 0, 10, 1)
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(6).Text = NUMERIC_FUNCTIONS.number_format(DueTyposOsosto, 5, 10, 1)

                        ' When the package box is ticked and Find_PyrProKal_Ekptos returns True
                        ' for the package and this cover, column 7 takes the discount from
                        ' Find_PyrPaketo_Ekptosi; otherwise it gets DueTyposEkptosh.
                        If Me.chk_PYR_ASF_PAKETO.Checked = True Then
                            Dim EkptPaketo As Decimal
                            ' The package code is characters 205 to 209 of the selected combo
                            ' item, trimmed and converted, so the combo needs a selection here.
                            If PYR_TIMOL_ASSIST.Find_PyrProKal_Ekptos(DIAFKLADOS, CShort(CDec(Trim(Mid(Me.cmb_PYR_ASF_PAKETO.Items.Item(Me.cmb_PYR_ASF_PAKETO.SelectedIndex), 205, 5)))), CShort(CDec(Me.lvw_PYR_ASF_KALYPS.Items(i).Text))) = True Then
                                Call PYR_TIMOL_ASSIST.Find_PyrPaketo_Ekptosi(DIAFKLADOS, CShort(CDec(Trim(Mid(Me.cmb_PYR_ASF_PAKETO.Items.Item(Me.cmb_PYR_ASF_PAKETO.SelectedIndex), 205, 5)))), EkptPaketo)
                                Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(7).Text = NUMERIC_FUNCTIONS.number_format(EkptPaketo, 2, 7, 1)
                            Else
                                Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(7).Text = NUMERIC_FUNCTIONS.number_format(DueTyposEkptosh, 2, 7, 1)
                            End If
                        Else
                            Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(7).Text = NUMERIC_FUNCTIONS.number_format(DueTyposEkptosh, 2, 7, 1)
                        End If
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(8).Text = NUMERIC_FUNCTIONS.number_format(DueTyposEpivarynsh, 2, 7, 1)
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(11).Text = Apal.ToString.Trim
                        Me.lvw_PYR_ASF_KALYPS.Items(i).Tag = "2"

                        ' This second lookup passes one variable, PYR_TIMOL_ASSIST.tmpSKATYPOS,
                        ' which Get_PyrInit_Timol_A then reads; every other argument is a
                        ' constant.
                        Call DECODE_EKDOSH.Find_PyrKalypsh_Details(DIAFKLADOS, CShort(CDec(Me.lvw_PYR_ASF_KALYPS.Items(i).Text)), "", _
                        "", 0, 0, 0, "", 0, 0, 0, _
                        "", 0, 0, 0, "", 0, 0, 0, "", 0, 0, 0, _
                        0, PYR_TIMOL_ASSIST.tmpSKATYPOS, 0, False, False, 0, 0, "", "", False, 0, 0, False, _
                        0, False, 0, 0, 0, False, False, False, 0, False, _
                        False, False, False, False, False, False, False, False, False, False, False)

                        ' CTOS turns the start date text into a string whose characters 1-4 are
                        ' read as the year and 5-6 as the month, for Get_PyrInit_Timol_A.
                        PYR_TIMOL_ASSIST.tmpETOS = CShort(CDec(Trim(Mid(DATE_FUNCTIONS.CTOS(Me.txt_PYR_ASF_HM_ENARKS.MyText), 1, 4))))
                        PYR_TIMOL_ASSIST.tmpMINAS = CShort(CDec(Trim(Mid(DATE_FUNCTIONS.CTOS(Me.txt_PYR_ASF_HM_ENARKS.MyText), 5, 2))))
                        If PYR_TIMOL_ASSIST.Get_PyrInit_Timol_A(DIAFKLADOS, 0, PYR_TIMOL_ASSIST.tmpSKATYPOS, TimolA, PYR_TIMOL_ASSIST.tmpETOS, PYR_TIMOL_ASSIST.tmpMINAS, TimolB, PYR_TIMOL_ASSIST.tmpTIMAKEFAL) Then
                            ' Column 2 shows tmpMINAS zero-padded to two digits, a slash and
                            ' tmpETOS, so month 3 shows as "03/" followed by the year; when the
                            ' call returns False it shows "00/0000".
                            Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(2).Text = NUMERIC_FUNCTIONS.STRZERO(PYR_TIMOL_ASSIST.tmpMINAS, 2, "") & "/" & PYR_TIMOL_ASSIST.tmpETOS.ToString
                        Else
                            Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(2).Text = "00/0000"
                        End If
                        ' Checked becomes True only here, so ItemCheck keeps the tick only when
                        ' every step above succeeded; green marks a filled row and red a cleared
                        ' one.
                        Me.lvw_PYR_ASF_KALYPS.Items(i).Checked = True
                        Me.lvw_PYR_ASF_KALYPS.Items(i).ForeColor = Color.Green
                        Me.lvw_PYR_ASF_KALYPS.Refresh()
                        Exit For
                    End If
                End If
            End If
        Next
    End Sub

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
        ' With nothing selected the command only shows a message asking for a cover first.
        If lvw_PYR_ASF_KALYPS.SelectedItems.Count = 0 Then
            lblStatus.Text = "Παρακαλώ επιλέξτε πρώτα την Κάλυψη για αλλαγή κεφαλαίου!"
            Exit Sub
        End If
        ' The first selected row in index order is the target, and an unticked one stops the
        ' command with a message. Since a row is selected, the loop either exits the Sub or sets
        ' PYR_CURRENT_ROW, so -1 never reaches the indexing below.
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
        ' For a row with column 10 filled, Paket_PyrKalyps_Autkef returning True for that code and
        ' this cover blocks the change with a message.
        If VB.Trim(lvw_PYR_ASF_KALYPS.Items(PYR_CURRENT_ROW).SubItems(10).Text) <> "" Then
            If PYR_TIMOL_ASSIST.Paket_PyrKalyps_Autkef(DIAFKLADOS, CShort(CDec(VB.Trim(lvw_PYR_ASF_KALYPS.Items(PYR_CURRENT_ROW).SubItems(10).Text))), KOD_KALYP) Then
                lblStatus.Text = "ΔΕΝ ΕΠΙΤΡΕΠΕΤΑΙ Η ΑΛΛΑΓΗ ΚΕΦΑΛΑΙΟΥ ΣΤΗΝ ΣΥΓΚΕΡΙΜΕΝΗ ΚΑΛΥΨΗ !"
                Exit Sub
            End If
        End If

        ' The named arguments fetch only the cover type, KALYPSH_MINKEF, KALYPSH_MAXKEF,
        ' KALYPSH_AUTKEF and KALYPSH_KTIRPER.
        Call DECODE_EKDOSH.Find_PyrKalypsh_Details(DIAFKLADOS, KOD_KALYP, KAL_MEKEF:=Kalypsh_Katastash, KAL_MINKEF:=KALYPSH_MINKEF, KAL_MAXKEF:=KALYPSH_MAXKEF, _
                                                   KAL_AUTKEF:=KALYPSH_AUTKEF, KAL_KTIRPER:=KALYPSH_KTIRPER)
        If Kalypsh_Katastash = "1" Or Kalypsh_Katastash = "3" Then
            ChangeKalypsMeKef = True
        End If
        ' A zero in txt_PYR_ASF_KEFAL is refused only for types "1" and "3"; the focus then goes
        ' to the contract value field.
        If ChangeKalypsMeKef = True AndAlso txt_PYR_ASF_KEFAL.MyValue = 0 Then
            lblStatus.Text = "Η ΚΑΛΥΨΗ ΕΧΕΙ ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ!"
            txt_PYR_ASF_COMM_VALUE.Focus()
            Exit Sub
        End If
        ' ValidateChangeASF_KEF gets the limits and Kalypsh_Kef_Pedio, and column 4 changes only
        ' when it returns True, so a refused value leaves the old capital shown.
        If Not ValidateChangeASF_KEF(KALYPSH_AUTKEF, KALYPSH_MINKEF, KALYPSH_MAXKEF, KALYPSH_KTIRPER, Kalypsh_Kef_Pedio) Then txt_PYR_ASF_COMM_VALUE.Focus() : Exit Sub
        lvw_PYR_ASF_KALYPS.Items(PYR_CURRENT_ROW).SubItems(4).Text = NUMERIC_FUNCTIONS.number_format(Kalypsh_Kef_Pedio, 0, 14, 1)
    End Sub
#End Region

End Class
