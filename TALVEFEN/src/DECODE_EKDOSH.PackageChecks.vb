' Read-only lookups against the shared connSERVER connection. Each function opens its own
' client-side, forward-only, read-only ADODB recordset from a SELECT built by concatenating its
' arguments into the SQL text, reports through its Boolean result whether a matching row was
' found, and closes the recordset before returning. No state is kept between calls, so the
' functions can be called in any order. Results come back through ByRef arguments, which most
' functions reset to zero on a miss; PrKartaEnIsxyExists and CarEkpEpi_Exists_InMaster leave
' theirs unchanged. Option Strict Off lets the late-bound Field.Value results be assigned straight
' to Long, Short and Decimal variables.
Option Strict Off
Option Explicit On

Imports ADODB
Partial Module DECODE_EKDOSH

    ''' <summary>
    ''' Looks up CARHIST rows for AsfNumber that have a nonzero CAR_MAS_PR_PRAXI and
    ''' CAR_MAS_PRP_AITYSAE = 8, and considers only rows whose CAR_MAS_PR_KARTA_STAT is 0. It
    ''' returns True and sets PrKarta from the first such row whose period (CAR_MAS_HM_ENARKS to
    ''' CAR_MAS_HM_LHKS) overlaps the range HmEnarks to HmLhks. On False, PrKarta keeps the value
    ''' the caller passed in.
    ''' </summary>
    Public Function PrKartaEnIsxyExists(ByVal AsfNumber As Long, ByVal HmEnarks As String, ByVal HmLhks As String, ByRef PrKarta As Long) As Boolean

        Dim rsPrKarta As New ADODB.Recordset
        Dim SqlString As String
        Dim RecCarhist As Integer

        With rsPrKarta
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            ' The connection timeout is saved and set to 0 (no limit) only around Open, then put
            ' back so other commands on the shared connection keep their usual limit. With a
            ' client-side cursor, Open fetches all matching rows, so the unlimited wait covers the
            ' whole fetch.
            RecCarhist = connSERVER.CommandTimeout
            connSERVER.CommandTimeout = 0
            SqlString = "SELECT CAR_MAS_HM_ENARKS,CAR_MAS_HM_LHKS,                    CAR_MAS_PR_KARTA,CAR_MAS_PR_KARTA_STAT         FROM   CARHIST                                        WHERE  CAR_MAS_NUMBER       =   " & AsfNumber & _
                    "  AND    CAR_MAS_PR_PRAXI    <> 0                       AND    CAR_MAS_PRP_AITYSAE  = 8                       "
            .Open(SqlString)
            connSERVER.CommandTimeout = RecCarhist

            ' EOF straight after Open means the query returned no rows at all.
            If .EOF Then
                PrKartaEnIsxyExists = False
                .Close()
            Else
                Do While Not .EOF
                    ' Rows with any status other than 0 are skipped by falling through to
                    ' MoveNext.
                    If .Fields("CAR_MAS_PR_KARTA_STAT").Value = 0 Then

                        ' First test: the row's start value lies inside the requested range, ends
                        ' included. Traced with a range of 10 to 20: a row 12..30 passes here, a
                        ' row 5..15 passes the second test, a row 5..25 passes the third, and a
                        ' row 21..30 passes none. Between them, the three tests catch every period
                        ' that overlaps the range.
                        If .Fields("CAR_MAS_HM_ENARKS").Value >= HmEnarks And .Fields("CAR_MAS_HM_ENARKS").Value <= HmLhks Then
                            PrKarta = .Fields("CAR_MAS_PR_KARTA").Value
                            PrKartaEnIsxyExists = True
                            .Close()
                            Exit Function
                        ' This is the second test of the same row: its end value lies inside the
                        ' range, ends included. The first row passing any test wins, and later
                        ' rows are not read.
                        ElseIf .Fields("CAR_MAS_HM_LHKS").Value >= HmEnarks And .Fields("CAR_MAS_HM_LHKS").Value <= HmLhks Then
                            PrKarta = .Fields("CAR_MAS_PR_KARTA").Value
                            PrKartaEnIsxyExists = True
                            .Close()
                            Exit Function
                        ' The third test of the same row: its period encloses the whole range.
                        ElseIf .Fields("CAR_MAS_HM_ENARKS").Value <= HmEnarks And .Fields("CAR_MAS_HM_LHKS").Value >= HmLhks Then
                            PrKarta = .Fields("CAR_MAS_PR_KARTA").Value
                            PrKartaEnIsxyExists = True
                            .Close()
                            Exit Function
                        End If
                    End If
                    .MoveNext()
                Loop
                .Close()
            End If

        End With
        ' Reached when there were no rows, or when no row passed a test. Every match leaves
        ' through Exit Function earlier.
        PrKartaEnIsxyExists = False

    End Function

    ''' <summary>
    ''' Returns True if any CARHIST row whose CAR_MAS_PR_KARTA equals PrKarta has
    ''' CAR_MAS_PR_KARTA_STAT = 3. This is the same column that PrKartaEnIsxyExists hands back
    ''' through its PrKarta argument.
    ''' </summary>
    Public Function PrKartaAkyrwthike(ByVal PrKarta As Long) As Boolean

        Dim rsPrKarta As New ADODB.Recordset
        Dim SqlString As String
        Dim RecCarhist As Integer

        With rsPrKarta
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            ' Same save, zero and restore of the connection timeout as in PrKartaEnIsxyExists.
            RecCarhist = connSERVER.CommandTimeout
            connSERVER.CommandTimeout = 0
            SqlString = "SELECT CAR_MAS_PR_KARTA_STAT                          FROM   CARHIST                                        WHERE  CAR_MAS_PR_KARTA       =   " & PrKarta & "  "
            .Open(SqlString)
            connSERVER.CommandTimeout = RecCarhist

            If .EOF Then
                PrKartaAkyrwthike = False
                .Close()
            Else
                Do While Not .EOF
                    ' Every row for this key is scanned until one has status 3. An empty result
                    ' and a result with no status-3 row both end in False.
                    If .Fields("CAR_MAS_PR_KARTA_STAT").Value = 3 Then
                        PrKartaAkyrwthike = True
                        .Close()
                        Exit Function
                    End If
                    .MoveNext()
                Loop
                .Close()
            End If
        End With
        PrKartaAkyrwthike = False
    End Function

    ''' <summary>
    ''' Reads PYRSPAB_ASF from one PYRPAKETAB row keyed on Klados, Paket and Kalyps into Rate. Rate
    ''' is set to 0 when there is no row.
    ''' </summary>
    Public Function FindNewPyrRate(ByVal Klados As Short, ByVal Paket As Short, ByVal Kalyps As Short, ByRef Rate As Decimal) As Boolean
        Dim RsPakAb As ADODB.Recordset = New ADODB.Recordset
        Dim SqlString As String


        With RsPakAb
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            SqlString = "SELECT   TOP 1 PYRSPAB_ASF                FROM     PYRPAKETAB                       WHERE    PYRSPAB_KLADOS = " & Klados & " AND      PYRSPAB_PAKET  = " & Paket & " AND      PYRSPAB_KALYPS = " & Kalyps & " "

            .Open(SqlString)

            ' With a client-side cursor, RecordCount holds the real number of fetched rows, so 0
            ' means no match. A server-side forward-only cursor would report -1, and this test
            ' would no longer detect the empty case.
            If .RecordCount = 0 Then
                Rate = 0
                FindNewPyrRate = False
            Else
                Rate = .Fields("PYRSPAB_ASF").Value
                FindNewPyrRate = True
            End If
            .Close()
        End With

    End Function
    ''' <summary>
    ''' Keyed on Klados and the package code only, so PYRSPA_MINOL is a per-package value, unlike
    ''' the per-Kalyps values that FindNewPyrRate reads from PYRPAKETAB. MinAsf is set to 0 on a
    ''' miss.
    ''' </summary>
    Public Function FindPaketMinAsf(ByVal Klados As Short, ByVal inPAKET_CODE As Short, ByRef MinAsf As Decimal) As Boolean
        Dim RsPakAb As ADODB.Recordset = New ADODB.Recordset
        Dim SqlString As String

        With RsPakAb
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            SqlString = "SELECT   TOP 1 PYRSPA_MINOL                   FROM     PYRPAKETAA                           WHERE    PYRSPA_KLADOS = " & Klados & " AND      PYRSPA_PAKET  = " & inPAKET_CODE & " "

            .Open(SqlString)

            If .RecordCount = 0 Then
                MinAsf = 0
                FindPaketMinAsf = False
            Else
                MinAsf = .Fields("PYRSPA_MINOL").Value
                FindPaketMinAsf = True
            End If
            .Close()
        End With
    End Function
    ''' <summary>
    ''' Same table and key as FindNewPyrRate, but reads PYRSPAB_KEF instead. A caller that needs
    ''' both values makes two round trips to the server.
    ''' </summary>
    Public Function FindNewPyrPaketKefal(ByVal Klados As Short, ByVal Paket As Short, ByVal Kalyps As Short, ByRef Kefal As Decimal) As Boolean
        Dim RsPakAb As ADODB.Recordset = New ADODB.Recordset
        Dim SqlString As String


        With RsPakAb
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            SqlString = "SELECT   TOP 1 PYRSPAB_KEF                FROM     PYRPAKETAB                       WHERE    PYRSPAB_KLADOS = " & Klados & " AND      PYRSPAB_PAKET  = " & Paket & " AND      PYRSPAB_KALYPS = " & Kalyps & " "

            .Open(SqlString)

            If .RecordCount = 0 Then
                Kefal = 0
                FindNewPyrPaketKefal = False
            Else
                Kefal = .Fields("PYRSPAB_KEF").Value
                FindNewPyrPaketKefal = True
            End If
            .Close()
        End With
    End Function
    ''' <summary>
    ''' Reads two columns from the same PYRPAKETAA row that FindPaketMinAsf uses. Both outputs are
    ''' zeroed together on a miss, so a caller cannot tell a missing row from stored zeros except by
    ''' the return value.
    ''' </summary>
    Public Function get_paket_oriatm(ByVal Klados As Short, ByVal inPAKET_CODE As Short, ByRef MinKtirTm As Decimal, ByRef MinPerTm As Decimal) As Boolean
        Dim rsAAPaket As New ADODB.Recordset
        Dim SqlString As String


        With rsAAPaket
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1


            SqlString = "SELECT   TOP 1 PYRSPA_MINTM_KTIR,PYRSPA_MINTM_PER FROM     PYRPAKETAA                               WHERE    PYRSPA_KLADOS = " & Klados & "     AND      PYRSPA_PAKET  = " & inPAKET_CODE & "     "

            .Open(SqlString)

            If .RecordCount = 0 Then
                MinKtirTm = 0
                MinPerTm = 0
                get_paket_oriatm = False
            Else
                MinKtirTm = .Fields("PYRSPA_MINTM_KTIR").Value
                MinPerTm = .Fields("PYRSPA_MINTM_PER").Value
                get_paket_oriatm = True
            End If
            .Close()
        End With

    End Function
    ''' <summary>
    ''' Looks up the PYRMASTERB row for Klados, ArxAsfal and Dieyth and returns its two amount
    ''' columns. Because the outputs are Optional ByRef, a caller can omit them and use the function
    ''' only as an existence test. Unlike the package lookups, it checks EOF instead of RecordCount;
    ''' with a client cursor both detect an empty result.
    ''' </summary>
    Public Function get_aksies_master(ByVal Klados As Short, ByVal ArxAsfal As Long, ByVal Dieyth As Short, Optional ByRef AksiaKtir As Decimal = 0, Optional ByRef AksiaPer As Decimal = 0) As Boolean

        Dim adoPYRMASTER As ADODB.Recordset = New ADODB.Recordset
        Dim SqlPyrMaster As String


        With adoPYRMASTER

            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            SqlPyrMaster = "SELECT TOP 1 PYR_MASB_AKSIA, PYR_MASB_AKSIA_PERIEX FROM   PYRMASTERB                                  WHERE  PYR_MASB_KLAD        = " & Klados & "   AND    PYR_MASB_ARX_ASFAL   = " & ArxAsfal & "   AND    PYR_MASB_DIEYTH      = " & Dieyth & "   "

            .Open(SqlPyrMaster)


            If .EOF Then

                AksiaKtir = 0
                AksiaPer = 0
                get_aksies_master = False
                .Close()

            Else
                AksiaKtir = .Fields("PYR_MASB_AKSIA").Value
                AksiaPer = .Fields("PYR_MASB_AKSIA_PERIEX").Value
                get_aksies_master = True
                .Close()

            End If

        End With


    End Function
    ''' <summary>
    ''' Reads PYR_MAS_EIDOS for Klados and ArxAsfal into Typos, or 0 on a miss. Typos is a Short,
    ''' the same type that KalypshTyposOK and PaketTyposOK take for their Typos argument.
    ''' </summary>
    Public Function get_typo_asfal_master(ByVal Klados As Short, ByVal ArxAsfal As Long, Optional ByRef Typos As Short = 0) As Boolean

        Dim adoPYRMASTER As ADODB.Recordset = New ADODB.Recordset
        Dim SqlPyrMaster As String


        With adoPYRMASTER

            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            SqlPyrMaster = "SELECT TOP 1 PYR_MAS_EIDOS                        FROM   PYRMASTER                                  WHERE  PYR_MAS_KLAD        = " & Klados & "   AND    PYR_MAS_ARX_ASFAL   = " & ArxAsfal & "   "

            .Open(SqlPyrMaster)


            If .EOF Then

                Typos = 0
                get_typo_asfal_master = False
                .Close()

            Else
                Typos = .Fields("PYR_MAS_EIDOS").Value
                get_typo_asfal_master = True
                .Close()

            End If

        End With


    End Function
    ''' <summary>
    ''' True when PYRKALYPS has a row for KLADOS and Kalyps, with SKA_ADRAN other than 1, whose
    ''' SKA_EIDOS text contains the digits of Typos. CHARINDEX does a substring test, not an exact
    ''' match: Typos 2 matches SKA_EIDOS '12' (CHARINDEX returns 2), and Typos 12 also matches
    ''' '123'.
    ''' </summary>
    Public Function KalypshTyposOK(ByVal KLADOS As Short, ByVal Typos As Short, ByVal Kalyps As Short) As Boolean

        Dim Rs_EKP_EPIVARS As New ADODB.Recordset
        Dim SqlString As String


        With Rs_EKP_EPIVARS
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            SqlString = "SELECT TOP 1 SKA_KALYPS                                      FROM   PYRKALYPS                                             WHERE  SKA_ADRAN <> 1                                        AND    SKA_KLADOS = " & KLADOS & "                          AND    SKA_KALYPS = " & Kalyps & "                          AND    CHARINDEX('" & Typos.ToString().Trim & "',SKA_EIDOS) > 0 "

            .Open(SqlString)

            If .EOF Then
                KalypshTyposOK = False
                .Close()
            Else
                KalypshTyposOK = True
                .Close()
            End If

        End With


    End Function
    ''' <summary>
    ''' Unlike the substring test in KalypshTyposOK, PYRSPA_EIDOS must equal Typos exactly or be 9.
    ''' A package row stored with 9 therefore passes for every Typos; for example, Typos 3 accepts
    ''' rows holding 3 or 9.
    ''' </summary>
    Public Function PaketTyposOK(ByVal KLADOS As Short, ByVal Typos As Short, ByVal Paket As Short) As Boolean

        Dim rsPakAa As New ADODB.Recordset
        Dim SqlString As String


        With rsPakAa
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            SqlString = "SELECT TOP 1 PYRSPA_PAKET                                    FROM   PYRPAKETAA                                            WHERE  PYRSPA_KLADOS = " & KLADOS & "                       AND    PYRSPA_PAKET  = " & Paket & "                       AND    PYRSPA_EIDOS IN ( " & Typos.ToString().Trim & ",9)      "

            .Open(SqlString)

            If .EOF Then
                PaketTyposOK = False
                .Close()
            Else
                PaketTyposOK = True
                .Close()
            End If

        End With


    End Function

    ''' <summary>
    ''' Looks for a code in the comma-separated Codes list that EKPTOS_EPIVAR holds for Klad but
    ''' whose EKP_EPI_EIDOS text does not contain Eidos. CHARINDEX returns 0 when the text is
    ''' absent, hence the &lt;= 0 test. True means such a disallowed code exists, and EkpEpiCode
    ''' receives it. Example: Codes "5,7" and Eidos 2, where code 5 has EIDOS '12' and code 7 has
    ''' '13': code 5 is excluded and 7 is returned.
    ''' </summary>
    Public Function Find_EkpEpi_NotAllowedInTypos(ByVal Klad As Short, _
                                              ByVal EkpEpi As Short, _
                                              ByVal Codes As String, _
                                              ByVal Eidos As Short, _
                                              ByRef EkpEpiCode As Short) As Boolean

        Dim adoEkpEpi As ADODB.Recordset = New ADODB.Recordset
        Dim SqlString As String

        With adoEkpEpi
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' EkpEpiNumericCodeList runs while the SQL is being built, so a malformed Codes string
            ' throws before any query reaches the server.
            SqlString = "SELECT TOP 1 EKP_EPI_KEY                       FROM   EKPTOS_EPIVAR                           WHERE  EKP_EPI_KLAD_KEY = " & Klad & " AND    EKP_EPI_KEY IN (" & EkpEpiNumericCodeList(Codes) & ")          AND    CHARINDEX('" & Eidos.ToString().Trim & "',EKP_EPI_EIDOS) <= 0 "

            ' EkpEpi = 1 restricts the search to rows flagged IS_EKPTOS. Any other value, 0
            ' included, restricts it to IS_EPIVAR.
            If EkpEpi = 1 Then
                SqlString = SqlString & "AND IS_EKPTOS =  1 "
            Else
                SqlString = SqlString & "AND IS_EPIVAR =  1 "
            End If
            .Open(SqlString)


            If Not .EOF Then
                EkpEpiCode = .Fields("EKP_EPI_KEY").Value
                Find_EkpEpi_NotAllowedInTypos = True
            Else
                EkpEpiCode = 0
                Find_EkpEpi_NotAllowedInTypos = False
            End If
            .Close()

        End With

    End Function

    ''' <summary>
    ''' Splits Codes on commas, trims each item, parses it as a Long with only a leading sign
    ''' allowed under the invariant culture, and writes it back out. For example, " 5, -7,+12"
    ''' becomes "5,-7,12". An empty Codes string, an empty item such as in "5,,7" or a trailing
    ''' comma, a decimal point, or a thousands separator raises FormatException. A value outside the
    ''' Long range raises OverflowException.
    ''' </summary>
    Private Function EkpEpiNumericCodeList(ByVal Codes As String) As String
        Dim Items As New System.Collections.Generic.List(Of String)
        For Each Item As String In Codes.Split(","c)
            Items.Add(Long.Parse(Item.Trim(), Globalization.NumberStyles.AllowLeadingSign, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture))
        Next
        Return String.Join(",", Items)
    End Function

    ''' <summary>
    ''' Looks up the CARMASTERB row for ArxAsfal and EkpEpi and returns its CAR_MASB_POSO and
    ''' CAR_MASB_POSOSTO through the optional ByRef arguments. On a miss, neither output is written,
    ''' so the caller's values stay as they were.
    ''' </summary>
    Public Function CarEkpEpi_Exists_InMaster(ByVal ArxAsfal As Long, ByVal EkpEpi As Short, Optional ByRef Poso As Decimal = 0, Optional ByRef Pososto As Decimal = 0) As Boolean

        Dim adoCarmaster As New ADODB.Recordset
        Dim SqlString As String

        With adoCarmaster
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            SqlString = "SELECT TOP 1 CAR_MASB_EKP_EPI,                              CAR_MASB_POSOSTO,                              CAR_MASB_POSO                     FROM   CARMASTERB                              WHERE  CAR_MASB_ARX_ASFAL = " & ArxAsfal & " AND    CAR_MASB_EKP_EPI   = " & EkpEpi & " "


            .Open(SqlString)


            If Not .EOF Then
                Poso = .Fields("CAR_MASB_POSO").Value
                Pososto = .Fields("CAR_MASB_POSOSTO").Value
                CarEkpEpi_Exists_InMaster = True
            Else
                CarEkpEpi_Exists_InMaster = False
            End If
            ' Closed on both branches. The recordset is local and is not reused after the function
            ' returns.
            .Close()
        End With
    End Function

End Module
