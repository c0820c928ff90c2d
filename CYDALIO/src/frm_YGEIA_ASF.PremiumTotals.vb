' Computes a health-insurance policy's premium totals on this form and resets the form for a new
' policy. Timologisi_OK walks a fixed list of covers. For each selected cover it clears the shared
' tmpTOTAL_* fields, calls Calculate_Asf with that cover's type code, and adds tmpTOTAL_OLIKA and
' tmpTOTAL_KATH into the gross and net labels. The labels themselves hold the running sums: their
' text is parsed back with CDec on every addition and formatted only at the end. When saving, a
' discount note is taken from the discount list and passed to SaveReportData, while init_details
' reloads the lookup lists, unticks every cover and clears the fields.
Imports System
Imports ADODB
Imports DIMENSIONS
Imports CALRARIA
Imports PERIBALLON
Imports PAGE_CONT
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command
Imports C1.Win.C1Input
Imports System.Windows.forms.Timer
Imports C1.Win.C1Report
Imports PARAMETERS
Imports FIXED_BUTTONS
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices

Partial Public Class frm_YGEIA_ASF
    Inherits System.Windows.Forms.UserControl

#Region "Constants Variables Structures"
#End Region

#Region "Variables"

#End Region

#Region "Functions-Methods"

    ''' <summary>
    ''' Returns True only when every selected cover calculates successfully. The first Calculate_Asf
    ''' that returns False zeroes both labels and leaves at once, so later covers are skipped and
    ''' Exit Function returns the function's default False. TimolApa picks either the main covers
    ''' (False) or the single APA cover (True), never both in one call. AsfCode and SaveData go
    ''' unchanged to each Calculate_Asf call.
    ''' </summary>
    Public Function Timologisi_OK(Optional ByVal AsfCode As Short = 0, Optional ByVal SaveData As Boolean = False, Optional ByVal TimolApa As Boolean = False) As Boolean
        ' Starts as False and only the main branch sets it to True up front, so in the APA branch
        ' it stays False unless the APA cover is ticked and its calculation succeeds.
        Dim rtrn As Boolean
        If Not TimolApa Then      'ΑΝ ΤΙΜΟΛΟΓΩ ΚΥΡΙΑ AΣΦΑΛΕΙΑ
            ' With no cover selected the main branch still returns True, with both totals at 0.
            rtrn = True
            ' Each successful cover adds to the current label text, so both labels must hold a
            ' number before the first CDec below.
            lbl_PYR_ASF_OXHM_OLIKA.Text = "0"
            lbl_PYR_ASF_OXHM_KATHARA.Text = "0"
            ' ΝΟΣΗΛΕΥΤΙΚΗ ΠΕΡΙΘΑΛΨΗ
            tmpTOTAL_KATH = 0
            ' Clearing every tmpTOTAL_* field before each cover keeps one cover's figures out of
            ' the next addition; the same reset precedes every cover below.
            tmpTOTAL_DIKEO = 0
            tmpTOTAL_FKE_DEKA = 0
            tmpTOTAL_FKE_EIKOSI = 0
            tmpTOTAL_FKE_DPENTE = 0
            tmpTOTAL_XARTO = 0
            tmpTOTAL_OLIKA = 0
            ' A combo-driven cover counts as selected only past index 0, which means nothing
            ' chosen.
            If cmbNOSOKOM1_YGEIA.SelectedIndex > 0 Then
                rtrn = Calculate_Asf(TypeNosokom, AsfCode, SaveData)
                If rtrn = False Then
                    lbl_PYR_ASF_OXHM_OLIKA.Text = "0"
                    lbl_PYR_ASF_OXHM_KATHARA.Text = "0"
                    Exit Function
                Else
                    ' Example: labels at "0", a cover leaving tmpTOTAL_OLIKA = 120.50 and
                    ' tmpTOTAL_KATH = 100 turns them into 120.50 and 100, and the next cover adds
                    ' onto those values.
                    lbl_PYR_ASF_OXHM_OLIKA.Text = CDec(lbl_PYR_ASF_OXHM_OLIKA.Text) + tmpTOTAL_OLIKA
                    lbl_PYR_ASF_OXHM_KATHARA.Text = CDec(lbl_PYR_ASF_OXHM_KATHARA.Text) + tmpTOTAL_KATH
                End If
            End If
            tmpTOTAL_KATH = 0
            tmpTOTAL_DIKEO = 0
            tmpTOTAL_FKE_DEKA = 0
            tmpTOTAL_FKE_EIKOSI = 0
            tmpTOTAL_FKE_DPENTE = 0
            tmpTOTAL_XARTO = 0
            tmpTOTAL_OLIKA = 0
            'ΕΞΩΤΥΠΗ ΔΑΠΑΝΗ ΤΩΝ ΓΙΑΤΡΩΝ, ΩΣΤΡΟΝ ΚΛΠ
            If cmbEKSONOSOKOM1_YGEIA.SelectedIndex > 0 Then
                ' Same reset, calculate and add pattern; the order of covers only decides which
                ' failure stops the run first.
                rtrn = Calculate_Asf(TypeEksoNosokom, AsfCode, SaveData)
                If rtrn = False Then
                    lbl_PYR_ASF_OXHM_OLIKA.Text = "0"
                    lbl_PYR_ASF_OXHM_KATHARA.Text = "0"
                    Exit Function
                Else
                    lbl_PYR_ASF_OXHM_OLIKA.Text = CDec(lbl_PYR_ASF_OXHM_OLIKA.Text) + tmpTOTAL_OLIKA
                    lbl_PYR_ASF_OXHM_KATHARA.Text = CDec(lbl_PYR_ASF_OXHM_KATHARA.Text) + tmpTOTAL_KATH
                End If
            End If
            tmpTOTAL_KATH = 0
            tmpTOTAL_DIKEO = 0
            tmpTOTAL_FKE_DEKA = 0
            tmpTOTAL_FKE_EIKOSI = 0
            tmpTOTAL_FKE_DPENTE = 0
            tmpTOTAL_XARTO = 0
            tmpTOTAL_OLIKA = 0
            'ΣΟΒΑΡΕΣ ΠΑΘΗΣΕΙΣ
            If cmbSOVARES1_YGEIA.SelectedIndex > 0 Then
                rtrn = Calculate_Asf(TypeSovares, AsfCode, SaveData)
                If rtrn = False Then
                    lbl_PYR_ASF_OXHM_OLIKA.Text = "0"
                    lbl_PYR_ASF_OXHM_KATHARA.Text = "0"
                    Exit Function
                Else
                    lbl_PYR_ASF_OXHM_OLIKA.Text = CDec(lbl_PYR_ASF_OXHM_OLIKA.Text) + tmpTOTAL_OLIKA
                    lbl_PYR_ASF_OXHM_KATHARA.Text = CDec(lbl_PYR_ASF_OXHM_KATHARA.Text) + tmpTOTAL_KATH
                End If
            End If
            tmpTOTAL_KATH = 0
            tmpTOTAL_DIKEO = 0
            tmpTOTAL_FKE_DEKA = 0
            tmpTOTAL_FKE_EIKOSI = 0
            tmpTOTAL_FKE_DPENTE = 0
            tmpTOTAL_XARTO = 0
            tmpTOTAL_OLIKA = 0
            ' Checkbox-driven covers count as selected when ticked, with no index check.
            If chk_EPIDOMNOS1_YGEIA.Checked = True Then
                rtrn = Calculate_Asf(TypeEpidomNos, AsfCode, SaveData)
                If rtrn = False Then
                    lbl_PYR_ASF_OXHM_OLIKA.Text = "0"
                    lbl_PYR_ASF_OXHM_KATHARA.Text = "0"
                    Exit Function
                Else
                    lbl_PYR_ASF_OXHM_OLIKA.Text = CDec(lbl_PYR_ASF_OXHM_OLIKA.Text) + tmpTOTAL_OLIKA
                    lbl_PYR_ASF_OXHM_KATHARA.Text = CDec(lbl_PYR_ASF_OXHM_KATHARA.Text) + tmpTOTAL_KATH
                End If
            End If
            tmpTOTAL_KATH = 0
            tmpTOTAL_DIKEO = 0
            tmpTOTAL_FKE_DEKA = 0
            tmpTOTAL_FKE_EIKOSI = 0
            tmpTOTAL_FKE_DPENTE = 0
            tmpTOTAL_XARTO = 0
            tmpTOTAL_OLIKA = 0
            If chk_EPIDOMXEIR1_YGEIA.Checked = True Then
                rtrn = Calculate_Asf(TypeEpidomXeir, AsfCode, SaveData)
                If rtrn = False Then
                    lbl_PYR_ASF_OXHM_OLIKA.Text = "0"
                    lbl_PYR_ASF_OXHM_KATHARA.Text = "0"
                    Exit Function
                Else
                    lbl_PYR_ASF_OXHM_OLIKA.Text = CDec(lbl_PYR_ASF_OXHM_OLIKA.Text) + tmpTOTAL_OLIKA
                    lbl_PYR_ASF_OXHM_KATHARA.Text = CDec(lbl_PYR_ASF_OXHM_KATHARA.Text) + tmpTOTAL_KATH
                End If
            End If
            tmpTOTAL_KATH = 0
            tmpTOTAL_DIKEO = 0
            tmpTOTAL_FKE_DEKA = 0
            tmpTOTAL_FKE_EIKOSI = 0
            tmpTOTAL_FKE_DPENTE = 0
            tmpTOTAL_XARTO = 0
            tmpTOTAL_OLIKA = 0
            ' ΠΡΟΣΩΠΙΚΗ ΣΥΜΜΕΤΟΧΗ ΤΩΝ ΑΣΦΑΛΙΖΟΜΕΝΩΝ ΤΟΥ Φ.Α.Ε. ΝΟΣΗΛΕΙΑ
            If cmbPROS1_YGEIA.SelectedIndex > 0 Then
                rtrn = Calculate_Asf(TypeProswpiko, AsfCode, SaveData)
                If rtrn = False Then
                    lbl_PYR_ASF_OXHM_OLIKA.Text = "0"
                    lbl_PYR_ASF_OXHM_KATHARA.Text = "0"
                    Exit Function
                Else
                    lbl_PYR_ASF_OXHM_OLIKA.Text = CDec(lbl_PYR_ASF_OXHM_OLIKA.Text) + tmpTOTAL_OLIKA
                    lbl_PYR_ASF_OXHM_KATHARA.Text = CDec(lbl_PYR_ASF_OXHM_KATHARA.Text) + tmpTOTAL_KATH
                End If
            End If
            tmpTOTAL_KATH = 0
            tmpTOTAL_DIKEO = 0
            tmpTOTAL_FKE_DEKA = 0
            tmpTOTAL_FKE_EIKOSI = 0
            tmpTOTAL_FKE_DPENTE = 0
            tmpTOTAL_XARTO = 0
            tmpTOTAL_OLIKA = 0
            'ΠΡΟΣΤΑΤΕΥΟΜΕΝΑ ΜΕΛΗ
            If chk_PROSAPOLZWH1_YGEIA.Checked = True Then
                rtrn = Calculate_Asf(TypeApolZwh, AsfCode, SaveData)
                If rtrn = False Then
                    lbl_PYR_ASF_OXHM_OLIKA.Text = "0"
                    lbl_PYR_ASF_OXHM_KATHARA.Text = "0"
                    Exit Function
                Else
                    lbl_PYR_ASF_OXHM_OLIKA.Text = CDec(lbl_PYR_ASF_OXHM_OLIKA.Text) + tmpTOTAL_OLIKA
                    lbl_PYR_ASF_OXHM_KATHARA.Text = CDec(lbl_PYR_ASF_OXHM_KATHARA.Text) + tmpTOTAL_KATH
                End If
            End If
            tmpTOTAL_KATH = 0
            tmpTOTAL_DIKEO = 0
            tmpTOTAL_FKE_DEKA = 0
            tmpTOTAL_FKE_EIKOSI = 0
            tmpTOTAL_FKE_DPENTE = 0
            tmpTOTAL_XARTO = 0
            tmpTOTAL_OLIKA = 0
            'ΠΡΟΣΤΑΤΕΥΟΜΕΝΑ ΑΤΟΜΑ
            If cmb_PROSAPOLEIS1_YGEIA.SelectedIndex > 0 Then
                rtrn = Calculate_Asf(TypeApolEis, AsfCode, SaveData)
                If rtrn = False Then
                    lbl_PYR_ASF_OXHM_OLIKA.Text = "0"
                    lbl_PYR_ASF_OXHM_KATHARA.Text = "0"
                    Exit Function
                Else
                    lbl_PYR_ASF_OXHM_OLIKA.Text = CDec(lbl_PYR_ASF_OXHM_OLIKA.Text) + tmpTOTAL_OLIKA
                    lbl_PYR_ASF_OXHM_KATHARA.Text = CDec(lbl_PYR_ASF_OXHM_KATHARA.Text) + tmpTOTAL_KATH
                End If
            End If
            tmpTOTAL_KATH = 0
            tmpTOTAL_DIKEO = 0
            tmpTOTAL_FKE_DEKA = 0
            tmpTOTAL_FKE_EIKOSI = 0
            tmpTOTAL_FKE_DPENTE = 0
            tmpTOTAL_XARTO = 0
            tmpTOTAL_OLIKA = 0
            'ΚΑΤΑΒΟΛΗ ΕΦΑΠΑΞ ΑΣΘΕΝΕΙΑΣ
            If chk_KATAVEFASTH1_YGEIA.Checked = True Then
                rtrn = Calculate_Asf(TypeKatEfAsth, AsfCode, SaveData)
                If rtrn = False Then
                    lbl_PYR_ASF_OXHM_OLIKA.Text = "0"
                    lbl_PYR_ASF_OXHM_KATHARA.Text = "0"
                    Exit Function
                Else
                    lbl_PYR_ASF_OXHM_OLIKA.Text = CDec(lbl_PYR_ASF_OXHM_OLIKA.Text) + tmpTOTAL_OLIKA
                    lbl_PYR_ASF_OXHM_KATHARA.Text = CDec(lbl_PYR_ASF_OXHM_KATHARA.Text) + tmpTOTAL_KATH
                End If
            End If
            tmpTOTAL_KATH = 0
            tmpTOTAL_DIKEO = 0
            tmpTOTAL_FKE_DEKA = 0
            tmpTOTAL_FKE_EIKOSI = 0
            tmpTOTAL_FKE_DPENTE = 0
            tmpTOTAL_XARTO = 0
            tmpTOTAL_OLIKA = 0
            'ΚΑΤΑΒΟΛΗ ΕΦΑΠΑΞ ΑΣΘΕΝΕΙΑΣ για ΔΕΔΟΥΛΕΥΜΕΝΟΥΣ
            If chk_KATAVEFASTH1_YGEIA_DED.Checked = True Then
                ' Passes the same TypeKatEfAsth code as the plain lump-sum sickness cover above,
                ' so with both boxes ticked Calculate_Asf runs twice with the same arguments and
                ' both results are added.
                rtrn = Calculate_Asf(TypeKatEfAsth, AsfCode, SaveData)
                If rtrn = False Then
                    lbl_PYR_ASF_OXHM_OLIKA.Text = "0"
                    lbl_PYR_ASF_OXHM_KATHARA.Text = "0"
                    Exit Function
                Else
                    lbl_PYR_ASF_OXHM_OLIKA.Text = CDec(lbl_PYR_ASF_OXHM_OLIKA.Text) + tmpTOTAL_OLIKA
                    lbl_PYR_ASF_OXHM_KATHARA.Text = CDec(lbl_PYR_ASF_OXHM_KATHARA.Text) + tmpTOTAL_KATH
                End If
            End If
            tmpTOTAL_KATH = 0
            tmpTOTAL_DIKEO = 0
            tmpTOTAL_FKE_DEKA = 0
            tmpTOTAL_FKE_EIKOSI = 0
            tmpTOTAL_FKE_DPENTE = 0
            tmpTOTAL_XARTO = 0
            tmpTOTAL_OLIKA = 0
            'ΚΑΤΑΒΟΛΗ ΕΦΑΠΑΞ ΠΕΡΙΘΑΛΨΗ ΑΣΘΕΝΕΙΑΣ
            If chk_KATAVPERASTH1_YGEIA.Checked = True Then
                rtrn = Calculate_Asf(TypeKatPerAsth, AsfCode, SaveData)
                If rtrn = False Then
                    lbl_PYR_ASF_OXHM_OLIKA.Text = "0"
                    lbl_PYR_ASF_OXHM_KATHARA.Text = "0"
                    Exit Function
                Else
                    lbl_PYR_ASF_OXHM_OLIKA.Text = CDec(lbl_PYR_ASF_OXHM_OLIKA.Text) + tmpTOTAL_OLIKA
                    lbl_PYR_ASF_OXHM_KATHARA.Text = CDec(lbl_PYR_ASF_OXHM_KATHARA.Text) + tmpTOTAL_KATH
                End If
            End If
            tmpTOTAL_KATH = 0
            tmpTOTAL_DIKEO = 0
            tmpTOTAL_FKE_DEKA = 0
            tmpTOTAL_FKE_EIKOSI = 0
            tmpTOTAL_FKE_DPENTE = 0
            tmpTOTAL_XARTO = 0
            tmpTOTAL_OLIKA = 0
            'ΚΑΤΑΒΟΛΗ ΕΦΑΠΑΞ ΜΕΙΟΝΕΚΤΟΥΝΤΩΝ ΟΜΑΔΩΝ ΑΣΘ.
            If chk_KATAVEFMOA1_YGEIA.Checked = True Then
                rtrn = Calculate_Asf(TypeKatEfMOA, AsfCode, SaveData)
                If rtrn = False Then
                    lbl_PYR_ASF_OXHM_OLIKA.Text = "0"
                    lbl_PYR_ASF_OXHM_KATHARA.Text = "0"
                    Exit Function
                Else
                    lbl_PYR_ASF_OXHM_OLIKA.Text = CDec(lbl_PYR_ASF_OXHM_OLIKA.Text) + tmpTOTAL_OLIKA
                    lbl_PYR_ASF_OXHM_KATHARA.Text = CDec(lbl_PYR_ASF_OXHM_KATHARA.Text) + tmpTOTAL_KATH
                End If
            End If
            tmpTOTAL_KATH = 0
            tmpTOTAL_DIKEO = 0
            tmpTOTAL_FKE_DEKA = 0
            tmpTOTAL_FKE_EIKOSI = 0
            tmpTOTAL_FKE_DPENTE = 0
            tmpTOTAL_XARTO = 0
            tmpTOTAL_OLIKA = 0
            'ΚΑΤΑΒΟΛΗ ΕΦΑΠΑΞ ΜΕΙΟΝΕΚΤΟΥΝΤΩΝ ΟΜΑΔΩΝ ΑΣΘ για ΔΕΔΟΥΛΕΥΜΕΝΟΥΣ
            If chk_KATAVEFMOA1_YGEIA_DED.Checked = True Then
                ' Reuses TypeKatEfMOA like the cover above; with both boxes ticked both runs are
                ' added to the totals.
                rtrn = Calculate_Asf(TypeKatEfMOA, AsfCode, SaveData)
                If rtrn = False Then
                    lbl_PYR_ASF_OXHM_OLIKA.Text = "0"
                    lbl_PYR_ASF_OXHM_KATHARA.Text = "0"
                    Exit Function
                Else
                    lbl_PYR_ASF_OXHM_OLIKA.Text = CDec(lbl_PYR_ASF_OXHM_OLIKA.Text) + tmpTOTAL_OLIKA
                    lbl_PYR_ASF_OXHM_KATHARA.Text = CDec(lbl_PYR_ASF_OXHM_KATHARA.Text) + tmpTOTAL_KATH
                End If
            End If
            tmpTOTAL_KATH = 0
            tmpTOTAL_DIKEO = 0
            tmpTOTAL_FKE_DEKA = 0
            tmpTOTAL_FKE_EIKOSI = 0
            tmpTOTAL_FKE_DPENTE = 0
            tmpTOTAL_XARTO = 0
            tmpTOTAL_OLIKA = 0
            'ΚΑΤΑΒΟΛΗ ΕΦΑΠΑΞ ΜΕΙΟΝΕΚΤΟΥΝΤΩΝ ΟΜΑΔΩΝ ΑΣΘ
            If chk_KATAVPERMOA1_YGEIA.Checked = True Then
                rtrn = Calculate_Asf(TypeKatPerMOA, AsfCode, SaveData)
                If rtrn = False Then
                    lbl_PYR_ASF_OXHM_OLIKA.Text = "0"
                    lbl_PYR_ASF_OXHM_KATHARA.Text = "0"
                    Exit Function
                Else
                    lbl_PYR_ASF_OXHM_OLIKA.Text = CDec(lbl_PYR_ASF_OXHM_OLIKA.Text) + tmpTOTAL_OLIKA
                    lbl_PYR_ASF_OXHM_KATHARA.Text = CDec(lbl_PYR_ASF_OXHM_KATHARA.Text) + tmpTOTAL_KATH
                End If
            End If
        End If

        ' Cleared on every call; only a successful APA calculation fills it, from p_kefal_APA.
        lbl_APA_SYM_KEF.Text = ""
        ' The labels are not reset to "0" in this branch, so the APA totals are added to whatever
        ' they already show, such as the main covers' totals from an earlier call. CDec of an
        ' empty label would throw, so the labels need a number before this branch runs.
        If TimolApa = True Then
            ' ΑΠΟΖΗΜΙΩΣΗ ΟΛΩΝ ΤΩΝ ΤΡΕΧΟΝΤΩΝ ΕΚΚΡΕΜΩΝ ΠΑΡΟΧΩΝ
            '---------------------------------------------------
            tmpTOTAL_KATH = 0
            tmpTOTAL_DIKEO = 0
            tmpTOTAL_FKE_DEKA = 0
            tmpTOTAL_FKE_EIKOSI = 0
            tmpTOTAL_FKE_DPENTE = 0
            tmpTOTAL_XARTO = 0
            tmpTOTAL_OLIKA = 0
            If chk_APA1_YGEIA.Checked = True Then
                rtrn = Calculate_Asf(TypeAPA, AsfCode, SaveData)
                If rtrn = False Then
                    lbl_PYR_ASF_OXHM_OLIKA.Text = "0"
                    lbl_PYR_ASF_OXHM_KATHARA.Text = "0"
                    Exit Function
                Else
                    lbl_PYR_ASF_OXHM_OLIKA.Text = CDec(lbl_PYR_ASF_OXHM_OLIKA.Text) + tmpTOTAL_OLIKA
                    lbl_PYR_ASF_OXHM_KATHARA.Text = CDec(lbl_PYR_ASF_OXHM_KATHARA.Text) + tmpTOTAL_KATH
                    lbl_APA_SYM_KEF.Text = p_kefal_APA
                End If
            End If
            ' Formatting comes only after all additions, because each addition parses the label
            ' text with CDec; the gross label uses YGIAKLADOS + 3 as the third argument and the
            ' net label YGIAKLADOS.
            lbl_PYR_ASF_OXHM_OLIKA.Text = number_format(CDec(lbl_PYR_ASF_OXHM_OLIKA.Text), 2, YGIAKLADOS + 3, 1)
            lbl_PYR_ASF_OXHM_KATHARA.Text = number_format(CDec(lbl_PYR_ASF_OXHM_KATHARA.Text), 2, YGIAKLADOS, 1)
        Else
            ' Reached only after every selected main cover succeeded; a failure exits earlier and
            ' leaves the labels at an unformatted "0".
            lbl_PYR_ASF_OXHM_OLIKA.Text = number_format(CDec(lbl_PYR_ASF_OXHM_OLIKA.Text), 2, YGIAKLADOS + 3, 1)
            lbl_PYR_ASF_OXHM_KATHARA.Text = number_format(CDec(lbl_PYR_ASF_OXHM_KATHARA.Text), 2, YGIAKLADOS, 1)
            ' ____________ΕΚΤΥΠΩΣΗ ΕΠΙΜΕΛΕΙΑΣ ΚΑΤΑΣΤΑΣΕΩΝ ΤΟΥ ΓΑΣ____________________________________
            If SaveData Then
                '----ΕΚΠΤΩΣΗ ΑΠΟ ΑΡΧΙΚΗ ΑΝΑΓΝΩΡΙΣΗ 
                Dim k_ekpt As String = ""
                Dim aa As Short

                ' A conversion error on any row is caught and leaves the note empty, so the save
                ' still goes ahead without a discount note.
                Try
                    For aa = 0 To lvw_PYR_ASF_EKPTOS.Items.Count - 1
                        ' Takes the first checked row whose first column is 3 and whose third
                        ' column passes the truth test, for example 10 passes and 0 fails. VB's
                        ' And evaluates all three parts, so a non-numeric third column on any
                        ' earlier row throws even when that row is unchecked. Example: row "3",
                        ' checked, third column "10" gives "ΙΣΧΥΕΙ ΕΚΠΤΩΣΗ 10% ΠΡΟΣΤΑΤΕΥΟΜΕΝΟΥ
                        ' ΜΕΛΟΥΣ " and the loop stops.
                        If CDec(lvw_PYR_ASF_EKPTOS.Items(aa).SubItems(0).Text) = 3 And lvw_PYR_ASF_EKPTOS.Items(aa).Checked = True And CDec(lvw_PYR_ASF_EKPTOS.Items(aa).SubItems(2).Text) Then
                            k_ekpt = "ΙΣΧΥΕΙ ΕΚΠΤΩΣΗ " & lvw_PYR_ASF_EKPTOS.Items(aa).SubItems(2).Text & "% ΠΡΟΣΤΑΤΕΥΟΜΕΝΟΥ ΜΕΛΟΥΣ "
                            Exit For
                        End If
                        ' Same test for code 7. Because of Exit For, at most one note is produced:
                        ' whichever qualifying row, code 3 or 7, comes first.
                        If CDec(lvw_PYR_ASF_EKPTOS.Items(aa).SubItems(0).Text) = 7 And lvw_PYR_ASF_EKPTOS.Items(aa).Checked = True And CDec(lvw_PYR_ASF_EKPTOS.Items(aa).SubItems(2).Text) Then
                            k_ekpt = "ΙΣΧΥΕΙ ΕΚΠΤΩΣΗ " & lvw_PYR_ASF_EKPTOS.Items(aa).SubItems(2).Text & "% ΛΟΓΩ ΠΛΗΘΟΥΣ ΑΣΦΑΛΙΖΟΜΕΝΩΝ "
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                    k_ekpt = ""
                End Try
                ' Runs only in the main branch when saving and after every cover succeeded; the
                ' note is empty when no row qualifies.
                SaveReportData(AsfCode, 0, k_ekpt)
            End If
        End If
        ' In the main branch this is True; in the APA branch it is the APA calculation's outcome,
        ' or False when the APA box is not ticked.
        Return rtrn
    End Function
    ''' <summary>
    ''' Prepares the form for a new policy; AsfAA is passed only to Load_Nosokom. The two combos are
    ''' set to 0 before the Load_* calls run.
    ''' </summary>
    Sub init_details(ByVal AsfAA As Short)

        ' Whether the cover combos filled by the loaders below start at index 0, which
        ' Timologisi_OK treats as not selected, depends on those loaders.
        cmb_PYR_ASF_PLASTO1_YGEIA.SelectedIndex = 0
        cmb_PYR_ASF_PIOTKATAS.SelectedIndex = 0

        Load_KatKin()
        Load_KatEpik()
        Load_EidKatas()
        Load_Ekptoseis()
        Load_Epivarinseis()
        Load_Praktores()
        Load_Nosokom(AsfAA)
        Load_EksoNosokom()
        Load_Sovares()
        Load_Proswpiko()
        Load_ApolEis()

        ' chk_KATAVEFASTH1_YGEIA_DED and chk_KATAVEFMOA1_YGEIA_DED are unticked here as well.
        chk_KATAVEFASTH1_YGEIA_DED.Checked = False
        chk_KATAVEFMOA1_YGEIA_DED.Checked = False
        ' With every cover box unticked, Timologisi_OK skips these covers until the user ticks
        ' them again.
        chk_EPIDOMNOS1_YGEIA.Checked = False
        chk_EPIDOMXEIR1_YGEIA.Checked = False
        chk_PROSAPOLZWH1_YGEIA.Checked = False
        chk_KATAVEFASTH1_YGEIA.Checked = False
        chk_KATAVPERASTH1_YGEIA.Checked = False
        chk_KATAVEFMOA1_YGEIA.Checked = False
        chk_KATAVPERMOA1_YGEIA.Checked = False
        chk_APA1_YGEIA.Checked = False
        txt_ASF_EPONOM1.MyText = ""

        ' Left empty rather than "0". The main branch of Timologisi_OK writes "0" before summing,
        ' but the APA branch adds to the existing text without resetting it.
        lbl_PYR_ASF_OXHM_OLIKA.Text = ""
        lbl_PYR_ASF_OXHM_KATHARA.Text = ""

        ' Returns the user to the basic tab for the new entry.
        tabMASTER.SelectedTab = tab_PYR_ASF_BAS

        txt_ASF_EPON.MyText = ""
        txt_ASF_ONOM.MyText = ""
        txt_ASF_ODOS.MyText = ""
        txt_ASF_ODARI.MyText = ""
        txt_ASF_POLIS.MyText = ""
        txt_ASF_PERIOX.MyText = ""
        txt_ASF_TAXKO.MyText = ""
        txt_ASF_AFM.MyText = ""
        txt_ASF_ADT.MyText = ""
        txt_ASF_DOY_ONOM.MyText = ""
        txt_ASF_THLEF.MyText = ""
        ' The purchase date is reset to the all-zero placeholder pattern instead of being left
        ' empty.
        txt_PYR_ASF_HM_AGOR1_YGEIA.MyText = "00/00/0000"

        cmbKATAVKEF.SelectedIndex = 0

    End Sub
#End Region



End Class
