' Recomputes cover capitals and checks the form's entries before pricing. Toggling chk_NO_ETH
' reruns Calculate_Kefalaia, which combines the five value fields with per-cover data looked up by
' cover code and writes each capital into column 4 of the covers list. Validations_ForTimologisi
' later reads that column along with the checked covers, discounts, surcharges and dates, and
' stops at the first failed check with a message and a False result. Changing
' cmb_PYR_ASF_KATHG_KIN refreshes its tooltip and, when PROT_COMMON.My_ASFYSAE is 1163, calls
' InitAytomKalyps; that same case adds its own value and duration limits to validation.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frm_PYRSYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any toggle recomputes every capital. Calculate_Kefalaia never reads this checkbox, but
    ''' Validations_ForTimologisi does, for packages that demand it.
    ''' </summary>
    Private Sub chk_NO_ETH_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chk_NO_ETH.CheckedChanged
        Calculate_Kefalaia()
    End Sub

    ''' <summary>
    ''' Sets the capital (column 4) of every checked cover from the values entered, by the rule the
    ''' package fill uses: covers of type K or N take the sum of the five values, type P the per-value
    ''' field, each times SKA_KEFPOS % when that is set, kept within SKA_MINKEF..SKA_MAXKEF (a zero
    ''' limit is no limit). A cover of a package with its own PYRSPAB_KEF, or with one fixed capital
    ''' (SKA_AUTKEF = SKA_MINKEF = SKA_MAXKEF), keeps that. Other types are left as they are.
    ''' </summary>
    Private Sub Calculate_Kefalaia()
        ' Example: values 100000, 20000, 0, 5000 and 0 give Synolo 125000, which every K or N
        ' cover starts from.
        Dim Synolo As Decimal = txt_PYR_ASF_COMM_VALUE.MyValue + txt_PYR_ASF_MAIN_ENG_AKSIA.MyValue + txt_PYR_ASF_LEMB_AKSIA.MyValue + txt_PYR_ASF_EKSOPL_AKSIA.MyValue + txt_PYR_ASF_PRANT_AKSIA.MyValue
        Dim c As Short

        For c = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
            If lvw_PYR_ASF_KALYPS.Items.Item(c).Checked Then
                ' The code in the first column is parsed as Decimal, then narrowed to Short, so a
                ' non-numeric or out-of-range code throws.
                Dim Kal_Code As Short = CShort(CDec(lvw_PYR_ASF_KALYPS.Items.Item(c).Text))
                Dim MinKef, MaxKef, AutKef, Paket_Kef As Long
                Dim KtirPer As String = ""
                Dim KefPos, Aksia As Decimal

                ' The cover's limits, its criterion letter and its percentage come back through
                ' these named arguments.
                DECODE_EKDOSH.Find_PyrKalypsh_Details(DIAFKLADOS, Kal_Code, KAL_MINKEF:=MinKef, KAL_MAXKEF:=MaxKef, KAL_AUTKEF:=AutKef, KAL_KTIRPER:=KtirPer, KAL_KEFPOS:=KefPos)
                ' Column 10 holds the package code, and a blank there means the cover was not
                ' added by a package.
                If VB.Trim(lvw_PYR_ASF_KALYPS.Items.Item(c).SubItems(10).Text) <> "" Then
                    PYR_TIMOL_ASSIST.Find_PyrPaketa_Kalypsh_Details(DIAFKLADOS, CShort(CDec(VB.Trim(lvw_PYR_ASF_KALYPS.Items.Item(c).SubItems(10).Text))), Kal_Code, Paket_Autkef:=Paket_Kef)
                End If

                If KtirPer = "K" Or KtirPer = "N" Then
                    Aksia = Synolo
                ElseIf KtirPer = "P" Then
                    Aksia = txt_PYR_ASF_PER_COMM_VALUE.MyValue
                Else
                    ' Covers with any other criterion skip the rest of the loop, so their column 4
                    ' keeps whatever it already shows.
                    Continue For
                End If
                ' The percentage is applied before the limits. Example: 125000 at 50 becomes
                ' 62500.
                If KefPos <> 0 Then Aksia = Aksia * KefPos / 100

                ' Only the first matching branch applies, so a package capital or fixed capital
                ' overrides the limits, and at most one bound is enforced. Continuing the example,
                ' MinKef 70000 raises 62500 to 70000.
                If Paket_Kef <> 0 Then
                    Aksia = Paket_Kef
                ElseIf AutKef <> 0 And AutKef = MinKef And AutKef = MaxKef Then
                    Aksia = AutKef
                ElseIf MinKef <> 0 And Aksia < MinKef Then
                    Aksia = MinKef
                ElseIf MaxKef <> 0 And Aksia > MaxKef Then
                    Aksia = MaxKef
                End If
                ' CLng rounds to a whole number (halves go to the even neighbour) before
                ' formatting, so column 4 never shows decimals.
                lvw_PYR_ASF_KALYPS.Items.Item(c).SubItems(4).Text = NUMERIC_FUNCTIONS.number_format(CLng(Aksia), 0, 14, 1)
            End If
        Next c
    End Sub

    Private Sub cmb_PYR_ASF_KATHG_KIN_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmb_PYR_ASF_KATHG_KIN.SelectedIndexChanged
        Try
            ' The tooltip shows at most 50 characters of the trimmed item text. The empty Catch
            ' swallows the error raised when nothing is selected (SelectedIndex -1).
            ToolTip1.SetToolTip(cmb_PYR_ASF_KATHG_KIN, VB.Mid(VB.Trim(VB.Mid(cmb_PYR_ASF_KATHG_KIN.Items.Item(cmb_PYR_ASF_KATHG_KIN.SelectedIndex), 1, 150)), 1, 50))
        Catch
        End Try

        ' Only in the 1163 case does a category change rebuild the automatic covers.
        If PROT_COMMON.My_ASFYSAE = 1163 Then
            InitAytomKalyps()
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when every check passes. The checks run in a fixed order, each failing one
    ''' shows its own message and returns False, so later checks can rely on earlier ones, such as
    ''' at least one cover being checked.
    ''' </summary>
    Private Function Validations_ForTimologisi() As Boolean

        Dim exw_pakcodes() As Short
        Dim eps_pakcodes() As Short
        Dim cep_pakcodes() As Short
        Dim i, j, c, m As Short
        Dim msg As String
        Dim ths_timinf As Boolean
        Dim k As Short

        j = 0
        c = 0

        msg = ""
        ths_timinf = False

        If lvw_PYR_ASF_KALYPS.Items.Count = 0 Then
            MsgBox("ΑΝΥΠΑΡΚΤΕΣ ΚΑΛΥΨΕΙΣ! ", MsgBoxStyle.OkOnly, "ΑΝΥΠΑΡΚΤΕΣ ΚΑΛΥΨΕΙΣ")
            Validations_ForTimologisi = False
            Exit Function
        End If

        If lvw_PYR_ASF_KALYPS.CheckedItems.Count = 0 Then
            MsgBox("ΜΑΛΛΟΝ ΞΕΧΑΣΑΤΕ ΤΙΣ ΚΑΛΥΨΕΙΣ! ", MsgBoxStyle.OkOnly, "ΜΗ ΕΠΙΛΕΓΜΕΝΕΣ ΚΑΛΥΨΕΙΣ")
            Validations_ForTimologisi = False
            Exit Function
        End If

        If Validate_PYR_ASF_HM_ENARKS() = False Then
            Validations_ForTimologisi = False
            Exit Function
        End If
        '10/05/06
        If cmb_PYR_ASF_PAKETO.SelectedIndex = 0 Then
            ' Index 0 of the package list is taken as no program chosen.
            MsgBox("ΕΠΙΛΕΞΤΕ ΕΠΙΘΥΜΗΤΟ ΠΡΟΓΡΑΜΜΑ ΑΣΦΑΛΙΣΗΣ! ", MsgBoxStyle.OkOnly, "ΠΡΟΓΡΑΜΜΑ ΑΣΦΑΛΙΣΗΣ")
            Validations_ForTimologisi = False
            Exit Function
        End If


        i = 0

        For c = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
            If lvw_PYR_ASF_KALYPS.Items.Item(c).Checked Then
                '06.02.2002 
                If VB.Trim(lvw_PYR_ASF_KALYPS.Items.Item(c).SubItems(4).Text) = "" Then
                    MsgBox("Η Κάλυψη " & lvw_PYR_ASF_KALYPS.Items.Item(c).SubItems(1).Text & " δεν έχει κεφάλαιο!", MsgBoxStyle.OkOnly, "ΚΕΦΑΛΑΙΟ ΚΑΛΥΨΗΣ")
                    Validations_ForTimologisi = False
                    Exit Function
                End If

                ' The blank test just above must come first, because CDec throws on an empty
                ' string. A capital that parses to 0 is rejected with the same message.
                If CDec(lvw_PYR_ASF_KALYPS.Items.Item(c).SubItems(4).Text) = 0 Then
                    MsgBox("Η Κάλυψη " & lvw_PYR_ASF_KALYPS.Items.Item(c).SubItems(1).Text & " δεν έχει κεφάλαιο!", MsgBoxStyle.OkOnly, "ΚΕΦΑΛΑΙΟ ΚΑΛΥΨΗΣ")
                    Validations_ForTimologisi = False
                    Exit Function
                End If

                'Αν η Κάλυψη προστίθεται μόνο με πακέτο θα εμφανίσει το κατάλληλο μύνημα λάθους
                If PROT_DECODE.PyrKalypshOnlyInPaket(DIAFKLADOS, CDec(lvw_PYR_ASF_KALYPS.Items.Item(c).Text)) And VB.Trim(lvw_PYR_ASF_KALYPS.Items.Item(c).SubItems(10).Text) = "" Then
                    MsgBox("Η Κάλυψη " & lvw_PYR_ASF_KALYPS.Items.Item(c).SubItems(1).Text & " συμπεριλαμβάνεται μόνο με Πακέτο!", MsgBoxStyle.OkOnly, "ΚΑΛΥΨΗ ΜΟΝΟ ΣΕ ΠΑΚΕΤΟ")
                    Validations_ForTimologisi = False
                    Exit Function
                End If

                ' The array grows by one for each checked cover. Since at least one cover is known
                ' to be checked here, it is never Nothing after the loop.
                ReDim Preserve exw_pakcodes(i)
                exw_pakcodes(i) = CDec(lvw_PYR_ASF_KALYPS.Items.Item(c).Text)


                i = i + 1
            End If

        Next c

        If Not exw_pakcodes Is Nothing Then
            ' A single call checks the collected cover codes together for two codes from the same
            ' group.
            If DECODE_EKDOSH.Pyr_Kal_Omad_Has_Duplicates(18, exw_pakcodes) Then
                MsgBox("Έχετε Συμπεριλάβει Καλύψεις που Ανήκουν στη Ίδια Ομάδα!", MsgBoxStyle.OkOnly, "ΟΜΟΕΙΔΕΙΣ ΚΑΛΥΨΕΙΣ")
                Validations_ForTimologisi = False
                Exit Function
            End If
        End If

        ' The checked discounts and surcharges are gathered the same way, by their codes; each
        ' array stays Nothing when nothing of its list is checked.
        For c = 0 To lvw_PYR_ASF_EKPTOS.Items.Count - 1
            If lvw_PYR_ASF_EKPTOS.Items.Item(c).Checked Then
                ReDim Preserve eps_pakcodes(j)
                eps_pakcodes(j) = CDec(lvw_PYR_ASF_EKPTOS.Items.Item(c).Text)
                j = j + 1
            End If
        Next c

        For c = 0 To lvw_PYR_ASF_EPIVAR.Items.Count - 1
            If lvw_PYR_ASF_EPIVAR.Items.Item(c).Checked Then
                ReDim Preserve cep_pakcodes(m)
                cep_pakcodes(m) = CDec(lvw_PYR_ASF_EPIVAR.Items.Item(c).Text)
                m = m + 1
            End If
        Next c

        If Not eps_pakcodes Is Nothing Then

            ' Unlike the cover check, this call takes the codes first and 18 second. Discounts and
            ' surcharges are checked separately, so one of each from the same group is not
            ' flagged.
            If DECODE_EKDOSH.EkpEpi_Omad_Has_Duplicates(eps_pakcodes, 18) Then
                MsgBox("Έχετε Συμπεριλάβει Εκπτώσεις που Ανήκουν στη Ίδια Ομάδα!", MsgBoxStyle.OkOnly, "ΟΜΟΕΙΔΕΙΣ ΕΚΠΤΩΣΕΙΣ")
                Validations_ForTimologisi = False
                Exit Function
            End If

        End If

        If Not cep_pakcodes Is Nothing Then

            If DECODE_EKDOSH.EkpEpi_Omad_Has_Duplicates(cep_pakcodes, 18) Then
                MsgBox("Έχετε Συμπεριλάβει Επιβαρύνσεις που Ανήκουν στη Ίδια Ομάδα!", MsgBoxStyle.OkOnly, "ΟΜΟΕΙΔΕΙΣ ΕΠΙΒΑΡΥΝΣΕΙΣ")
                Validations_ForTimologisi = False
                Exit Function
            End If

        End If

        If chk_AUT_YPOL.Checked = True AndAlso chk_PYR_ASF_PAKETO.Checked = True Then
            ' The package code is read from characters 205 to 209 of the selected combo item's
            ' text.
            If DECODE_EKDOSH.Paketo_No_Eth_Palaio(18, CDec(VB.Trim(VB.Mid(cmb_PYR_ASF_PAKETO.Items.Item(cmb_PYR_ASF_PAKETO.SelectedIndex), 205, 5)))) = True And chk_NO_ETH.Checked = False Then
                MsgBox("Ο Υπολογισμός Κεφαλαίων Πρέπει να γίνει Χωρίς 'Ετη Παλαιότητας για το Συγκεκριμένο Πακέτο!", MsgBoxStyle.OkOnly, "ΕΤΗ ΠΑΛΑΙΟΤΗΤΟΣ")
                Validations_ForTimologisi = False
                Exit Function
            End If
        End If

        ' The end date is validated only after the start date, package and selections have passed.
        If Validate_PYR_ASF_HM_LHKS_ERG() = False Then
            Validations_ForTimologisi = False
            Exit Function
        End If

        ' The 1163 case requires a positive contract value, then checks the total value, the
        ' duration and the owner's-structures share, in that order.
        If PROT_COMMON.My_ASFYSAE = 1163 Then
            If txt_PYR_ASF_COMM_VALUE.MyValue <= 0 Then
                Windows.Forms.MessageBox.Show("Πρέπει να καταχωρήσετε Εργολαβικές Αξίες Σύμβασης !", "ΥΠΟΧΡΕΩΤΙΚΗ ΚΑΤΑΧΩΡΗΣΗ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Validations_ForTimologisi = False
                Exit Function
            End If
            ' Example: 900000 + 100000 + 0 + 0 + 1 = 1000001 fails, while exactly 1000000 passes.
            If txt_PYR_ASF_COMM_VALUE.MyValue + txt_PYR_ASF_MAIN_ENG_AKSIA.MyValue + txt_PYR_ASF_LEMB_AKSIA.MyValue + txt_PYR_ASF_EKSOPL_AKSIA.MyValue + txt_PYR_ASF_PRANT_AKSIA.MyValue > 1000000 Then
                Windows.Forms.MessageBox.Show("ΓΙΑ ΣΥΝΟΛΙΚΕΣ ΑΞΙΕΣ ΑΝΩ ΤΟΥ 1.000.000 ΠΑΡΑΚΑΛΩ ΕΠΙΚΟΙΝΩΝΗΣΤΕ ΜΕ ΤΗΝ ΕΤΑΙΡΙΑ! ", "ΟΡΙΟ ΑΠΟΔΟΧΗΣ ΚΙΝΔΥΝΟΥ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Validations_ForTimologisi = False
                Exit Function
            End If
            ' The duration is the month difference between the start date and the end date, and 25
            ' months or more is refused.
            If DATE_FUNCTIONS.Date_Diff_With_Month(DATE_FUNCTIONS.CTOS(txt_PYR_ASF_HM_ENARKS.MyText), DATE_FUNCTIONS.CTOS(txt_PYR_ASF_HM_LHKS_ERG.MyText)) > 24 Then
                Windows.Forms.MessageBox.Show("Για τιμολόγηση έργων διάρκειας άνω των 24 μηνών (συμπεριλαμβανομένης τυχόν περιόδου καλύψεων συντήρησης &/ή δοκιμαστικής λειτουργίας) παρακαλούμε επικοινωνήστε με την Εταιρία! ", "ΟΡΙΟ ΑΠΟΔΟΧΗΣ ΚΙΝΔΥΝΟΥ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Validations_ForTimologisi = False
                Exit Function
            End If
            If txt_PYR_ASF_COMM_VALUE.MyValue <> 0 Then
                ' Example: with a contract value of 500000, up to 100000 is allowed and 100001
                ' fails.
                If txt_PYR_ASF_EKSOPL_AKSIA.MyValue > txt_PYR_ASF_COMM_VALUE.MyValue * 0.2 Then
                    Windows.Forms.MessageBox.Show("Η αξία για τις Υπάρχουσες κατασκευές  του Ιδιοκτήτη/Κυρίου του Έργου ΔΕΝ μπορεί να ξεπερνάει το 20% των Εργολαβικών Αξιών Σύμβασης!", "ΟΡΙΟ ΑΠΟΔΟΧΗΣ ΚΙΝΔΥΝΟΥ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Validations_ForTimologisi = False
                    Exit Function
                End If
            End If
        End If

        ' Reached only after every check above has passed.
        Validations_ForTimologisi = True

    End Function

End Class
