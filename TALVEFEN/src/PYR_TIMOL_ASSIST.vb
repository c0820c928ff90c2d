' Reads package, tariff (PYRTIMA) and rate-band (PYRTIMB) rows through connSERVER and turns them
' into a premium in KATH_ASF and a deductible in AUT_APALAG for one coverage slot. It also holds
' small lookups for package flags, default values and a factor keyed by AKPAL_ETH, plus a routine
' that reports numbered errors. Each lookup opens a client-side static recordset, reads the first
' matching row (or every band) and reports a miss by returning False, often after zeroing its
' ByRef outputs. Pricing shares state through the module's tmp fields: a caller fills the keys and
' amount, and Get_PyrInit_Timol_A can resolve the effective year, month and TIMA_KEFAL key.
' Calculate_PosostaPoliklimakoumena or Calculate_Pyr_Poliklimakoumena then calls Get_PyrTimol_A,
' Metavlhth_Pyr_Apallagh and a PYRTIMB reader, in that order. Errors go to a message box or, in
' ANANEWSH_MODE, to the text file named by AnaneoLogFile.
Option Strict Off
Option Explicit On

Imports ADODB
Module PYR_TIMOL_ASSIST

    ''' <summary>
    ''' Module-wide keys that the Calculate_ functions read directly instead of taking as
    ''' parameters; tmpEDRA, tmpSKATYPOS, tmpETOS and tmpMINAS must already match the TIMA_EDRA,
    ''' TIMA_TYPOS, TIMA_ETOS and TIMA_MHNAS of an existing tariff period before a calculation
    ''' starts.
    ''' </summary>
    Public tmpEDRA As Short
    Public tmpETOS As Short
    Public tmpMINAS As Short
    Public tmpSKATYPOS As Short
    ''' <summary>
    ''' Both Calculate_ functions pass this to Get_PyrTimol_A as AccessMethod. A value of 0 or 1
    ''' asks for an exact TIMA_KEFAL match. A value of 2 takes the smallest TIMA_KEFAL at or above
    ''' the key and writes that key back.
    ''' </summary>
    Public tmpSKAACCMETH As Short
    ''' <summary>
    ''' Key matched against TIMA_KEFAL and TIMB_KEFAL. The Calculate_ functions use it in the
    ''' PYRTIMA lookup only when it is 4 or 5 and use 1 otherwise, but their PYRTIMB band lookups
    ''' always use its current value.
    ''' </summary>
    Public tmpTIMAKEFAL As Long
    Public tmpTROTIM As String
    ''' <summary>
    ''' The amount being priced. It is divided by tmpKEFBHMA for flat pricing, spread across bands
    ''' for banded pricing and multiplied by tmpPOSAPA/100 for the deductible. It is also copied
    ''' into tmpTIMAKEFAL when TIMA_KEFAPA is "1".
    ''' </summary>
    Public tmpUSERKEFAL As Long
    Public tmpKLIMAK As String
    ''' <summary>
    ''' Divisor applied to the amount by both Calculate_ functions. A stored 0 is replaced by 1, so
    ''' the division never fails. For example, 1000 turns an amount of 50000 into 50 units.
    ''' </summary>
    Public tmpKEFBHMA As Decimal
    ''' <summary>
    ''' When above 0, Calculate_Pyr_Poliklimakoumena uses this per-unit rate directly and reads no
    ''' PYRTIMB row at all.
    ''' </summary>
    Public tmpASFBHMA As Decimal
    ''' <summary>
    ''' Upper cap on the computed premium, enforced only when above 0. tmpMINORIOASF is the matching
    ''' floor and is applied after the cap, so the floor wins if the two cross.
    ''' </summary>
    Public tmpORIOASF As Decimal
    Public tmpMINORIOASF As Decimal
    ''' <summary>
    ''' Loaded from TIMA_POSAPA as a percentage, then overwritten by Metavlhth_Pyr_Apallagh with the
    ''' resulting amount. Reading it after a calculation therefore gives an amount, not a
    ''' percentage.
    ''' </summary>
    Public tmpPOSAPA As Decimal
    ''' <summary>
    ''' Minimum for the deductible amount; when nonzero, any smaller computed deductible is raised
    ''' to it.
    ''' </summary>
    Public tmpORIOAPA As Decimal
    Public tmpKEFAPA As String
    ''' <summary>
    ''' Threshold that Calculate_Pyr_Poliklimakoumena passes to Get_Timb_Poso_Pyr_PolyKlimakoumena;
    ''' the first PYRTIMB row with TIMB_KLIM at or above it supplies the rate.
    ''' Calculate_PosostaPoliklimakoumena declares a local array of the same name that hides this
    ''' field.
    ''' </summary>
    Public tmpTIMBKLIM As Decimal
    ''' <summary>
    ''' Read by Get_PyrInit_Timol_A when TIMA_KEFAPA is "4" or "5". A value of 1 selects key 4 and 2
    ''' selects key 5; any other value leaves tmpTIMAKEFAL as it was.
    ''' </summary>
    Public tmpFYLO As Short = 0

    ' ΜΕΤΑΒΛΗΤΕΣ-ΚΛΕΙΔΙΑ ΓΙΑ  ΤΙΣ ΠΡΟΣΘΕΤΕΣ ΠΡΑΞΕΙΣ (ΧΡΗΣΗ ΜΕΣΑ ΣΤΟΝ ΕΦΟΔΙΑΣΜΟ) ###########
    Public AUT_APALAG() As Decimal
    ''' <summary>
    ''' Per-coverage results indexed by KAL_SEQ_NO / KAL_INDEX: KATH_ASF receives premiums and
    ''' AUT_APALAG deductibles. Nothing here resizes them, so the caller must dimension both past
    ''' any index it passes.
    ''' </summary>
    Public KATH_ASF() As Decimal
    ''' <summary>
    ''' Full path of the error log written by WriteLogFile; its attributes are reset only when the
    ''' file part of the path is named PYRANANEO.TXT.
    ''' </summary>
    Public AnaneoLogFile As String


    ''' <summary>
    ''' Returns True only when the PYRPAKETAB row for this package, branch and coverage exists and
    ''' its PYRSPAB_KEF is above 0; a missing row and a zero or negative value both give False. The
    ''' four functions that follow run this same query and differ only in the column they test.
    ''' Paket_Kal_Code is ByRef but is only read.
    ''' </summary>
    Public Function Paket_PyrKalyps_Autkef(ByVal Klados As Short, ByVal Paket_Code As Short, ByRef Paket_Kal_Code As Short) As Boolean

        Dim SEL_RS As New ADODB.Recordset
        SEL_RS = New ADODB.Recordset
        With SEL_RS
            ' A client-side static cursor brings the result into memory, so the field can be read
            ' and the recordset closed at once. With TOP 1 and no ORDER BY, duplicate rows for the
            ' same three keys yield whichever row the server returns first.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PYRPAKETAB                  WHERE  PYRSPAB_PAKET  =  " & Paket_Code & _
                  "     AND    PYRSPAB_KLADOS =  " & Klados & _
                  "     AND    PYRSPAB_KALYPS =  " & Paket_Kal_Code & " ")
            If .EOF Then
                Paket_PyrKalyps_Autkef = False
                .Close()
            Else
                If (.Fields("PYRSPAB_KEF").Value) > 0 Then
                    Paket_PyrKalyps_Autkef = True
                    .Close()
                Else
                    .Close()
                    SEL_RS = Nothing
                    Paket_PyrKalyps_Autkef = False
                End If
            End If

        End With

    End Function

    ''' <summary>
    ''' Same query as Paket_PyrKalyps_Autkef, but tests PYRSPAB_APAL &gt; 0.
    ''' </summary>
    Public Function Paket_PyrKalyps_AutApal(ByVal Klados As Short, ByVal Paket_Code As Short, ByRef Paket_Kal_Code As Short) As Boolean

        Dim SEL_RS As New ADODB.Recordset
        SEL_RS = New ADODB.Recordset
        With SEL_RS
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PYRPAKETAB                  WHERE  PYRSPAB_PAKET  =  " & Paket_Code & _
                  "     AND    PYRSPAB_KLADOS =  " & Klados & _
                  "     AND    PYRSPAB_KALYPS =  " & Paket_Kal_Code & " ")
            If .EOF Then
                Paket_PyrKalyps_AutApal = False
                .Close()
            Else
                If (.Fields("PYRSPAB_APAL").Value) > 0 Then
                    Paket_PyrKalyps_AutApal = True
                    .Close()
                Else
                    .Close()
                    SEL_RS = Nothing
                    Paket_PyrKalyps_AutApal = False
                End If
            End If
        End With

    End Function

    ''' <summary>
    ''' Same query as Paket_PyrKalyps_Autkef, but tests PYRSPAB_ASF &gt; 0.
    ''' </summary>
    Public Function Paket_PyrKalyps_AutAsf(ByVal Klados As Short, ByVal Paket_Code As Short, ByRef Paket_Kal_Code As Short) As Boolean

        Dim SEL_RS As New ADODB.Recordset
        SEL_RS = New ADODB.Recordset
        With SEL_RS
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PYRPAKETAB                  WHERE  PYRSPAB_PAKET  =  " & Paket_Code & _
                  "     AND    PYRSPAB_KLADOS =  " & Klados & _
                  "     AND    PYRSPAB_KALYPS =  " & Paket_Kal_Code & " ")
            If .EOF Then
                Paket_PyrKalyps_AutAsf = False
                .Close()
            Else
                If (.Fields("PYRSPAB_ASF").Value) > 0 Then
                    Paket_PyrKalyps_AutAsf = True
                    .Close()
                Else
                    .Close()
                    SEL_RS = Nothing
                    Paket_PyrKalyps_AutAsf = False
                End If
            End If
        End With

    End Function

    ''' <summary>
    ''' Same query as Paket_PyrKalyps_Autkef, but tests PYRSPAB_EKPTOS &gt; 0.
    ''' </summary>
    Public Function Paket_PyrKalyps_AutEkp(ByVal Klados As Short, ByVal Paket_Code As Short, ByRef Paket_Kal_Code As Short) As Boolean

        Dim SEL_RS As New ADODB.Recordset
        SEL_RS = New ADODB.Recordset
        With SEL_RS
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PYRPAKETAB                  WHERE  PYRSPAB_PAKET  =  " & Paket_Code & _
                  "     AND    PYRSPAB_KLADOS =  " & Klados & _
                  "     AND    PYRSPAB_KALYPS =  " & Paket_Kal_Code & " ")
            If .EOF Then
                Paket_PyrKalyps_AutEkp = False
                .Close()
            Else
                If (.Fields("PYRSPAB_EKPTOS").Value) > 0 Then
                    Paket_PyrKalyps_AutEkp = True
                    .Close()
                Else
                    .Close()
                    SEL_RS = Nothing
                    Paket_PyrKalyps_AutEkp = False
                End If
            End If
        End With

    End Function

    ''' <summary>
    ''' Same query as Paket_PyrKalyps_Autkef, but tests PYRSPAB_EPIVAR &gt; 0.
    ''' </summary>
    Public Function Paket_PyrKalyps_AutEpiv(ByVal Klados As Short, ByVal Paket_Code As Short, ByRef Paket_Kal_Code As Short) As Boolean

        Dim SEL_RS As New ADODB.Recordset
        SEL_RS = New ADODB.Recordset
        With SEL_RS
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PYRPAKETAB                  WHERE  PYRSPAB_PAKET  =  " & Paket_Code & _
                  "     AND    PYRSPAB_KLADOS =  " & Klados & _
                  "     AND    PYRSPAB_KALYPS =  " & Paket_Kal_Code & " ")
            If .EOF Then
                Paket_PyrKalyps_AutEpiv = False
                .Close()
            Else
                If (.Fields("PYRSPAB_EPIVAR").Value) > 0 Then
                    Paket_PyrKalyps_AutEpiv = True
                    .Close()
                Else
                    .Close()
                    SEL_RS = Nothing
                    Paket_PyrKalyps_AutEpiv = False
                End If
            End If
        End With

    End Function

    ''' <summary>
    ''' Copies all five PYRSPAB columns for one package coverage into optional ByRef outputs, so a
    ''' caller can pass only the ones it needs. On a miss all five are set to 0 before returning
    ''' False, so values from an earlier call never survive. PYRSPAB_KEF and PYRSPAB_APAL land in
    ''' Long outputs, so under Option Strict Off a fractional stored value is rounded to a whole
    ''' number.
    ''' </summary>
    Public Function Find_PyrPaketa_Kalypsh_Details(ByVal Klados As Short, ByVal Paket_Code As Short, ByVal Paket_Kal_Code As Short, Optional ByRef Paket_Autkef As Long = 0, Optional ByRef Paket_Poapal As Long = 0, Optional ByRef Paket_Poekpt As Decimal = 0, Optional ByRef Paket_Poepib As Decimal = 0, Optional ByRef Paket_AutAsf As Decimal = 0) As Boolean

        Dim SEL_RS As New ADODB.Recordset
        SEL_RS = New ADODB.Recordset
        With SEL_RS
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PYRPAKETAB                  WHERE  PYRSPAB_PAKET  =  " & Paket_Code & _
                  "     AND    PYRSPAB_KLADOS =  " & Klados & _
                  "     AND    PYRSPAB_KALYPS =  " & Paket_Kal_Code & " ")
            If .EOF Then
                Paket_Autkef = 0
                Paket_Poapal = 0
                Paket_Poekpt = 0
                Paket_Poepib = 0
                Paket_AutAsf = 0
                Find_PyrPaketa_Kalypsh_Details = False
                .Close()
            Else
                Paket_Autkef = .Fields("PYRSPAB_KEF").Value
                Paket_Poapal = .Fields("PYRSPAB_APAL").Value
                Paket_Poepib = .Fields("PYRSPAB_EPIVAR").Value
                Paket_AutAsf = .Fields("PYRSPAB_ASF").Value
                Paket_Poekpt = .Fields("PYRSPAB_EKPTOS").Value
                Find_PyrPaketa_Kalypsh_Details = True
                .Close()
                SEL_RS = Nothing
            End If
        End With

    End Function


    ''' <summary>
    ''' Reads the package-level PYRSPA_EKPTOS from PYRPAKETAA, which is keyed by package and branch
    ''' only, unlike the per-coverage PYRPAKETAB. It returns 0 and False when no row exists.
    ''' </summary>
    Public Function Find_PyrPaketo_Ekptosi(ByVal Klados As Short, ByVal Paket_Code As Short, ByRef Paket_Poekpt As Decimal) As Boolean

        Dim SEL_RS As New ADODB.Recordset
        SEL_RS = New ADODB.Recordset
        With SEL_RS
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PYRPAKETAA              WHERE  PYRSPA_PAKET  =  " & Paket_Code & _
                  "  AND    PYRSPA_KLADOS =  " & Klados & "  ")
            If .EOF Then
                Paket_Poekpt = 0
                Find_PyrPaketo_Ekptosi = False
                .Close()
            Else
                Paket_Poekpt = .Fields("PYRSPA_EKPTOS").Value
                Find_PyrPaketo_Ekptosi = True
                .Close()
                SEL_RS = Nothing
            End If
        End With

    End Function


    ''' <summary>
    ''' Pure existence test on PYRPAKETAC for the branch, package and coverage triple; no column
    ''' value is read.
    ''' </summary>
    Public Function Find_PyrProKal_Ekptos(ByVal Klados As Short, ByVal PaketCode As Short, ByVal KalypsCode As Short) As Boolean

        Dim SEL_RS As New ADODB.Recordset
        SEL_RS = New ADODB.Recordset
        With SEL_RS
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PYRPAKETAC               WHERE  PYRSPAC_KLADOS  =  " & Klados & _
                  "     AND    PYRSPAC_PAKET   =  " & PaketCode & _
                  "  AND    PYRSPAC_KALYPS  =  " & KalypsCode & " ")
            If .EOF Then
                Find_PyrProKal_Ekptos = False
                .Close()
            Else
                Find_PyrProKal_Ekptos = True
                .Close()
                SEL_RS = Nothing
            End If
        End With

    End Function


    ''' <summary>
    ''' Selects only PYRSPA_KAT_EPIK for the package and branch. The output is 0 on a miss, so a
    ''' stored 0 and a missing row can be told apart only by the return value.
    ''' </summary>
    Public Function Find_PyrPaketo_KatEpik(ByVal Klados As Short, ByVal Paket_Code As Short, ByRef Paket_KatEpik As Short) As Boolean

        Dim SEL_RS As New ADODB.Recordset
        SEL_RS = New ADODB.Recordset
        With SEL_RS
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 PYRSPA_KAT_EPIK FROM PYRPAKETAA  WHERE  PYRSPA_PAKET  =  " & Paket_Code & _
                  "    AND    PYRSPA_KLADOS =  " & Klados & "    ")
            If .EOF Then
                Paket_KatEpik = 0
                Find_PyrPaketo_KatEpik = False
                .Close()
            Else
                Paket_KatEpik = .Fields("PYRSPA_KAT_EPIK").Value
                Find_PyrPaketo_KatEpik = True
                .Close()
                SEL_RS = Nothing
            End If
        End With

    End Function


    ''' <summary>
    ''' Finds which PYRTIMA row applies to a requested year and month and derives the key later
    ''' matched against TIMA_KEFAL. The parameters share names with the module fields and hide them
    ''' here, so the fields change only when the caller passes them in; tmpFYLO, however, is read
    ''' from the module. tmpSKAAUTAPAL is read only for code "2", and tmpUSERKEFAL only for code
    ''' "1".
    ''' </summary>
    Public Function Get_PyrInit_Timol_A(ByVal Klados As Short, ByRef tmpEDRA As Short, ByRef tmpSKATYPOS As Short, ByRef tmpSKAAUTAPAL As Long, ByRef tmpETOS As Short, ByRef tmpMINAS As Short, ByRef tmpUSERKEFAL As Long, ByRef tmpTIMAKEFAL As Long) As Boolean

        Dim SEL_RS As New ADODB.Recordset

        Dim SEL_Sql_Command As String
        SEL_RS = New ADODB.Recordset
        With SEL_RS
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            SEL_Sql_Command = ""
            ' First attempt: the latest row in the requested year whose month is not after the
            ' requested one. For example, asking for month 6 when the year has rows for months 3
            ' and 9 returns month 3. No TIMA_KEFAL filter applies, so among rows of that month the
            ' server's first row decides TIMA_KEFAPA.
            SEL_Sql_Command = ("SELECT TOP 1 * FROM PYRTIMA                  WHERE  TIMA_KLADOS   =  " & Klados & _
                               "  AND    TIMA_EDRA     =  " & tmpEDRA & _
                               "  AND    TIMA_TYPOS    =  " & tmpSKATYPOS & _
                               "  AND    TIMA_ETOS     =  " & tmpETOS & _
                               "  AND    TIMA_MHNAS   <=  " & tmpMINAS & _
                               "  ORDER BY TIMA_ETOS DESC, TIMA_MHNAS DESC     ")
            .Open((SEL_Sql_Command))
            If .EOF Then
                SEL_Sql_Command = ""
                ' Fallback when the year has nothing at or before the requested month: the latest
                ' row of any earlier year. For example, asking for month 2 when the year only has
                ' month 9 picks the last month stored for the nearest earlier year present.
                SEL_Sql_Command = ("SELECT TOP 1 * FROM PYRTIMA                  WHERE  TIMA_KLADOS   =  " & Klados & _
                                   "  AND    TIMA_EDRA     =  " & tmpEDRA & _
                                   "  AND    TIMA_TYPOS    =  " & tmpSKATYPOS & _
                                   "  AND    TIMA_ETOS     <  " & tmpETOS & _
                                   "  ORDER BY TIMA_ETOS DESC, TIMA_MHNAS DESC     ")
                ' The first result must be closed before Open can run again on the same recordset
                ' object.
                .Close()
                .Open((SEL_Sql_Command))
            End If
            If .EOF Then
                Get_PyrInit_Timol_A = False
                .Close()
            Else
                ' Trim lets a padded value such as "1 " still match its code. Codes other than "1"
                ' to "5" leave tmpTIMAKEFAL unchanged.
                If Trim(.Fields("TIMA_KEFAPA").Value) = "1" Then
                    tmpTIMAKEFAL = tmpUSERKEFAL
                ElseIf Trim(.Fields("TIMA_KEFAPA").Value) = "2" Then
                    'ΑΥΤΟΤΕΛΕΣ ΑΠΑΛΛΑΓΗ
                    tmpTIMAKEFAL = tmpSKAAUTAPAL
                ElseIf Trim(.Fields("TIMA_KEFAPA").Value) = "3" Then
                    ' ΚΥΡΙΟΙ ΚΙΝΗΤΕΣ
                    tmpTIMAKEFAL = 1
                ElseIf Trim(.Fields("TIMA_KEFAPA").Value) = "4" Then
                    If tmpFYLO = 1 Then 'Αν Αυτοκίνητο -> Επιβατηγό
                        tmpTIMAKEFAL = 4
                    End If
                    If tmpFYLO = 2 Then 'Αν Αυτοκίνητο -> Ταξί
                        tmpTIMAKEFAL = 5
                    End If
                ElseIf Trim(.Fields("TIMA_KEFAPA").Value) = "5" Then
                    If tmpFYLO = 1 Then 'Αν Αυτοκίνητο -> Επιβατηγό
                        tmpTIMAKEFAL = 4
                    End If
                    If tmpFYLO = 2 Then 'Αν Αυτοκίνητο -> Ταξί
                        tmpTIMAKEFAL = 5
                    End If
                End If
                ' The found year and month replace the requested ones, so the exact-match lookups
                ' in Get_PyrTimol_A and PYRTIMB use a period that actually exists rather than the
                ' one asked for.
                tmpETOS = .Fields("TIMA_ETOS").Value
                tmpMINAS = .Fields("TIMA_MHNAS").Value
                Get_PyrInit_Timol_A = True
                .Close()
                SEL_RS = Nothing
            End If
        End With

    End Function


    ''' <summary>
    ''' Loads one PYRTIMA row's pricing parameters into the ByRef outputs. With AccessMethod 1 every
    ''' key must match exactly; with 2 the smallest TIMA_KEFAL at or above the key is taken. For
    ''' example, asking for 3 when rows 1, 4 and 5 exist returns row 4. AccessMethod 0 is treated as
    ''' 1, and the outputs keep their previous values when no row is found.
    ''' </summary>
    Public Function Get_PyrTimol_A(ByVal Klados As Short, ByRef tmpEDRA As Short, ByRef tmpSKATYPOS As Short, ByRef tmpTIMAKEFAL As Long, ByRef tmpETOS As Short, ByRef tmpMINAS As Short, ByRef tmpTROTIM As String, ByRef tmpKLIMAK As String, ByRef tmpKEFBHMA As Decimal, ByRef tmpASFBHMA As Decimal, ByRef tmpPOSAPA As Decimal, ByRef tmpORIOAPA As Decimal, ByRef tmpKEFAPA As String, ByRef tmpORIOASF As Decimal, Optional ByVal AccessMethod As Short = 0, Optional ByRef tmpMINORIOASF As Decimal = 0) As Boolean

        Dim TimolAXRis As New ADODB.Recordset
        If AccessMethod = 0 Then AccessMethod = 1
        TimolAXRis = New ADODB.Recordset
        With TimolAXRis
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            If AccessMethod = 1 Then
                .Open("SELECT TOP 1 * FROM PYRTIMA              WHERE  TIMA_KLADOS  = " & Klados & _
                      "     AND    TIMA_EDRA  = " & tmpEDRA & _
                      "      AND    TIMA_TYPOS = " & tmpSKATYPOS & _
                      "  AND    TIMA_KEFAL = " & tmpTIMAKEFAL & _
                      " AND    TIMA_ETOS  = " & tmpETOS & _
                      "      AND    TIMA_MHNAS = " & tmpMINAS & "     ")
            End If
            ' Ascending TIMA_KEFAL order makes TOP 1 the nearest key at or above the requested
            ' one.
            If AccessMethod = 2 Then
                .Open("SELECT TOP 1 * FROM PYRTIMA                WHERE  TIMA_KLADOS  = " & Klados & _
                           "       AND    TIMA_EDRA    = " & tmpEDRA & _
                           "      AND    TIMA_TYPOS   = " & tmpSKATYPOS & _
                           "  AND    TIMA_ETOS    = " & tmpETOS & _
                           "      AND    TIMA_MHNAS   = " & tmpMINAS & _
                           "     AND    TIMA_KEFAL  >= " & tmpTIMAKEFAL & _
                           " ORDER BY TIMA_KEFAL ASC                    ")
            End If
            If .EOF Then
                Get_PyrTimol_A = False
                .Close()
            Else
                tmpTROTIM = .Fields("TIMA_TROTIM").Value
                tmpKLIMAK = .Fields("TIMA_KLIMAK").Value
                tmpKEFBHMA = .Fields("TIMA_KEFBHMA").Value
                tmpASFBHMA = .Fields("TIMA_ASFBHMA").Value
                tmpORIOASF = .Fields("TIMA_ORIOASF").Value
                tmpPOSAPA = .Fields("TIMA_POSAPA").Value
                tmpORIOAPA = .Fields("TIMA_ORIOAPA").Value
                tmpKEFAPA = .Fields("TIMA_KEFAPA").Value
                tmpMINORIOASF = .Fields("TIMA_MINORIOASF").Value

                ' Only method 2 can land on a different key, so only then is the key written back.
                ' When the caller passes a literal 1 for it, the write goes to a temporary and is
                ' lost.
                If AccessMethod = 2 Then tmpTIMAKEFAL = .Fields("TIMA_KEFAL").Value
                Get_PyrTimol_A = True
                .Close()
                TimolAXRis = Nothing
            End If
        End With

    End Function

    ''' <summary>
    ''' Prices KATH_ASF(KAL_SEQ_NO) by splitting tmpUSERKEFAL across cumulative PYRTIMB bands, each
    ''' band charged at its own rate per tmpKEFBHMA units. Returns False when the tariff row or the
    ''' bands are missing. Also returns False, with KATH_ASF set to 0, when the amount exceeds the
    ''' highest band bound. The module tmp fields must already hold a resolved period and keys.
    ''' </summary>
    Public Function Calculate_PosostaPoliklimakoumena(ByVal Klados As Short, ByRef KAL_SEQ_NO As Short) As Boolean

        Dim calTIMBPOSOSTO() As Decimal 'Ποσά Κλιμ/των!
        Dim tmpTIMBKLIM() As Decimal
        Dim tccc As Decimal
        ' Τα Κλειδιά του PYRTIMA( η εδρα και το τυπος σκάφους περνιούνται στη κληση της Get_PyrTimol_A )
        'tmpEDRA, tmpTYPOS, tmpKEFAL, TETOS, TMHNAS

        Dim Current_Euros As Decimal 'Τρέχοντα Ευρώ ( Αρχικοποιηση = tmpUSERKEFAL) στην αρχή
        Dim tmpXRONEY As Short
        Dim EpiloxhPosostou As Decimal  ' Το Πόσο της επιλεχθείσας κλιμάκωσης
        Dim sumKATH_ASF As Decimal
        Dim difUserEUROS As Decimal
        Dim old_posos_klimakas As Decimal
        Dim epilegmenh_posothta As Decimal
        ' Assigning Nothing to a Decimal sets it to 0. The band loop relies on this for the first
        ' lower bound and the running total.
        old_posos_klimakas = Nothing
        epilegmenh_posothta = Nothing
        sumKATH_ASF = Nothing
        EpiloxhPosostou = Nothing

        ' Keys 4 and 5 have their own PYRTIMA rows; every other key reads the tariff row stored
        ' under TIMA_KEFAL 1. The band lookup below still uses tmpTIMAKEFAL as it stands.
        If tmpTIMAKEFAL = 4 Or tmpTIMAKEFAL = 5 Then
            If Get_PyrTimol_A(Klados, tmpEDRA, tmpSKATYPOS, tmpTIMAKEFAL, tmpETOS, tmpMINAS, tmpTROTIM, tmpKLIMAK, tmpKEFBHMA, tmpASFBHMA, tmpPOSAPA, tmpORIOAPA, tmpKEFAPA, tmpORIOASF, tmpSKAACCMETH, tmpMINORIOASF) = False Then
                Calculate_PosostaPoliklimakoumena = False
                Exit Function
            Else
            End If
        Else
            If Get_PyrTimol_A(Klados, tmpEDRA, tmpSKATYPOS, 1, tmpETOS, tmpMINAS, tmpTROTIM, tmpKLIMAK, tmpKEFBHMA, tmpASFBHMA, tmpPOSAPA, tmpORIOAPA, tmpKEFAPA, tmpORIOASF, tmpSKAACCMETH, tmpMINORIOASF) = False Then
                Calculate_PosostaPoliklimakoumena = False
                Exit Function
            Else
            End If
        End If

        ' Computes the deductible before pricing. It replaces tmpPOSAPA with an amount, so it must
        ' run right after Get_PyrTimol_A has loaded the percentage.
        Metavlhth_Pyr_Apallagh(tmpTIMAKEFAL, tmpORIOAPA, tmpPOSAPA, KAL_SEQ_NO)
        ' Παιρνουυμε τους συντελεστες  δια σταθερους διαιρετες 
        tccc = If(tmpKEFBHMA = 0, 1, tmpKEFBHMA)

        ' The two arrays are passed in the reverse order of the callee's parameter names. So here
        ' calTIMBPOSOSTO receives the TIMB_KLIM values, used as cumulative band upper bounds, and
        ' tmpTIMBKLIM receives TIMB_POSO, used as each band's rate. Both come back sorted by
        ' TIMB_KLIM ascending.
        If Get_Timb_PosostaPolyKlimakoumena(Klados, tmpEDRA, tmpSKATYPOS, tmpTIMAKEFAL, tmpMINAS, tmpETOS, tmpTIMBKLIM, calTIMBPOSOSTO) = False Then
            Calculate_PosostaPoliklimakoumena = False
            Exit Function
        Else
            'Αρχικοποιηση για το ξεκινημα 
            Current_Euros = tmpUSERKEFAL 'Τρέχοντα ευρώ ειναι αρχικα ολα τα ευρώ
            'Βρες Ευρώ 1ης από ευρώ Χαρακτηρα
            For tmpXRONEY = 0 To UBound(calTIMBPOSOSTO)
                'Απο ευρώ χαρακτηρα βρες πόσα ανηκουν στη κλιμ/ση
                epilegmenh_posothta = calTIMBPOSOSTO(tmpXRONEY) - old_posos_klimakas
                ' Worked case: bounds 10000 and 30000, rates 2 and 1.5, divisor 1000, amount
                ' 25000. Band 0 takes 10000, giving a sum of 20 with 15000 left. Band 1 is 20000
                ' wide but only 15000 remains, so it takes 15000 (sum 42.5) and difUserEUROS turns
                ' negative, which ends the loop.
                difUserEUROS = Current_Euros - epilegmenh_posothta

                If difUserEUROS >= 0 Then
                    EpiloxhPosostou = epilegmenh_posothta
                Else
                    EpiloxhPosostou = Current_Euros
                End If

                ' Ελεγξε για πόσο ανήκετ στα ευρώ και βρες την αντίστοιχη τιμή ασφαλίστρου
                sumKATH_ASF = sumKATH_ASF + ((EpiloxhPosostou * tmpTIMBKLIM(tmpXRONEY)) / (tccc))
                Current_Euros = Current_Euros - EpiloxhPosostou

                ' Stopping at zero or below means the amount is used up. An amount exactly equal
                ' to a bound ends here with difUserEUROS at 0, which counts as success.
                If difUserEUROS <= 0 Then Exit For

                ' Each band's width is measured from the previous band's bound, so the bounds must
                ' rise; two equal bounds would give a zero-width band that takes nothing.
                old_posos_klimakas = calTIMBPOSOSTO(tmpXRONEY)
                'Ευρώ μέσα στα προς έλεγχο, παρακατω
            Next tmpXRONEY


            ' A positive remainder after the last band means the amount lies beyond the highest
            ' bound. For example, 50000 against a top bound of 30000 leaves 20000 unpriced, so no
            ' premium is produced.
            If difUserEUROS > 0 Then
                KATH_ASF(KAL_SEQ_NO) = 0
                Calculate_PosostaPoliklimakoumena = False
                Exit Function
            End If

            ' The rounded sum is then kept between tmpORIOASF and tmpMINORIOASF, each applied only
            ' when above 0. The floor is checked last, so it prevails if it exceeds the cap.
            KATH_ASF(KAL_SEQ_NO) = My_Rounding(sumKATH_ASF, 2, 1)

            If tmpORIOASF > 0 Then
                If KATH_ASF(KAL_SEQ_NO) > tmpORIOASF Then
                    KATH_ASF(KAL_SEQ_NO) = tmpORIOASF
                End If
            End If
            ' Ελαχιστο οριο ασφαλιστρου
            If tmpMINORIOASF > 0 Then
                If KATH_ASF(KAL_SEQ_NO) < tmpMINORIOASF Then
                    KATH_ASF(KAL_SEQ_NO) = tmpMINORIOASF
                End If
            End If
            Calculate_PosostaPoliklimakoumena = True
        End If

    End Function

    ''' <summary>
    ''' Reads every PYRTIMB band for the six keys, ascending by TIMB_KLIM, into two parallel
    ''' zero-based arrays: the first ByRef array gets TIMB_POSO and the second gets TIMB_KLIM. With
    ''' no rows both arrays become Nothing and False is returned, so callers must check the result
    ''' before taking UBound.
    ''' </summary>
    Public Function Get_Timb_PosostaPolyKlimakoumena(ByVal Klados As Short, ByRef tmpEDRA As Short, ByRef tmpSKATYPOS As Short, ByRef tmpTIMAKEFAL As Long, ByRef tmpMINAS As Short, ByRef tmpETOS As Short, ByRef calTIMBPOSOSTO() As Decimal, ByRef tmpTIMBKLIM() As Decimal) As Boolean
        'Παίρνει τα ποσά των κλιμακων
        Dim POSO_RS As New ADODB.Recordset

        POSO_RS = New ADODB.Recordset
        With POSO_RS
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' All other ORDER BY columns are fixed by the WHERE clause, so TIMB_KLIM alone decides
            ' the order.
            .Open("SELECT   * FROM PYRTIMB                      WHERE  TIMB_KLADOS =   " & Klados & _
                  "        AND    TIMB_EDRA   =   " & tmpEDRA & _
                  "       AND    TIMB_TYPOS  =   " & tmpSKATYPOS & _
                  "   AND    TIMB_KEFAL  =   " & tmpTIMAKEFAL & _
                  "  AND    TIMB_ETOS   =   " & tmpETOS & _
                  "       AND    TIMB_MHNAS  =   " & tmpMINAS & _
                  "      ORDER BY TIMB_EDRA  ASC, " & _
                  "                             TIMB_TYPOS ASC, TIMB_KEFAL  ASC, " & _
                  "            TIMB_ETOS  ASC, TIMB_MHNAS  ASC, " & _
                  "            TIMB_KLIM ASC                       ")

            If .EOF Then
                calTIMBPOSOSTO = Nothing
                tmpTIMBKLIM = Nothing
                Get_Timb_PosostaPolyKlimakoumena = False
                .Close()
            Else
                If .EOF = False Then .MoveFirst()
                While .EOF = False
                    ' AbsolutePosition is 1-based and works here because the cursor is
                    ' client-side. Each row grows both arrays by one through ReDim Preserve, so
                    ' three rows end with indices 0 to 2.
                    ReDim Preserve calTIMBPOSOSTO(CInt(.AbsolutePosition) - 1)
                    ReDim Preserve tmpTIMBKLIM(CInt(.AbsolutePosition) - 1)
                    calTIMBPOSOSTO(.AbsolutePosition - 1) = .Fields("TIMB_POSO").Value
                    tmpTIMBKLIM(.AbsolutePosition - 1) = .Fields("TIMB_KLIM").Value
                    .MoveNext()
                End While
                .Close()
                Get_Timb_PosostaPolyKlimakoumena = True
                POSO_RS = Nothing
            End If
        End With

    End Function


    ''' <summary>
    ''' Flat pricing: the amount is turned into units with tmpKEFBHMA and multiplied by one rate.
    ''' The rate is tmpASFBHMA when above 0, otherwise the TIMB_POSO of the first band at or above
    ''' tmpTIMBKLIM. Example: amount 50000, divisor 1000 and rate 1.2 give 50 units and a premium of
    ''' 60, before the cap and floor.
    ''' </summary>
    Public Function Calculate_Pyr_Poliklimakoumena(ByVal Klados As Short, ByRef KAL_SEQ_NO As Short) As Boolean

        Dim calTIMBPOSO, tccc As Decimal
        Dim calKATH_ASF As Decimal
        If tmpTIMAKEFAL = 4 Or tmpTIMAKEFAL = 5 Then
            If Get_PyrTimol_A(Klados, tmpEDRA, tmpSKATYPOS, tmpTIMAKEFAL, tmpETOS, tmpMINAS, tmpTROTIM, tmpKLIMAK, tmpKEFBHMA, tmpASFBHMA, tmpPOSAPA, tmpORIOAPA, tmpKEFAPA, tmpORIOASF, tmpSKAACCMETH, tmpMINORIOASF) = False Then
                Calculate_Pyr_Poliklimakoumena = False
                Exit Function
            Else
            End If
        Else
            If Get_PyrTimol_A(Klados, tmpEDRA, tmpSKATYPOS, 1, tmpETOS, tmpMINAS, tmpTROTIM, tmpKLIMAK, tmpKEFBHMA, tmpASFBHMA, tmpPOSAPA, tmpORIOAPA, tmpKEFAPA, tmpORIOASF, tmpSKAACCMETH, tmpMINORIOASF) = False Then
                Calculate_Pyr_Poliklimakoumena = False
                Exit Function
            Else
            End If
        End If
        Metavlhth_Pyr_Apallagh(tmpTIMAKEFAL, tmpORIOAPA, tmpPOSAPA, KAL_SEQ_NO)

        tccc = If(tmpKEFBHMA = 0, 1, tmpKEFBHMA)
        ' The unit count is passed through My_Rounding with 5, while the final product below uses
        ' 2.
        calKATH_ASF = My_Rounding((tmpUSERKEFAL / (tccc / 1)), 5, 1)

        ' A tariff row with tmpASFBHMA above 0 does not need any PYRTIMB rows.
        If tmpASFBHMA > 0 Then
            calTIMBPOSO = tmpASFBHMA
        Else
            If Not Get_Timb_Poso_Pyr_PolyKlimakoumena(Klados, tmpEDRA, tmpSKATYPOS, tmpTIMAKEFAL, tmpMINAS, tmpETOS, calTIMBPOSO, tmpTIMBKLIM) Then
                Calculate_Pyr_Poliklimakoumena = False
                Exit Function
            End If
        End If
        ' KATH_ASF is written only after a rate was found, so on every False return above the slot
        ' keeps its earlier value.
        KATH_ASF(KAL_SEQ_NO) = My_Rounding((calKATH_ASF * calTIMBPOSO), 2, 1)

        ' Same cap-then-floor rule as the banded calculation, each limit active only when above 0.
        If tmpORIOASF > 0 Then
            If KATH_ASF(KAL_SEQ_NO) > tmpORIOASF Then
                KATH_ASF(KAL_SEQ_NO) = tmpORIOASF
            End If
        End If
        'ελάχιστα ασφάλιστρα
        If tmpMINORIOASF > 0 Then
            If KATH_ASF(KAL_SEQ_NO) < tmpMINORIOASF Then
                KATH_ASF(KAL_SEQ_NO) = tmpMINORIOASF
            End If
        End If
        Calculate_Pyr_Poliklimakoumena = True
    End Function

    ''' <summary>
    ''' Returns TIMB_POSO of the first band at or above tmpTIMBKLIM, like
    ''' Get_Timb_Poso_Pyr_PolyKlimakoumena. When the threshold is above every band, it falls back to
    ''' the lowest band instead of failing, so only an empty band set returns False. tmpTIMBKLIM is
    ''' only read.
    ''' </summary>
    Public Function Get_Timb_Poso_Pyr_MethodPolyKlimakoumena(ByVal Klados As Short, ByRef tmpEDRA As Short, ByRef tmpSKATYPOS As Short, ByRef tmpTIMAKEFAL As Long, ByRef tmpMINAS As Short, ByRef tmpETOS As Short, ByRef calTIMBPOSO As Decimal, ByRef tmpTIMBKLIM As Decimal) As Boolean

        Dim POSO_RS As New ADODB.Recordset

        POSO_RS = New ADODB.Recordset
        With POSO_RS
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PYRTIMB                  WHERE  TIMB_KLADOS =   " & Klados & _
                  "        AND    TIMB_EDRA   =   " & tmpEDRA & _
                  "       AND    TIMB_TYPOS  =   " & tmpSKATYPOS & _
                  "   AND    TIMB_KEFAL  =   " & tmpTIMAKEFAL & _
                  "  AND    TIMB_ETOS   =   " & tmpETOS & _
                  "       AND    TIMB_MHNAS  =   " & tmpMINAS & _
                  "      AND    TIMB_KLIM  >=   " & tmpTIMBKLIM & _
                  "   ORDER BY TIMB_EDRA  ASC, " & _
                  "                             TIMB_TYPOS ASC, TIMB_KEFAL  ASC, " & _
                  "            TIMB_ETOS  ASC, TIMB_MHNAS  ASC, " & _
                  "            TIMB_KLIM ASC                       ")
            If .EOF Then
                .Close()
                ' Fallback without the threshold: the lowest TIMB_KLIM wins. For example, bands
                ' 100 and 200 with a threshold of 300 yield the 100 row.
                .Open("SELECT TOP 1 * FROM PYRTIMB                 WHERE  TIMB_KLADOS =   " & Klados & _
                          "       AND    TIMB_EDRA   =  " & tmpEDRA & _
                          "       AND    TIMB_TYPOS  =  " & tmpSKATYPOS & _
                          "   AND    TIMB_KEFAL  =  " & tmpTIMAKEFAL & _
                          "  AND    TIMB_ETOS   =  " & tmpETOS & _
                          "       AND    TIMB_MHNAS  =  " & tmpMINAS & _
                          "      ORDER BY  TIMB_KLIM  ASC                    ")
            End If
            If .EOF Then
                calTIMBPOSO = Nothing
                Get_Timb_Poso_Pyr_MethodPolyKlimakoumena = False
                .Close()
            Else
                calTIMBPOSO = .Fields("TIMB_POSO").Value
                .Close()
                Get_Timb_Poso_Pyr_MethodPolyKlimakoumena = True
                POSO_RS = Nothing
            End If
        End With

    End Function
    ''' <summary>
    ''' Returns TIMB_POSO of the lowest band whose TIMB_KLIM is at or above tmpTIMBKLIM. For
    ''' example, bands 100, 200 and 500 with a threshold of 150 give the 200 row. A threshold above
    ''' every band returns False and sets calTIMBPOSO to 0.
    ''' </summary>
    Public Function Get_Timb_Poso_Pyr_PolyKlimakoumena(ByVal Klados As Short, ByRef tmpEDRA As Short, ByRef tmpSKATYPOS As Short, ByRef tmpTIMAKEFAL As Long, ByRef tmpMINAS As Short, ByRef tmpETOS As Short, ByRef calTIMBPOSO As Decimal, ByRef tmpTIMBKLIM As Decimal) As Boolean
        Dim POSO_RS As New ADODB.Recordset
        POSO_RS = New ADODB.Recordset
        With POSO_RS
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PYRTIMB                  WHERE  TIMB_KLADOS =   " & Klados & _
                  "        AND    TIMB_EDRA   =   " & tmpEDRA & _
                  "       AND    TIMB_TYPOS  =   " & tmpSKATYPOS & _
                  "   AND    TIMB_KEFAL  =   " & tmpTIMAKEFAL & _
                  "  AND    TIMB_ETOS   =   " & tmpETOS & _
                  "       AND    TIMB_MHNAS  =   " & tmpMINAS & _
                  "      AND    TIMB_KLIM  >=   " & tmpTIMBKLIM & _
                  "   ORDER BY TIMB_EDRA  ASC, " & _
                  "                             TIMB_TYPOS ASC, TIMB_KEFAL  ASC, " & _
                  "            TIMB_ETOS  ASC, TIMB_MHNAS  ASC, " & _
                  "            TIMB_KLIM ASC                       ")
            If .EOF Then
                calTIMBPOSO = Nothing
                Get_Timb_Poso_Pyr_PolyKlimakoumena = False
                .Close()
            Else
                calTIMBPOSO = .Fields("TIMB_POSO").Value
                .Close()
                Get_Timb_Poso_Pyr_PolyKlimakoumena = True
                POSO_RS = Nothing
            End If
        End With
    End Function

    ''' <summary>
    ''' Same threshold search with no fallback, but with a Long threshold and the rate output placed
    ''' last.
    ''' </summary>
    Public Function Get_Timb_Poso_Pyr_Klimakwta(ByVal Klados As Short, ByRef tmpEDRA As Short, ByRef tmpSKATYPOS As Short, ByRef tmpTIMAKEFAL As Long, ByRef tmpMINAS As Short, ByRef tmpETOS As Short, ByRef tmpTIMBKLIM As Long, ByRef calTIMBPOSO As Decimal) As Boolean
        Dim POSO_RS As New ADODB.Recordset
        POSO_RS = New ADODB.Recordset
        With POSO_RS
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PYRTIMB                 WHERE  TIMB_KLADOS =  " & Klados & _
                  "        AND    TIMB_EDRA   =  " & tmpEDRA & _
                  "       AND    TIMB_TYPOS  =  " & tmpSKATYPOS & _
                  "   AND    TIMB_KEFAL  =  " & tmpTIMAKEFAL & _
                  "  AND    TIMB_ETOS   =  " & tmpETOS & _
                  "       AND    TIMB_MHNAS  =  " & tmpMINAS & _
                  "      AND    TIMB_KLIM  >=  " & tmpTIMBKLIM & _
                  "   ORDER BY  TIMB_KLIM  ASC                    ")
            If .EOF Then
                calTIMBPOSO = Nothing
                Get_Timb_Poso_Pyr_Klimakwta = False
                .Close()
            Else
                calTIMBPOSO = .Fields("TIMB_POSO").Value
                .Close()
                Get_Timb_Poso_Pyr_Klimakwta = True
                POSO_RS = Nothing
            End If
        End With

    End Function

    ''' <summary>
    ''' Same threshold search, but it also returns the matched TIMB_KLIM in tmpRETURNTIMBKLIM, so
    ''' the caller learns which band supplied the rate. Passing that bound plus one would return the
    ''' next band. On a miss the returned bound is 0.
    ''' </summary>
    Public Function Get_Timb_Poso_Pyr_Klimakoumena(ByVal Klados As Short, ByRef tmpEDRA As Short, ByRef tmpSKATYPOS As Short, ByRef tmpTIMAKEFAL As Long, ByRef tmpMINAS As Short, ByRef tmpETOS As Short, ByRef tmpREADTIMBKLIM As Long, ByRef calTIMBPOSO As Decimal, ByRef tmpRETURNTIMBKLIM As Long) As Boolean

        Dim POSO_RS As New ADODB.Recordset
        POSO_RS = New ADODB.Recordset
        With POSO_RS
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PYRTIMB                     WHERE  TIMB_KLADOS =  " & Klados & _
                  "            AND    TIMB_EDRA   =  " & tmpEDRA & _
                  "           AND    TIMB_TYPOS  =  " & tmpSKATYPOS & _
                  "       AND    TIMB_KEFAL  =  " & tmpTIMAKEFAL & _
                  "      AND    TIMB_ETOS   =  " & tmpETOS & _
                  "           AND    TIMB_MHNAS  =  " & tmpMINAS & _
                  "          AND    TIMB_KLIM  >=  " & tmpREADTIMBKLIM & _
                  "   ORDER BY  TIMB_KLIM  ASC                        ")
            If .EOF Then
                calTIMBPOSO = Nothing
                tmpRETURNTIMBKLIM = 0
                Get_Timb_Poso_Pyr_Klimakoumena = False
                .Close()
            Else
                calTIMBPOSO = .Fields("TIMB_POSO").Value
                tmpRETURNTIMBKLIM = .Fields("TIMB_KLIM").Value
                .Close()
                Get_Timb_Poso_Pyr_Klimakoumena = True
                POSO_RS = Nothing
            End If
        End With

    End Function


    ''' <summary>
    ''' Turns the percentage in tmpPOSAPA into a share of tmpUSERKEFAL, then raises it to tmpORIOAPA
    ''' when that minimum is nonzero and larger. Both tmpPOSAPA and AUT_APALAG(KAL_INDEX) receive
    ''' the result. Example: 80000 at 2 gives 1600, which a minimum of 2000 raises to 2000. With
    ''' tmpPOSAPA 0 and a positive minimum, the minimum is stored; with both 0, AUT_APALAG is
    ''' untouched. Always returns True.
    ''' </summary>
    Public Function Metavlhth_Pyr_Apallagh(ByRef tmpTIMAKEFAL As Long, ByRef tmpORIOAPA As Decimal, ByRef tmpPOSAPA As Decimal, ByRef KAL_INDEX As Short) As Boolean

        If tmpPOSAPA <> 0 Then
            tmpPOSAPA = My_Rounding(((tmpUSERKEFAL * tmpPOSAPA) / 100), 0, 1)
            AUT_APALAG(KAL_INDEX) = tmpPOSAPA
        End If
        'Αν Κεφαλαιο*( Ποσο Απαλλαγης / 100 ) < Οριο ορίζεται Απαλλαγη ώς το Οριο.
        If (tmpORIOAPA <> 0 AndAlso tmpPOSAPA < tmpORIOAPA) Then
            tmpPOSAPA = tmpORIOAPA
            AUT_APALAG(KAL_INDEX) = tmpORIOAPA
        End If
        Metavlhth_Pyr_Apallagh = True

    End Function


    ''' <summary>
    ''' Existence test in PYRKALYPS_EKPTOS that returns True when this discount code is linked to
    ''' the coverage in this branch.
    ''' </summary>
    Public Function Ekpt_Applies_To_PyrKalyps(ByVal Klados As Short, ByVal kal_code As Short, ByVal ekpt_code As Short) As Boolean

        Dim EKPT_RS As New ADODB.Recordset
        EKPT_RS = New ADODB.Recordset
        With EKPT_RS
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PYRKALYPS_EKPTOS    WHERE  SKA_KALYPS  = " & kal_code & _
                  "   AND    SKA_KLADOS  = " & Klados & _
                  "   AND    EKP_EPI_KEY = " & ekpt_code & "  ")
            If .EOF Then
                Ekpt_Applies_To_PyrKalyps = False
                .Close()
            Else
                Ekpt_Applies_To_PyrKalyps = True
                .Close()
            End If
        End With

    End Function


    ''' <summary>
    ''' Same existence test as Ekpt_Applies_To_PyrKalyps, run against PYRKALYPS_EPIVAR with the
    ''' surcharge code.
    ''' </summary>
    Public Function Epiv_Applies_To_PyrKalyps(ByVal Klados As Short, ByVal kal_code As Short, ByVal epiv_code As Short) As Boolean

        Dim EKPT_RS As New ADODB.Recordset
        EKPT_RS = New ADODB.Recordset
        With EKPT_RS
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PYRKALYPS_EPIVAR    WHERE  SKA_KALYPS  = " & kal_code & _
                  "   AND    SKA_KLADOS  = " & Klados & _
                  "   AND    EKP_EPI_KEY = " & epiv_code & "  ")
            If .EOF Then
                Epiv_Applies_To_PyrKalyps = False
                .Close()
            Else
                Epiv_Applies_To_PyrKalyps = True
                .Close()
            End If
        End With

    End Function


    ''' <summary>
    ''' Reads three default values from AKSOIK for a pair of category codes, and zeroes all three
    ''' outputs on a miss. The outputs are Short, so stored values outside the Short range raise an
    ''' overflow on assignment.
    ''' </summary>
    Public Function Find_Default_Aksies(ByVal EIDKATAS As Short, ByVal PIOTKATAS As Short, ByRef OikTimh As Short, ByRef PeriexTimh As Short, Optional ByRef KoinTimh As Short = 0) As Boolean

        Dim SEL_RS As New ADODB.Recordset
        SEL_RS = New ADODB.Recordset
        With SEL_RS
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM AKSOIK                     WHERE AKSOIK_EID_KATAS   = " & EIDKATAS & _
                  "   AND   AKSOIK_PIOT_KATAS  = " & PIOTKATAS & "   ")
            If .EOF Then
                OikTimh = 0
                PeriexTimh = 0
                KoinTimh = 0
                Find_Default_Aksies = False
                .Close()
            Else
                OikTimh = .Fields("AKSOIK_TIMH").Value
                PeriexTimh = .Fields("AKSOIK_PERIEX").Value
                KoinTimh = .Fields("AKSOIK_KOIN").Value
                Find_Default_Aksies = True
                .Close()
                SEL_RS = Nothing
            End If
        End With

    End Function


    ''' <summary>
    ''' Finds the AKPALAIO row with the smallest AKPAL_ETH not below ETH and returns its
    ''' AKPAL_SYNTEL, so stored values act as range upper bounds. With rows at 5, 10 and 20, an ETH
    ''' of 7 uses the 10 row and 20 uses the 20 row. An ETH above the largest stored value returns
    ''' False with Syntel 0.
    ''' </summary>
    Public Function Find_Aksia_Palaio(ByVal ETH As Short, ByRef Syntel As Decimal) As Boolean

        Dim SEL_RS As New ADODB.Recordset

        SEL_RS = New ADODB.Recordset
        With SEL_RS
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM AKPALAIO       WHERE AKPAL_ETH  >= " & ETH & "   ORDER BY AKPAL_ETH ASC             ")
            If .EOF Then
                Syntel = 0
                Find_Aksia_Palaio = False
                .Close()
            Else
                Syntel = .Fields("AKPAL_SYNTEL").Value
                Find_Aksia_Palaio = True
                .Close()
                SEL_RS = Nothing
            End If
        End With

    End Function



    ''' <summary>
    ''' Builds the text for a numbered error and routes it by Mode. The two issue modes and the
    ''' three PROSTH_PRAXEΙS modes show a message box whose title differs by group, ANANEWSH_MODE
    ''' appends to the log file tagged with ArithAnaneotiriou, and any other mode produces no
    ''' output. SpecialMessage supplies the coverage, code or amount that many messages append, and
    ''' KLADONOM prefixes most of the later ones.
    ''' </summary>
    Public Sub PyrError_Routine(ByVal KLADONOM As String, ByVal ErrorNumber As Integer, ByVal Mode As DECODE_EKDOSH.AUT_ASFAL_MODE, Optional ByVal SpecialMessage As String = "", Optional ByVal ArithAnaneotiriou As Long = 0)

        Dim tmpErrorMsg As String

        ' Numbers with an empty Case (3, 7 to 16, 35, 36), and numbers with no Case at all, leave
        ' tmpErrorMsg unassigned; the output step below still runs for them.
        Select Case ErrorNumber
            Case 0
                tmpErrorMsg = "ΔΕΝ ΕΧΟΥΝ ΚΑΤΑΧΩΡΗΘΕΙ ΑΣΦΑΛΙΣΤΡΑ ΚΑΘΩΣ ΚΑΙ ΤΥΠΟΣ ΓΙΑ ΤΗΝ ΚΑΛΥΨΗ  " & SpecialMessage

            Case 1
                tmpErrorMsg = "ΜΗ ΕΓΚΥΡΗ ΗΜΕΡΟΜΗΝΙΑ ΕΝΑΡΞΗΣ ΑΣΦΑΛΙΣΗΣ"

            Case 2
                tmpErrorMsg = "Η ΗΜΕΡΟΜΗΝΙΑ ΕΝΑΡΞΗΣ ΑΣΦΑΛΙΣΗΣ ΕΙΝΑΙ ΜΙΚΡΟΤΕΡΗ ΤΗΣ ΣΗΜΕΡΙΝΗΣ ΗΜΕΡΟΜΗΝΙΑΣ"

            Case 3
                '001


            Case 4
                tmpErrorMsg = "ΜΗ ΕΓΚΥΡΗ ΗΜΕΡΟΜΗΝΙΑ ΛΗΞΗΣ ΑΣΦΑΛΙΣΗΣ"
                '002 & 003

            Case 5
                tmpErrorMsg = "Η ΗΜΕΡΟΜΗΝΙΑ ΛΗΞΗΣ ΑΣΦΑΛΙΣΗΣ ΕΙΝΑΙ ΜΕΓΑΛΥΤΕΡΗ ΤΗΣ ΗΜΕΡΟΜΗΝΙΑΣ ΕΝΑΡΞΗΣ ΑΣΦΑΛΙΣΗΣ"
                '004

            Case 6
                tmpErrorMsg = "ΜΗ ΕΓΚΥΡΗ ΗΜΕΡΟΜΗΝΙΑ ΕΠΕΤΕΙΟΥ "
                '005

            Case 7
                '006
            Case 8
                '007
            Case 9
                '008
            Case 10
                '009
            Case 11
                '010
            Case 12
                '011
            Case 13
                '012
            Case 14
                '013
            Case 15
                '014
            Case 16
                '015

            Case 17
                tmpErrorMsg = "ΑΝΥΠΑΡΚΤΗ ΕΔΡΑ"
                '017

            Case 18
                '018

                tmpErrorMsg = "ΑΝΥΠΑΡΚΤΗ ΚΑΛΥΨΗ " & SpecialMessage

            Case 19

                tmpErrorMsg = "ΑΝΥΠΑΡΚΤO ΑΡΧΙΚΟ ΤΙΜΟΛΟΓΙΟ ΓΙΑ ΤΗΝ ΚΑΛΥΨΗ " & SpecialMessage
            Case 20


                tmpErrorMsg = "[02]-ΔΕΝ ΕΧΕΙ ΟΡΙΣΘΕΙ ΤΙΜΟΛΟΓΙΟ ΓΙΑ ΤΗΝ ΚΑΛΥΨΗ " & SpecialMessage
            Case 21
                '020

                tmpErrorMsg = "ΔΕΝ ΕΧΕTE ΚΑΤΑΧΩΡΗΣΕΙ " & SpecialMessage

            Case 22
                '021

                tmpErrorMsg = "ΔΕΝ ΕΧΕTE ΚΑΤΑΧΩΡΗΣΕΙ ΤΟΥΣ ΙΠΠΟΥΣ"

            Case 23
                '022

                tmpErrorMsg = "ΔΕΝ ΕΧΕTE ΚΑΤΑΧΩΡΗΣΕΙ ΤΟ ΜΗΚΟΣ"

            Case 24

                tmpErrorMsg = "ΜΗ ΕΓΚΥΡΑ ΕΤΗ ΠΑΛΑΙΟΤΗΤΑΣ ΟΙΚΟΔΟΜΗΣ "

            Case 25

                tmpErrorMsg = "[03]-ΔΕΝ ΕΧΕΙ ΟΡΙΣΘΕΙ ΤΙΜΟΛΟΓΙΟ ΓΙΑ ΤΗΝ ΚΑΛΥΨΗ " & SpecialMessage
            Case 26

                tmpErrorMsg = "[04]-ΔΕΝ ΕΧΕΙ ΟΡΙΣΘΕΙ ΤΙΜΟΛΟΓΙΟ ΓΙΑ ΤΗΝ ΚΑΛΥΨΗ " & SpecialMessage
            Case 27
                tmpErrorMsg = "[05]-ERROR PARAGRAPH KLIMAKOYMENA!-ΚΑΛΥΨΗ : " & SpecialMessage
            Case 28

                tmpErrorMsg = "[06]-ΔΕΝ ΕΧΕΙ ΟΡΙΣΘΕΙ ΤΙΜΟΛΟΓΙΟ ΓΙΑ ΤΗΝ ΚΑΛΥΨΗ " & SpecialMessage
            Case 29
                tmpErrorMsg = "[07]-ΔΕΝ ΕΧΕΙ ΟΡΙΣΘΕΙ ΤΙΜΟΛΟΓΙΟ ΓΙΑ ΤΗΝ ΚΑΛΥΨΗ " & SpecialMessage
            Case 30
                tmpErrorMsg = "[06a]-ΔΕΝ ΕΧΕΙ ΟΡΙΣΘΕΙ ΤΙΜΟΛΟΓΙΟ ΓΙΑ ΤΗΝ ΚΑΛΥΨΗ " & SpecialMessage
            Case 31
                tmpErrorMsg = "ΑΝΥΠΑΡΚΤΗ ΕΠΙΒΑΡΥΝΣΗ : " & SpecialMessage

            Case 32
                tmpErrorMsg = "ΥΠΟΧΡΕΩΤΙΚΗ ΗΜ.ΛΗΞΗΣ ΓΙΑ ΤΗΝ ΕΠΙΒΑΡΥΝΣΗ : " & SpecialMessage
            Case 33
                tmpErrorMsg = "ΑΝΥΠΑΡΚΤΗ ΕΚΠΤΩΣΗ : " & SpecialMessage

            Case 34
                tmpErrorMsg = "ΥΠΟΧΡΕΩΤΙΚΗ ΗΜ.ΛΗΞΗΣ ΓΙΑ ΤΗΝ ΕΚΠΤΩΣΗ : " & SpecialMessage
            Case 35
                '035
            Case 36
                '036
            Case 37
                tmpErrorMsg = "ΕΧΟΥΝ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΚΑΛΥΨΕΙΣ ΠΟΥ ΑΝΟΙΚΟΥΝ ΣΤΗΝ ΙΔΙΑ ΟΜΑΔΑ!"
            Case 38
                tmpErrorMsg = "[08]-ΔΕΝ ΕΧΕΙ ΟΡΙΣΘΕΙ ΤΙΜΟΛΟΓΙΟ ΓΙΑ ΤΗΝ ΚΑΛΥΨΗ " & SpecialMessage
            Case 39
                tmpErrorMsg = KLADONOM & " ΑΝΥΠΑΡΚΤΕΣ ΚΑΛΥΨΕΙΣ ΓΙΑ ΤΟ ΑΣΦΑΛΙΣΤΗΡΙΟ " & SpecialMessage _
                              & " (MASTER) "

            Case 40
                ''' ΔΕΝ ΕΧΕΙ ΚΑΤΑΧΩΡΗΘΕΙ Ο  ΑΡΙΘΜΟΣ ΕΠΙΒΑΤΩΝ
                tmpErrorMsg = "ΔΕΝ ΕΧΕTE ΚΑΤΑΧΩΡΗΣΕΙ ΤΟΝ ΑΡΙΘ.ΕΠΙΒΑΤΩΝ"

            Case 41
                '''101001 ΑΝΥΠΑΡΚΤΟΣ ΠΕΛΑΤΗΣ
                tmpErrorMsg = KLADONOM & " ΑΝΥΠΑΡΚΤΟΣ ΠΕΛΑΤΗΣ "

            Case 42
                ''' 101002 ΑΝΥΠΑΡΚΤΟΣ ΠΡΑΚΤΟΡΑΣ
                tmpErrorMsg = KLADONOM & " ΑΝΥΠΑΡΚΤΟΣ ΠΡΑΚΤΟΡΑΣ "

            Case 43
                ' 101003  ΔΕΝ ΕΧΟΥΝ ΟΡΙΣΘΕΙ ΠΡΟΜΗΘΕΙΕΣ ΓΙΑ ΤΟΝ ΠΡΑΚΤΟΡΑ
                tmpErrorMsg = KLADONOM & " ΔΕΝ ΕΧΟΥΝ ΟΡΙΣΘΕΙ ΠΡΟΜΗΘΕΙΕΣ ΓΙΑ ΤΟΝ ΠΡΑΚΤΟΡΑ "

            Case 44
                ''' 101004 ΔΕΝ ΕΧΟΥΝ ΟΡΙΣΘΕΙ ΠΡΟΜΗΘΕΙΕΣ ΓΙΑ ΤΟΝ ΥΠΕΡΠΡΑΚΤΟΡΑ
                tmpErrorMsg = KLADONOM & " ΔΕΝ ΕΧΟΥΝ ΟΡΙΣΘΕΙ ΠΡΟΜΗΘΕΙΕΣ ΓΙΑ ΤΟΝ ΥΠΕΡΠΡΑΚΤΟΡΑ "

            Case 45
                ''' 101005 Ο ΠΡΑΚΤΟΡΑΣ ΔΕΝ ΕΚΔΙΔΕΙ ΣΕ ΑΥΤΟΝ ΤΟΝ ΚΛΑΔΟ
                tmpErrorMsg = KLADONOM & " Ο ΠΡΑΚΤΟΡΑΣ ΔΕΝ ΕΚΔΙΔΕΙ ΣΕ ΑΥΤΟΝ ΤΟΝ ΚΛΑΔΟ "

            Case 46
                ''' 101006 ΛΑΘΟΣ ΕΠΙΛΟΓΗ ΠΡΑΚΤΟΡΑ
                tmpErrorMsg = KLADONOM & " ΛΑΘΟΣ ΕΠΙΛΟΓΗ ΠΡΑΚΤΟΡΑ "

            Case 47
                ''' 101007 ΛΑΘΟΣ ΣΧΕΣΗΣ  ΠΕΛΑΤΗ - ΠΡΑΚΤΟΡΑ
                tmpErrorMsg = KLADONOM & " ΛΑΘΟΣ ΣΧΕΣΗΣ ΠΕΛΑΤΗ-ΠΡΑΚΤΟΡΑ "

            ' Messages 48, 49, 65 to 72 and 105 to 114 state which limit was applied to the value.
            ' Messages 115 to 121, 123 and 124 report a value outside its limit that was left as
            ' it was.
            Case 48
                ''' 101008 ΤΟ ΔΙΚΑΙΩΜΑ ΤΟΥ ΠΡΑΚΤΟΡΑ ΕΙΝΑΙ ΜΕΓΑΛΥΤΕΡΟ ΤΟΥ ΜΕΓΙΣΤΟΥ ΔΙΚΑΙΩΜΑΤΟΣ
                tmpErrorMsg = KLADONOM & " ΤΟ ΔΙΚΑΙΩΜΑ ΤΟΥ ΠΡΑΚΤΟΡΑ ΕΙΝΑΙ ΜΕΓΑΛΥΤΕΡΟ ΤΟΥ" & _
                              " ΜΕΓΙΣΤΟΥ ΔΙΚΑΙΩΜΑΤΟΣ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΜΕΓΙΣΤΟ) "

            Case 49
                ''' 101009 ΤΟ ΔΙΚΑΙΩΜΑ ΤΟΥ ΠΡΑΚΤΟΡΑ ΕΙΝΑΙ ΜΙΚΡΟΤΕΡΟ ΤΟΥ ΒΑΣΙΚΟΥ ΔΙΚΑΙΩΜΑΤΟΣ
                tmpErrorMsg = KLADONOM & " ΤΟ ΔΙΚΑΙΩΜΑ ΤΟΥ ΠΡΑΚΤΟΡΑ ΕΙΝΑΙ ΜΙΚΡΟΤΕΡΟ ΤΟΥ" & _
                              " ΒΑΣΙΚΟΥ ΔΙΚΑΙΩΜΑΤΟΣ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΒΑΣΙΚΟ) "

            Case 50
                ''' 101010 ΑΝΥΠΑΡΚΤΟΣ ΣΥΝΕΡΓΑΤΗΣ
                tmpErrorMsg = KLADONOM & " ΑΝΥΠΑΡΚΤΟΣ ΣΥΝΕΡΓΑΤΗΣ "

            Case 51
                ''' 101011 ΛΑΘΟΣ ΣΥΝΕΡΓΑΤΗΣ
                tmpErrorMsg = KLADONOM & " ΛΑΘΟΣ ΣΥΝΕΡΓΑΤΗΣ "

            Case 52
                ''' 101012 ΥΠΟΧΡΕΩΤΙΚΟΣ ΚΩΔΙΚΟΣ ΣΥΝΕΡΓΑΤΗ
                tmpErrorMsg = KLADONOM & " ΥΠΟΧΡΕΩΤΙΚΟΣ ΚΩΔΙΚΟΣ ΣΥΝΕΡΓΑΤΗ "

            Case 53
                ''' 101013 ΛΑΘΟΣ ΤΡΟΠΟΣ ΠΛΗΡΩΣΜΗΣ
                tmpErrorMsg = KLADONOM & " ΛΑΘΟΣ ΤΡΟΠΟΣ ΠΛΗΡΩΜΗΣ "

            Case 54
                ''' 101014 ΛΑΘΟΣ ΑΡΙΘΜΟΣ ΔΟΣΗΣ
                tmpErrorMsg = KLADONOM & " ΛΑΘΟΣ ΑΡΙΘΜΟΣ ΔΟΣΗΣ "

            Case 55

                ''' 101015 ΛΑΘΟΣ ΠΛΗΘΟΣ ΔΟΣΕΩΝ
                tmpErrorMsg = KLADONOM & " ΛΑΘΟΣ ΠΛΗΘΟΣ ΔΟΣΕΩΝ "

            Case 56
                ''' 101016 Ο ΠΡΑΚΤΟΡΑΣ ΕΙΝΑΙ ΑΔΡΑΝΗΣ
                tmpErrorMsg = KLADONOM & " O ΠΡΑΚΤΟΡΑΣ ΕΙΝΑΙ ΑΔΡΑΝΗΣ "

            Case 57
                ''' 101017 Ο ΠΡΑΚΤΟΡΑΣ ΕΙΝΑΙ ΚΑΤΑΓΓΕΛΟΜΕΝΟΣ
                tmpErrorMsg = KLADONOM & " O ΠΡΑΚΤΟΡΑΣ ΕΙΝΑΙ ΚΑΤΑΓΓΕΛΟΜΕΝΟΣ "

            Case 58
                ''' 101018 Η ΣΥΝΕΡΓΑΣΙΑ ΜΕ ΤΟΝ ΠΡΑΚΤΟΡΑ ΕΧΕΙ ΔΙΑΚΟΠΕΙ
                tmpErrorMsg = KLADONOM & " Η ΣΥΝΕΡΓΑΣΙΑ ΜΕ ΤΟΝ ΠΡΑΚΤΟΡΑ ΕΧΕΙ ΔΙΑΚΟΠΕΙ "

            Case 65
                ''' 105001
                tmpErrorMsg = KLADONOM & " Η ΕΚΠΤΩΣΗ " & SpecialMessage & " ΕΙΧΕ ΜΙΚΡΟΤΕΡΟ" & _
                              " ΠΟΣΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΕΛΑΧΙΣΤΟ) "

            Case 66
                ''' 105002
                tmpErrorMsg = KLADONOM & " Η ΕΚΠΤΩΣΗ " & SpecialMessage & " ΕΙΧΕ ΜΕΓΑΛΥΤΕΡΟ ΠΟΣΟ ΑΠΟ ΤΟ " & _
                              "ΜΕΓΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΜΕΓΙΣΤΟ) "

            Case 67
                ''' 105003 ΜΙΚΡΟΤΕΡΟ ΠΟΣΟΣΤΟ
                tmpErrorMsg = KLADONOM & " Η ΕΚΠΤΩΣΗ " & SpecialMessage & " ΕΙΧΕ ΜΙΚΡΟΤΕΡΟ" & _
                              " ΠΟΣΟΣΤΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΕΛΑΧΙΣΤΟ) "

            Case 68
                ''' 105004 ΜΕΓΑΛΥΤΕΡΟ ΠΟΣΟΣΤΟ
                tmpErrorMsg = KLADONOM & " Η ΕΚΠΤΩΣΗ " & SpecialMessage & " ΕΙΧΕ ΜΕΓΑΛΥΤΕΡΟ" & _
                              " ΠΟΣΟΣΤΟ ΑΠΟ ΤΟ ΜΕΓΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΜΕΓΙΣΤΟ) "

            Case 69
                ''' 106001 ΜΙΚΡΟΤΕΡΟ ΠΟΣΟ Η ΕΠΙΒΑΡΥΝΣΗ
                tmpErrorMsg = KLADONOM & " Η ΕΠΙΒΑΡΥΝΣΗ " & SpecialMessage & " ΕΙΧΕ ΜΙΚΡΟΤΕΡΟ" & _
                              " ΠΟΣΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΕΛΑΧΙΣΤΟ) "

            Case 70
                ''' 106002 ΜΕΓΑΛΥΤΕΡΟ ΠΟΣΟ Η ΕΠΙΒΑΡΥΝΣΗ
                tmpErrorMsg = KLADONOM & " Η ΕΠΙΒΑΡΥΝΣΗ " & SpecialMessage & " ΕΙΧΕ ΜΕΓΑΛΥΤΕΡΟ" & _
                              " ΠΟΣΟ ΑΠΟ ΤΟ ΜΕΓΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΜΕΓΙΣΤΟ) "

            Case 71
                ''' 106003 ΜΙΚΡΟΤΕΡΟ ΠΟΣΟΣΤΟ Η ΕΠΙΒΑΡΥΝΣΗ
                tmpErrorMsg = KLADONOM & " Η ΕΠΙΒΑΡΥΝΣΗ " & SpecialMessage & " ΕΙΧΕ ΜΙΚΡΟΤΕΡΟ" & _
                              " ΠΟΣΟΣΤΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΕΛΑΧΙΣΤΟ) "

            Case 72
                ''' 106004 ΜΕΓΑΛΥΤΕΡΟ ΠΟΣΟΣΤΟ Η ΕΠΙΒΑΡΥΝΣΗ
                tmpErrorMsg = KLADONOM & " Η ΕΠΙΒΑΡΥΝΣΗ " & SpecialMessage & " ΕΙΧΕ ΜΕΓΑΛΥΤΕΡΟ" & _
                              " ΠΟΣΟΣΤΟ ΑΠΟ ΤΟ ΜΕΓΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΜΕΓΙΣΤΟ) "


            Case 86
                ''' 116001 ΥΠΟΧΡΕΟΥΤΑΙ ΕΛΕΓΧΟΣ ΤΟΥ ΑΣΦΑΛΙΣΤΗΡΙΟΥ
                tmpErrorMsg = KLADONOM & " ΝΑ ΓΙΝΕΙ ΕΛΕΓΧΟΣ ΤΟΥ ΑΣΦΑΛΙΣΤΗΡΙΟΥ (ΖΗΤΗΘΗΚΕ ΑΠΟ ΤΟΝ ΧΡΗΣΤΗ) "

            ' Messages 88 and 89 report an inactive coverage that was removed; 95 and 96 report
            ' the same two situations where it was kept.
            Case 88
                '110
                ''' 110001 ΑΔΡΑΝΗΣ ΚΑΛΥΨΗ ΚΑΙ ΑΝΟΙΚΕΙ ΣΕ ΠΑΚΕΤΟ
                tmpErrorMsg = KLADONOM & " Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕINAI ΑΔΡΑΝΗΣ ΚΑΙ ΑΝΟΙΚΕΙ ΣΕ ΠΑΚΕΤΟ" & _
                              " (ΑΦΑΙΡΕΘΗΚΕ) "

            Case 89
                ''' 110004 ΑΔΡΑΝΗΣ ΚΑΛΥΨΗ - ΔΕΝ ΑΛΛΑΖΟΥΝ ΑΣΦΑΛΙΣΤΡΑ
                tmpErrorMsg = KLADONOM & " Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕINAI ΑΔΡΑΝΗΣ" & _
                              " (ΑΦΑΙΡΕΘΗΚΕ) "
                ' 'Δεν επιτρέπονται αλλαγές στην καλυψη καθώς είναι αδρανής

            Case 92
                ''' 115001 Πιθανή Ανυπαρκτη Καλυψη
                tmpErrorMsg = KLADONOM & " ΠΙΘΑΝΕΣ ΑΝΥΠΑΡΚΤΕΣ ΚΑΛΥΨΕΙΣ " & SpecialMessage

            Case 93
                tmpErrorMsg = "ΔΕΝ ΕΧΕTE ΚΑΤΑΧΩΡΗΣΕΙ ΤΟΝ ΑΡΙΘ.ΣΚΑΦΩΝ"

            Case 94
                '0109s
                tmpErrorMsg = "ΑΝΥΠΑΡΚΤΕΣ ΔΙΕΥΘΥΝΣΕΙΣ " & SpecialMessage

            Case 95
                ''' 110001 ΑΔΡΑΝΗΣ ΚΑΛΥΨΗ ΚΑΙ ΑΝΟΙΚΕΙ ΣΕ ΠΑΚΕΤΟ
                tmpErrorMsg = KLADONOM & " Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕINAI ΑΔΡΑΝΗΣ ΚΑΙ ΑΝΟΙΚΕΙ ΣΕ ΠΑΚΕΤΟ (ΔΕΝ ΑΦΑΙΡΕΘΗΚΕ) "

            Case 96
                ''' 110004 ΑΔΡΑΝΗΣ ΚΑΛΥΨΗ - ΔΕΝ ΑΛΛΑΖΟΥΝ ΑΣΦΑΛΙΣΤΡΑ
                tmpErrorMsg = KLADONOM & " Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕINAI ΑΔΡΑΝΗΣ" & _
                              " (ΔΕΝ ΑΦΑΙΡΕΘΗΚΕ) "

            Case 97
                '0110
                tmpErrorMsg = KLADONOM & " ΤΟ ΣΥΝΟΛΟ ΤΩΝ ΠΟΣΟΣΤΩΝ ΤΗΣ ΚΑΤΑΝΟΜΗΣ ΕΙΝΑΙ ΜΕΓΑΛΥΤΕΡΟ ΤΟΥ 100%! " & SpecialMessage

            Case 98

                '0110
                tmpErrorMsg = KLADONOM & " ΑΝΥΠΑΡΚΤΗ ΚΑΤΗΓΟΡΙΑ ΣΥΜΒΑΣΗΣ " & SpecialMessage

            Case 99
                '0110
                tmpErrorMsg = KLADONOM & " ΤΟ ΣΥΝΟΛΙΚΟ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΚΑΤΑΝΟΜΗ ΕΙΝΑΙ ΜΗΔΕΝ (0) " & SpecialMessage

            Case 100
                '0111
                tmpErrorMsg = KLADONOM & " ΤΟ ΣΥΜΒΟΛΑΙΟ ΕΧΕΙ ΕΙΔΙΚΗ ΠΡΟΜΗΘΕΙΑ " & SpecialMessage

            Case 101
                '0112
                tmpErrorMsg = " ΤΟ ΠΑΚΕΤΟ ΔΕΧΕΤΑΙ ΕΛΑΧΙΣΤΟ ΑΣΦΑΛΙΣΤΡΟ " & SpecialMessage & " ΕΥΡΩ - ΚΛΑΔΟΣ " & KLADONOM

            Case 102
                '0113
                ''' 125001 ΔΕΝ ΕΧΕΙ ΚΑΤΑΧΩΡΗΘΕΙ Η ΜΟΝΑΔΑ ΤΙΜΟΛΟΓΗΣΗΣ
                tmpErrorMsg = KLADONOM & " ΔΕΝ ΕΧΕTE ΚΑΤΑΧΩΡΗΣΕΙ ΜΟΝΑΔΕΣ ΤΙΜΟΛΟΓΗΣΗΣ (Πλήθος ή Ποσό) "

            Case 103
                '0114
                tmpErrorMsg = KLADONOM & " ΜΗ ΕΓΚΥΡΑ ΕΤΗ ΗΛΙΚΙΑΣ"

            Case 104
                '0115
                tmpErrorMsg = KLADONOM & " ΑΝΟΙΧΘΗΚΕ ΝΕΟΣ ΠΕΛΑΤΗΣ : " & SpecialMessage

            Case 105
                '0113
                ''' 125700 ΜΙΚΡΟΤΕΡΟ ΚΕΦΑΛΑΙΟ
                tmpErrorMsg = KLADONOM & " Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΙΚΡΟΤΕΡΟ" & _
                              " ΚΕΦΑΛΑΙΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΕΛΑΧΙΣΤΟ)"

            Case 106
                '0114
                ''' 125701 ΜΕΓΑΛΥΤΕΡΟ ΚΕΦΑΛΑΙΟ
                tmpErrorMsg = KLADONOM & " Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΕΓΑΛΥΤΕΡΟ" & _
                              " ΚΕΦΑΛΑΙΟ ΑΠΟ ΤΟ ΜΕΓΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΜΕΓΙΣΤΟ) "

            Case 107
                '0115
                ''' 125710 ΜΙΚΡΟΤΕΡΗ ΑΠΑΛΛΑΓΗ
                tmpErrorMsg = KLADONOM & " Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΙΚΡΟΤΕΡΗ" & _
                              " ΑΠΑΛΛΑΓΗ ΑΠΟ ΤΗΝ ΕΛΑΧΙΣΤΗ ΕΠΙΤΡΕΠΟΜΕΝΗ (ΕΦΑΡΜΟΣΘΗΚΕ Η ΕΛΑΧΙΣΤΗ)"

            Case 108
                '0116
                ''' 125711 ΜΕΓΑΛΥΤΕΡΗ ΑΠΑΛΛΑΓΗ
                tmpErrorMsg = KLADONOM & " Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΕΓΑΛΥΤΕΡΗ " & _
                              "ΑΠΑΛΛΑΓΗ ΑΠΟ ΤΗ ΜΕΓΙΣΤΗ ΕΠΙΤΡΕΠΟΜΕΝΗ  (ΕΦΑΡΜΟΣΘΗΚΕ Η ΜΕΓΙΣΤΗ) "

            Case 109
                '0117
                ''' 125720 ΜΙΚΡΟΤΕΡΟ ΑΣΦΑΛΙΣΤΡΟ
                tmpErrorMsg = KLADONOM & " Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΙΚΡΟΤΕΡΟ" & _
                              " ΑΣΦΑΛΙΣΤΡΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΕΛΑΧΙΣΤΟ)"

            Case 110
                '0118
                ''' 125721 ΜΕΓΑΛΥΤΕΡΟ ΑΣΦΑΛΙΣΤΡΟ
                tmpErrorMsg = KLADONOM & " Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΕΓΑΛΥΤΕΡΟ" & _
                              " ΑΣΦΑΛΙΣΤΡΟ ΑΠΟ ΤΟ ΜΕΓΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΜΕΓΙΣΤΟ) "

            Case 111
                '0119
                ''' 125730 ΜΙΚΡΟΤΕΡΗ ΕΚΠΤΩΣΗ
                tmpErrorMsg = KLADONOM & " Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΙΚΡΟΤΕΡΗ" & _
                              " ΕΚΠΤΩΣΗ ΑΠΟ ΤΗΝ ΕΛΑΧΙΣΤΗ ΕΠΙΤΡΕΠΟΜΕΝΗ (ΕΦΑΡΜΟΣΘΗΚΕ Η ΕΛΑΧΙΣΤΗ)"

            Case 112
                '0120
                ''' 125731 ΜΕΓΑΛΥΤΕΡΗ ΕΚΠΤΩΣΗ
                tmpErrorMsg = KLADONOM & " Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΕΓΑΛΥΤΕΡΗ" & _
                              " ΕΚΠΤΩΣΗ ΑΠΟ ΤΗ ΜΕΓΙΣΤΗ ΕΠΙΤΡΕΠΟΜΕΝΗ  (ΕΦΑΡΜΟΣΘΗΚΕ Η ΜΕΓΙΣΤΗ) "

            Case 113
                '0121
                ''' 125740 ΜΙΚΡΟΤΕΡΗ ΕΠΙΒΑΡΥΝΣΗ
                tmpErrorMsg = KLADONOM & " Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΙΚΡΟΤΕΡΗ" & _
                              " ΕΠΙΒΑΡΥΝΣΗ ΑΠΟ ΤΗΝ ΕΛΑΧΙΣΤΗ ΕΠΙΤΡΕΠΟΜΕΝΗ (ΕΦΑΡΜΟΣΘΗΚΕ Η ΕΛΑΧΙΣΤΗ)"

            Case 114
                '0122
                ''' 125741 ΜΕΓΑΛΥΤΕΡΗ ΕΠΙΒΑΡΥΝΣΗ
                tmpErrorMsg = KLADONOM & " Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΕΓΑΛΥΤΕΡΗ" & _
                              " ΕΠΙΒΑΡΥΝΣΗ ΑΠΟ ΤΗ ΜΕΓΙΣΤΗ ΕΠΙΤΡΕΠΟΜΕΝΗ  (ΕΦΑΡΜΟΣΘΗΚΕ Η ΜΕΓΙΣΤΗ) "

            Case 115
                '0123
                ''' 125900 ΜΙΚΡΟΤΕΡΟ ΚΕΦΑΛΑΙΟ
                tmpErrorMsg = KLADONOM & " Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΙΚΡΟΤΕΡΟ" & _
                              " ΚΕΦΑΛΑΙΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΔΕΝ ΕΓΙΝΕ ΑΛΛΑΓΗ)"

            Case 116
                '0124
                ''' 125901 ΜΕΓΑΛΥΤΕΡΟ ΚΕΦΑΛΑΙΟ
                tmpErrorMsg = KLADONOM & " Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΕΓΑΛΥΤΕΡΟ" & _
                              " ΚΕΦΑΛΑΙΟ ΑΠΟ ΤΟ ΜΕΓΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΔΕΝ ΕΓΙΝΕ ΑΛΛΑΓΗ) "

            Case 117
                '0125
                ''' 125910 ΜΙΚΡΟΤΕΡΗ ΑΠΑΛΛΑΓΗ
                tmpErrorMsg = KLADONOM & " Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΙΚΡΟΤΕΡΗ" & _
                              " ΑΠΑΛΛΑΓΗ ΑΠΟ ΤΗΝ ΕΛΑΧΙΣΤΗ ΕΠΙΤΡΕΠΟΜΕΝΗ (ΔΕΝ ΕΓΙΝΕ ΑΛΛΑΓΗ)"

            Case 118
                '0126
                ''' 125911 ΜΕΓΑΛΥΤΕΡΗ ΑΠΑΛΛΑΓΗ
                tmpErrorMsg = KLADONOM & " Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΕΓΑΛΥΤΕΡΗ " & _
                              "ΑΠΑΛΛΑΓΗ ΑΠΟ ΤΗ ΜΕΓΙΣΤΗ ΕΠΙΤΡΕΠΟΜΕΝΗ  (ΔΕΝ ΕΓΙΝΕ ΑΛΛΑΓΗ) "

            Case 119
                '0127
                ''' 125920 ΜΙΚΡΟΤΕΡΟ ΑΣΦΑΛΙΣΤΡΟ
                tmpErrorMsg = KLADONOM & " Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΙΚΡΟΤΕΡΟ" & _
                              " ΑΣΦΑΛΙΣΤΡΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΔΕΝ ΕΓΙΝΕ ΑΛΛΑΓΗ)"

            Case 120
                '0128
                ''' 125921 ΜΕΓΑΛΥΤΕΡΟ ΑΣΦΑΛΙΣΤΡΟ
                tmpErrorMsg = KLADONOM & " Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΕΓΑΛΥΤΕΡΟ" & _
                              " ΑΣΦΑΛΙΣΤΡΟ ΑΠΟ ΤΟ ΜΕΓΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΔΕΝ ΕΓΙΝΕ ΑΛΛΑΓΗ) "

            Case 121
                '0129
                ''' 125930 ΜΙΚΡΟΤΕΡΗ ΕΚΠΤΩΣΗ
                tmpErrorMsg = KLADONOM & " Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΙΚΡΟΤΕΡΗ" & _
                              " ΕΚΠΤΩΣΗ ΑΠΟ ΤΗΝ ΕΛΑΧΙΣΤΗ ΕΠΙΤΡΕΠΟΜΕΝΗ (ΔΕΝ ΕΓΙΝΕ ΑΛΛΑΓΗ)"

            Case 123
                '0131
                ''' 125931 ΜΕΓΑΛΥΤΕΡΗ ΕΚΠΤΩΣΗ
                tmpErrorMsg = KLADONOM & " Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΕΓΑΛΥΤΕΡΗ" & _
                              " ΕΚΠΤΩΣΗ ΑΠΟ ΤΗ ΜΕΓΙΣΤΗ ΕΠΙΤΡΕΠΟΜΕΝΗ  (ΔΕΝ ΕΓΙΝΕ ΑΛΛΑΓΗ) "

            Case 124
                '0132
                ''' 125941 ΜΕΓΑΛΥΤΕΡΗ ΕΠΙΒΑΡΥΝΣΗ
                tmpErrorMsg = KLADONOM & " Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΕΓΑΛΥΤΕΡΗ" & _
                              " ΕΠΙΒΑΡΥΝΣΗ ΑΠΟ ΤΗ ΜΕΓΙΣΤΗ ΕΠΙΤΡΕΠΟΜΕΝΗ  (ΔΕΝ ΕΓΙΝΕ ΑΛΛΑΓΗ) "

            Case 125
                '0134
                tmpErrorMsg = KLADONOM & " ΔΕΝ ΕΧΕTE ΚΑΤΑΧΩΡΗΣΕΙ ΜΟΝΑΔΕΣ ΤΙΜΟΛΟΓΗΣΗΣ (μέτρα, ίππους, πλήθος επιβαινόντων κ.ο.κ) "

            ' Message 126 prints SpecialMessage as given after the branch name, for text the
            ' caller composes itself.
            Case 126
                tmpErrorMsg = KLADONOM & " " & SpecialMessage

            Case 127
                tmpErrorMsg = KLADONOM & " Η ΠΙΣΤΩΤΙΚΗ ΚΑΡΤΑ ΕΧΕΙ ΛΗΞΕΙ ! " & SpecialMessage

            Case 128
                tmpErrorMsg = "Ο ΑΦΜ ΤΟΥ ΠΕΛΑΤΗ ΕΙΝΑΙ ΚΑΤΑΧΩΡΗΜΕΝΟΣ ΣΤΗΝ BLACK LIST "

            Case 129
                tmpErrorMsg = "Ο ΑΦΜ ΤΟΥ ΠΡΑΚΤΟΡΑ ΕΙΝΑΙ ΚΑΤΑΧΩΡΗΜΕΝΟΣ ΣΤΗΝ BLACK LIST "

        End Select

        ' MessageBox.Show is modal, so in these modes the calling code waits at each error until
        ' the user presses OK.
        If Mode = DECODE_EKDOSH.AUT_ASFAL_MODE.EKDOSH_MODE Or Mode = DECODE_EKDOSH.AUT_ASFAL_MODE.ANALAM_EKDOSH_MODE Then

            MessageBox.Show(tmpErrorMsg, "ΕΚΔΟΣΗ ΑΣΦΑΛΙΣΤΗΡΙΩΝ ΚΛΑΔΟΥ " & KLADONOM, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If

        If Mode = DECODE_EKDOSH.AUT_ASFAL_MODE.PROSTH_PRAXEΙS Or Mode = DECODE_EKDOSH.AUT_ASFAL_MODE.ANALAM_PROSTH_PRAXEΙS Or Mode = DECODE_EKDOSH.AUT_ASFAL_MODE.EKXOR_PROSTH_PRAXEΙS Then

            MessageBox.Show(tmpErrorMsg, "ΠΡΟΣΘΕΤΕΣ ΠΡΑΞΕΙΣ ΑΣΦΑΛΙΣΤΗΡΙΩΝ ΚΛΑΔΟΥ " & KLADONOM, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If

        ' In this mode no dialog appears; each error becomes one log line keyed by
        ' ArithAnaneotiriou, so entries from many policies in one run stay distinguishable.
        If Mode = DECODE_EKDOSH.AUT_ASFAL_MODE.ANANEWSH_MODE Then

            WriteLogFile(ArithAnaneotiriou, tmpErrorMsg)
        End If

    End Sub


    ''' <summary>
    ''' Appends one line per call in the form number-message, for example 123456-text. The file is
    ''' opened and closed within the call on fixed file number 1, which must not be open elsewhere
    ''' at that moment. Append mode creates the file when it does not exist.
    ''' </summary>
    Private Sub WriteLogFile(ByRef ArithAnaneo As Long, ByRef MessageToPrint As String)

        ' Opens the AnaneoLogFile ( PyrANANEO.TXT ) and writes all errors
        ' associated with this policy number.
        ' ΑΝΟΙΓΕΙ ΤΟΝ    AnaneoLogFile ( PyrANANEO.TXT ) ΚΑΙ ΓΡΑΦΕΙ ΟΛΑ ΤΑ ΛΑΘΗ
        '  ΠΟΥ ΣΧΕΤΙΖΟΝΤΑΙ ΜΕ ΤΟ ΣΥΓΚΕΚΡΙΜΕΝO ΑΡΙΘΜO ΠΟΛΙΣΗΣ.
        If UCase(Dir(AnaneoLogFile, FileAttribute.Normal)) = UCase("PYRANANEO.TXT") Then

            ' Dir returns only the file name, compared here without regard to case. On a match the
            ' attributes are reset to Normal, so a read-only flag cannot block the append; a path
            ' with any other file name skips this step.
            SetAttr(AnaneoLogFile, FileAttribute.Normal)

        End If

        ' OpenShare.Shared lets other processes keep the file open while this line is written.
        FileOpen(1, AnaneoLogFile, OpenMode.Append, OpenAccess.Write, OpenShare.Shared)
        PrintLine(1, ArithAnaneo.ToString & "-" & MessageToPrint)
        FileClose(1)

    End Sub

End Module
