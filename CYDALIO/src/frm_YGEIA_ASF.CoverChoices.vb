' Reacts to the user's cover choices on this form and checks them before pricing. Choosing any
' entry past the first in cmb_PYR_ASF_KATHG_KIN1_YGEIA locks cmb_KATHG1_YGEIA and sets it from a
' value looked up in DECODE_CORPORATE_TABLES. The cover checkboxes and cmb_PROSAPOLEIS1_YGEIA each
' hand off to their matching Load_ routine. The discount list (lvw_PYR_ASF_EKPTOS) and surcharge
' list (lvw_PYR_ASF_EPIVAR) colour items by check state, and when an item is unchecked they refill
' its amount columns from Find_EkptEpiv_Details. Validations_ForTimologisi gathers the checked
' codes from both lists and runs a chain of checks that stops at the first failure; extra
' cover-combination and age rules apply when My_ASFYSAE equals 1163.
Partial Public Class frm_YGEIA_ASF
    Inherits System.Windows.Forms.UserControl

    '-------------------------------------------------------------------------------------------------------------
    '-----------------------------------------------
    '-----------------------------------------------
    Private Sub cmb_PYR_ASF_KATHG_KIN1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_PYR_ASF_KATHG_KIN1_YGEIA.SelectedIndexChanged
        Dim I As Integer
        Dim lCode As String
        Dim lProfKatKin As Short

        ' Index 0 leaves the category combo free for manual choice; any other selection disables
        ' it and drives its value from the lookup below.
        If cmb_PYR_ASF_KATHG_KIN1_YGEIA.SelectedIndex = 0 Then
            cmb_KATHG1_YGEIA.Enabled = True
        Else
            ' The lookup key is characters 151-154 of the selected item, trimmed and converted to
            ' Decimal. lProfKatKin, passed to get_epage_perigr, is the value then searched for in
            ' cmb_KATHG1_YGEIA.
            cmb_KATHG1_YGEIA.Enabled = False
            'get profitiki katigoria kinounenou
            DECODE_CORPORATE_TABLES.get_epage_perigr(CDec(Trim(Mid(cmb_PYR_ASF_KATHG_KIN1_YGEIA.Items(cmb_PYR_ASF_KATHG_KIN1_YGEIA.SelectedIndex), 151, 4))), lCode, lProfKatKin)
            'profitiki katigoria
            For I = 0 To cmb_KATHG1_YGEIA.Items.Count - 1
                ' Items are fixed-width text whose characters 151-153 hold the category value. The
                ' first matching row is selected. If nothing matches, the combo keeps its previous
                ' selection while staying disabled.
                If CDec(Mid(cmb_KATHG1_YGEIA.Items(I), 151, 3).Trim()) = lProfKatKin Then
                    cmb_KATHG1_YGEIA.SelectedIndex = I
                    Exit For
                End If
            Next I
        End If
    End Sub

    Private Sub cmb_PROSAPOLEIS1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_PROSAPOLEIS1_YGEIA.SelectedIndexChanged
        ' Runs on every selection change, including a move back to index 0.
        Load_ApolEisPosa()
    End Sub

    Private Sub chk_KATAVEFASTH1_YGEIA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_KATAVEFASTH1_YGEIA.CheckedChanged
        ' Like the other checkbox handlers here, this fires on both check and uncheck, so the
        ' Load_ routine must handle either state.
        Load_KatavEfAsthPosa()
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------

    Private Sub chk_KATAVPERASTH1_YGEIA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_KATAVPERASTH1_YGEIA.CheckedChanged
        Load_KatavPerAsthPosa()
    End Sub

    Private Sub chk_KATAVEFMOA1_YGEIA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_KATAVEFMOA1_YGEIA.CheckedChanged
        Load_KatavEfMOAPosa()
    End Sub

    Private Sub chk_KATAVPERMOA1_YGEIA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_KATAVPERMOA1_YGEIA.CheckedChanged
        Load_KatavPerMOAPosa()
    End Sub

    Private Sub lvw_PYR_ASF_EKPTOS_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvw_PYR_ASF_EKPTOS.ItemCheck
        ' ItemCheck fires before the state changes, so e.NewValue, not the item's Checked
        ' property, gives the coming state. Checking only turns the item green and leaves; the
        ' lookup below runs on uncheck (red) and also on Indeterminate, which keeps the current
        ' colour.
        If e.NewValue = CheckState.Checked Then
            lvw_PYR_ASF_EKPTOS.Items(e.Index).ForeColor = Color.Green
            Exit Sub
        ElseIf e.NewValue = CheckState.Unchecked Then
            lvw_PYR_ASF_EKPTOS.Items(e.Index).ForeColor = Color.Red
        End If

        'veltios teliko tropos!!!!!!!!!!!!!!!
        Dim lcode As Short = CShort(CDec(lvw_PYR_ASF_EKPTOS.Items(e.Index).Text))
        Dim lYgiaklados As Integer = YGIAKLADOS
        Dim lsPosoAsf, lsPosoPrm As Decimal
        Dim lAsfAllowed, lPrmAllowed, lDedOrAgor As Boolean
        Dim lTimi_Type As String
        Dim lTypeFixedEpiv_Ait As String = ""
        Dim lMinAsf As Decimal = 0 'Perissotero
        Dim lMinPrem As Decimal = 0
        Dim lNoExInBasicConds As Boolean = False

        ' Of the values this call fills, only the minimum amounts reach the list; the locals above
        ' start at 0, so those columns show a formatted zero if nothing is set.
        Call DECODE_CORPORATE_TABLES.Find_EkptEpiv_Details(lcode, lYgiaklados, lAsfAllowed, lPrmAllowed, lDedOrAgor, lTimi_Type, lTypeFixedEpiv_Ait, lsPosoAsf, lsPosoPrm, lMinAsf, lMinPrem, lNoExInBasicConds)

        ' Column 2 takes lMinAsf and column 3 takes lMinPrem, formatted with different
        ' number_format arguments (2,7,1 and 0,10,1). Column 4 is blanked so that no earlier value
        ' stays on the unchecked row.
        lvw_PYR_ASF_EKPTOS.Items(e.Index).SubItems(2).Text = number_format(lMinAsf, 2, 7, 1)
        lvw_PYR_ASF_EKPTOS.Items(e.Index).SubItems(3).Text = number_format(lMinPrem, 0, 10, 1)
        lvw_PYR_ASF_EKPTOS.Items(e.Index).SubItems(4).Text = ""
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub lvw_PYR_ASF_EKPTOS_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvw_PYR_ASF_EKPTOS.Enter
        ' Entering the list selects its first row. The Count guard is needed because Items(0)
        ' throws on an empty list.
        If lvw_PYR_ASF_EKPTOS.Items.Count > 0 Then
            '20000105
            lvw_PYR_ASF_EKPTOS.Items(0).Selected = True
            '----
        End If
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub lvw_PYR_ASF_EPIVAR_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvw_PYR_ASF_EPIVAR.ItemCheck
        ' Same flow as the discount handler: checking only colours the item green, while
        ' unchecking colours it red and refreshes columns 2-4 from the corporate tables.
        If e.NewValue = CheckState.Checked Then
            lvw_PYR_ASF_EPIVAR.Items(e.Index).ForeColor = Color.Green
            Exit Sub
        ElseIf e.NewValue = CheckState.Unchecked Then
            lvw_PYR_ASF_EPIVAR.Items(e.Index).ForeColor = Color.Red
        End If

        'veltios teliko tropos!!!!!!!!!!!!!!!
        Dim lcode As Short = CShort(CDec(lvw_PYR_ASF_EPIVAR.Items(e.Index).Text))
        Dim lYgiaklados As Integer = YGIAKLADOS
        Dim lsPosoAsf, lsPosoPrm As Decimal
        Dim lAsfAllowed, lPrmAllowed, lDedOrAgor As Boolean
        Dim lTimi_Type As String
        Dim lTypeFixedEpiv_Ait As String = ""
        Dim lMinAsf As Decimal = 0 'Perissotero
        Dim lMinPrem As Decimal = 0
        Dim lNoExInBasicConds As Boolean = False

        Call DECODE_CORPORATE_TABLES.Find_EkptEpiv_Details(lcode, lYgiaklados, lAsfAllowed, lPrmAllowed, lDedOrAgor, lTimi_Type, lTypeFixedEpiv_Ait, lsPosoAsf, lsPosoPrm, lMinAsf, lMinPrem, lNoExInBasicConds)

        lvw_PYR_ASF_EPIVAR.Items(e.Index).SubItems(2).Text = number_format(lMinAsf, 2, 7, 1)
        lvw_PYR_ASF_EPIVAR.Items(e.Index).SubItems(3).Text = number_format(lMinPrem, 0, 10, 1)
        lvw_PYR_ASF_EPIVAR.Items(e.Index).SubItems(4).Text = ""
    End Sub
    '----------------------------------------------------------------------------------------------------------
    Private Sub lvw_PYR_ASF_EPIVAR_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvw_PYR_ASF_EPIVAR.Enter
        ' Selects the first row on entry, guarded against an empty list as in the discount list.
        If lvw_PYR_ASF_EPIVAR.Items.Count > 0 Then
            '20000105
            lvw_PYR_ASF_EPIVAR.Items(0).Selected = True
            '----
        End If
    End Sub
    '----------------------------------------------------------------------------------------------------------
    Private Function Validations_ForTimologisi() As Boolean
        'ΓΕΝΙΚΕΣ ΕΛΕΓΧΟΙ βάσει του Τύπου του Ασφαλίσματος
        'ΑΘΡΟΙΣΜΑ ΕΚΠΤΩΣΕΩΝ κλπ
        Dim lExOmadwn(), lEpivOmadwn() As Short
        ' Each array stays Nothing when its list has no checked items, and the duplicate-group
        ' checks below test for Nothing and are skipped in that case. Example: checked discounts
        ' with texts "3" and "7" give lExOmadwn = {3, 7}.
        If lvw_PYR_ASF_EKPTOS.CheckedItems.Count > 0 Then
            ReDim lExOmadwn(lvw_PYR_ASF_EKPTOS.CheckedItems.Count - 1)
            For lI As Integer = 0 To lvw_PYR_ASF_EKPTOS.CheckedItems.Count - 1
                lExOmadwn(lI) = CShort(CDec(lvw_PYR_ASF_EKPTOS.CheckedItems(lI).Text))
            Next lI
        End If
        If lvw_PYR_ASF_EPIVAR.CheckedItems.Count > 0 Then
            ReDim lEpivOmadwn(lvw_PYR_ASF_EPIVAR.CheckedItems.Count - 1)
            For lI As Integer = 0 To lvw_PYR_ASF_EPIVAR.CheckedItems.Count - 1
                lEpivOmadwn(lI) = CShort(CDec(lvw_PYR_ASF_EPIVAR.CheckedItems(lI).Text))
            Next lI
        End If

        'GENIKES EMPORIKES PARAMETROI
        If Not Validate_PYR_ASF_HM_AGOR() Then
            ' The result is set by assigning to the function name. The branches run in order, so a
            ' later check runs only when every earlier one has passed.
            Validations_ForTimologisi = False
        ElseIf Not Validate_APA() Then
            Validations_ForTimologisi = False
            'ELEGXOI
        ElseIf Not Validate_BRIVELIA_CUSTOM() Then
            '20000105 To Validate_BRIVELIA έγινε συνάρτηση για να
            '        λαμβάνει υπ'όψιν της τυχόν εμπορικούς ειδικούς κανόνες
            Validations_ForTimologisi = False
            '20000407 - 'ΕΛΕΓΧΟΙ ΓΙΑ ΟΜΟΕΙΔΕΙΣ ΕΚΠΤΩΣΕΙΣ ή ΕΠΙΒΑΡΥΝΣΕΙΣ
        ElseIf Not lExOmadwn Is Nothing AndAlso (EkpEpi_Omad_Has_Duplicates(lExOmadwn, YGIAKLADOS) = True) Then
            'ΥΠΑΡΧΟΥΝ ομοειδείς Εκπτώσεις
            MsgBox("Έχετε Συμπεριλάβει Εκπτώσεις που Ανήκουν στη Ίδια Ομάδα!", MsgBoxStyle.Critical, "ΟΜΟΕΙΔΕΙΣ ΕΚΠΤΩΣΕΙΣ")
            ' A discount set counts as invalid when EkpEpi_Omad_Has_Duplicates, given the codes
            ' and YGIAKLADOS, reports two codes in one group; the surcharge set below is checked
            ' the same way.
            Validations_ForTimologisi = False
        ElseIf Not lEpivOmadwn Is Nothing AndAlso (EkpEpi_Omad_Has_Duplicates(lEpivOmadwn, YGIAKLADOS) = True) Then
            'ΥΠΑΡΧΟΥΝ ομοειδείς Επιβαρύνσεις
            MsgBox("Έχετε Συμπεριλάβει Επιβαρύνσεις που Ανήκουν στη Ίδια Ομάδα!", MsgBoxStyle.Critical, "ΟΜΟΕΙΔΕΙΣ ΕΠΙΒΑΡΥΝΣΕΙΣ")
            Validations_ForTimologisi = False
        Else
            ' For any other My_ASFYSAE value, passing the general checks leads straight to True.
            If My_ASFYSAE = 1163 Then
                ' The cover in cmb_PROSAPOLEIS1_YGEIA may not be the only one chosen. The check
                ' fails when that combo is past index 0, every other listed cover combo is at
                ' index 0, and all three listed checkboxes are clear. The non-short-circuit And
                ' evaluates every operand.
                If cmb_PROSAPOLEIS1_YGEIA.SelectedIndex > 0 And cmbNOSOKOM1_YGEIA.SelectedIndex = 0 And _
                cmbEKSONOSOKOM1_YGEIA.SelectedIndex = 0 And cmbSOVARES1_YGEIA.SelectedIndex = 0 And _
                chk_EPIDOMNOS1_YGEIA.Checked = False And chk_EPIDOMXEIR1_YGEIA.Checked = False And _
                cmbPROS1_YGEIA.SelectedIndex = 0 And chk_PROSAPOLZWH1_YGEIA.Checked = False Then
                    MsgBox("Η Κάλυψη Απώλειας Εισοδήματος ΔΕΝ μπορεί να δοθεί μόνη της!", MsgBoxStyle.Critical, "ΛΑΘΟΣ ΕΠΙΛΟΓΗΣ ΚΑΛΥΨΕΩΝ")
                    Return False
                ElseIf chk_KATAVEFMOA1_YGEIA.Checked = True And chk_KATAVEFASTH1_YGEIA.Checked = False Then
                    MsgBox("Προσοχή! Η κάλυψη 'Εφάπαξ Καταβολή Κεφαλαίου Λόγω ΜΟΑ' " & vbCrLf & " δίδεται μόνο ΜΑΖΙ με την κάλυψη " & vbCrLf & "'Εφάπαξ Καταβολή Κεφαλαίου Λόγω Ασθένειας ή Ατυχήματος' !", MsgBoxStyle.Critical, "ΛΑΘΟΣ ΕΠΙΛΟΓΗΣ ΚΑΛΥΨΕΩΝ")
                    Return False
                ElseIf chk_KATAVEFMOA1_YGEIA.Checked = True And chk_KATAVEFASTH1_YGEIA.Checked = True AndAlso CDec(cmb_KATAVEFMOAKEFAL1_YGEIA.Text) > CDec(cmb_KATAVEFASTHKEFAL1_YGEIA.Text) Then
                    MsgBox("Προσοχή! Το Ασφ.Ποσό της κάλυψης 'Εφάπαξ Καταβολή Κεφαλαίου Λόγω ΜΟΑ' " & vbCrLf & " πρέπει να είναι ίσο ή μικρότερο του Ασφ.Ποσού της κάλυψης " & vbCrLf & "'Εφάπαξ Καταβολή Κεφαλαίου Λόγω Ασθένειας ή Ατυχήματος' !", MsgBoxStyle.Critical, "ΛΑΘΟΣ ΕΠΙΛΟΓΗΣ ΚΑΛΥΨΕΩΝ")
                    Return False
                ElseIf chk_KATAVEFMOA1_YGEIA_DED.Checked = True And chk_KATAVEFASTH1_YGEIA_DED.Checked = False Then
                    MsgBox("Προσοχή! Η κάλυψη 'Εφάπαξ Καταβολή Μειούμενου Κεφαλαίου Λόγω ΜΟΑ' " & vbCrLf & " δίδεται μόνο ΜΑΖΙ με την κάλυψη " & vbCrLf & "'Εφάπαξ Καταβολή Μειούμενου Κεφαλαίου Λόγω Ασθένειας ή Ατυχήματος' !", MsgBoxStyle.Critical, "ΛΑΘΟΣ ΕΠΙΛΟΓΗΣ ΚΑΛΥΨΕΩΝ")
                    Return False
                ElseIf chk_KATAVEFMOA1_YGEIA_DED.Checked = True And chk_KATAVEFASTH1_YGEIA_DED.Checked = True AndAlso CDec(txt_KATAVEFMOA1_YGEIA_DED_KEF.MyValue) > CDec(txt_KATAVEFASTH1_YGEIA_DED_KEF.MyValue) Then
                    MsgBox("Προσοχή! Το Ασφ.Ποσό της κάλυψης 'Εφάπαξ Καταβολή Μειούμενου Κεφαλαίου Λόγω ΜΟΑ' " & vbCrLf & " πρέπει να είναι ίσο ή μικρότερο του Ασφ.Ποσού της κάλυψης " & vbCrLf & "'Εφάπαξ Καταβολή Μειούμενου Κεφαλαίου Λόγω Ασθένειας ή Ατυχήματος' !", MsgBoxStyle.Critical, "ΛΑΘΟΣ ΕΠΙΛΟΓΗΣ ΚΑΛΥΨΕΩΝ")
                    Return False
                End If

                ' The age limit applies only when cmbKATAVKEF is at index 1 and the
                ' decreasing-capital checkbox is ticked. FindAsfHlikia derives the insured age
                ' lIetAsf from the purchase date text and p_hmenarks.
                If cmbKATAVKEF.SelectedIndex = 1 And chk_KATAVEFASTH1_YGEIA_DED.Checked = True Then
                    Dim lMH_IDIO_IETH As Short = 0
                    Dim lIetAsf, lSelic_Etos, lMinAsfEik As Short
                    Call FindAsfHlikia(CTOS(txt_PYR_ASF_HM_AGOR1_YGEIA.MyText), p_hmenarks, lIetAsf, lMinAsfEik, lSelic_Etos)
                    If lIetAsf > MaxEthKatavolwvDed Then
                        MsgBox("Προσοχή! Ή ηλικία του Ασφαλιζόμενου υπερβαίνει το όριο " & MaxEthKatavolwvDed.ToString.Trim & " έτη για τις Καταβολές Μειούμενου Κεφαλαίου !", MsgBoxStyle.Critical, "ΛΑΘΟΣ ΕΠΙΛΟΓΗΣ ΚΑΛΥΨΕΩΝ")
                        Return False
                    End If
                    ' The remaining years are MaxEthKatavolwvDed minus the age, and a result of 0
                    ' is raised to 1. Example: with a limit of 55 and an age of 40 this gives 15.
                    lMH_IDIO_IETH = MaxEthKatavolwvDed - lIetAsf
                    If lMH_IDIO_IETH = 0 Then lMH_IDIO_IETH = 1
                    If lMH_IDIO_IETH < 0 Then
                        MsgBox("Προσοχή! Μέγιστη διάρκεια καλύψεων μειούμενου κεφαλαίου για την ηλικία του Ασφαλιζόμενου είναι ή " & lMH_IDIO_IETH.ToString.Trim & " !", MsgBoxStyle.Critical, "ΛΑΘΟΣ ΕΠΙΛΟΓΗΣ ΚΑΛΥΨΕΩΝ")
                        Return False
                    ElseIf (lIetAsf + CDec(cmb_KATAV_YGEIA_DED_ETH.Text)) > 60 Then
                        MsgBox("-Προσοχή! Μέγιστη διάρκεια καλύψεων μειούμενου κεφαλαίου για την ηλικία του Ασφαλιζόμενου είναι ή " & lMH_IDIO_IETH.ToString.Trim & " !", MsgBoxStyle.Critical, "ΛΑΘΟΣ ΕΠΙΛΟΓΗΣ ΚΑΛΥΨΕΩΝ")
                        Return False

                    End If

                End If

            End If
            ' Reached only when no check in either chain has returned False.
            Return True
        End If

    End Function
    '--------------------------------------------------------------

End Class
