' Checks the pricing inputs before invoicing, one check at a time in a fixed order, stopping at
' the first failure with a message box and a False result. First the coverage list must be
' non-empty with at least one coverage checked, and the start date must validate. Then a program
' must be chosen and its purchase date must validate. Next each checked coverage must have a
' capital and, if it is package-only, a package. Last, the checked coverages, discounts and
' surcharges are each checked by code for two members of one group, using YGIAKLADOS.
Partial Public Class frm_PYRSYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only if every check passes. Only the first failing check shows a message, so
    ''' the order of the checks decides which message the user sees.
    ''' </summary>
    Private Function Validations_ForTimologisi() As Boolean
        Dim arrEkp() As Short
        Dim arrEpi() As Short

        'Έλεγχος αν υπάρχει επιλεγμένη κάλυψη 
        If lvw_PYR_ASF_KALYPS.Items.Count = 0 Then
            MsgBox("ΑΝΥΠΑΡΚΤΕΣ ΚΑΛΥΨΕΙΣ! ", MsgBoxStyle.OkOnly, "ΑΝΥΠΑΡΚΤΕΣ ΚΑΛΥΨΕΙΣ")
            Validations_ForTimologisi = False
            Exit Function
        End If

        'ALAGH OCTOBRIOS 2003
        'ΟΜΟΕΙΔΕΙΣ ΚΑΛΥΨΕΙΣ που σημαίνει Καμία κάλυψη από Αυτές που επέτρεψα να ανανεωθούν να Μην είναι ΛΑΘΟΣ.....πχ να ανανεω μια κλοπή β+γ ένα ειδος που έχει μόνο β(με ακινητα)
        If lvw_PYR_ASF_KALYPS.CheckedItems.Count = 0 Then
            MsgBox("ΜΑΛΛΟΝ ΞΕΧΑΣΑΤΕ ΤΙΣ ΚΑΛΥΨΕΙΣ! ", MsgBoxStyle.OkOnly, "ΜΗ ΕΠΙΛΕΓΜΕΝΕΣ ΚΑΛΥΨΕΙΣ")
            Validations_ForTimologisi = False
            Exit Function
        End If

        ' A False result ends validation here, and this function shows no message of its own for
        ' it.
        If Not Validate_PYR_ASF_HM_ENARKS() Then
            Validations_ForTimologisi = False
            Exit Function
        End If

        'Έλεγχος αν έχει επιλεγμένο πακέτο...
        If cmb_PYR_ASF_PAKETO.SelectedIndex = 0 Then
            MsgBox("ΕΠΙΛΕΞΤΕ ΕΠΙΘΥΜΗΤΟ ΠΡΟΓΡΑΜΜΑ ΑΣΦΑΛΙΣΗΣ! ", MsgBoxStyle.OkOnly, "ΠΡΟΓΡΑΜΜΑ ΑΣΦΑΛΙΣΗΣ")
            Validations_ForTimologisi = False
            Exit Function
        ElseIf Not Validate_PYR_ASF_HM_AGOR() Then
            Validations_ForTimologisi = False
            Exit Function
        End If

        'Check if Pykalypshs agori kalyptei mono sto paket
        Dim Kalypsh_Only_In_Paket As Boolean
        Dim Selected_Kalyps_Arr() As Short
        Dim tmp_Kalypsh_Only_In_Paket As Short

        For i As Short = 0 To lvw_PYR_ASF_KALYPS.Items.Count - 1
            If lvw_PYR_ASF_KALYPS.Items(i).Checked = True Then
                ' The capital is in column 4. Blank text is rejected before the CDec below, so
                ' that call never sees an empty string. A zero capital then gets the same message.
                If Microsoft.VisualBasic.Trim(lvw_PYR_ASF_KALYPS.Items(i).SubItems(4).Text) = "" Then
                    MsgBox("Η Κάλυψη " & lvw_PYR_ASF_KALYPS.Items(i).SubItems(1).Text & " δεν έχει κεφάλαιο!", MsgBoxStyle.OkOnly, "ΚΕΦΑΛΑΙΟ ΚΑΛΥΨΗΣ")
                    Validations_ForTimologisi = False
                    Exit Function
                End If
                If CDec(lvw_PYR_ASF_KALYPS.Items(i).SubItems(4).Text) = 0 Then
                    MsgBox("Η Κάλυψη " & lvw_PYR_ASF_KALYPS.Items(i).SubItems(1).Text & " δεν έχει κεφάλαιο!", MsgBoxStyle.OkOnly, "ΚΕΦΑΛΑΙΟ ΚΑΛΥΨΗΣ")
                    Validations_ForTimologisi = False
                    Exit Function
                End If
                ' The coverage code is the item's own text. A coverage that exists only in a
                ' package is rejected when column 10 of its row is blank.
                Kalypsh_Only_In_Paket = PROT_DECODE.PyrKalypshOnlyInPaket(YGIAKLADOS, Convert.ToInt16(CDec(lvw_PYR_ASF_KALYPS.Items(i).Text)))
                If Kalypsh_Only_In_Paket And (Microsoft.VisualBasic.Trim(lvw_PYR_ASF_KALYPS.Items(i).SubItems(10).Text) = "") Then
                    MsgBox("Η Κάλυψη " & lvw_PYR_ASF_KALYPS.Items(i).SubItems(1).Text & " συμπεριλαμβάνεται μόνο με Πακέτο!", MsgBoxStyle.OkOnly, "ΚΑΛΥΨΗ ΜΟΝΟ ΣΕ ΠΑΚΕΤΟ")
                    Validations_ForTimologisi = False
                    Exit Function
                End If
                ' tmp_Kalypsh_Only_In_Paket starts at 0 and counts the checked coverages. With
                ' three checked, the array grows to indices 0 to 2 and holds their codes in list
                ' order.
                ReDim Preserve Selected_Kalyps_Arr(tmp_Kalypsh_Only_In_Paket)
                Selected_Kalyps_Arr(tmp_Kalypsh_Only_In_Paket) = CDec(lvw_PYR_ASF_KALYPS.Items(i).Text)
                tmp_Kalypsh_Only_In_Paket += 1
            End If
        Next

        ' The group check runs only when at least one code was gathered.
        If Not Selected_Kalyps_Arr Is Nothing Then
            If DECODE_EKDOSH.Pyr_Kal_Omad_Has_Duplicates(YGIAKLADOS, Selected_Kalyps_Arr) Then
                MsgBox("Έχετε Συμπεριλάβει Καλύψεις που Ανήκουν στη Ίδια Ομάδα!", MsgBoxStyle.OkOnly, "ΟΜΟΕΙΔΕΙΣ ΚΑΛΥΨΕΙΣ")
                Validations_ForTimologisi = False
                Exit Function
            End If
        End If

        ' The checked discounts and surcharges are gathered the same way, by their codes; each
        ' array stays Nothing when nothing of its list is checked.
        Dim n As Short = 0
        For i As Short = 0 To lvw_PYR_ASF_EKPTOS.Items.Count - 1
            If lvw_PYR_ASF_EKPTOS.Items(i).Checked = True Then
                ReDim Preserve arrEkp(n)
                arrEkp(n) = CDec(lvw_PYR_ASF_EKPTOS.Items(i).Text)
                n += 1
            End If
        Next
        ' Resetting n makes the surcharge codes start at index 0 of their own array.
        n = 0
        For i As Short = 0 To lvw_PYR_ASF_EPIVAR.Items.Count - 1
            If lvw_PYR_ASF_EPIVAR.Items(i).Checked = True Then
                ReDim Preserve arrEpi(n)
                arrEpi(n) = CDec(lvw_PYR_ASF_EPIVAR.Items(i).Text)
                n += 1
            End If
        Next

        If Not arrEkp Is Nothing Then
            ' Unlike the coverage check, this call takes the code array first and the branch
            ' second.
            If DECODE_EKDOSH.EkpEpi_Omad_Has_Duplicates(arrEkp, YGIAKLADOS) Then
                MsgBox("Έχετε Συμπεριλάβει Εκπτώσεις που Ανήκουν στη Ίδια Ομάδα!", MsgBoxStyle.OkOnly, "ΟΜΟΕΙΔΕΙΣ ΕΚΠΤΩΣΕΙΣ")
                Validations_ForTimologisi = False
                Exit Function
            End If
        End If

        If Not arrEpi Is Nothing Then
            If DECODE_EKDOSH.EkpEpi_Omad_Has_Duplicates(arrEpi, YGIAKLADOS) Then
                MsgBox("Έχετε Συμπεριλάβει Επιβαρύνσεις που Ανήκουν στη Ίδια Ομάδα!", MsgBoxStyle.OkOnly, "ΟΜΟΕΙΔΕΙΣ ΕΠΙΒΑΡΥΝΣΕΙΣ")
                Validations_ForTimologisi = False
                Exit Function
            End If
        End If

        ' Reached only when no check above has exited.
        Validations_ForTimologisi = True
    End Function

End Class
