Imports ADODB
''' <summary>
''' The car tariff: prices the checked covers of one vehicle from the tariff tables (TIMA/TIMB
''' through CAR_TIMOL_ASSIST, KALYPSEIS, XRHSEIS/XRHSEISB, BONMAL, HLIKIES, ETHDIPL, EKPTOS_EPIVAR,
''' KALYPS_EKPTOS/KALYPS_EPIVAR, PAKETAA, PROT_PARAMS). Called in one form by 002 (frm_PROTASH,
''' frm_PROTASH_NEW), 003 (frm_PROTASH_NEW) and 008 (frm_SYNTOMH_NEW).
'''
''' For each cover, in the order of Kalypseis:
'''  1. the tariff row in force (Get_Init_Timol_A, then Get_Timol_A) for the zone, the use, the
'''     cover's type (SKA_TYPOS) and the start's year and month. TIMA_TROTIM says how it prices:
'''       "1" units of capital at a unit price (Calculate_Poliklimakoumena),
'''       "2" capital spread over the TIMB bands (Calculate_PosostaPoliklimakoumena),
'''       "3" the TIMB band of the vehicle's measure gives the premium itself (Get_Timb_Poso_Klimakwta);
'''     TIMA_KLIMAK names that measure: "1" horse power, "2" cc, "3" seats, "4" vehicle age in
'''     years, anything else the capital. The deductible comes with it (Metavlhth_Apallagh).
'''  2. the annual premium times Diarkeia / 12 (Diarkeia 0: the months between the dates).
'''  3. the use's surcharge for the cover (XRHSEISB) and, for a duty-free vehicle, the use's
'''     duty-free surcharge (XRHSEIS): a percentage when its _P flag is set, else an amount.
'''  4. the bonus-malus class (BONMAL.BM_POSOSTO, a percentage of the premium; 100 leaves it) on
'''     covers with SKA_BOMAL; the driver's age band (HLIKIES) on covers with SKA_NEOHL and the
'''     licence-years band (ETHDIPL) on covers with SKA_NEODH.
'''  5. the checked discounts and surcharges that KALYPS_EKPTOS/KALYPS_EPIVAR apply to the cover:
'''     a percentage of that premium, or an amount given once, to the first cover it applies to;
'''     the package's discount (PAKETAA.SPA_EKPTOS) on the covers of the package.
'''  6. the net premium; then the fee (SKA_DIKEO % plus the variable fee Metav_Dikeo %, on covers
'''     with SKA_MEDIKEO), the premium tax (SKA_FKE % of net and fee, 20 into FKE_EIKOSI, any other
'''     into FKE_DEKA), the road fund (SKA_TEOAY %), the auxiliary fund (SKA_EPIKU %) and, on covers
'''     without premium tax, the stamp duty (PROT_PARAMS.PAR_XARTO %).
''' The three arrays after Adasm return, per cover, the premium of the tariff (after the use's
''' surcharges), the bonus-malus amount and the fee; Total_Axreiasto (003's last argument) is not
''' used by the car tariff and comes back 0. A cover with SKA_NOTIMOL is carried with no premium. Returns False, with the reason in Mhnyma
''' (and shown by Error_Routine in the issuing modes), when the input can't be priced.
''' </summary>
Module PROT_CAR_CALC_ASFAL

    Public Function Calculate_Asfalistra(ByVal Kalypseis() As Short, _
                                         ByVal Paketo As Short, _
                                         ByVal Metav_Dikeo As Decimal, _
                                         ByVal Hm_Enarks As String, _
                                         ByVal Hm_Lhks As String, _
                                         ByVal Diarkeia As Short, _
                                         ByVal BM_Bath As Short, _
                                         ByVal Hm_Genn As String, _
                                         ByVal Hm_Adeias As String, _
                                         ByVal Edra As Short, _
                                         ByVal Xrhsh As Short, _
                                         ByVal Kefalaia() As Long, _
                                         ByVal Ippoi As Integer, _
                                         ByVal Kybika As Integer, _
                                         ByVal Theseis As Integer, _
                                         ByVal Proto_Etos As String, _
                                         ByVal ASFYSAE As Short, _
                                         ByVal Ekptoseis() As DECODE_EKDOSH.Ekpt_Rec, _
                                         ByVal Epivarynseis() As DECODE_EKDOSH.Epiv_Rec, _
                                         ByVal Adasm As Boolean, _
                                         ByRef Mhnyma As String, _
                                         ByRef Timol_Asfal() As Decimal, _
                                         ByRef BM_Poso() As Decimal, _
                                         ByRef Dikeo_Kal() As Decimal, _
                                         ByRef Kath_Kal() As Decimal, _
                                         ByRef Apallagh() As Decimal, _
                                         ByRef Ekptosi() As Decimal, _
                                         ByRef Epivarynsi() As Decimal, _
                                         ByRef Ilikia_Pos As Decimal, _
                                         ByRef EthDipl_Pos As Decimal, _
                                         ByRef TOTAL_KATH As Decimal, _
                                         ByRef TOTAL_DIKEO As Decimal, _
                                         ByRef TOTAL_FKE_DEKA As Decimal, _
                                         ByRef TOTAL_FKE_EIKOSI As Decimal, _
                                         ByRef TOTAL_TEOAY As Decimal, _
                                         ByRef TOTAL_EPIKU As Decimal, _
                                         ByRef TOTAL_XARTO As Decimal, _
                                         ByRef TOTAL_OLIKA As Decimal, _
                                         ByVal Mode As DECODE_EKDOSH.AUT_ASFAL_MODE, _
                                         ByVal Kal_Paketo() As Short, _
                                         Optional ByRef Total_Axreiasto As Decimal = 0) As Boolean

        Dim i, j, N As Integer
        Dim Xrh_Basxrh As Short, Xrh_Asteft As String = "", Xrh_Trotim As String = ""
        Dim Xrh_Adasm As Decimal, Xrh_AdasmA As Short, Xrh_AdasmP As Short
        Dim BM_Pososto As Long
        Dim Etos_Oxhm As Integer = -1
        Dim Ilikia, Eth_Dipl, Mhnes As Integer
        Dim Xarto_Pos As Decimal
        Dim Paket_Ekptos As Decimal
        Dim Ekpt_Dothhke(), Epiv_Dothhke() As Boolean

        Mhnyma = ""
        Total_Axreiasto = 0
        Ilikia_Pos = 0 : EthDipl_Pos = 0
        TOTAL_KATH = 0 : TOTAL_DIKEO = 0 : TOTAL_FKE_DEKA = 0 : TOTAL_FKE_EIKOSI = 0
        TOTAL_TEOAY = 0 : TOTAL_EPIKU = 0 : TOTAL_XARTO = 0 : TOTAL_OLIKA = 0
        Timol_Asfal = Nothing : BM_Poso = Nothing : Dikeo_Kal = Nothing
        Kath_Kal = Nothing : Apallagh = Nothing : Ekptosi = Nothing : Epivarynsi = Nothing

        If Kalypseis Is Nothing Then Return True
        N = UBound(Kalypseis)
        ReDim Timol_Asfal(N), BM_Poso(N), Dikeo_Kal(N), Kath_Kal(N), Apallagh(N), Ekptosi(N), Epivarynsi(N)
        ReDim KATH_ASF(N), AUT_APALAG(N)
        If Ekptoseis Is Nothing Then ReDim Ekptoseis(-1)
        If Epivarynseis Is Nothing Then ReDim Epivarynseis(-1)
        ReDim Ekpt_Dothhke(UBound(Ekptoseis)), Epiv_Dothhke(UBound(Epivarynseis))

        '---- the policy: use, dates, duration, driver ----
        If Not DECODE_EKDOSH.Find_Xrhsh_Details(Xrhsh, Xrh_Basxrh:=Xrh_Basxrh, Xrh_Asteft:=Xrh_Asteft, Xrh_Trotim:=Xrh_Trotim, _
                                                Xrh_Adasm:=Xrh_Adasm, Xrh_AdasmA:=Xrh_AdasmA, Xrh_AdasmP:=Xrh_AdasmP) Then
            Return Fail(0, Mode, "", Mhnyma)
        End If
        If Not DATE_FUNCTIONS.check_date(DATE_FUNCTIONS.STOC(Hm_Enarks)) Then Return Fail(1, Mode, "", Mhnyma)
        If Not DATE_FUNCTIONS.check_date(DATE_FUNCTIONS.STOC(Hm_Lhks)) Then Return Fail(4, Mode, "", Mhnyma)
        If Hm_Lhks <= Hm_Enarks Then Return Fail(5, Mode, "", Mhnyma)
        Mhnes = Diarkeia
        If Mhnes <= 0 Then
            ' No duration chosen: the whole months between the dates, a remainder over 15 days
            ' counting as one more month (as Find_BasXrh_Ekptos counts them).
            Mhnes = DATE_FUNCTIONS.Date_Diff_With_Month(Hm_Enarks, Hm_Lhks)
            If DATE_FUNCTIONS.Date_Diff(DATE_FUNCTIONS.Date_Add_With_Month(Hm_Enarks, Mhnes), Hm_Lhks) > 15 Then Mhnes = Mhnes + 1
            If Mhnes <= 0 Then Return Fail(5, Mode, "", Mhnyma)
        End If

        If Not DATE_FUNCTIONS.check_date(DATE_FUNCTIONS.STOC(Hm_Genn)) Then Return Fail(11, Mode, "", Mhnyma)
        If Hm_Genn >= Hm_Enarks Then Return Fail(13, Mode, "", Mhnyma)
        Ilikia = Years_Between(Hm_Genn, Hm_Enarks)
        If Ilikia <= 16 Then Return Fail(12, Mode, "", Mhnyma)
        If Not DATE_FUNCTIONS.check_date(DATE_FUNCTIONS.STOC(Hm_Adeias)) Then Return Fail(7, Mode, "", Mhnyma)
        If Hm_Adeias < Hm_Genn Then Return Fail(9, Mode, "", Mhnyma)
        If Hm_Adeias > Hm_Enarks Then Return Fail(15, Mode, "", Mhnyma)
        Eth_Dipl = Years_Between(Hm_Adeias, Hm_Enarks)
        If Not Find_Band("HLIKIES", "HLIK", Ilikia, Ilikia_Pos) Then Return Fail(14, Mode, "", Mhnyma)
        If Not Find_Band("ETHDIPL", "ETHD", Eth_Dipl, EthDipl_Pos) Then Return Fail(16, Mode, "", Mhnyma)

        If Trim(Proto_Etos) <> "" AndAlso IsNumeric(Proto_Etos) AndAlso CInt(Proto_Etos) >= 1900 AndAlso CInt(Proto_Etos) <= CInt(Mid(Hm_Enarks, 1, 4)) Then
            Etos_Oxhm = CInt(Mid(Hm_Enarks, 1, 4)) - CInt(Proto_Etos)
        End If

        '---- the package ----
        If Paketo <> 0 Then
            Dim BM_Eos As Short = 0
            Find_Paketo_BM_Eos(Paketo, BM_Eos)
            If BM_Eos <> 0 And BM_Bath > BM_Eos Then Return Fail(36, Mode, CStr(Paketo), Mhnyma)
            Find_Paketo_Ekptosi(Paketo, Paket_Ekptos)
        End If

        Xarto_Pos = Find_Xarto_Pososto()

        '---- every cover ----
        For i = 0 To N
            Dim KAL_PERIG As String = "", KAL_AUTAPAL As Decimal, KAL_TYPOS As Short
            Dim KAL_BOMAL, KAL_MEDIKEO, KAL_NEOHL, KAL_NEODH, KAL_NOTIMOL As Boolean
            Dim KAL_DIKEO, KAL_FKE, KAL_TEOAY, KAL_EPIKU As Decimal
            Dim Asfal As Decimal = 0, Kath As Decimal = 0, Dikeo As Decimal = 0, Fke As Decimal = 0

            If Not DECODE_EKDOSH.Find_Kalypsh_Details(Kalypseis(i), KAL_PERIG:=KAL_PERIG, KAL_AUTAPAL:=KAL_AUTAPAL, KAL_TYPOS:=KAL_TYPOS, _
                                                      KAL_BOMAL:=KAL_BOMAL, KAL_MEDIKEO:=KAL_MEDIKEO, KAL_DIKEO:=KAL_DIKEO, KAL_FKE:=KAL_FKE, _
                                                      KAL_TEOAY:=KAL_TEOAY, KAL_EPIKU:=KAL_EPIKU, KAL_NEOHL:=KAL_NEOHL, KAL_NEODH:=KAL_NEODH, _
                                                      KAL_NOTIMOL:=KAL_NOTIMOL) Then
                Return Fail(18, Mode, CStr(Kalypseis(i)), Mhnyma)
            End If
            If KAL_NOTIMOL Then Continue For
            If Kefalaia(i) <= 0 Then Return Fail(53, Mode, CStr(Kalypseis(i)), Mhnyma)

            ' 1. the annual premium of the tariff
            tmpEDRA = Edra
            tmpSKATYPOS = KAL_TYPOS
            tmpETOS = CShort(Mid(Hm_Enarks, 1, 4))
            tmpMINAS = CShort(Mid(Hm_Enarks, 5, 2))
            tmpUSERKEFAL = Kefalaia(i)
            tmpTIMAKEFAL = 0
            If Not Get_Init_Timol_A(tmpEDRA, Xrhsh, Xrh_Basxrh, Xrh_Asteft, tmpSKATYPOS, CLng(KAL_AUTAPAL), tmpETOS, tmpMINAS, _
                                    tmpUSERKEFAL, tmpTIMAKEFAL, tmpXRH, BM_Bath, Kal_Paketo(i)) Then
                Return Fail(19, Mode, CStr(Kalypseis(i)), Mhnyma)
            End If
            If Not Get_Timol_A(tmpEDRA, tmpXRH, tmpSKATYPOS, 1, tmpETOS, tmpMINAS, tmpTROTIM, tmpKLIMAK, tmpKEFBHMA, _
                               tmpASFBHMA, tmpPOSAPA, tmpORIOAPA, tmpKEFAPA, tmpORIOASF) Then
                Return Fail(20, Mode, CStr(Kalypseis(i)), Mhnyma)
            End If
            Select Case Trim("" & tmpKLIMAK)
                Case "1"
                    If Ippoi <= 0 Then Return Fail(21, Mode, "", Mhnyma)
                    tmpTIMBKLIM = Ippoi
                Case "2"
                    If Kybika <= 0 Then Return Fail(22, Mode, "", Mhnyma)
                    tmpTIMBKLIM = Kybika
                Case "3"
                    If Theseis <= 0 Then Return Fail(23, Mode, "", Mhnyma)
                    tmpTIMBKLIM = Theseis
                Case "4"
                    If Etos_Oxhm < 0 Then Return Fail(24, Mode, "", Mhnyma)
                    tmpTIMBKLIM = Etos_Oxhm
                Case Else
                    tmpTIMBKLIM = tmpUSERKEFAL
            End Select
            Dim KAL_SEQ_NO As Short = CShort(i)
            Select Case Trim("" & tmpTROTIM)
                Case "1"
                    If Not Calculate_Poliklimakoumena(KAL_SEQ_NO) Then Return Fail(25, Mode, CStr(Kalypseis(i)), Mhnyma)
                Case "2"
                    If Not Calculate_PosostaPoliklimakoumena(KAL_SEQ_NO) Then Return Fail(26, Mode, CStr(Kalypseis(i)), Mhnyma)
                Case "3"
                    Dim Band_Poso As Decimal
                    Call Metavlhth_Apallagh(tmpTIMAKEFAL, tmpORIOAPA, tmpPOSAPA, KAL_SEQ_NO)
                    If Not Get_Timb_Poso_Klimakwta(tmpEDRA, tmpXRH, tmpSKATYPOS, tmpTIMAKEFAL, tmpMINAS, tmpETOS, CLng(tmpTIMBKLIM), Band_Poso) Then
                        Return Fail(28, Mode, CStr(Kalypseis(i)), Mhnyma)
                    End If
                    KATH_ASF(i) = Band_Poso
                    If tmpORIOASF > 0 And KATH_ASF(i) > tmpORIOASF Then KATH_ASF(i) = tmpORIOASF
                Case Else
                    Return Fail(27, Mode, CStr(Kalypseis(i)), Mhnyma)
            End Select
            Apallagh(i) = AUT_APALAG(i)

            ' 2. the duration
            Asfal = KATH_ASF(i) * Mhnes / 12

            ' 3. the use's surcharges
            Dim Prosayks As Decimal, Prosayks_A, Prosayks_P As Short
            If Find_Kalypsh_Xrh_Prosayks(Xrhsh, Kalypseis(i), Prosayks, Prosayks_A, Prosayks_P) Then
                Asfal = Asfal + If(Prosayks_P <> 0, Asfal * Prosayks / 100, Prosayks)
            End If
            If Adasm And Xrh_Adasm <> 0 Then
                Asfal = Asfal + If(Xrh_AdasmP <> 0, Asfal * Xrh_Adasm / 100, Xrh_Adasm)
            End If
            Timol_Asfal(i) = NUMERIC_FUNCTIONS.My_Rounding(Asfal, 2, True)

            ' 4. bonus-malus, age, licence years
            If KAL_BOMAL Then
                If Not Find_BM_Pososto(tmpETOS, tmpMINAS, BM_Bath, BM_Pososto) Then Return Fail(3, Mode, "", Mhnyma)
                BM_Poso(i) = NUMERIC_FUNCTIONS.My_Rounding(Asfal * (BM_Pososto - 100) / 100, 2, True)
                Asfal = Asfal + BM_Poso(i)
            End If
            Dim Basi As Decimal = Asfal
            If KAL_NEOHL Then Asfal = Asfal + Basi * Ilikia_Pos / 100
            If KAL_NEODH Then Asfal = Asfal + Basi * EthDipl_Pos / 100

            ' 5. discounts and surcharges of this cover
            For j = 0 To UBound(Ekptoseis)
                If Not Find_EkptEpiv_Details(Ekptoseis(j).Ekpt_Code, pubKLADOS, False, False, False, "") Then
                    Return Fail(33, Mode, CStr(Ekptoseis(j).Ekpt_Code), Mhnyma)
                End If
                If Ekpt_Applies_To_Kalyps(Kalypseis(i), Ekptoseis(j).Ekpt_Code) Then
                    If Poso_Of(Ekptoseis(j).Ekpt_Pososto) <> 0 Then
                        Ekptosi(i) = Ekptosi(i) + Asfal * Poso_Of(Ekptoseis(j).Ekpt_Pososto) / 100
                    ElseIf Not Ekpt_Dothhke(j) Then
                        Ekptosi(i) = Ekptosi(i) + Poso_Of(Ekptoseis(j).Ekpt_Poso)
                        Ekpt_Dothhke(j) = True
                    End If
                End If
            Next j
            For j = 0 To UBound(Epivarynseis)
                If Not Find_EkptEpiv_Details(Epivarynseis(j).Epiv_Code, pubKLADOS, False, False, False, "") Then
                    Return Fail(31, Mode, CStr(Epivarynseis(j).Epiv_Code), Mhnyma)
                End If
                If Epiv_Applies_To_Kalyps(Kalypseis(i), Epivarynseis(j).Epiv_Code) Then
                    If Poso_Of(Epivarynseis(j).Epiv_Pososto) <> 0 Then
                        Epivarynsi(i) = Epivarynsi(i) + Asfal * Poso_Of(Epivarynseis(j).Epiv_Pososto) / 100
                    ElseIf Not Epiv_Dothhke(j) Then
                        Epivarynsi(i) = Epivarynsi(i) + Poso_Of(Epivarynseis(j).Epiv_Poso)
                        Epiv_Dothhke(j) = True
                    End If
                End If
            Next j
            If Paketo <> 0 And Kal_Paketo(i) = Paketo Then Ekptosi(i) = Ekptosi(i) + Asfal * Paket_Ekptos / 100
            If Ekptosi(i) > Asfal Then Ekptosi(i) = Asfal
            Ekptosi(i) = NUMERIC_FUNCTIONS.My_Rounding(Ekptosi(i), 2, True)
            Epivarynsi(i) = NUMERIC_FUNCTIONS.My_Rounding(Epivarynsi(i), 2, True)

            ' 6. net premium, fee and taxes
            Kath = NUMERIC_FUNCTIONS.My_Rounding(Asfal - Ekptosi(i) + Epivarynsi(i), 2, True)
            Kath_Kal(i) = Kath
            If KAL_MEDIKEO Then Dikeo = NUMERIC_FUNCTIONS.My_Rounding(Kath * (KAL_DIKEO + Metav_Dikeo) / 100, 2, True)
            Dikeo_Kal(i) = Dikeo
            Fke = NUMERIC_FUNCTIONS.My_Rounding((Kath + Dikeo) * KAL_FKE / 100, 2, True)
            If KAL_FKE >= 20 Then
                TOTAL_FKE_EIKOSI = TOTAL_FKE_EIKOSI + Fke
            Else
                TOTAL_FKE_DEKA = TOTAL_FKE_DEKA + Fke
            End If
            If KAL_FKE = 0 Then TOTAL_XARTO = TOTAL_XARTO + NUMERIC_FUNCTIONS.My_Rounding((Kath + Dikeo) * Xarto_Pos / 100, 2, True)
            TOTAL_TEOAY = TOTAL_TEOAY + NUMERIC_FUNCTIONS.My_Rounding(Kath * KAL_TEOAY / 100, 2, True)
            TOTAL_EPIKU = TOTAL_EPIKU + NUMERIC_FUNCTIONS.My_Rounding(Kath * KAL_EPIKU / 100, 2, True)
            TOTAL_KATH = TOTAL_KATH + Kath
            TOTAL_DIKEO = TOTAL_DIKEO + Dikeo
        Next i

        TOTAL_OLIKA = TOTAL_KATH + TOTAL_DIKEO + TOTAL_FKE_DEKA + TOTAL_FKE_EIKOSI + TOTAL_TEOAY + TOTAL_EPIKU + TOTAL_XARTO
        Return True
    End Function

    ' A percentage or amount of a discount/surcharge record as a number; blank counts as 0.
    Private Function Poso_Of(ByVal Text As String) As Decimal
        Return If(IsNumeric(Text), CDec(Text), 0D)
    End Function

    ' Whole years from the yyyymmdd date Apo to the yyyymmdd date Eos.
    Private Function Years_Between(ByVal Apo As String, ByVal Eos As String) As Integer
        Return (CInt(Eos) - CInt(Apo)) \ 10000
    End Function

    ' The percentage of the band of Table (columns <Prefix>_APO, <Prefix>_EOS, <Prefix>_POSOSTO)
    ' that holds Value. False when no band holds it.
    Private Function Find_Band(ByVal Table As String, ByVal Prefix As String, ByVal Value As Integer, ByRef Pososto As Decimal) As Boolean
        Dim cmd As New ADODB.Command
        Dim rs As New ADODB.Recordset
        cmd.ActiveConnection = connSERVER
        cmd.CommandType = CommandTypeEnum.adCmdText
        cmd.CommandText = "SELECT TOP 1 " & Prefix & "_POSOSTO FROM " & Table & " WHERE " & Prefix & "_APO <= ? AND " & Prefix & "_EOS >= ?"
        cmd.Parameters.Append(cmd.CreateParameter("", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 4, Value))
        cmd.Parameters.Append(cmd.CreateParameter("", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 4, Value))
        rs.CursorLocation = CursorLocationEnum.adUseClient
        rs.Open(cmd)
        If rs.EOF Then
            Pososto = 0
            Find_Band = False
        Else
            Pososto = CDec(rs.Fields(0).Value)
            Find_Band = True
        End If
        rs.Close()
    End Function

    ' The stamp duty percentage (PROT_PARAMS.PAR_XARTO), 0 when it is not set.
    Private Function Find_Xarto_Pososto() As Decimal
        Dim rs As New ADODB.Recordset
        rs.CursorLocation = CursorLocationEnum.adUseClient
        rs.Open("SELECT TOP 1 PAR_XARTO FROM PROT_PARAMS", connSERVER)
        If rs.EOF OrElse IsDBNull(rs.Fields(0).Value) Then
            Find_Xarto_Pososto = 0
        Else
            Find_Xarto_Pososto = CDec(rs.Fields(0).Value)
        End If
        rs.Close()
    End Function

    ' Puts the text of error ErrorNumber in Mhnyma, shows it as the mode asks, and returns False.
    Private Function Fail(ByVal ErrorNumber As Integer, ByVal Mode As DECODE_EKDOSH.AUT_ASFAL_MODE, ByVal SpecialMessage As String, ByRef Mhnyma As String) As Boolean
        Call Error_Routine(ErrorNumber, Mode, SpecialMessage, -9999999999)
        Mhnyma = strMASTEREDITMESSAGE
        Call Error_Routine(ErrorNumber, Mode, SpecialMessage)
        Return False
    End Function

End Module
