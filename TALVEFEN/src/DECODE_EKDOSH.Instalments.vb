' Database helpers that all work through the shared connSERVER connection. Each public routine
' opens its own client-side ADODB Recordset, runs one query with its numeric arguments
' concatenated into the SQL text, copies what it needs into its return value or ByRef outputs, and
' closes the recordset before returning. Most routines are existence checks or lookups that answer
' False or zero when no row matches. Update_Doseis and WriteLogPrPrAkyr add rows instead: the
' first inserts the instalment schedule produced by Calculate_Doseis, and the second appends a
' sequentially numbered log entry. KeyList supports the lookup that takes a comma-separated code
' list.
Imports ADODB


Partial Module DECODE_EKDOSH

    ''' <summary>
    ''' Answers whether PYRPAKETAA holds a row for this KLADOS, Paket and Typos, where Typos is
    ''' matched against PYRSPA_EIDOS. Only row existence matters, so TOP 1 and a one-row cache keep
    ''' the fetch minimal.
    ''' </summary>
    Public Function PaketTyposOK_Texnikes(ByVal KLADOS As Int16, ByVal Typos As Int16, ByVal Paket As Int16) As Boolean
        Dim RsPAKETACHECK As New ADODB.Recordset
        With RsPAKETACHECK
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 PYRSPA_PAKET               " & _
                  "FROM   PYRPAKETAA                       " & _
                  "WHERE  PYRSPA_KLADOS = " & CStr(KLADOS) & _
                  "  AND    PYRSPA_PAKET  = " & CStr(Paket) & _
                  "  AND    PYRSPA_EIDOS  = " & CStr(Typos) & _
                  "  ")
        End With
        ' EOF right after Open means no matching row. The recordset is closed on both branches.
        If RsPAKETACHECK.EOF Then
            PaketTyposOK_Texnikes = False
            RsPAKETACHECK.Close()
        Else
            PaketTyposOK_Texnikes = True
            RsPAKETACHECK.Close()
        End If
    End Function

    ''' <summary>
    ''' Looks for the first code in Codes that is flagged for the chosen side but whose
    ''' EKP_EPI_EIDOS differs from Eidos. EkpEpi = 1 selects IS_EKPTOS and any other value selects
    ''' IS_EPIVAR. A hit returns True with that key in EkpEpiCode, so the caller can report the
    ''' offending code directly. No hit returns False and sets EkpEpiCode to 0.
    ''' </summary>
    Public Function Find_EkpEpi_NotAllowedInTypos_Texnikes(ByVal Klad As Int16, ByVal EkpEpi As Int16, ByVal Codes As String, ByVal Eidos As Int16, ByRef EkpEpiCode As Int16) As Boolean
        Dim RsCheckEkpEpiEidos As New ADODB.Recordset
        Dim SqlStr As String
        With RsCheckEkpEpiEidos
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            ' Codes passes through KeyList, so only parsed integers reach the IN list. Eidos is
            ' compared as a quoted string literal; for example, Eidos 3 produces EKP_EPI_EIDOS <>
            ' '3'.
            SqlStr = "SELECT TOP 1 EKP_EPI_KEY                                " & _
                     "FROM   EKPTOS_EPIVAR                                    " & _
                     "WHERE  EKP_EPI_KLAD_KEY =  " & CStr(Klad) & "  " & _
                     "AND    EKP_EPI_KEY IN     (" & KeyList(Codes) & ") " & _
                     "AND    EKP_EPI_EIDOS   <> '" & Eidos.ToString.Trim & "' "

            If EkpEpi = 1 Then
                SqlStr = SqlStr & "AND IS_EKPTOS =  1 "
            Else
                SqlStr = SqlStr & "AND IS_EPIVAR =  1 "
            End If
            .Open(SqlStr)
            If Not .EOF Then
                EkpEpiCode = CType(.Fields("EKP_EPI_KEY").Value, Int16)
                Find_EkpEpi_NotAllowedInTypos_Texnikes = True
            Else
                EkpEpiCode = 0
                Find_EkpEpi_NotAllowedInTypos_Texnikes = False
            End If
            .Close()
        End With
    End Function

    ''' <summary>
    ''' Rebuilds a comma-separated list from its integer values; for example, " 5, -3,12" becomes
    ''' "5,-3,12". Integer.Parse throws on any piece that is empty, non-numeric or outside the
    ''' Integer range. An empty Codes string or a trailing comma therefore raises an exception
    ''' instead of producing SQL.
    ''' </summary>
    Private Function KeyList(ByVal Codes As String) As String
        Dim Keys As New System.Collections.Generic.List(Of String)
        For Each Code As String In Codes.Split(","c)
            Keys.Add(Integer.Parse(Code.Trim, System.Globalization.NumberStyles.AllowLeadingSign, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Next
        Return String.Join(",", Keys)
    End Function
    ''' <summary>
    ''' Returns PRA_TROPOS_PLHR for the given PRA_CIF, or 0 when no row exists. The client-side
    ''' cursor is what makes RecordCount usable for that test. The field value is converted
    ''' implicitly to Int16.
    ''' </summary>
    Public Function get_prakt_trop_plhr(ByVal PRA_CIF As Integer) As Int16
        Dim RsTropos As New ADODB.Recordset
        With RsTropos
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 PRA_TROPOS_PLHR           " & _
                  "FROM   PRACIF                          " & _
                  "WHERE  PRA_CIF  = " & PRA_CIF & "      ")
            If .RecordCount < 1 Then
                get_prakt_trop_plhr = 0
            Else
                get_prakt_trop_plhr = .Fields("PRA_TROPOS_PLHR").Value
            End If
            .Close()
        End With
    End Function

    ''' <summary>
    ''' Creates one EISPRDOSEIS row per instalment. Calculate_Doseis builds the schedule from the
    ''' Symv dates, duration and amounts; if it returns False, nothing is written and RetMessage
    ''' carries whatever it set. Doseis = 0 exits before any work and leaves RetMessage untouched.
    ''' </summary>
    Public Sub Update_Doseis(ByVal Klados As Int16, ByVal Asfal As Long, ByVal ArxAsfal As Long, ByVal SymvHmEnarks As String, ByVal SymvHmLhks As String, ByVal SymvDiarkeia As Int16, ByVal Doseis As Int16, ByVal SymvOlika As Decimal, ByVal SymvPromh1 As Decimal, ByVal SymvPromh2 As Decimal, ByVal SymvPromh3 As Decimal, ByVal SymvPromh4 As Decimal, ByVal SymvPromh5 As Decimal, ByVal SymvPromh6 As Decimal, ByRef RetMessage As String)
        If Doseis = 0 Then Exit Sub
        Dim i As Int16 = 0
        Dim DosArr() As CalcDoseis
        Dim iRc As Int16
        Dim RsDoseis As New Recordset
        If Not Calculate_Doseis(SymvHmEnarks, SymvHmLhks, Doseis, SymvDiarkeia, SymvOlika, SymvPromh1, SymvPromh2, SymvPromh3, SymvPromh4, SymvPromh5, SymvPromh6, "ASFA", DosArr, RetMessage) Then Exit Sub
        If DosArr Is Nothing Then
            Exit Sub
        End If
        ' The schedule must hold exactly Doseis entries, because the loop below indexes DosArr
        ' from Doseis - 1 down to 0. On a mismatch the error goes into RetMessage and nothing is
        ' inserted.
        If Doseis <> UBound(DosArr) + 1 Then
            RetMessage = "INTERNAL ERROR ΥΠΟΛΟΓΙΣΜΟΥ ΔΟΣΕΩΝ [1] !"
            Exit Sub
        End If

        ' Ανοιγμα Πινακα Δοσεων
        With RsDoseis
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' The TOP 1 select only supplies an updatable keyset recordset on EISPRDOSEIS for
            ' AddNew. The row it returns is never changed.
            .Open("SELECT TOP 1 * FROM EISPRDOSEIS ")
        End With
        ' Ενημερωνουμε τις δοσεις
        iRc = 0
        ' i walks the array backwards while iRc counts upward, so EISPR_DOSI 1 receives the last
        ' array entry. With Doseis = 3, iRc 1 takes DosArr(2), iRc 2 takes DosArr(1) and iRc 3
        ' takes DosArr(0).
        For i = Doseis To 1 Step -1
            iRc = iRc + 1
            With RsDoseis
                .AddNew()
                .Fields("EISPR_KLADOS").Value = Klados
                .Fields("EISPR_NUMBER").Value = Asfal
                .Fields("EISPR_PR_PRAXI").Value = 0
                .Fields("EISPR_ARX_ASFAL").Value = ArxAsfal
                .Fields("EISPR_DOSI").Value = iRc
                .Fields("EISPR_HM_ENARKS").Value = DosArr(i - 1).HmEnarksDosis
                .Fields("EISPR_HM_LHKS").Value = DosArr(i - 1).HmLhksDosis
                .Fields("EISPR_TOTAL_OLIKA").Value = DosArr(i - 1).PosoDosis
                .Fields("EISPR_OLIPROMH_1").Value = DosArr(i - 1).PosoPromh1
                .Fields("EISPR_OLIPROMH_2").Value = DosArr(i - 1).PosoPromh2
                .Fields("EISPR_OLIPROMH_3").Value = DosArr(i - 1).PosoPromh3
                .Fields("EISPR_OLIPROMH_4").Value = DosArr(i - 1).PosoPromh4
                .Fields("EISPR_OLIPROMH_5").Value = DosArr(i - 1).PosoPromh5
                .Fields("EISPR_OLIPROMH_6").Value = DosArr(i - 1).PosoPromh6
                ' New rows start with nothing paid: EISPR_HM_PLHR is "00000000" and every
                ' payment-related amount and counter is zero.
                .Fields("EISPR_PROMH_GIVEN").Value = 0
                .Fields("EISPR_HM_PLHR").Value = "00000000"
                .Fields("EISPR_AR_PLHR").Value = 0
                .Fields("EISPR_POSO_PLHR").Value = 0
                .Fields("EISPR_POSO_PROKAT").Value = 0
                .Fields("EISPR_TELIKH_PLHR").Value = 0
                ' Each row also repeats the instalment count and the Symv dates, duration and
                ' total, so a single EISPRDOSEIS row carries its schedule context.
                .Fields("EISPR_PLITHOS_DOS").Value = Doseis

                .Fields("EISPR_SYMV_DIARK").Value = SymvDiarkeia
                .Fields("EISPR_SYMV_HM_ENARKS").Value = SymvHmEnarks
                .Fields("EISPR_SYMV_HM_LHKS").Value = SymvHmLhks
                .Fields("EISPR_SYMV_TOTAL_OLIKA").Value = SymvOlika
                ' Every row is saved by its own Update call, so an error partway through leaves
                ' the earlier rows already stored.
                .Update()
            End With
        Next
        RsDoseis.Close()
    End Sub

    ''' <summary>
    ''' Compares the RANK values stored in EDRES_RANK for the two edra codes. The result is True
    ''' only when pra_edra's rank is numerically greater than symv_edra's. Identical codes, a
    ''' missing rank for either code, or a lower rank all give False.
    ''' </summary>
    Public Function ekd_in_cheaper_edra(ByVal pra_edra As Int16, ByVal symv_edra As Int16) As Boolean
        'Returns TRUE if pra_edra is cheaper than symv_edra
        Dim pra_edra_rank As Int16
        Dim symv_edra_rank As Int16
        Dim RsEDRES_RANK As New ADODB.Recordset
        If pra_edra = symv_edra Then
            ekd_in_cheaper_edra = False
            Exit Function
        End If
        With RsEDRES_RANK
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 [RANK] AS EDRRNK   " & _
                  "FROM     EDRES_RANK               " & _
                  "WHERE    EDRA  = " & CStr(pra_edra) & " ")
            ' An edra with no EDRES_RANK row ends the comparison with False, and the second query
            ' is skipped.
            If .RecordCount < 1 Then
                ekd_in_cheaper_edra = False
                .Close()
                Exit Function
            Else
                pra_edra_rank = CType(.Fields("EDRRNK").Value, Int16)
                .Close()
                ' The same recordset object is reused for the second lookup after being closed.
                .Open("SELECT   TOP 1 [RANK]  AS EDRRNK   " & _
                      "FROM     EDRES_RANK                " & _
                      "WHERE    EDRA  = " & CStr(symv_edra) & " ")
                If .RecordCount < 1 Then
                    ekd_in_cheaper_edra = False
                    .Close()
                    Exit Function
                Else
                    symv_edra_rank = CType(.Fields("EDRRNK").Value, Int16)
                    .Close()
                End If
            End If
        End With
        ' When both ranks are equal, neither branch assigns, so the function returns the Boolean
        ' default, False.
        If pra_edra_rank < symv_edra_rank Then
            ekd_in_cheaper_edra = False
        ElseIf pra_edra_rank > symv_edra_rank Then
            ekd_in_cheaper_edra = True
        End If
    End Function
    ''' <summary>
    ''' Reads PRME_GREENC_PATH from the first PARAMETAIR row into path, and returns True only when
    ''' that value is non-blank. No row sets path to "" and returns False. A blank value also
    ''' returns False but leaves the blank text in path.
    ''' </summary>
    Public Function get_green_cards_path(ByRef path As String) As Boolean
        Dim Rsgreen As New ADODB.Recordset
        With Rsgreen
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 PRME_GREENC_PATH  " & _
                  "FROM   PARAMETAIR              ")
            If .RecordCount < 1 Then
                path = ""
                get_green_cards_path = False
                .Close()
            Else
                path = CType(.Fields("PRME_GREENC_PATH").Value, String)
                .Close()
                If path.Trim = "" Then
                    get_green_cards_path = False
                Else
                    get_green_cards_path = True
                End If
            End If
        End With
    End Function

    ''' <summary>
    ''' True when CARGREENCARDS already holds a row matching both this Asfal number and this Card
    ''' number.
    ''' </summary>
    Public Function green_card_from_ws_exists(ByVal Asfal As Long, ByVal Card As Long) As Boolean
        Dim Rsgreen As New ADODB.Recordset
        With Rsgreen
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 GREEN_CARD_NUMBER FROM CARGREENCARDS       " & _
                  "WHERE  GREEN_ASF_NUMBER    = " & Asfal & " " & _
                  "AND    GREEN_CARD_NUMBER   = " & Card & " ")
            If .EOF Then
                green_card_from_ws_exists = False
                .Close()
            Else
                green_card_from_ws_exists = True
                .Close()
            End If
        End With
    End Function

    ''' <summary>
    ''' Appends one row to LOG_PRPR_AKYR. Omitted dates default to "00000000", the same unset-date
    ''' value Update_Doseis writes for EISPR_HM_PLHR.
    ''' </summary>
    Public Sub WriteLogPrPrAkyr(ByVal Klados As Int16, _
                                ByVal ArxAsfal As Long, _
                                ByVal Arith_Asfal As Long, _
                                ByVal Arith_PrPraxi As Long, _
                                Optional ByVal Hm_Enarks As String = "00000000", _
                                Optional ByVal Hm_Lhks As String = "00000000", _
                                Optional ByVal Pracif As Integer = 0, _
                                Optional ByVal UserID As Int16 = 0, _
                                Optional ByVal Typos As Int16 = 0, _
                                Optional ByVal MeresAllowed As Int16 = 0, _
                                Optional ByVal Message As String = "", _
                                Optional ByVal ErrorCode As Int16 = 0)


        Dim RsLog As New ADODB.Recordset
        Dim Aa As Int16 = 0
        With RsLog
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Rows with the same Klados, ArxAsfal, Arith_Asfal, Arith_PrPraxi and UserID are read
            ' highest LOG_AA_AKYR first, so the top row carries the current maximum. Because
            ' UserID is in the filter, the numbering is kept separately per user.
            .Open("SELECT   TOP 1 *                                   " & _
                  "FROM     LOG_PRPR_AKYR                             " & _
                  "WHERE    LOG_KLADOS      = " & CStr(Klados) & "  " & _
                  "AND      LOG_ARX_ASFAL   = " & CStr(ArxAsfal) & "  " & _
                  "AND      LOG_NUMBER      = " & CStr(Arith_Asfal) & "  " & _
                  "AND      LOG_PR_PRAXI    = " & CStr(Arith_PrPraxi) & "  " & _
                  "AND      LOG_USERID      = " & UserID & "  " & _
                  "ORDER BY LOG_AA_AKYR DESC                          ")
            ' Numbering starts at 1 when no earlier row exists; otherwise it continues from the
            ' highest, so an existing 4 gives 5.
            If .EOF Then
                Aa = 1
            Else
                Aa = CType(.Fields("LOG_AA_AKYR").Value + 1, Int16)
            End If
            ' The new row is added through the same keyset, optimistic recordset that served the
            ' lookup. Its date and time come from get_server_date and get_server_time.
            .AddNew()
            .Fields("LOG_KLADOS").Value = Klados
            .Fields("LOG_ARX_ASFAL").Value = ArxAsfal
            .Fields("LOG_NUMBER").Value = Arith_Asfal
            .Fields("LOG_PR_PRAXI").Value = Arith_PrPraxi
            .Fields("LOG_USERID").Value = UserID
            .Fields("LOG_AA_AKYR").Value = Aa
            .Fields("LOG_DATE_AKYR").Value = get_server_date()
            .Fields("LOG_TIME_AKYR").Value = get_server_time()
            .Fields("LOG_PRPR_TYPOS_SYMV").Value = Typos
            .Fields("LOG_PRPR_MERES_ALLOWED").Value = MeresAllowed
            .Fields("LOG_PRPR_MESSAGE").Value = Message
            .Fields("LOG_HM_ENARKS").Value = Hm_Enarks
            .Fields("LOG_HM_LHKS").Value = Hm_Lhks
            .Fields("LOG_PRACIF").Value = Pracif
            .Fields("LOG_CODE_ERROR").Value = ErrorCode
            .Update()
            .Close()
        End With
    End Sub
    ''' <summary>
    ''' Reads SV_KEY and YZ_KEY mapped to Xrh_Key in SAP_XRH_SV_YZ. Without a mapping, both outputs
    ''' are set to 0 and False is returned.
    ''' </summary>
    Public Function FindSvYzFromXrhsh(ByVal Xrh_Key As Int16, ByRef SvKalyps As Int16, ByRef YzKalyps As Int16) As Boolean

        Dim RsExistingKalyps As New Recordset

        With RsExistingKalyps
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT TOP 1 SV_KEY,YZ_KEY        " & _
                  "FROM   SAP_XRH_SV_YZ              " & _
                  "WHERE  XRH_KEY = " & CStr(Xrh_Key) & "  ")

            If .EOF Then
                SvKalyps = 0
                YzKalyps = 0
                FindSvYzFromXrhsh = False
                .Close()
            Else
                SvKalyps = CType(.Fields("SV_KEY").Value, Int16)
                YzKalyps = CType(.Fields("YZ_KEY").Value, Int16)
                FindSvYzFromXrhsh = True
                .Close()
            End If
        End With
    End Function
    ''' <summary>
    ''' Collects the SV and YZ cover codes from the CARHISTC rows for AsfNumber with
    ''' CAR_MASC_PR_PRAXI 0. These rows are joined to KALYPSEIS for their SKA_YSAE category, and
    ''' cover 98 is excluded. Returns True only when both outputs were filled.
    ''' </summary>
    Public Function FindSvYzFromSymvolaio(ByVal AsfNumber As Long, ByRef SvKalyps As Int16, ByRef YzKalyps As Int16) As Boolean

        Dim RsExistingKalyps As New Recordset

        ' Outputs are cleared up front, so a category absent from the results stays 0 and causes
        ' False.
        SvKalyps = 0
        YzKalyps = 0
        With RsExistingKalyps
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            ' At most two rows are read, one per expected category. There is no ORDER BY, so when
            ' several covers share a category, which rows arrive is not fixed. Two rows from the
            ' same category leave the other output at 0.
            .Open("SELECT TOP 2 CAR_MASC_KALYPS,SKA_YSAE                   " & _
                  "FROM   CARHISTC,KALYPSEIS                               " & _
                  "WHERE  CARHISTC.CAR_MASC_KALYPS  = KALYPSEIS.SKA_KALYPS " & _
                  "AND    CARHISTC.CAR_MASC_NUMBER  = " & CStr(AsfNumber) & "  " & _
                  "AND    CARHISTC.CAR_MASC_PR_PRAXI= 0                    " & _
                  "AND    KALYPSEIS.SKA_YSAE IN (10,20)                    " & _
                  "AND    KALYPSEIS.SKA_KALYPS <> 98                       ")
            If .EOF Then
                SvKalyps = 0
                YzKalyps = 0
                FindSvYzFromSymvolaio = False
                .Close()
            Else
                .MoveFirst()
                While Not .EOF
                    ' SKA_YSAE 10 fills YzKalyps and 20 fills SvKalyps. A later row of the same
                    ' category overwrites the earlier one.
                    If .Fields("SKA_YSAE").Value = 10 Then
                        YzKalyps = CType(.Fields("CAR_MASC_KALYPS").Value, Int16)
                    End If
                    If .Fields("SKA_YSAE").Value = 20 Then
                        SvKalyps = CType(.Fields("CAR_MASC_KALYPS").Value, Int16)
                    End If
                    .MoveNext()
                End While
                .Close()
                If YzKalyps = 0 Or SvKalyps = 0 Then
                    FindSvYzFromSymvolaio = False
                Else
                    FindSvYzFromSymvolaio = True
                End If
            End If
        End With
    End Function
End Module
