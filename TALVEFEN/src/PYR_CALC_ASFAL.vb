Option Strict Off
Option Explicit On

Imports ADODB
''' <summary>
''' The tariff of the non-car branches: prices the checked covers of one quote from the branch's
''' tables (PYRKALYPS through Find_PyrKalypsh_Details, PYRTIMA/PYRTIMB through PYR_TIMOL_ASSIST,
''' EKPTOS_EPIVAR, PYRKALYPS_EKPTOS/PYRKALYPS_EPIVAR). Called in one form by 007
''' frm_PYRSYNTOMH_NEW (technical, Klados 18) and 001 frm_YGEIA_ASF (health, Klados 11).
'''
''' For each cover i, in the order of Kalypseis:
'''  1. the capital Kefalaia(i) within the cover's SKA_MINKEF..SKA_MAXKEF (a zero limit is no limit);
'''  2. the annual premium: a cover marked "!" in Eidos takes Y_Poso(i); otherwise the tariff row in
'''     force (Get_PyrInit_Timol_A, then Get_PyrTimol_A) for Edra, the cover's type (SKA_TYPOS) and
'''     the start's year and month. When In_Asf(i) holds a rate the cover was given (the package's
'''     or the cover's own), that rate per TIMA_KEFBHMA of capital is the premium; else TIMA_TROTIM
'''     says how it prices:
'''       "1" the capital in units of TIMA_KEFBHMA at one rate (Calculate_Pyr_Poliklimakoumena),
'''       "2" the capital spread over the TIMB bands (Calculate_PosostaPoliklimakoumena),
'''       "3" the TIMB band of the measure gives the premium itself (Get_Timb_Poso_Pyr_Klimakwta);
'''     TIMA_KLIMAK names that measure: "3" the units Monades, "4" the years Eth, anything else the
'''     capital. The tariff also gives the deductible (Metavlhth_Pyr_Apallagh). The premium keeps
'''     within SKA_MINASF..SKA_MAXASF;
'''  3. the annual premium times the months of the duration / 12 (Diarkeia, or the months between
'''     the dates when Diarkeia is 0);
'''  4. the cover's own discount In_Ekpt(i) % and surcharge In_Epiv(i) % (within the cover's limits),
'''     and the checked discounts and surcharges that PYRKALYPS_EKPTOS/PYRKALYPS_EPIVAR apply to the
'''     cover: a percentage of its premium, or an amount given once, to the first cover it applies
'''     to (within EKP_EPI_MIN..EKP_EPI_MAX); one whose expiry date is before the start is left out;
'''  5. the net premium; the fee Dikeo(i) % (+ Metav_Dikeo) of it; the premium tax Fke(i) % of net
'''     and fee, into FKE_DEKA, FKE_DPENTE or FKE_EIKOSI by its rate; the stamp duty SKA_XARTO % of
'''     net and fee.
''' A cover with SKA_NOTIMOL is carried with no premium. Returns False, with the error's number and
''' subject in Mhnyma (the text shown by PyrError_Routine as Mode asks), when the input can't be
''' priced. Arguments 35, 37, 38, 49, 50 and 52 are passed as False, "" or 0 by both callers and are
''' not read by this pricing.
''' </summary>
Module PYR_CALC_ASFAL

    Public Function Calculate_Asfalistra(ByVal Klados As Short, _
                                         ByVal KladosOnom As String, _
                                         ByVal Kalypseis() As Short, _
                                         ByVal Paketo As Short, _
                                         ByVal Dikeo() As Decimal, _
                                         ByVal Fke() As Decimal, _
                                         ByVal Hm_Enarks As String, _
                                         ByVal Hm_Lhks As String, _
                                         ByVal Diarkeia As Short, _
                                         ByVal Edra As Short, _
                                         ByVal Eth As Short, _
                                         ByVal Monades As Long, _
                                         ByVal Kefalaia() As Long, _
                                         ByVal ASFYSAE As Short, _
                                         ByVal Ekptoseis() As DECODE_EKDOSH.Ekpt_Rec, _
                                         ByVal Epivarynseis() As DECODE_EKDOSH.Epiv_Rec, _
                                         ByVal Hm_Epeteiou As String, _
                                         ByVal In_Apallagh() As Decimal, _
                                         ByVal In_Asf() As Decimal, _
                                         ByVal In_Ekpt() As Decimal, _
                                         ByVal In_Epiv() As Decimal, _
                                         ByRef Kath_Kal() As Decimal, _
                                         ByRef Apallagh() As Decimal, _
                                         ByRef Asf_Kal() As Decimal, _
                                         ByRef Ekpt_Kal() As Decimal, _
                                         ByRef Epiv_Kal() As Decimal, _
                                         ByRef TOTAL_KATH As Decimal, _
                                         ByRef TOTAL_DIKEO As Decimal, _
                                         ByRef TOTAL_FKE_DEKA As Decimal, _
                                         ByRef TOTAL_FKE_DPENTE As Decimal, _
                                         ByRef TOTAL_FKE_EIKOSI As Decimal, _
                                         ByRef TOTAL_XARTO As Decimal, _
                                         ByRef TOTAL_OLIKA As Decimal, _
                                         ByVal Mode As DECODE_EKDOSH.AUT_ASFAL_MODE, _
                                         ByVal Par35 As Boolean, _
                                         ByVal ArithAnaneotiriou As Long, _
                                         ByVal Par37 As String, _
                                         ByVal Par38 As String, _
                                         ByRef Timol_Mhnas() As Short, _
                                         ByRef Timol_Etos() As Short, _
                                         ByVal Eidos() As String, _
                                         ByRef Dikeo_Kal() As Decimal, _
                                         ByVal Metav_Dikeo As Decimal, _
                                         ByVal Y_Poso() As Decimal, _
                                         ByRef Total_Asfal As Decimal, _
                                         ByRef Total_Ekptosi As Decimal, _
                                         ByRef Total_Epivarynsi As Decimal, _
                                         ByRef Mhnes_Timol As Decimal, _
                                         ByVal Par49 As Decimal, _
                                         ByVal Par50 As Decimal, _
                                         ByRef Mhnyma As String, _
                                         ByVal Par52 As Boolean) As Boolean

        Dim i, j, N As Integer
        Dim Mhnes As Integer
        Dim Ekpt_Dothhke(), Epiv_Dothhke() As Boolean
        Dim Ekpt_Pos(), Ekpt_Poso(), Epiv_Pos(), Epiv_Poso() As Decimal
        Dim Ekpt_Isxyei(), Epiv_Isxyei() As Boolean

        Mhnyma = ""
        TOTAL_KATH = 0 : TOTAL_DIKEO = 0 : TOTAL_FKE_DEKA = 0 : TOTAL_FKE_DPENTE = 0
        TOTAL_FKE_EIKOSI = 0 : TOTAL_XARTO = 0 : TOTAL_OLIKA = 0
        Total_Asfal = 0 : Total_Ekptosi = 0 : Total_Epivarynsi = 0 : Mhnes_Timol = 0
        Kath_Kal = Nothing : Apallagh = Nothing : Asf_Kal = Nothing : Ekpt_Kal = Nothing : Epiv_Kal = Nothing
        Timol_Mhnas = Nothing : Timol_Etos = Nothing : Dikeo_Kal = Nothing

        If Kalypseis Is Nothing Then Return True
        N = UBound(Kalypseis)
        ReDim Kath_Kal(N), Apallagh(N), Asf_Kal(N), Ekpt_Kal(N), Epiv_Kal(N), Timol_Mhnas(N), Timol_Etos(N), Dikeo_Kal(N)
        ReDim KATH_ASF(N), AUT_APALAG(N)
        If Ekptoseis Is Nothing Then ReDim Ekptoseis(-1)
        If Epivarynseis Is Nothing Then ReDim Epivarynseis(-1)

        '---- the dates and the duration ----
        If Not DATE_FUNCTIONS.check_date(DATE_FUNCTIONS.STOC(Hm_Enarks)) Then Return Fail(KladosOnom, 1, Mode, "", ArithAnaneotiriou, Mhnyma)
        If Not DATE_FUNCTIONS.check_date(DATE_FUNCTIONS.STOC(Hm_Lhks)) Then Return Fail(KladosOnom, 4, Mode, "", ArithAnaneotiriou, Mhnyma)
        If Hm_Lhks <= Hm_Enarks Then Return Fail(KladosOnom, 5, Mode, "", ArithAnaneotiriou, Mhnyma)
        If Not DATE_FUNCTIONS.check_date(DATE_FUNCTIONS.STOC(Hm_Epeteiou)) Then Return Fail(KladosOnom, 6, Mode, "", ArithAnaneotiriou, Mhnyma)
        Mhnes = Diarkeia
        If Mhnes <= 0 Then
            ' No duration chosen: the whole months between the dates, a remainder over 15 days
            ' counting as one more month.
            Mhnes = DATE_FUNCTIONS.Date_Diff_With_Month(Hm_Enarks, Hm_Lhks)
            If DATE_FUNCTIONS.Date_Diff(DATE_FUNCTIONS.Date_Add_With_Month(Hm_Enarks, Mhnes), Hm_Lhks) > 15 Then Mhnes = Mhnes + 1
            If Mhnes <= 0 Then Return Fail(KladosOnom, 5, Mode, "", ArithAnaneotiriou, Mhnyma)
        End If
        Mhnes_Timol = Mhnes

        '---- the checked discounts and surcharges: their rows, limits and dates ----
        ReDim Ekpt_Dothhke(UBound(Ekptoseis)), Ekpt_Pos(UBound(Ekptoseis)), Ekpt_Poso(UBound(Ekptoseis)), Ekpt_Isxyei(UBound(Ekptoseis))
        For j = 0 To UBound(Ekptoseis)
            Dim VarPos, VarPoso, YpHmLhks As Boolean, Works As String = "", Onom As String = "", MinV, MaxV As Decimal
            If Not DECODE_CORPORATE_TABLES.Find_EkptEpiv_Details(Ekptoseis(j).Ekpt_Code, Klados, VarPos, VarPoso, YpHmLhks, Works, Onom, MinV, MaxV) Then
                Return Fail(KladosOnom, 33, Mode, CStr(Ekptoseis(j).Ekpt_Code), ArithAnaneotiriou, Mhnyma)
            End If
            If Not Ekpt_Epiv_Isxyei(Ekptoseis(j).Ekpt_Hm_Lhks, YpHmLhks, Hm_Enarks, Ekpt_Isxyei(j)) Then
                Return Fail(KladosOnom, 34, Mode, Onom, ArithAnaneotiriou, Mhnyma)
            End If
            Ekpt_Pos(j) = Poso_Of(Ekptoseis(j).Ekpt_Pososto)
            Ekpt_Poso(j) = Poso_Of(Ekptoseis(j).Ekpt_Poso)
            If Ekpt_Pos(j) <> 0 Then
                Ekpt_Pos(j) = Mesa_Sta_Oria(Ekpt_Pos(j), MinV, MaxV, KladosOnom, 67, 68, Mode, Onom, ArithAnaneotiriou)
            Else
                Ekpt_Poso(j) = Mesa_Sta_Oria(Ekpt_Poso(j), MinV, MaxV, KladosOnom, 65, 66, Mode, Onom, ArithAnaneotiriou)
            End If
        Next j
        ReDim Epiv_Dothhke(UBound(Epivarynseis)), Epiv_Pos(UBound(Epivarynseis)), Epiv_Poso(UBound(Epivarynseis)), Epiv_Isxyei(UBound(Epivarynseis))
        For j = 0 To UBound(Epivarynseis)
            Dim VarPos, VarPoso, YpHmLhks As Boolean, Works As String = "", Onom As String = "", MinV, MaxV As Decimal
            If Not DECODE_CORPORATE_TABLES.Find_EkptEpiv_Details(Epivarynseis(j).Epiv_Code, Klados, VarPos, VarPoso, YpHmLhks, Works, Onom, MinV, MaxV) Then
                Return Fail(KladosOnom, 31, Mode, CStr(Epivarynseis(j).Epiv_Code), ArithAnaneotiriou, Mhnyma)
            End If
            If Not Ekpt_Epiv_Isxyei(Epivarynseis(j).Epiv_Hm_Lhks, YpHmLhks, Hm_Enarks, Epiv_Isxyei(j)) Then
                Return Fail(KladosOnom, 32, Mode, Onom, ArithAnaneotiriou, Mhnyma)
            End If
            Epiv_Pos(j) = Poso_Of(Epivarynseis(j).Epiv_Pososto)
            Epiv_Poso(j) = Poso_Of(Epivarynseis(j).Epiv_Poso)
            If Epiv_Pos(j) <> 0 Then
                Epiv_Pos(j) = Mesa_Sta_Oria(Epiv_Pos(j), MinV, MaxV, KladosOnom, 71, 72, Mode, Onom, ArithAnaneotiriou)
            Else
                Epiv_Poso(j) = Mesa_Sta_Oria(Epiv_Poso(j), MinV, MaxV, KladosOnom, 69, 70, Mode, Onom, ArithAnaneotiriou)
            End If
        Next j

        '---- every cover ----
        For i = 0 To N
            Dim KAL_PERIG As String = "", KAL_TYPOS As Short, KAL_NOTIMOL As Boolean, KAL_TIMACC As Short
            Dim KAL_MINKEF, KAL_MAXKEF As Long
            Dim KAL_MINAPAL, KAL_MAXAPAL, KAL_AUTAPAL, KAL_MINASF, KAL_MAXASF As Decimal
            Dim KAL_MINEKP, KAL_MAXEKP, KAL_MINEPI, KAL_MAXEPI, KAL_XARTO As Decimal
            Dim Kef As Long = Stoixeio(Kefalaia, i)
            Dim Asf_Etos, Asf, Ekptosi, Epivar, Kath, Dik, Fk As Decimal

            If Not DECODE_EKDOSH.Find_PyrKalypsh_Details(Klados, Kalypseis(i), KAL_PERIG:=KAL_PERIG, KAL_MINKEF:=KAL_MINKEF, KAL_MAXKEF:=KAL_MAXKEF, _
                                                         KAL_MINAPAL:=KAL_MINAPAL, KAL_MAXAPAL:=KAL_MAXAPAL, KAL_AUTAPAL:=KAL_AUTAPAL, _
                                                         KAL_MINASF:=KAL_MINASF, KAL_MAXASF:=KAL_MAXASF, KAL_MINEKP:=KAL_MINEKP, KAL_MAXEKP:=KAL_MAXEKP, _
                                                         KAL_MINEPI:=KAL_MINEPI, KAL_MAXEPI:=KAL_MAXEPI, KAL_TYPOS:=KAL_TYPOS, KAL_NOTIMOL:=KAL_NOTIMOL, _
                                                         KAL_XARTO:=KAL_XARTO, KAL_TIMACC:=KAL_TIMACC) Then
                Return Fail(KladosOnom, 18, Mode, CStr(Kalypseis(i)), ArithAnaneotiriou, Mhnyma)
            End If
            If KAL_NOTIMOL Then Continue For

            ' 1. the capital
            If Kef <= 0 Then Return Fail(KladosOnom, 102, Mode, KAL_PERIG, ArithAnaneotiriou, Mhnyma)
            If KAL_MINKEF > 0 And Kef < KAL_MINKEF Then Return Fail(KladosOnom, 115, Mode, KAL_PERIG, ArithAnaneotiriou, Mhnyma)
            If KAL_MAXKEF > 0 And Kef > KAL_MAXKEF Then Return Fail(KladosOnom, 116, Mode, KAL_PERIG, ArithAnaneotiriou, Mhnyma)

            ' 2. the annual premium
            Dim Apal_Dosmenh As Decimal = Stoixeio(In_Apallagh, i)
            Dim Rate As Decimal = Stoixeio(In_Asf, i)
            If Stoixeio(Eidos, i) = "!" And Stoixeio(Y_Poso, i) > 0 Then
                Asf_Etos = Stoixeio(Y_Poso, i)
            Else
                Dim KAL_SEQ_NO As Short = CShort(i)
                Dim Apal_Kleidi As Long = CLng(If(Apal_Dosmenh > 0, Apal_Dosmenh, KAL_AUTAPAL))
                Dim Kleidi As Long
                tmpEDRA = Edra
                tmpSKATYPOS = KAL_TYPOS
                tmpSKAACCMETH = KAL_TIMACC
                tmpETOS = CShort(Mid(Hm_Enarks, 1, 4))
                tmpMINAS = CShort(Mid(Hm_Enarks, 5, 2))
                tmpUSERKEFAL = Kef
                tmpTIMAKEFAL = 0
                If Not Get_PyrInit_Timol_A(Klados, tmpEDRA, tmpSKATYPOS, Apal_Kleidi, tmpETOS, tmpMINAS, tmpUSERKEFAL, tmpTIMAKEFAL) Then
                    Return Fail(KladosOnom, 19, Mode, KAL_PERIG, ArithAnaneotiriou, Mhnyma)
                End If
                Timol_Mhnas(i) = tmpMINAS
                Timol_Etos(i) = tmpETOS
                ' Keys 4 and 5 are read under their own value, every other under key 1, as the
                ' calculations of PYR_TIMOL_ASSIST read them.
                Kleidi = If(tmpTIMAKEFAL = 4 Or tmpTIMAKEFAL = 5, tmpTIMAKEFAL, 1)
                If Not Get_PyrTimol_A(Klados, tmpEDRA, tmpSKATYPOS, Kleidi, tmpETOS, tmpMINAS, tmpTROTIM, tmpKLIMAK, tmpKEFBHMA, _
                                      tmpASFBHMA, tmpPOSAPA, tmpORIOAPA, tmpKEFAPA, tmpORIOASF, tmpSKAACCMETH, tmpMINORIOASF) Then
                    Return Fail(KladosOnom, 20, Mode, KAL_PERIG, ArithAnaneotiriou, Mhnyma)
                End If
                Select Case Trim("" & tmpKLIMAK)
                    Case "3"
                        If Monades <= 0 Then Return Fail(KladosOnom, 125, Mode, "", ArithAnaneotiriou, Mhnyma)
                        tmpTIMBKLIM = Monades
                    Case "4"
                        If Eth <= 0 Then Return Fail(KladosOnom, 103, Mode, "", ArithAnaneotiriou, Mhnyma)
                        tmpTIMBKLIM = Eth
                    Case Else
                        tmpTIMBKLIM = Kef
                End Select
                If Rate > 0 Then
                    ' The rate the cover was given, per TIMA_KEFBHMA of capital, with the tariff's
                    ' deductible and limits.
                    Call Metavlhth_Pyr_Apallagh(tmpTIMAKEFAL, tmpORIOAPA, tmpPOSAPA, KAL_SEQ_NO)
                    KATH_ASF(i) = NUMERIC_FUNCTIONS.My_Rounding(Kef / If(tmpKEFBHMA = 0, 1, tmpKEFBHMA) * Rate, 2, True)
                    Call Oria_Asfalistrou(i)
                Else
                    Select Case Trim("" & tmpTROTIM)
                        Case "1"
                            If Not Calculate_Pyr_Poliklimakoumena(Klados, KAL_SEQ_NO) Then Return Fail(KladosOnom, 25, Mode, KAL_PERIG, ArithAnaneotiriou, Mhnyma)
                        Case "2"
                            If Not Calculate_PosostaPoliklimakoumena(Klados, KAL_SEQ_NO) Then Return Fail(KladosOnom, 26, Mode, KAL_PERIG, ArithAnaneotiriou, Mhnyma)
                        Case "3"
                            Dim Band_Poso As Decimal
                            Call Metavlhth_Pyr_Apallagh(tmpTIMAKEFAL, tmpORIOAPA, tmpPOSAPA, KAL_SEQ_NO)
                            If Not Get_Timb_Poso_Pyr_Klimakwta(Klados, tmpEDRA, tmpSKATYPOS, tmpTIMAKEFAL, tmpMINAS, tmpETOS, CLng(tmpTIMBKLIM), Band_Poso) Then
                                Return Fail(KladosOnom, 28, Mode, KAL_PERIG, ArithAnaneotiriou, Mhnyma)
                            End If
                            KATH_ASF(i) = Band_Poso
                            Call Oria_Asfalistrou(i)
                        Case Else
                            Return Fail(KladosOnom, 27, Mode, KAL_PERIG, ArithAnaneotiriou, Mhnyma)
                    End Select
                End If
                Asf_Etos = KATH_ASF(i)
            End If
            Asf_Etos = Mesa_Sta_Oria(Asf_Etos, KAL_MINASF, KAL_MAXASF, KladosOnom, 109, 110, Mode, KAL_PERIG, ArithAnaneotiriou)
            Asf_Kal(i) = Rate

            ' the deductible: the one given, else the tariff's, else the cover's own
            If Apal_Dosmenh > 0 Then
                Apallagh(i) = Apal_Dosmenh
            ElseIf AUT_APALAG(i) > 0 Then
                Apallagh(i) = AUT_APALAG(i)
            Else
                Apallagh(i) = KAL_AUTAPAL
            End If
            Apallagh(i) = Mesa_Sta_Oria(Apallagh(i), KAL_MINAPAL, KAL_MAXAPAL, KladosOnom, 107, 108, Mode, KAL_PERIG, ArithAnaneotiriou)

            ' 3. the duration
            Asf = NUMERIC_FUNCTIONS.My_Rounding(Asf_Etos * Mhnes / 12, 2, True)
            Total_Asfal = Total_Asfal + Asf

            ' 4. discounts and surcharges
            Ekpt_Kal(i) = Mesa_Sta_Oria(Stoixeio(In_Ekpt, i), KAL_MINEKP, KAL_MAXEKP, KladosOnom, 111, 112, Mode, KAL_PERIG, ArithAnaneotiriou)
            Epiv_Kal(i) = Mesa_Sta_Oria(Stoixeio(In_Epiv, i), KAL_MINEPI, KAL_MAXEPI, KladosOnom, 113, 114, Mode, KAL_PERIG, ArithAnaneotiriou)
            Ekptosi = Asf * Ekpt_Kal(i) / 100
            Epivar = Asf * Epiv_Kal(i) / 100
            For j = 0 To UBound(Ekptoseis)
                If Ekpt_Isxyei(j) AndAlso Ekpt_Applies_To_PyrKalyps(Klados, Kalypseis(i), Ekptoseis(j).Ekpt_Code) Then
                    If Ekpt_Pos(j) <> 0 Then
                        Ekptosi = Ekptosi + Asf * Ekpt_Pos(j) / 100
                    ElseIf Not Ekpt_Dothhke(j) Then
                        Ekptosi = Ekptosi + Ekpt_Poso(j)
                        Ekpt_Dothhke(j) = True
                    End If
                End If
            Next j
            For j = 0 To UBound(Epivarynseis)
                If Epiv_Isxyei(j) AndAlso Epiv_Applies_To_PyrKalyps(Klados, Kalypseis(i), Epivarynseis(j).Epiv_Code) Then
                    If Epiv_Pos(j) <> 0 Then
                        Epivar = Epivar + Asf * Epiv_Pos(j) / 100
                    ElseIf Not Epiv_Dothhke(j) Then
                        Epivar = Epivar + Epiv_Poso(j)
                        Epiv_Dothhke(j) = True
                    End If
                End If
            Next j
            Ekptosi = NUMERIC_FUNCTIONS.My_Rounding(Ekptosi, 2, True)
            Epivar = NUMERIC_FUNCTIONS.My_Rounding(Epivar, 2, True)
            If Ekptosi > Asf + Epivar Then Ekptosi = Asf + Epivar
            Total_Ekptosi = Total_Ekptosi + Ekptosi
            Total_Epivarynsi = Total_Epivarynsi + Epivar

            ' 5. net premium, fee and taxes
            Kath = NUMERIC_FUNCTIONS.My_Rounding(Asf - Ekptosi + Epivar, 2, True)
            Kath_Kal(i) = Kath
            Dik = NUMERIC_FUNCTIONS.My_Rounding(Kath * (Stoixeio(Dikeo, i) + Metav_Dikeo) / 100, 2, True)
            Dikeo_Kal(i) = Dik
            Dim Fke_Pos As Decimal = Stoixeio(Fke, i)
            Fk = NUMERIC_FUNCTIONS.My_Rounding((Kath + Dik) * Fke_Pos / 100, 2, True)
            If Fke_Pos >= 20 Then
                TOTAL_FKE_EIKOSI = TOTAL_FKE_EIKOSI + Fk
            ElseIf Fke_Pos >= 15 Then
                TOTAL_FKE_DPENTE = TOTAL_FKE_DPENTE + Fk
            Else
                TOTAL_FKE_DEKA = TOTAL_FKE_DEKA + Fk
            End If
            TOTAL_XARTO = TOTAL_XARTO + NUMERIC_FUNCTIONS.My_Rounding((Kath + Dik) * KAL_XARTO / 100, 2, True)
            TOTAL_KATH = TOTAL_KATH + Kath
            TOTAL_DIKEO = TOTAL_DIKEO + Dik
        Next i

        TOTAL_OLIKA = TOTAL_KATH + TOTAL_DIKEO + TOTAL_FKE_DEKA + TOTAL_FKE_DPENTE + TOTAL_FKE_EIKOSI + TOTAL_XARTO
        Return True
    End Function

    ' Element i of an array the caller may leave short or pass as Nothing; the type's empty value
    ' then.
    Private Function Stoixeio(Of T)(ByVal Pinakas() As T, ByVal i As Integer) As T
        If Pinakas Is Nothing OrElse i > UBound(Pinakas) Then Return Nothing
        Return Pinakas(i)
    End Function

    ' A percentage or amount of a discount/surcharge record as a number; blank counts as 0.
    Private Function Poso_Of(ByVal Text As String) As Decimal
        Return If(IsNumeric(Text), CDec(Text), 0D)
    End Function

    ' Value kept within Min..Max (a zero limit is no limit), telling with ErrMin/ErrMax that the
    ' limit was applied.
    Private Function Mesa_Sta_Oria(ByVal Value As Decimal, ByVal Min As Decimal, ByVal Max As Decimal, ByVal KladosOnom As String, _
                                   ByVal ErrMin As Integer, ByVal ErrMax As Integer, ByVal Mode As DECODE_EKDOSH.AUT_ASFAL_MODE, _
                                   ByVal Subject As String, ByVal ArithAnaneotiriou As Long) As Decimal
        If Value = 0 Then Return 0
        If Min > 0 And Value < Min Then
            Call PyrError_Routine(KladosOnom, ErrMin, Mode, Subject, ArithAnaneotiriou)
            Return Min
        End If
        If Max > 0 And Value > Max Then
            Call PyrError_Routine(KladosOnom, ErrMax, Mode, Subject, ArithAnaneotiriou)
            Return Max
        End If
        Return Value
    End Function

    ' The premium of cover i within the tariff row's TIMA_ORIOASF and TIMA_MINORIOASF.
    Private Sub Oria_Asfalistrou(ByVal i As Integer)
        If tmpORIOASF > 0 And KATH_ASF(i) > tmpORIOASF Then KATH_ASF(i) = tmpORIOASF
        If tmpMINORIOASF > 0 And KATH_ASF(i) < tmpMINORIOASF Then KATH_ASF(i) = tmpMINORIOASF
    End Sub

    ' False when the discount/surcharge must carry an expiry date (YPOXR_HM_LHKSHS) and has none.
    ' Isxyei tells whether it applies: not when its expiry date is before the start.
    Private Function Ekpt_Epiv_Isxyei(ByVal Hm_Lhks As String, ByVal Ypoxr_Hm_Lhks As Boolean, ByVal Hm_Enarks As String, ByRef Isxyei As Boolean) As Boolean
        Dim Exei_Hm As Boolean = DATE_FUNCTIONS.check_date(DATE_FUNCTIONS.STOC("" & Hm_Lhks))
        Isxyei = Not (Exei_Hm AndAlso Hm_Lhks < Hm_Enarks)
        Return Exei_Hm Or Not Ypoxr_Hm_Lhks
    End Function

    ' Shows error ErrorNumber as Mode asks, puts its number and subject in Mhnyma and returns False.
    Private Function Fail(ByVal KladosOnom As String, ByVal ErrorNumber As Integer, ByVal Mode As DECODE_EKDOSH.AUT_ASFAL_MODE, _
                          ByVal SpecialMessage As String, ByVal ArithAnaneotiriou As Long, ByRef Mhnyma As String) As Boolean
        Mhnyma = CStr(ErrorNumber) & " " & SpecialMessage
        Call PyrError_Routine(KladosOnom, ErrorNumber, Mode, SpecialMessage, ArithAnaneotiriou)
        Return False
    End Function

End Module
