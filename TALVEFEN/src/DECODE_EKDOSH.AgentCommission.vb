' Looks up, through ADODB recordsets on connSERVER, whether a ARITH_KYKL value is already used in
' CAREKDOSH or CARMASTER, whether a ARITH_ASFAL has rows in ZHMIES or ZHMSAPEKS, and whether a
' ARITH_PR_PRAXIS number is already used in the issue or history tables. It also computes the base
' and coverage percentage arrays for an agent in Find_Prakt_Promh_For_Asfal. Each lookup opens a
' client-side, forward-only, read-only cursor and reads at most one row through TOP 1. It copies
' the row into ByRef outputs and closes the recordset before returning. The percentage routine
' first gets PraLevel from get_prakt_onom, and that level decides whether only slot 0 or all six
' slots of the arrays are filled.
Option Strict Off
Option Explicit On

Imports ADODB

Partial Module DECODE_EKDOSH
    ''' <summary>
    ''' Returns True when CAREKDOSH holds a row whose ARITH_KYKL matches the given value. A
    ''' CURRENT_ARITH_ASFAL of 0 means there is no record to exclude; otherwise that record number
    ''' is skipped so a record does not clash with itself. On a hit, both ByRef outputs get the
    ''' found row's number and CAR_MAS_PR_PRAXI; on a miss, both are set to 0.
    ''' </summary>
    Public Function ArithKyklExists(ByVal ARITH_KYKL As String, ByVal CURRENT_ARITH_ASFAL As Long, ByRef tmpARITHASFAL As Long, ByRef tmpPRPRAXI As Long) As Boolean
        ' KANEI ELEGXO AN TO ARITHMITIKO KYKLOFORIAS EXAI XRHSIMOPOIITHEI KSANA APO AVTO POU TA SELODOTEI
        Dim RsTemp As Recordset

        RsTemp = New Recordset

        ' Client cursor with a cache and page size of one row, because only the first row of the
        ' result is ever read.
        With RsTemp
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With
        ' The no-exclusion query has no ORDER BY, so when several rows match, the server decides
        ' which one TOP 1 returns. The other query orders by CAR_MAS_PR_PRAXI ascending, so for
        ' matching rows with 120 and 95 it returns the row with 95.
        If CURRENT_ARITH_ASFAL = 0 Then
            ' The value goes through MAZEMA_STRING before single quotes are doubled, so the stored
            ' column must hold the same transformed form to match; doubling turns O'X into the
            ' literal 'O''X'.
            RsTemp.Open("SELECT TOP 1 CAR_MAS_NUMBER,CAR_MAS_PR_PRAXI FROM CAREKDOSH         " & _
                        "WHERE  CAR_MAS_ARITH_KYKL     = '" & Replace(COLLATING_SEQUENCE.MAZEMA_STRING(ARITH_KYKL), "'", "''") & "' ")
        Else
            RsTemp.Open("SELECT TOP 1 CAR_MAS_NUMBER,CAR_MAS_PR_PRAXI FROM CAREKDOSH         " & _
                        "WHERE  CAR_MAS_ARITH_KYKL     = '" & Replace(COLLATING_SEQUENCE.MAZEMA_STRING(ARITH_KYKL), "'", "''") & "' " & _
                        "AND    CAR_MAS_NUMBER         <> " & CURRENT_ARITH_ASFAL & "        " & _
                        "ORDER BY CAR_MAS_PR_PRAXI ASC                                       ")
        End If


        ' EOF right after Open means no row matched, and both outputs are reset so stale caller
        ' values are not left behind.
        If RsTemp.EOF Then
            tmpARITHASFAL = 0
            tmpPRPRAXI = 0
            ArithKyklExists = False
            RsTemp.Close()
        Else
            tmpARITHASFAL = CLng(RsTemp.Fields("CAR_MAS_NUMBER").Value)
            tmpPRPRAXI = CLng(RsTemp.Fields("CAR_MAS_PR_PRAXI").Value)
            ArithKyklExists = True
            RsTemp.Close()
        End If

    End Function


    ''' <summary>
    ''' Same existence check against CARMASTER, with no record exclusion. It also returns
    ''' CAR_MAS_NO_ANANE as AKYR_PR_PRAX, CAR_MAS_AKYRO as AKYR_EKD and CAR_MAS_HM_LHKS as HM_LHKS.
    ''' The Optional ByRef defaults let callers leave these outputs out, and a miss resets them to
    ''' those same defaults.
    ''' </summary>
    Public Function ArithKyklExistsInMaster(ByVal ARITH_KYKL As String, ByRef tmpARITHASFAL As Long, _
                                            Optional ByRef AKYR_PR_PRAX As Boolean = False, _
                                            Optional ByRef AKYR_EKD As Boolean = False, Optional ByRef HM_LHKS As String = "00000000") As Boolean
        ' KANEI ELEGXO AN TO ARITHMITIKO KYKLOFORIAS EXAI XRHSIMOPOIITHEI KSANA APO AVTO POU TA SELODOTEI
        Dim RsTemp As Recordset

        RsTemp = New Recordset

        With RsTemp
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With
        ' There is no ORDER BY here, so if several master rows share the value, which one is
        ' reported is not fixed by this query.
        RsTemp.Open("SELECT TOP 1 CAR_MAS_NUMBER, CAR_MAS_NO_ANANE, CAR_MAS_HM_LHKS ,           CAR_MAS_AKYRO                                                " & _
                    "FROM   CARMASTER                                                    " & _
                    "WHERE  CAR_MAS_ARITH_KYKL     = '" & Replace(COLLATING_SEQUENCE.MAZEMA_STRING(ARITH_KYKL), "'", "''") & "' ")


        If RsTemp.EOF Then
            tmpARITHASFAL = 0
            AKYR_PR_PRAX = False
            AKYR_EKD = False
            HM_LHKS = "00000000"
            ArithKyklExistsInMaster = False
            RsTemp.Close()
        Else
            tmpARITHASFAL = CLng(RsTemp.Fields("CAR_MAS_NUMBER").Value)
            ' CBool turns 0 into False and any nonzero value into True.
            AKYR_PR_PRAX = CBool(RsTemp.Fields("CAR_MAS_NO_ANANE").Value)
            AKYR_EKD = CBool(RsTemp.Fields("CAR_MAS_AKYRO").Value)
            HM_LHKS = CStr(RsTemp.Fields("CAR_MAS_HM_LHKS").Value)
            ArithKyklExistsInMaster = True
            RsTemp.Close()
        End If

    End Function
    ''' <summary>
    ''' Returns True when at least one ZHMIES row exists for both Klados and ARITH_ASFAL, and puts
    ''' the first row's ZHM_ARITH_ZHMIAS into ArithZhmias. On a miss ArithZhmias is left as the
    ''' caller passed it, so callers should read it only after a True result.
    ''' </summary>
    Public Function ArithAsfalHasZhmia(ByVal Klados As Short, ByVal ARITH_ASFAL As Long, ByRef ArithZhmias As Integer) As Boolean
        ' KANEI ELEGXO AN TO ARITHMITIKO ASFALISTIKHS IPOTHESHS EXEI ZHMIES
        Dim RsTemp As ADODB.Recordset
        RsTemp = New ADODB.Recordset

        With RsTemp
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With
        ' Both keys are numeric and are inserted through CStr without quotes.
        RsTemp.Open("SELECT TOP 1 ZHM_ARITH_ZHMIAS FROM ZHMIES     " & _
                    "WHERE  ZHM_KLAD_KEY     = " & CStr(Klados) & _
                    "      AND    ZHM_ARITH_ASFAL  = " & CStr(ARITH_ASFAL) & " ")
        If Not RsTemp.EOF Then
            ArithZhmias = CInt(RsTemp.Fields("ZHM_ARITH_ZHMIAS").Value)
            ArithAsfalHasZhmia = True
            RsTemp.Close()
        Else
            ArithAsfalHasZhmia = False
            RsTemp.Close()
            RsTemp = Nothing
        End If
    End Function

    ''' <summary>
    ''' Same check as ArithAsfalHasZhmia, but against ZHMSAPEKS, matched only on the ARITH_ASFAL
    ''' value with no Klados filter.
    ''' </summary>
    Public Function ArithAsfalHasZhmiaSAP(ByVal ARITH_ASFAL As Long, ByRef ArithZhmias As Integer) As Boolean
        ' KANEI ELEGXO AN TO ARITHMITIKO ASFALISTIKHS IPOTHESHS EXEI ZHMIES
        Dim RsTemp As ADODB.Recordset
        RsTemp = New ADODB.Recordset

        With RsTemp
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With
        RsTemp.Open("SELECT TOP 1 SAP_AM_ARITH_ZHMIAS FROM ZHMSAPEKS" & _
                    "  WHERE  SAP_AM_ARITH_ASFAL = " & CStr(ARITH_ASFAL) & "  ")
        If Not RsTemp.EOF Then
            ArithZhmias = CInt(RsTemp.Fields("SAP_AM_ARITH_ZHMIAS").Value)
            ArithAsfalHasZhmiaSAP = True
            RsTemp.Close()
        Else
            ArithAsfalHasZhmiaSAP = False
            RsTemp.Close()
            RsTemp = Nothing
        End If
    End Function
    ''' <summary>
    ''' Reports whether ARITH_PR_PRAXIS is already used, and sets TableName to the table of the
    ''' first hit. On a miss TableName keeps its incoming value. The issue table is searched before
    ''' the history table, so a number present in both is reported under the issue table.
    ''' </summary>
    Public Function ArithPrPraxisExists(ByVal Klados As Short, ByVal ARITH_ASFAL As Long, _
                                        ByVal ARITH_PR_PRAXIS As Long, ByRef TableName As String) As Boolean
        Dim RsTemp As Recordset

        RsTemp = New Recordset

        With RsTemp
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With
        ' Klados 19 searches the CAR tables; every other Klados searches the PYR tables, filtered
        ' by that Klados.
        If Klados = 19 Then
            ' In the issue table the record ARITH_ASFAL itself is excluded, so its own current
            ' number is not counted as a duplicate.
            RsTemp.Open("SELECT TOP 1 CAR_MAS_PR_PRAXI FROM CAREKDOSH      " & _
                    "WHERE  CAR_MAS_PR_PRAXI = " & CStr(ARITH_PR_PRAXIS) & " " & _
                        "AND    CAR_MAS_NUMBER  <> " & CStr(ARITH_ASFAL) & "     ")
            If Not RsTemp.EOF Then
                TableName = "CAREKDOSH"
                ArithPrPraxisExists = True
                RsTemp.Close()
                Exit Function
            Else
                RsTemp.Close()
                ' The history query has no record exclusion, so any CARHIST row with this number
                ' counts, including one belonging to ARITH_ASFAL.
                RsTemp.Open("SELECT TOP 1 CAR_MAS_PR_PRAXI FROM CARHIST            " & _
                        "WHERE  CAR_MAS_PR_PRAXI     = " & CStr(ARITH_PR_PRAXIS) & " ")
                If Not RsTemp.EOF Then
                    TableName = "CARHIST"
                    ArithPrPraxisExists = True
                    RsTemp.Close()
                    Exit Function
                Else
                    ArithPrPraxisExists = False
                    RsTemp.Close()
                End If
            End If
        Else
            ' The PYR_MAS_KLAD filter means the same number under a different Klados is not
            ' treated as a clash.
            RsTemp.Open("SELECT TOP 1 PYR_MAS_PR_PRAXI FROM PYREKDOSH          " & _
                    "WHERE  PYR_MAS_PR_PRAXI     = " & CStr(ARITH_PR_PRAXIS) & " " & _
                        "AND    PYR_MAS_NUMBER      <> " & CStr(ARITH_ASFAL) & "     " & _
                        "AND    PYR_MAS_KLAD         = " & CStr(Klados) & "     ")
            If Not RsTemp.EOF Then
                TableName = "PYREKDOSH"
                ArithPrPraxisExists = True
                RsTemp.Close()
                Exit Function
            Else
                RsTemp.Close()
                RsTemp.Open("SELECT TOP 1 PYR_MAS_PR_PRAXI FROM PYRHIST            " & _
                        "WHERE  PYR_MAS_PR_PRAXI     = " & CStr(ARITH_PR_PRAXIS) & " " & _
                        "AND    PYR_MAS_KLAD       = " & CStr(Klados) & "       ")
                If Not RsTemp.EOF Then
                    TableName = "PYRHIST"
                    ArithPrPraxisExists = True
                    RsTemp.Close()
                    Exit Function
                Else
                    ArithPrPraxisExists = False
                    RsTemp.Close()
                End If
            End If
        End If
        ' Reached only on the two miss paths, because every hit leaves through Exit Function.
        RsTemp = Nothing

    End Function
    ''' <summary>
    ''' Fills BasPososta and KalPososta for agent PraCif, with slot 0 only when PraLevel is 0 and
    ''' all six slots otherwise. With ApplyPromhAsfal the values are copied from EidPososta and
    ''' SeismosEidikiGiven; without it they are read through DECODE_PRAKTORES. When no coverage rate
    ''' is found, the issue and renewal modes derive one from the base plus DikeopoihshBas.
    ''' KalHasPromi comes back True only when a coverage-specific rate was found in the agent
    ''' tables.
    ''' </summary>
    Public Sub Find_Prakt_Promh_For_Asfal(ByVal ProexwnKlados As Short, _
                                            ByVal PraCif As Integer, _
                                            ByVal Kalypsh As Short, _
                                            ByVal Paketo As Short, _
                                            ByVal EidPososta() As Decimal, _
                                            ByVal ApplyPromhAsfal As Boolean, _
                                            ByVal DikeoAsfal As Decimal, _
                                            ByVal PraBasDikeoAsfal As Decimal, _
                                            ByRef BasPososta() As Decimal, _
                                            ByRef KalPososta() As Decimal, _
                                            ByVal Mode As AUT_ASFAL_MODE, _
                                            Optional ByRef PraLevel As Short = 0, _
                                            Optional ByVal PrPraxBasProm() As Decimal = Nothing, _
                                            Optional ByRef KalHasPromi As Boolean = False, _
                                            Optional ByVal SeismosEidiki As Decimal = 0, _
                                            Optional ByVal SeismosEidikiGiven As Decimal() = Nothing, _
                                            Optional ByVal UsePromiAnane As Boolean = False)

        ' Function που βρίσκει τα Ποσοστά Αποζημίωσης του Πρακτορείου 
        ' Βασικής + Καλύψεως για την παροχή
        Dim PraktBasProm As Decimal
        Dim PraktKalProm As Decimal
        ' Six-slot buffer filled first with the base rates and then reused for the coverage rates
        ' of the yperprakt calls.
        Dim BasProm(5) As Decimal
        Dim FoundSeismosKalPoso As Boolean
        ' ReDim gives both ByRef arrays new zeroed arrays of indices 0 to 5, so any values the
        ' caller passed in are discarded, and unassigned slots stay 0.
        ReDim BasPososta(5)
        ReDim KalPososta(5)
        Dim DikeopoihshBas As Decimal
        Dim PraOnoma As String

        ' Ηρθε η ΒΑΣΗ ωσ εισοδος στη διαδικασια
        ' XΡΕΙΑΖΕΤΑΙ ΝΑ ΒΡΟΥΜΕ ΤΟΝ ΔΙΚΕΟΠΟΙΗΜΕΝΟ ΒΑΘΜΟ ΚΑΛΥΨΗΣ 
        ' ΩΣΤΕ ΝΑ ΜΗΝ ΞΕΠΕΡΑΣΟΥΜΕ ΤΑ Ποσοστά Βασικής + Καλύψεως ΤΟΥ ΠΡΑΚΤ.
        ' ΓΙΑ ΤΟΥΣ ΟΠΟΙΟΥΣ ΕΥΡΟΥΜΕ ΚΑΛΥΨΗ.

        Call DECODE_PRAKTORES.get_prakt_onom(PraCif, PraOnoma, , PraLevel)

        ' For any Klados other than 17 and 18, the given SeismosEidikiGiven is replaced by six
        ' zeros. For 17 and 18, the caller must supply a six-element array, since the
        ' ApplyPromhAsfal paths index it directly.
        If ProexwnKlados <> 17 And ProexwnKlados <> 18 Then
            SeismosEidikiGiven = New Decimal(5) {}
            SeismosEidikiGiven(0) = 0
            SeismosEidikiGiven(1) = 0
            SeismosEidikiGiven(2) = 0
            SeismosEidikiGiven(3) = 0
            SeismosEidikiGiven(4) = 0
            SeismosEidikiGiven(5) = 0
        End If

        ' Difference between the two rights amounts; it is added to the base rate when no coverage
        ' rate exists. For example, DikeoAsfal 12 and PraBasDikeoAsfal 10 give 2, while DikeoAsfal
        ' 0 forces 0 even if PraBasDikeoAsfal is 10.
        DikeopoihshBas = DikeoAsfal - PraBasDikeoAsfal
        If DikeoAsfal = 0 Then
            DikeopoihshBas = 0
        End If
        ' PraLevel was just overwritten by get_prakt_onom, so the value the caller passes in has
        ' no effect on this choice.
        If PraLevel = 0 Then
            ' With ApplyPromhAsfal no agent tables are read and KalHasPromi ends False; only slot
            ' 0 is used at level 0.
            If ApplyPromhAsfal Then
                BasPososta(0) = EidPososta(0)
                BasPososta(1) = 0
                BasPososta(2) = 0
                BasPososta(3) = 0
                BasPososta(4) = 0
                BasPososta(5) = 0

                ' With no coverage (Kalypsh 0), the coverage rate comes from
                ' SeismosEidikiGiven(0), which is 0 for every Klados except 17 and 18.
                If Kalypsh = 0 Then
                    KalPososta(0) = SeismosEidikiGiven(0)
                    KalPososta(1) = 0
                    KalPososta(2) = 0
                    KalPososta(3) = 0
                    KalPososta(4) = 0
                    KalPososta(5) = 0
                Else
                    KalPososta(0) = EidPososta(0)
                    KalPososta(1) = 0
                    KalPososta(2) = 0
                    KalPososta(3) = 0
                    KalPososta(4) = 0
                    KalPososta(5) = 0
                    ' For Klados 17 and 18, Find_PyrKalypsh_Details sets FoundSeismosKalPoso for
                    ' this coverage; when it is set, SeismosEidikiGiven(0) replaces EidPososta(0).
                    If ProexwnKlados = 17 Or ProexwnKlados = 18 Then
                        Call Find_PyrKalypsh_Details(ProexwnKlados, Kalypsh, , , , , , , , , , , , , , , , , , , , , , , , FoundSeismosKalPoso)
                        If FoundSeismosKalPoso Then
                            KalPososta(0) = SeismosEidikiGiven(0)
                        End If
                    End If
                End If
                KalHasPromi = False
            Else
                ' Agent base rate for the Klados, returned through PraktBasProm.
                DECODE_PRAKTORES.get_prakt_baspromh(PraCif, ProexwnKlados, PraktBasProm, , , , , UsePromiAnane)
                BasPososta(0) = PraktBasProm
                BasPososta(1) = 0
                BasPososta(2) = 0
                BasPososta(3) = 0
                BasPososta(4) = 0
                BasPososta(5) = 0

                ' True when the agent has a rate defined for this Kalypsh and Paketo; that rate
                ' then becomes the coverage rate.
                If DECODE_PRAKTORES.get_prakt_kalpromh(PraCif, ProexwnKlados, Kalypsh, Paketo, PraktKalProm, UsePromiAnane) Then
                    ' ΒΡΕΘΗ ΚΑΛΥΨΗ ΤΟΤΕ ΕΠΙΣΤΡΕΦΕ ΤΟ ΠΟΣΟΣΤΟ
                    ' ΩΣΤΕ ΑΥΤΟ ΤΟ ΠΟΣΟΣΤΟ ΝΑ ΕΠΙΣΤΡΕΦΕΙ
                    KalPososta(0) = PraktKalProm
                    KalPososta(1) = 0
                    KalPososta(2) = 0
                    KalPososta(3) = 0
                    KalPososta(4) = 0
                    KalPososta(5) = 0
                    KalHasPromi = True

                Else

                    ' Fallback without an agent coverage rate. Issue and renewal modes use base
                    ' plus DikeopoihshBas, so base 15 and difference 2 give 17. The PROSTH modes
                    ' start from PrPraxBasProm(0) instead, which must then be supplied. Any other
                    ' mode leaves KalPososta at the zeros from ReDim.
                    If Mode = AUT_ASFAL_MODE.EKDOSH_MODE Or Mode = AUT_ASFAL_MODE.ANANEWSH_MODE Or Mode = AUT_ASFAL_MODE.ANALAM_EKDOSH_MODE Or Mode = AUT_ASFAL_MODE.ANALAM_ANANEWSH_MODE Then

                        ' ΕΔΩ ΒΡΙΣΚΕΤΑΙ ΤΟ ΝΕΟ ΔΙΚΕΟ  ΤΟΥ ΥΠΟΠΡΑΚΤΟΡΑ
                        ' ΠΑΛΙΟ ΔΙΚΕΟ ΥΠΟΠΡΑΚΤ. + ΑΛΛΑΓΗ ΔΙΚΕΟΥ ΑΣΦΑΛΙΣΤΙΚΗΣ
                        ' Βρίσκεται η ΔΙΑΦΟΡΑ του δικαιώματος της Ασφαλιστικής εκ νέου ΜΕΙΟΝ 
                        ' το Δικαίωμα του Υπο-πράκτορα  ΚΑΙ ΣΥΝΑΡΤΗΣΕΙ ΑΥΤΟ ΜΕ ΤΟ ΠΟΣΟΣΤΟ ΤΟΥ Υπο-πράκτορα.'
                        '(γιαυτομ παπείχε το πρακτορείο που έλυσε ο αντιπρ.)

                        KalPososta(0) = BasPososta(0) + DikeopoihshBas
                        KalPososta(1) = 0
                        KalPososta(2) = 0
                        KalPososta(3) = 0
                        KalPososta(4) = 0
                        KalPososta(5) = 0

                    ElseIf Mode = AUT_ASFAL_MODE.PROSTH_PRAXEΙS Or Mode = AUT_ASFAL_MODE.ANALAM_PROSTH_PRAXEΙS Then
                        ' ΕΔΩ ΒΡΙΣΚΕΤΑΙ ΤΟ ΝΕΟ ΔΙΚΕΟ  ΤΟΥ ΥΠΟΠΡΑΚΤΟΡΑ ΑΦΑΙΡΩΝΤΑΣ ΑΠΟ ΑΥΤΟ ΠΟΥ ΒΡΕΘΗΚΕ ΤΟ ΔΙΚΕΟ
                        ' ΓΙΑ ΚΑΘΕ ΠΡΑΞΙ ΤΗΣ ΠΑΡΑΓΩΓΗΣ ΚΑΙ ΠΡΟΣΘΕΤΟΝΤΑΣ ΤΟ ΥΠΟΛΟΙΠΟΝ ΣΤΗΝ ΕΚΔΟΣΗ'
                        ' ΝΕΟ ΔΙΚΕΟ ΥΠΟΠΡΑΚΤΟΡΑ
                        ' Βρίσκεται η ΔΙΑΦΟΡΑ του δικαιώματος της Ασφαλιστικής εκ νέου ΜΕΙΟΝ 
                        ' το Δικαίωμα του Υπο-πράκτορα  ΚΑΙ ΣΥΝΑΡΤΗΣΕΙ ΑΥΤΟ ΜΕ ΤΟ ΠΟΣΟΣΤΟ ΤΟΥ Υπο-πράκτορα.'
                        '(γιαυτομ παπείχε το πρακτορείο που έλυσε ο αντιπρ.)
                        KalPososta(0) = PrPraxBasProm(0) + DikeopoihshBas
                        KalPososta(1) = 0
                        KalPososta(2) = 0
                        KalPososta(3) = 0
                        KalPososta(4) = 0
                        KalPososta(5) = 0
                    End If
                    KalHasPromi = False

                End If
            End If
        End If
        ' A nonzero level uses all six slots. DikeopoihshBas is later added only to slot
        ' PraLevel-1, so PraLevel must be between 1 and 6.
        If PraLevel <> 0 Then
            If ApplyPromhAsfal Then
                BasPososta(0) = EidPososta(0)
                BasPososta(1) = EidPososta(1)
                BasPososta(2) = EidPososta(2)
                BasPososta(3) = EidPososta(3)
                BasPososta(4) = EidPososta(4)
                BasPososta(5) = EidPososta(5)
                ' With no coverage, all six coverage slots are copied from SeismosEidikiGiven,
                ' which is all zeros except for Klados 17 and 18.
                If Kalypsh = 0 Then
                    KalPososta(0) = SeismosEidikiGiven(0)
                    KalPososta(1) = SeismosEidikiGiven(1)
                    KalPososta(2) = SeismosEidikiGiven(2)
                    KalPososta(3) = SeismosEidikiGiven(3)
                    KalPososta(4) = SeismosEidikiGiven(4)
                    KalPososta(5) = SeismosEidikiGiven(5)
                Else
                    KalPososta(0) = EidPososta(0)
                    KalPososta(1) = EidPososta(1)
                    KalPososta(2) = EidPososta(2)
                    KalPososta(3) = EidPososta(3)
                    KalPososta(4) = EidPososta(4)
                    KalPososta(5) = EidPososta(5)
                    If ProexwnKlados = 17 Or ProexwnKlados = 18 Then
                        Call Find_PyrKalypsh_Details(ProexwnKlados, Kalypsh, , , , , , , , , , , , , , , , , , , , , , , , FoundSeismosKalPoso)
                        If FoundSeismosKalPoso Then
                            ' The slots end up equal to the six SeismosEidikiGiven values whenever
                            ' Find_PyrKalypsh_Details reports a percentage for this coverage.
                            KalPososta(0) = 0
                            KalPososta(1) = 0
                            KalPososta(2) = 0
                            KalPososta(3) = 0
                            KalPososta(4) = 0
                            KalPososta(5) = 0
                            KalPososta(0) = SeismosEidikiGiven(0)
                            KalPososta(1) = SeismosEidikiGiven(1)
                            KalPososta(2) = SeismosEidikiGiven(2)
                            KalPososta(3) = SeismosEidikiGiven(3)
                            KalPososta(4) = SeismosEidikiGiven(4)
                            KalPososta(5) = SeismosEidikiGiven(5)
                        End If
                    End If

                End If
                KalHasPromi = False
            Else


                ' Ερευνά πρώτα αν υπάρχει ΒΑΣΙΚΗ Ποσοστά Αποζημίωσης του ΥΠΕΡΠΡΑΚΤΟΡΑ
                Call DECODE_PRAKTORES.get_yperprakt_baspromithies(PraCif, ProexwnKlados, BasProm, 0, Nothing, UsePromiAnane)
                ' The base rates are copied out before BasProm is passed to the coverage lookup,
                ' which can overwrite it with the coverage rates.
                BasPososta(0) = BasProm(0)
                BasPososta(1) = BasProm(1)
                BasPososta(2) = BasProm(2)
                BasPososta(3) = BasProm(3)
                BasPososta(4) = BasProm(4)
                BasPososta(5) = BasProm(5)
                ' On True, BasProm now holds the coverage rates for this Kalypsh and Paketo, and
                ' they are copied into KalPososta.
                If DECODE_PRAKTORES.get_yperprakt_kalyps_promithies(PraCif, ProexwnKlados, Kalypsh, Paketo, BasProm, , UsePromiAnane) Then
                    ' ΒΡΕΘΗΚΕ η αύξηση ΤΟΤΕ ΕΠΙΣΤΡΕΦΕ ΤΟ ΠΟΣΟΣΤΟ
                    ' ΩΣΤΕ ΑΥΤΟ ΤΟ ΠΟΣΟΣΤΟ ΝΑ ΕΠΙΣΤΡΟΠΕΙ ΓΙΑ ΔΙΑΝΟΜΗ'
                    KalPososta(0) = BasProm(0)
                    KalPososta(1) = BasProm(1)
                    KalPososta(2) = BasProm(2)
                    KalPososta(3) = BasProm(3)
                    KalPososta(4) = BasProm(4)
                    KalPososta(5) = BasProm(5)
                    ' ΕΠΕΙΔΗ ΒΡΕΘΗΚΕ κατω απο καλυψη, ενω συνηθως τα ΠΡΟΘΕΤΑ ποσοστα αφορουν για γενικη διαθεση,
                    ' το πορισματικο τους ποσοστο ειναι ΓΕΝΙΚΟ
                    KalHasPromi = True
                Else
                    If Mode = AUT_ASFAL_MODE.EKDOSH_MODE Or Mode = AUT_ASFAL_MODE.ANANEWSH_MODE Or Mode = AUT_ASFAL_MODE.ANALAM_EKDOSH_MODE Or Mode = AUT_ASFAL_MODE.ANALAM_ANANEWSH_MODE Then

                        ' ΕΔΩ ΒΡΙΣΚΕΤΑΙ ΤΟ ΝΕΟ ΔΙΚΕΟ  ΤΟΥ ΥΠΟΠΡΑΚΤΟΡΑ
                        ' ΠΑΛΙΟ ΔΙΚΕΟ ΥΠΟΠΡΑΚΤ. + ΑΛΛΑΓΗ ΔΙΚΕΟΥ ΑΣΦΑΛΙΣΤΙΚΗΣ
                        ' Βρίσκεται η ΔΙΑΦΟΡΑ του δικαιώματος της Ασφαλιστικής εκ νέου ΜΕΙΟΝ 
                        ' το Δικαίωμα του Υπο-πράκτορα  ΚΑΙ ΣΥΝΑΡΤΗΣΕΙ ΑΥΤΟ ΜΕ ΤΟ ΠΟΣΟΣΤΟ ΤΟΥ Υπο-πράκτορα.'
                        '(γιαυτομ παπείχε το πρακτορείο που έλυσε ο αντιπρ.
                        KalPososta(0) = BasPososta(0)
                        KalPososta(1) = BasPososta(1)
                        KalPososta(2) = BasPososta(2)
                        KalPososta(3) = BasPososta(3)
                        KalPososta(4) = BasPososta(4)
                        KalPososta(5) = BasPososta(5)
                        ' Only the agent's own level slot gets the difference. For example,
                        ' PraLevel 2, base rates 10 and 5 and a difference of 2 give coverage
                        ' rates 10 and 7, with the rest unchanged.
                        KalPososta(PraLevel - 1) = BasPososta(PraLevel - 1) + DikeopoihshBas
                    ElseIf Mode = AUT_ASFAL_MODE.PROSTH_PRAXEΙS Or Mode = AUT_ASFAL_MODE.ANALAM_PROSTH_PRAXEΙS Then
                        ' ΕΔΩ ΒΡΙΣΚΕΤΑΙ ΤΟ ΝΕΟ ΔΙΚΕΟ  ΤΟΥ ΥΠΟΠΡΑΚΤΟΡΑ ΑΦΑΙΡΩΝΤΑΣ ΑΠΟ ΑΥΤΟ ΠΟΥ ΒΡΕΘΗΚΕ ΤΟ ΔΙΚΕΟ
                        ' ΓΙΑ ΚΑΘΕ ΠΡΑΞΙ ΤΗΣ ΠΑΡΑΓΩΓΗΣ ΚΑΙ ΠΡΟΣΘΕΤΟΝΤΑΣ ΤΟ ΥΠΟΛΟΙΠΟΝ ΣΤΗΝ ΕΚΔΟΣΗ'
                        ' ΝΕΟ ΔΙΚΕΟ ΥΠΟΠΡΑΚΤΟΡΑ
                        ' Βρίσκεται η ΔΙΑΦΟΡΑ του δικαιώματος της Ασφαλιστικής εκ νέου ΜΕΙΟΝ 
                        ' το Δικαίωμα του Υπο-πράκτορα  ΚΑΙ ΣΥΝΑΡΤΗΣΕΙ ΑΥΤΟ ΜΕ ΤΟ ΠΟΣΟΣΤΟ ΤΟΥ Υπο-πράκτορα.'
                        '(γιαυτομ παπείχε το πρακτορείο που έλυσε ο αντιπρ.
                        KalPososta(0) = PrPraxBasProm(0)
                        KalPososta(1) = PrPraxBasProm(1)
                        KalPososta(2) = PrPraxBasProm(2)
                        KalPososta(3) = PrPraxBasProm(3)
                        KalPososta(4) = PrPraxBasProm(4)
                        KalPososta(5) = PrPraxBasProm(5)
                        ' Same level-slot adjustment, but starting from the six PrPraxBasProm
                        ' values, which the caller must pass in the PROSTH modes.
                        KalPososta(PraLevel - 1) = PrPraxBasProm(PraLevel - 1) + DikeopoihshBas

                    End If
                    ' False for every fallback, including modes outside both lists, where
                    ' KalPososta keeps the zeros from ReDim.
                    KalHasPromi = False
                End If
            End If
        End If
    End Sub
End Module
