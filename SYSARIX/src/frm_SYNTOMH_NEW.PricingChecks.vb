Option Strict Off
Option Explicit On
Imports System.Math
Partial Public Class frm_SYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows a message and returns False at the first rule that fails. Returns True when every rule
    ''' passes. The checks run in this order: empty list, mandatory coverages, per-coverage rules,
    ''' package contents, then group duplicates.
    ''' </summary>
    Private Function Validations_ForTimologisi() As Boolean

        Dim taM_KalOmad() As Short
        Dim taM_EkpOmad() As Short
        Dim taM_EpiOmad() As Short

        Dim i As Short
        Dim j As Short
        Dim k As Short
        Dim l As Short


        'bdess epilegmena kaluyji alla mh kaluyjeis ston pinaka
        If lvw_CAR_ASF_KALYPS.Items.Count = 0 Then
            MsgBox("ΑΝΥΠΑΡΚΤΕΣ ΚΑΛΥΨΕΙΣ! ", MsgBoxStyle.OkOnly, "ΑΝΥΠΑΡΚΤΕΣ ΚΑΛΥΨΕΙΣ")
            Validations_ForTimologisi = False
            Exit Function
        ElseIf lvw_CAR_ASF_KALYPS.CheckedItems.Count = 0 Then
            MsgBox("ΜΑΛΛΟΝ ΞΕΧΑΣΑΤΕ ΤΙΣ ΚΑΛΥΨΕΙΣ! ", MsgBoxStyle.OkOnly, "ΜΗ ΕΠΙΛΕΓΜΕΝΕΣ ΚΑΛΥΨΕΙΣ")
            Validations_ForTimologisi = False
            Exit Function
        End If

        'bdws an uparxoun epilegmenes kaluyji alla den exoun epilegei oi ypoxreotikes pou aforoun
        If Not Validate_YPOXR_KALYPS() Then
            MsgBox("ΔΕΝ ΕΧΕΤΕ ΣΥΜΠΕΡΙΛΑΒΕΙ ΤΙΣ ΥΠΟΧΡΕΩΤΙΚΕΣ ΚΑΛΥΨΕΙΣ!", MsgBoxStyle.OkOnly, "ΜΗ ΕΠΙΛΕΓΜΕΝΕΣ ΥΠΟΧΡΩΤΙΚΕΣ ΚΑΛΥΨΕΙΣ")
            Validations_ForTimologisi = False
            Exit Function
        End If

        j = 0
        For i = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
            If lvw_CAR_ASF_KALYPS.Items.Item(i).Checked Then

                'bdws an h epilegmenh kaluyje exei alliliendetes kaluyjes (SH)
                Dim sKalypseis_Group As String = ""
                Dim OliKal() As Short = Nothing

                ' A code text such as "12" becomes 12. Text that is not numeric, or a value above
                ' 32767, throws instead of failing the validation.
                If BindedKalypseisFound(Convert.ToInt16(CDec(lvw_CAR_ASF_KALYPS.Items.Item(i).Text)), OliKal) Then
                    For k = 0 To UBound(OliKal)
                        sKalypseis_Group = sKalypseis_Group & OliKal(k) & "-"
                    Next
                    'bgazoyme to teleftaio pavlaki pou bainei sta teleftaia
                    sKalypseis_Group = Mid(sKalypseis_Group, 1, Len(sKalypseis_Group) - 1)


                    'gia na dw ean einai epilegmenh mazi mas kai h allh h ofeiletai sxedon na
                    'thn steilw mazi
                    For k = 0 To UBound(OliKal)
                        For l = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                            If CDec(lvw_CAR_ASF_KALYPS.Items.Item(l).Text.Trim) = OliKal(k) And Not lvw_CAR_ASF_KALYPS.Items.Item(l).Checked Then
                                MsgBox("ΥΠΕΝΘΥΜΙΣΗ: " & vbCrLf & "Η Κάλυψη " & lvw_CAR_ASF_KALYPS.Items.Item(i).Text & "-" & lvw_CAR_ASF_KALYPS.Items.Item(i).SubItems(1).Text & " πρέπει να συμπεριληφθεί μαζί ή με μία από τις Καλύψεις: " & sKalypseis_Group & vbCrLf & " (Η ΤΙΜΟΛΟΓΗΣΗ ΘΑ ΠΡΟΧΩΡΗΣΕΙ ΚΑΝΟΝΙΚΑ! )", MsgBoxStyle.OkOnly, "ΥΠΕΝΘΥΜΙΣΗ ΑΛΛΗΛΕΝΔΕΤΩΝ ΚΑΛΥΨΕΩΝ")
                                k = UBound(OliKal)
                                Exit For
                            End If
                        Next
                    Next
                End If


                'an h kaluyji einai xwris kefalaio ToTE den mou epitrepei na sunexisw 
                If Trim(lvw_CAR_ASF_KALYPS.Items.Item(i).SubItems(2).Text) = "" Then
                    MsgBox("Η Κάλυψη " & lvw_CAR_ASF_KALYPS.Items.Item(i).SubItems(1).Text & " δεν έχει κεφάλαιο!", MsgBoxStyle.OkOnly, "ΚΕΦΑΛΑΙΟ ΚΑΛΥΨΗΣ")
                    Validations_ForTimologisi = False
                    Exit Function
                End If

                'an h kaluyji leei oti perilamvanetai mono en pakoy kai den exei epilegei tote
                'pali mou vgazei mnm kai ginetai diakopei
                If KalypshOnlyInPaket(Convert.ToInt16(CDec(lvw_CAR_ASF_KALYPS.Items.Item(i).Text))) And Trim(lvw_CAR_ASF_KALYPS.Items.Item(i).SubItems(4).Text) = "" Then
                    MsgBox("Η Κάλυψη " & lvw_CAR_ASF_KALYPS.Items.Item(i).SubItems(1).Text & " συμπεριλαμβάνεται μόνο με Πακέτο!", MsgBoxStyle.OkOnly, "ΚΑΛΥΨΗ ΜΟΝΟ ΣΕ ΠΑΚΕΤΟ")
                    Validations_ForTimologisi = False
                    Exit Function
                End If

                '^ ipolgismoi gia to alliliendet kalyjeis se sxesh me omada 
                '^ kalypshs
                ReDim Preserve taM_KalOmad(j)
                taM_KalOmad(j) = Convert.ToInt16(CDec(lvw_CAR_ASF_KALYPS.Items.Item(i).Text))
                j = j + 1
            End If
        Next

        'Αν έχει επιλεγεί κάποιο πακέτο αλλά δεν έχει επιλεγει το ανηκόντα σε αυτό καλύψεις
        If chk_CAR_ASF_PAKET.Checked And cmb_CAR_ASF_PAKET_KEY.Visible = True Then
            For i = 0 To lvw_CAR_ASF_KALYPS.Items.Count - 1
                If lvw_CAR_ASF_KALYPS.Items.Item(i).Checked AndAlso lvw_CAR_ASF_KALYPS.Items.Item(i).SubItems(4).Text.Trim <> "" Then Exit For
            Next
            ' The loop leaves i at Items.Count only when no Exit For happened, e.g. 3 items and no
            ' match leaves i = 3.
            If i = lvw_CAR_ASF_KALYPS.Items.Count Then
                MsgBox("ΕΧΕΤΕ ΚΑΝΕΙ ΕΠΙΛΟΓΗ ΠΑΚΕΤΟΥ ΧΩΡΙΣ ΝΑ ΕΧΕΤΕ ΣΥΜΠΕΡΙΛΑΒΕΙ ΤΙΣ ΚΑΛΥΨΕΙΣ ΤΟΥ! ", MsgBoxStyle.OkOnly, "ΚΑΛΥΨΕΙΣ ΠΑΚΕΤΟΥ")
                Validations_ForTimologisi = False
                Exit Function
            End If
        End If

        'tora diagrafw tis epanalamvanomenes kaluyjeis perimenw th siga kai ebgazw mnm
        'efoson exw dyo kaluyjeis apo th idia omada
        If Not taM_KalOmad Is Nothing Then
            If Car_Kal_Omad_Has_Duplicates(taM_KalOmad) Then
                MsgBox("Έχετε Συμπεριλάβει Καλύψεις που Ανήκουν στη Ίδια Ομάδα!", MsgBoxStyle.OkOnly, "ΟΜΟΕΙΔΕΙΣ ΚΑΛΥΨΕΙΣ")
                Validations_ForTimologisi = False
                Exit Function
            End If
        End If

        '^ ipolgismoi gia ta epanalamvanomena eidh ekptoseon kai epivarynseon 
        j = 0
        For i = 0 To lvw_CAR_ASF_EKPTOS.Items.Count - 1
            If lvw_CAR_ASF_EKPTOS.Items.Item(i).Checked Then
                ReDim Preserve taM_EkpOmad(j)
                taM_EkpOmad(j) = Convert.ToInt16(CDec(lvw_CAR_ASF_EKPTOS.Items.Item(i).Text))
                j = j + 1
            End If
        Next

        'diagrafei twn ekptoseon sto idio omadiko entos tou kladou 
        If Not taM_EkpOmad Is Nothing Then
            ' Discounts and surcharges share one group check, limited to the current pubKLADOS.
            If EkpEpi_Omad_Has_Duplicates(taM_EkpOmad, pubKLADOS) Then
                MsgBox("Έχετε Συμπεριλάβει Εκπτώσεις που Ανήκουν στη Ίδια Ομάδα!", MsgBoxStyle.OkOnly, "ΟΜΟΕΙΔΕΙΣ ΕΚΠΤΩΣΕΙΣ")
                Validations_ForTimologisi = False
                Exit Function
            End If
        End If

        j = 0
        For i = 0 To lvw_CAR_ASF_EPIVAR.Items.Count - 1
            If lvw_CAR_ASF_EPIVAR.Items.Item(i).Checked Then
                ReDim Preserve taM_EpiOmad(j)
                taM_EpiOmad(j) = Convert.ToInt16(CDec(lvw_CAR_ASF_EPIVAR.Items.Item(i).Text))
                j = j + 1
            End If
        Next

        'diagrafei twn epivarynseon sto idio omadiko entos tou kladou 
        If Not taM_EpiOmad Is Nothing Then
            If EkpEpi_Omad_Has_Duplicates(taM_EpiOmad, pubKLADOS) Then
                MsgBox("Έχετε Συμπεριλάβει Επιβαρύνσεις που Ανήκουν στη Ίδια Ομάδα!", MsgBoxStyle.OkOnly, "ΟΜΟΕΙΔΕΙΣ ΕΠΙΒΑΡΥΝΣΕΙΣ")
                Validations_ForTimologisi = False
                Exit Function
            End If
        End If

        Validations_ForTimologisi = True

    End Function


End Class
