Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Partial Module DECODE_EKDOSH


    '-----------------------------------------------------------------------------------------------------------------
    'Rem Διεκπεραιωση Κατανομής.
    'Rem Σε περίπτωση αυτόματης Κατανομής, ελέγχει την Περίοδο και ανάλογα θέτει τη σωστή Κατηγορία Κατανομής,
    'Rem ελέγχει αν στάλθηκαν κατευθείαν τα ποσά σε απλές Κατανομές (π.χ Χρεωγραμμάτων)
    'Rem και αν χρειάζεται διεκπεραιώνει σε σωστά ποσά του περιοδικού και Συνολικού ημερ.Εσόδων.
    Public Sub PerformKatanomiNew(ByVal AytomatiKatanomi As Boolean, _
    ByVal EtairYsae As Short, ByVal Klados As Short, ByVal SpecialEidos As Short, _
    ByVal HmForUY As String, ByVal KatKin As Short, _
    ByVal SysOmad As Short, ByVal OmadSymbas As Integer, _
    ByVal totKALKEF As Decimal, _
    ByVal InPosPESW As Decimal, ByVal InPerPESW As Decimal, _
    ByVal InPosPEKS As Decimal, ByVal InPerPEKS As Decimal, _
    ByRef KatSymbas As Integer, _
    ByRef PosQSHA As Decimal, ByRef PosSURP As Decimal, _
    ByRef PosPESW As Decimal, ByRef PosPEKS As Decimal, _
    ByRef PosIDIA As Decimal, ByRef PosEKX1 As Decimal, _
    ByRef PosEKX2 As Decimal, ByRef PosEKX3 As Decimal, _
    ByRef PerQSHA As Decimal, ByRef PerSURP As Decimal, _
    ByRef PerPESW As Decimal, ByRef PerPEKS As Decimal, _
    ByRef PerIDIA As Decimal, ByRef PerEKX1 As Decimal, _
    ByRef PerEKX2 As Decimal, ByRef PerEKX3 As Decimal, _
    Optional ByVal MastKatSymbas As Integer = 0)


        ' Automatic mode picks the allocation category, the year-earlier rates are read for it,
        ' and the amount is split over the accounts. Output amounts are never reset here, so a
        ' nonzero value passed in is kept, and for an account with no percentage share it also
        ' blocks that account's fixed amount.
        Dim PopAuto As Decimal
        Dim PosTOT As Decimal

        ' Rates are read for twelve months before the given period. The string's first four
        ' characters are taken as the year and the next two as the month.
        HmForUY = DATE_FUNCTIONS.Date_Add_With_Month(HmForUY, -12)
        Dim HmYear As Short = System.Convert.ToInt16(CDec(Mid(HmForUY, 1, 4)))
        Dim HmMonth As Short = System.Convert.ToInt16(CDec(Mid(HmForUY, 5, 2)))

        '---------------------------------------------------
        'Σε περίπτωση αυτόματης Κατανομής, ελέγχει την Περίοδο
        'και ανάλογα θέτει τη σωστή Κατηγορία Κατανομής
        '---------------------------------------------------
        If AytomatiKatanomi Then
            ' When not automatic, KatSymbas is used as the caller passed it.
            If EtairYsae <> 5048 And EtairYsae <> 5019 Then
                If Klados = 15 Or Klados = 21 Then
                    Call get_skaf_katkin(Klados, KatKin, "", KatSymbas, 0)
                End If
                If Klados = 16 Then
                    KatSymbas = 161
                End If
                If Klados = 17 Then
                    Call get_pyr_katkin(KatKin, "", KatSymbas, "", 0, 0)
                End If
                If Klados = 18 Then
                    KatSymbas = 181
                End If
            End If
            ' For these two organisations a nonzero MastKatSymbas takes precedence over the group
            ' lookup.
            If EtairYsae = 5048 Or EtairYsae = 5019 Then
                'xrhsh mastkatsymbas an ypara9ei
                If MastKatSymbas <> 0 Then
                    KatSymbas = MastKatSymbas
                Else
                    Call get_kat_symbas_with_os_and_omas(Klados, OmadSymbas, SysOmad, KatSymbas)
                End If
            End If
            ' This block runs after the general one above, so its values replace those set there.
            ' A SysOmad with no matching case leaves the earlier value.
            If EtairYsae = 1163 Then
                If Klados = 15 Or Klados = 21 Then
                    Select Case SysOmad
                        Case 1
                            KatSymbas = 225
                        Case 2
                            KatSymbas = 226
                        Case 3
                            KatSymbas = 215
                        Case 4
                            KatSymbas = 1225
                    End Select
                End If
                If Klados = 17 Then
                    Select Case SysOmad
                        Case 1
                            Call get_pyr_katkin(KatKin, "", KatSymbas, "", 0, 0)
                        Case 2
                            KatSymbas = 170
                        Case 3
                            KatSymbas = 181
                        Case 4
                            KatSymbas = 161
                        Case 5
                            KatSymbas = 223
                        Case 19
                            KatSymbas = 1745
                    End Select
                End If
                If Klados = 18 Then
                    If SpecialEidos = 1 Then
                        KatSymbas = 182
                    Else
                        KatSymbas = 181
                    End If
                End If
                If Klados = 22 Then
                    Select Case SysOmad
                        Case 1
                            KatSymbas = 221
                        Case 2
                            KatSymbas = 223
                        Case 3
                            KatSymbas = 222
                    End Select
                End If
            End If
        End If


        ' With no category, the PESW and PEKS inputs pass through unchanged and every other output
        ' is left as it came in.
        If KatSymbas = 0 Then
            PosPESW = InPosPESW
            PosPEKS = InPosPEKS
            PerPESW = InPerPESW
            PerPEKS = InPerPEKS
            Exit Sub
        End If

        Dim RateQSHA As Decimal
        Dim RateSURP As Decimal
        Dim RatePESW As Decimal
        Dim RatePEKS As Decimal
        Dim RateIDIA As Decimal
        Dim RateEKX1 As Decimal
        Dim RateEKX2 As Decimal
        Dim RateEKX3 As Decimal
        Dim KatPerQSHA As Decimal
        Dim KatPerSURP As Decimal
        Dim KatPerPESW As Decimal
        Dim KatPerPEKS As Decimal
        Dim KatPerIDIA As Decimal
        Dim KatPerEKX1 As Decimal
        Dim KatPerEKX2 As Decimal
        Dim KatPerEKX3 As Decimal
        Dim RateCap As Decimal

        ' If the category is not found for that period, the routine returns with every output
        ' untouched, including PESW and PEKS.
        If Not Find_Kat_Symbas(HmYear, HmMonth, KatSymbas, "", 0, _
            RateQSHA, RateSURP, RatePESW, RatePEKS, RateIDIA, RateEKX1, RateEKX2, RateEKX3, _
            KatPerQSHA, KatPerSURP, KatPerPESW, KatPerPEKS, KatPerIDIA, KatPerEKX1, KatPerEKX2, KatPerEKX3, _
            RateCap) Then
            Exit Sub
        End If

        'Διεκπεραίωση Κατανομής.
        'Rem Διώχνει στο περιοδικό και στο Συνολικο Εσόδων ημερησίων, τα ποσά
        'Rem στα οποία έβαλε το Χρεωγράμμα
        PopAuto = totKALKEF
        ' When both an amount and a percentage are given, the percentage wins and the amount is
        ' recomputed below.
        If InPosPESW <> 0 And InPerPESW <> 0 Then
            InPosPESW = 0
        End If
        If InPosPEKS <> 0 And InPerPEKS <> 0 Then
            InPosPEKS = 0
        End If
        'Rem αν έχει βάλει ποσό π.χ ΠΕΣ, ούτε ποσοστό σωστό πρέπει να στείλε
        'Rem και να υπολογίσει, επομένως το θέτω στο Μηδέν αν αυτό συμβαίνει
        If InPerPESW <> 0 Then
            ' For example, 1000.00 at 6 percent gives 60.00.
            InPosPESW = My_Rounding((totKALKEF * InPerPESW) / 100, 2, True)
        End If
        'Rem αν έχει βάλει ποσό π.χ ΠΕΣ, ούτε ποσοστό σωστό πρέπει να στείλε
        'Rem και να υπολογίσει, επομένως το θέτω στο Μηδέν αν αυτό συμβαίνει
        If InPerPEKS <> 0 Then
            InPosPEKS = My_Rounding((totKALKEF * InPerPEKS) / 100, 2, True)
        End If

        ' This remainder matters only when there is a cap. Example: 1000 - 60 - 40 = 900. A cap of
        ' 500 stays 500, and a cap of 1200 drops to 900. Without a cap the base is the full total.
        PopAuto = totKALKEF - InPosPESW - InPosPEKS

        'αν δινεται συνολο για αυτοματη κατανομή, κανει κατανομη στο δοερο αυτο
        'χωρις να μαζευονται τα έσοδα για έλεγχο
        If RateCap <> 0 Then
            If PopAuto < RateCap Then
                RateCap = PopAuto
            End If
            PopAuto = RateCap
            PosTOT = PopAuto
        Else
            PopAuto = totKALKEF
            PosTOT = PopAuto
        End If

        ' A zero base returns before any percentages or PESW and PEKS amounts are written.
        If PopAuto = 0 Then
            Exit Sub
        End If

        PerQSHA = KatPerQSHA
        PerSURP = KatPerSURP
        PerPESW = InPerPESW
        PerPEKS = InPerPEKS
        PerIDIA = KatPerIDIA
        PerEKX1 = KatPerEKX1
        PerEKX2 = KatPerEKX2
        PerEKX3 = KatPerEKX3

        'Rem αν  έχει βάλει ποσοστα που ξεπερνούν το 100 και να κάνει κατανομή δεν προχωράει
        If PerQSHA + PerSURP + PerIDIA + PerEKX1 + PerEKX2 + PerEKX3 > 100 Then
            Exit Sub
        End If

        'Μέσα στην Κατανομή γίνετονται οι υπολογισμοί όσον
        'αποφάσεις και πληρωμές αφορά.
        'Κατάλληλα και κατανεμημένα χρηματικά ποσά αποφάσεων και
        'πληρωμών στα σωστά ταμεία και χρεωστικά έλεγχα. Το Κύριο ποσό
        'δηλαδή απ’ το οποίο θα υπολογιστεί το ποσό του κάθε δοερού
        'που είναι το ΚΑΛ ΚΑΙ ΕΣΟΔΑ προκύπτει με την κατάλληλη των
        'πληρωμών τους ανά φορέα και κλάδο και το αποτέλεσμα
        'αφαιρείται από το ΣΥΝΟΛΟ ΕΣΟΔΩΝ που πήρε ο κάθε φορέας ή
        'Ταμείο για κάθε κλάδο. Το αποτέλεσμα που προκύψει θα
        'αποτελεί το αρχικό Ποσό που ο καθένας μας πήρε για να το
        'μοιράσουμε σε όλα τα δοερά για αυτόματη Κατανομή.
        'Αν κάποιο δοερο έχει ποσοστό 0% δεν κάνει κατανομή
        If PosTOT > 0 Then
            ' Each share is taken from the full base, not from what is left. PosTOT only decides
            ' whether later accounts still get a share, so rounding can leave PosTOT slightly
            ' negative. The account order sets priority.
            If PerQSHA <> 0 Then
                PosQSHA = My_Rounding((PopAuto * PerQSHA) / 100, 2, True)
                PosTOT = PosTOT - PosQSHA
            End If
        End If
        If PosTOT > 0 Then
            If PerSURP <> 0 Then
                PosSURP = My_Rounding((PopAuto * PerSURP) / 100, 2, True)
                PosTOT = PosTOT - PosSURP
            End If
        End If
        If PosTOT > 0 Then
            If PerIDIA <> 0 Then
                PosIDIA = My_Rounding((PopAuto * PerIDIA) / 100, 2, True)
                PosTOT = PosTOT - PosIDIA
            End If
        End If
        If PosTOT > 0 Then
            If PerEKX1 <> 0 Then
                PosEKX1 = My_Rounding((PopAuto * PerEKX1) / 100, 2, True)
                PosTOT = PosTOT - PosEKX1
            End If
        End If
        If PosTOT > 0 Then
            If PerEKX2 <> 0 Then
                PosEKX2 = My_Rounding((PopAuto * PerEKX2) / 100, 2, True)
                PosTOT = PosTOT - PosEKX2
            End If
        End If
        If PosTOT > 0 Then
            If PerEKX3 <> 0 Then
                PosEKX3 = My_Rounding((PopAuto * PerEKX3) / 100, 2, True)
                PosTOT = PosTOT - PosEKX3
            End If
        End If
        'Υπολογίζονται όλα τα ποσοστά βάσει του συνολικού ποσού που πήρε.
        'Και καταληγουν κατάλληλα κατανεμένα ποσά στα δοερά του Κ.Α.Λ.
        'και έσοδα
        'ΕΑΝ ΥΠΑΡΧΕΙ ΠΟΣΟ ΚΑΤΩΦΛΙΟΥ ΣΤΑ ΠΕΣ ΚΑΙ ΠΕΚΣ -> ΠΕΣ ΠΕΚΣ ΣΥΝΑΦΕΙΑ ΜΕ ΤΑ ΑΛΛΑ ΔΟΕΡΑ

        If RateCap <> 0 Then
            ' With a cap, fixed amounts come only from what lies above the cap and outside PESW
            ' and PEKS. Example: 1000 - 500 - 60 - 40 = 400.
            PosTOT = totKALKEF - RateCap - InPosPESW - InPosPEKS
        End If

        ' Fixed amounts fill only accounts that got no percentage share, in the same order, and
        ' each is cut down to what remains.
        If PosTOT > 0 Then
            If PosQSHA = 0 Then
                If RateQSHA <> 0 Then
                    If RateQSHA > PosTOT Then
                        PosQSHA = PosTOT
                    Else
                        PosQSHA = RateQSHA
                    End If
                    PosTOT = PosTOT - PosQSHA
                End If
            End If

            If PosTOT > 0 Then
                If PosSURP = 0 Then
                    If RateSURP <> 0 Then
                        If RateSURP > PosTOT Then
                            PosSURP = PosTOT
                        Else
                            PosSURP = RateSURP
                        End If
                        PosTOT = PosTOT - PosSURP
                    End If
                End If
            End If

            If PosTOT > 0 Then
                If PosIDIA = 0 Then
                    If RateIDIA <> 0 Then
                        If RateIDIA > PosTOT Then
                            PosIDIA = PosTOT
                        Else
                            PosIDIA = RateIDIA
                        End If
                        PosTOT = PosTOT - PosIDIA
                    End If
                End If
            End If

            If PosTOT > 0 Then
                If PosEKX1 = 0 Then
                    If RateEKX1 <> 0 Then
                        If RateEKX1 > PosTOT Then
                            PosEKX1 = PosTOT
                        Else
                            PosEKX1 = RateEKX1
                        End If
                        PosTOT = PosTOT - PosEKX1
                    End If
                End If
            End If

            If PosTOT > 0 Then
                If PosEKX2 = 0 Then
                    If RateEKX2 <> 0 Then
                        If RateEKX2 > PosTOT Then
                            PosEKX2 = PosTOT
                        Else
                            PosEKX2 = RateEKX2
                        End If
                        PosTOT = PosTOT - PosEKX2
                    End If
                End If
            End If

            If PosTOT > 0 Then
                If PosEKX3 = 0 Then
                    If RateEKX3 <> 0 Then
                        If RateEKX3 > PosTOT Then
                            PosEKX3 = PosTOT
                        Else
                            PosEKX3 = RateEKX3
                        End If
                        PosTOT = PosTOT - PosEKX3
                    End If
                End If
            End If
        End If

        ' These are the input amounts, or the amounts recomputed from percentages when percentages
        ' were given.
        PosPESW = InPosPESW
        PosPEKS = InPosPEKS
    End Sub
    '-----------------------------------------------------------------------------------------------------------------
End Module
