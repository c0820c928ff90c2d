' Read-only lookups against the server connection held in connSERVER, plus two routines that turn
' a pair of date strings into whole years. Each lookup opens a client-side, forward-only,
' read-only recordset on a TOP 1 query built by concatenating the arguments into the SQL text. It
' copies the first row into ByRef outputs, closes the recordset and returns True when a row
' matched. On no match, some functions reset their outputs to a default and others leave them as
' passed in. Option Strict Off lets field values and Decimal results be assigned to Short, Integer
' and String variables by implicit conversion. The functions share only connSERVER, so they can be
' called in any order.
Option Strict Off
Option Explicit On

Imports ADODB
Partial Module DECODE_EKDOSH

    ''' <summary>
    ''' Finds the master value in PYRHISTB for one branch, number and dieyth, looking only at rows
    ''' with PR_PRAXI 0. ISNULL maps a NULL column to 0, so a matching row with no value also yields
    ''' 0, and only the return value tells it apart from a miss.
    ''' </summary>
    Public Function get_master_dieyth_from_hist(ByVal Klados As Short, ByVal Number As Long, ByVal Dieyth As Short, ByRef Master_Dieyth As Short) As Boolean

        Dim sqlRs As ADODB.Recordset = New ADODB.Recordset
        With sqlRs
            ' The single row is read on the client and never written back.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 ISNULL(PYR_MASB_MASTER_DIEYTH,0) AS PYR_MASB_MASTER_DIEYTH FROM   PYRHISTB                                                         WHERE  PYR_MASB_KLAD        = " & Klados & _
                "                           AND    PYR_MASB_NUMBER      = " & Number & _
                "                           AND    PYR_MASB_PR_PRAXI    = 0                                         AND    PYR_MASB_DIEYTH      = " & Dieyth & _
                "                           ")

            ' On a miss the output is reset to 0 and the recordset is closed before the early
            ' exit, so no open recordset is left behind.
            If .EOF Then
                Master_Dieyth = 0
                get_master_dieyth_from_hist = False
                .Close()
                Exit Function
            Else
                Master_Dieyth = .Fields("PYR_MASB_MASTER_DIEYTH").Value
                get_master_dieyth_from_hist = True
            End If

            .Close()
        End With

    End Function

    ''' <summary>
    ''' Gets whole years from the Date_Diff result for the two strings: divide by 365, then Int
    ''' truncates. For example, 730 gives 2 and 729 gives 1.997 and so 1.
    ''' </summary>
    Public Sub FindEthPoseidwn(ByVal HmGennDipl As String, ByVal HmYpol As String, ByRef AsfEth As Short)

        Dim diafora As Decimal = CDec(0)
        Dim ethi As Decimal = CDec(0)

        diafora = Date_Diff(HmGennDipl, HmYpol)
        ethi = diafora / 365
        ' Int rounds toward negative infinity, so a negative difference such as -10 becomes -1
        ' rather than 0.
        ethi = Int(ethi)
        AsfEth = Convert.ToInt16(ethi)
        ' Only a result of exactly 0 is raised to 1; negative results pass through unchanged.
        If AsfEth = 0 Then AsfEth = 1
    End Sub

    ''' <summary>
    ''' Counts birthdays reached, assuming both strings begin with a yyyymmdd date. For each year
    ''' from the birth year to the reference year, the anniversary in the following year is counted
    ''' if the reference string is at or past it. Example: birth 20000615 and reference 20230614
    ''' give 22, and reference 20230615 gives 23.
    ''' </summary>
    Public Sub FindEthPoseidwnNew(ByVal HmGennDipl As String, ByVal HmYpol As String, ByRef AsfEth As Short)

        Dim ii As Short = CShort(0)
        Dim hhh As Decimal = CDec(0)
        Dim XronosGennisis As Short = CShort(0)
        Dim XronosYpol As Short = CShort(0)
        Dim ImeromGennisis As String
        Dim ethi As Short

        ' CDec throws if the first four characters are not numeric, and the Decimal is narrowed to
        ' Short implicitly.
        XronosGennisis = CDec(Mid(HmGennDipl, 1, 4))
        XronosYpol = CDec(Mid(HmYpol, 1, 4))
        ' Month and day of birth, appended to each candidate year to form that year's anniversary
        ' in the same fixed-width layout.
        ImeromGennisis = Mid(HmGennDipl, 5, 4)

        ethi = 0
        ' If the reference year is earlier than the birth year, the loop does not run and the
        ' result falls to the 1 below.
        For ii = XronosGennisis To XronosYpol
            ' Plain string comparison orders these correctly only because both sides are
            ' eight-digit yyyymmdd strings.
            If HmYpol >= (ii + 1).ToString() & ImeromGennisis Then
                ethi = ethi + 1
            End If
        Next ii

        AsfEth = ethi

        If AsfEth = 0 Then AsfEth = 1
    End Sub

    ''' <summary>
    ''' Reads the start date of the first CARHIST row for the given ARX_ASFAL. There is no PR_PRAXI
    ''' filter and no ORDER BY, so the server decides which row comes back when several match.
    ''' HmEnarks keeps its incoming value on a miss.
    ''' </summary>
    Public Function get_arx_asfal_hm_enarks(ByVal ArxAsfal As Long, ByRef HmEnarks As String) As Boolean

        Dim sqlRs As ADODB.Recordset = New ADODB.Recordset
        With sqlRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 CAR_MAS_HM_ENARKS               FROM   CARHIST                               WHERE  CAR_MAS_ARX_ASFAL = " & ArxAsfal & "  ")
            get_arx_asfal_hm_enarks = False
            If Not .EOF Then
                HmEnarks = .Fields("CAR_MAS_HM_ENARKS").Value
                get_arx_asfal_hm_enarks = True
            End If
            .Close()
        End With
    End Function

    ''' <summary>
    ''' True when ZHMIES has any row with KLAD_KEY 19 whose policy number belongs to a CARHIST row
    ''' with this ARX_ASFAL and PR_PRAXI 0. Only the existence of a row matters, and the selected
    ''' column is never read.
    ''' </summary>
    Public Function AsfalHasZhmies(ByVal ArxAsfal As Long) As Boolean

        Dim sqlRs As ADODB.Recordset = New ADODB.Recordset
        With sqlRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT TOP 1 ZHM_ARITH_ZHMIAS                         FROM   ZHMIES                                         WHERE  ZHM_KLAD_KEY = 19                              AND    ZHM_ARITH_ASFAL IN                                    (SELECT CAR_MAS_NUMBER                                 FROM   CARHIST                                        WHERE  CAR_MAS_ARX_ASFAL  = " & ArxAsfal & _
                "          AND    CAR_MAS_PR_PRAXI  = 0                 )")

            AsfalHasZhmies = False
            If Not .EOF Then
                AsfalHasZhmies = True
            End If
            .Close()
        End With
    End Function

    ''' <summary>
    ''' Returns the percentage and amount stored for one payment period of a package. Only periods
    ''' 1, 2, 3, 4, 6 and 12 are accepted; any other value returns False without querying and leaves
    ''' both outputs unchanged. When the optional outputs are omitted, their values are discarded.
    ''' </summary>
    Public Function FindPaketEkptEpivDiark(ByVal Diark As Short, ByVal PAKET As Short, Optional ByRef Pososto As Decimal = CDec(0), Optional ByRef Poso As Decimal = CDec(0)) As Boolean

        FindPaketEkptEpivDiark = False
        If Diark <> 1 And Diark <> 2 And Diark <> 3 And Diark <> 4 And Diark <> 6 And Diark <> 12 Then Exit Function

        Dim sqlRs As ADODB.Recordset = New ADODB.Recordset

        With sqlRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' The vbTab only separates the column list from FROM, and SQL treats it as whitespace.
            .Open("SELECT TOP 1 SPA_MINI_EPIV_PERC  ,              SPA_DIMI_EPIV_PERC  ,              SPA_TRIM_EPIV_PERC  ,              SPA_TETR_EPIV_PERC  ,              SPA_EKSA_EPIV_PERC  ,              SPA_ETHS_EPIV_PERC  ,              SPA_MINI_EPIV_POSO  ,              SPA_DIMI_EPIV_POSO  ,              SPA_TRIM_EPIV_POSO  ,              SPA_TETR_EPIV_POSO  ,              SPA_EKSA_EPIV_POSO  ,              SPA_ETHS_EPIV_POSO  " & vbTab & "FROM   PAKETAA                     WHERE  SPA_PAKET = " & PAKET & "   ")
            ' No row for the package returns False with Pososto and Poso unchanged.
            If .EOF Then
                FindPaketEkptEpivDiark = False
                .Close()
                Exit Function
            End If
            ' Each accepted period reads its own column pair; for example, Diark 6 reads
            ' SPA_EKSA_EPIV_PERC and SPA_EKSA_EPIV_POSO.
            Select Case Diark
                Case 1
                    Pososto = .Fields("SPA_MINI_EPIV_PERC").Value
                    Poso = .Fields("SPA_MINI_EPIV_POSO").Value
                Case 2
                    Pososto = .Fields("SPA_DIMI_EPIV_PERC").Value
                    Poso = .Fields("SPA_DIMI_EPIV_POSO").Value
                Case 3
                    Pososto = .Fields("SPA_TRIM_EPIV_PERC").Value
                    Poso = .Fields("SPA_TRIM_EPIV_POSO").Value
                Case 4
                    Pososto = .Fields("SPA_TETR_EPIV_PERC").Value
                    Poso = .Fields("SPA_TETR_EPIV_POSO").Value
                Case 6
                    Pososto = .Fields("SPA_EKSA_EPIV_PERC").Value
                    Poso = .Fields("SPA_EKSA_EPIV_POSO").Value
                Case 12
                    Pososto = .Fields("SPA_ETHS_EPIV_PERC").Value
                    Poso = .Fields("SPA_ETHS_EPIV_POSO").Value
            End Select

            .Close()
        End With

        ' Reached only after a row was found and a column pair was copied, because the guard above
        ' has already excluded every other Diark.
        Return True

    End Function

    ''' <summary>
    ''' Maps branch, group code and OS value to a category in PYRSYMBAS_OMAD. On a miss, KatSymbas
    ''' is reset to 0 so the caller never keeps a stale category.
    ''' </summary>
    Public Function get_kat_symbas_with_os_and_omas(ByVal Klad As Short, ByVal OmadSymbas As Integer, ByVal SysOmad As Short, ByRef KatSymbas As Integer) As Boolean

        Dim sqlRs As ADODB.Recordset = New ADODB.Recordset
        With sqlRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 SYMBOMAD_SYMBAS                  FROM   PYRSYMBAS_OMAD                         WHERE  SYMBOMAD_KLAD   = " & Klad & _
                "   AND    SYMBOMAD_CODE   = " & OmadSymbas & _
                "   AND    SYMBOMAD_OS     = " & SysOmad & _
                "   ")
            If Not .EOF Then
                KatSymbas = .Fields("SYMBOMAD_SYMBAS").Value
                get_kat_symbas_with_os_and_omas = True
            Else
                KatSymbas = 0
                get_kat_symbas_with_os_and_omas = False
            End If
            .Close()
        End With
    End Function

    ''' <summary>
    ''' Table-agnostic read of start and end dates. CARHIST and CAREKDOSH select the CAR_ column
    ''' prefix, and any other table name selects PYR_. Tbl goes straight into FROM, so it must name
    ''' a table whose MAS columns carry that prefix. Both outputs keep their incoming values on a
    ''' miss.
    ''' </summary>
    Public Function get_asfal_hm_enarks(ByVal Tbl As String, ByVal Klad As Short, ByVal ArxAsfal As Long, ByVal Number As Long, ByVal PrPraxi As Long, ByRef HmEnarks As String, Optional ByRef HmLhks As String = "00000000") As Boolean

        Dim GenType As String
        Dim sqlRs As ADODB.Recordset = New ADODB.Recordset

        GenType = ""
        If Tbl = "CARHIST" Or Tbl = "CAREKDOSH" Then
            GenType = "CAR"
        Else
            GenType = "PYR"
        End If

        With sqlRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 " & GenType & "_MAS_HM_ENARKS                          , " & _
                GenType & "_MAS_HM_LHKS                 FROM   " & Tbl & _
                "                                     WHERE  " & GenType & "_MAS_ARX_ASFAL = " & ArxAsfal & _
                "  AND    " & GenType & "_MAS_NUMBER    = " & Number & _
                "  AND    " & GenType & "_MAS_PR_PRAXI  = " & PrPraxi & _
                "  AND    " & GenType & "_MAS_KLAD      = " & Klad & _
                "  ")
            get_asfal_hm_enarks = False
            If Not .EOF Then
                ' Both columns are copied only from a matching row; HmLhks defaults to "00000000"
                ' only when the caller omits it.
                HmEnarks = .Fields(GenType & "_MAS_HM_ENARKS").Value
                HmLhks = .Fields(GenType & "_MAS_HM_LHKS").Value
                get_asfal_hm_enarks = True
            End If
            .Close()
        End With

    End Function

    ''' <summary>
    ''' Computes a percentage for symbas eidos 6 or 7 from one PYR_MASI row, with the filter
    ''' depending on which of four tables is named.
    ''' </summary>
    Public Function Get_PYRI_PROAIR_PERCENTAGE(ByVal TABLE As String, ByVal PYR_MASI_KLAD As Short, ByVal PYR_MASI_ARX_ASFAL As Long, ByVal PYR_MASI_NUMBER As Long, ByVal PYR_MASI_PR_PRAXI As Long, ByVal PYR_MASI_DIEYTH As Short, ByVal PYR_MASI_SYS_OMAD As Short, ByVal PYR_MASI_KAT_SYMBAS As Integer, ByVal PYR_MASK_SYMBAS_EIDOS As Short, ByRef Percentage As Decimal) As Boolean

        Dim sqlRs As ADODB.Recordset = New ADODB.Recordset
        Dim SQ_str As String
        Dim SQ_Asfal As String

        ' Any other eidos returns True with 0. Here True means there is nothing to compute, not
        ' that a row was found.
        If PYR_MASK_SYMBAS_EIDOS <> 6 And PYR_MASK_SYMBAS_EIDOS <> 7 Then
            Percentage = 0
            Get_PYRI_PROAIR_PERCENTAGE = True
            Exit Function
        End If

        'PYREKDOSHI
        If TABLE = "PYREKDOSHI" Then
            ' PYREKDOSHI and PYRAITHSHI filter by number and PR_PRAXI, PYRMASTERI by ARX_ASFAL
            ' alone, and PYRHISTI by all three. Any other table name leaves SQ_Asfal Nothing,
            ' which concatenates as empty, so only the four base conditions apply.
            SQ_Asfal = "AND     PYR_MASI_NUMBER     = " & PYR_MASI_NUMBER & "   " & _
                       "AND     PYR_MASI_PR_PRAXI   = " & PYR_MASI_PR_PRAXI & "   "
        End If

        'PYRMASTERI
        If TABLE = "PYRMASTERI" Then
            SQ_Asfal = "AND     PYR_MASI_ARX_ASFAL  = " & PYR_MASI_ARX_ASFAL & "  "
        End If

        'PYRHISTI
        If TABLE = "PYRHISTI" Then
            SQ_Asfal = "AND     PYR_MASI_ARX_ASFAL  = " & PYR_MASI_ARX_ASFAL & "  " & _
                       "AND     PYR_MASI_NUMBER     = " & PYR_MASI_NUMBER & "  " & _
                       "AND     PYR_MASI_PR_PRAXI   = " & PYR_MASI_PR_PRAXI & "  "
        End If

        'PYRAITHSHI
        If TABLE = "PYRAITHSHI" Then
            SQ_Asfal = "AND     PYR_MASI_NUMBER     = " & PYR_MASI_NUMBER & "   " & _
                       "AND     PYR_MASI_PR_PRAXI   = " & PYR_MASI_PR_PRAXI & "   "
        End If

        With sqlRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            ' Eidos 6 divides PESW_POSO by KEFAL, scales by 100, rounds to 6 places and casts to
            ' NUMERIC(9,6). For example, 250 over 1000 gives 25.000000. A ratio at or above 1000
            ' percent cannot fit that type.
            If PYR_MASK_SYMBAS_EIDOS = 6 Then
                SQ_str = "SELECT  TOP 1 CAST(ROUND(((PYR_MASI_SYMBAS_PESW_POSO/PYR_MASI_SYMBAS_KEFAL)*100),6) AS NUMERIC(9,6))         AS PERCENTAGE                                                                                FROM    " & TABLE & _
                         "                                                                                WHERE   PYR_MASI_KLAD       = " & PYR_MASI_KLAD & _
                         "                                                AND     PYR_MASI_DIEYTH     = " & PYR_MASI_DIEYTH & _
                         "                                                AND     PYR_MASI_SYS_OMAD   = " & PYR_MASI_SYS_OMAD & _
                         "                                              AND     PYR_MASI_KAT_SYMBAS = " & PYR_MASI_KAT_SYMBAS & _
                         "                                            " & SQ_Asfal
            End If
            ' Eidos 7 follows the same formula as eidos 6 but uses PEKS_POSO as the numerator.
            If PYR_MASK_SYMBAS_EIDOS = 7 Then
                SQ_str = "SELECT  TOP 1 CAST(ROUND(((PYR_MASI_SYMBAS_PEKS_POSO/PYR_MASI_SYMBAS_KEFAL)*100),6) AS NUMERIC(9,6))          AS PERCENTAGE                                                                                 FROM    " & TABLE & _
                         "                                                                                 WHERE   PYR_MASI_KLAD       = " & PYR_MASI_KLAD & _
                         "                                                 AND     PYR_MASI_DIEYTH     = " & PYR_MASI_DIEYTH & _
                         "                                                 AND     PYR_MASI_SYS_OMAD   = " & PYR_MASI_SYS_OMAD & _
                         "                                               AND     PYR_MASI_KAT_SYMBAS = " & PYR_MASI_KAT_SYMBAS & _
                         "                                             " & SQ_Asfal
            End If

            ' Exactly one of the two branches above has set SQ_str, because the guard at the top
            ' returned for every other eidos.
            .Open(SQ_str)
            If .EOF Then
                Percentage = 0
                Get_PYRI_PROAIR_PERCENTAGE = False
            Else
                Percentage = .Fields("PERCENTAGE").Value
                Get_PYRI_PROAIR_PERCENTAGE = True
            End If
            .Close()
        End With

    End Function

    ''' <summary>
    ''' Same table-to-prefix rule as get_asfal_hm_enarks, but it reads the HM_EPET date. Unlike that
    ''' function, a miss resets HmEpet to "00000000".
    ''' </summary>
    Public Function get_asfal_hm_epet(ByVal Tbl As String, ByVal Klad As Short, ByVal ArxAsfal As Long, ByVal Number As Long, ByVal PrPraxi As Long, ByRef HmEpet As String) As Boolean

        Dim GenType As String
        Dim sqlRs As ADODB.Recordset = New ADODB.Recordset

        GenType = ""
        If Tbl = "CARHIST" Or Tbl = "CAREKDOSH" Then
            GenType = "CAR"
        Else
            GenType = "PYR"
        End If

        With sqlRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 " & GenType & "_MAS_HM_EPET                 FROM   " & Tbl & _
                  "                                     WHERE  " & GenType & "_MAS_ARX_ASFAL = " & ArxAsfal & _
                  "  AND    " & GenType & "_MAS_NUMBER    = " & Number & _
                  "  AND    " & GenType & "_MAS_PR_PRAXI  = " & PrPraxi & _
                  "  AND    " & GenType & "_MAS_KLAD      = " & Klad & _
                  "  ")
            get_asfal_hm_epet = False
            If Not .EOF Then
                HmEpet = .Fields(GenType & "_MAS_HM_EPET").Value
                get_asfal_hm_epet = True
            Else
                HmEpet = "00000000"
                get_asfal_hm_epet = False
            End If
            .Close()
        End With

    End Function

    ''' <summary>
    ''' Looks up the percentage in KAUS_AUT_EKPEPI for an exact pair of fuel code and use code.
    ''' Pososto keeps its incoming value when no row matches.
    ''' </summary>
    Public Function get_kausimo_ekpt(ByVal KausCode As Short, ByVal XrhCode As Short, ByRef Pososto As Decimal) As Boolean

        Dim sqlRs As ADODB.Recordset = New ADODB.Recordset
        With sqlRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 KAUS_POSOSTO               FROM   KAUS_AUT_EKPEPI                  WHERE  KAUS_CODE   = " & KausCode & _
                "   AND    KAUS_XRH    = " & XrhCode & _
                "   ")
            get_kausimo_ekpt = False
            If Not .EOF Then
                Pososto = .Fields("KAUS_POSOSTO").Value
                get_kausimo_ekpt = True
            End If
            .Close()
        End With
    End Function

    ''' <summary>
    ''' Reads the percentage for an exact age value, use code and flag from ILIKIA_OXHM_AUT_EKPEPI.
    ''' The flag must be 1 or 2; any other value returns False without querying.
    ''' </summary>
    Public Function get_ilikia_oxhm_ekpt_epiv(ByVal Ilikia As Short, ByVal XrhCode As Short, ByVal EkptosEpivFlag As Short, ByRef Pososto As Decimal) As Boolean

        Dim sqlRs As ADODB.Recordset = New ADODB.Recordset

        If EkptosEpivFlag <> 1 And EkptosEpivFlag <> 2 Then
            get_ilikia_oxhm_ekpt_epiv = False
            Exit Function
        End If

        With sqlRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Ilikia is matched with equality, so only ages that have their own row in the table
            ' return a value; on a miss Pososto is unchanged.
            .Open("SELECT TOP 1 ILIKIA_POSOSTO                     FROM   ILIKIA_OXHM_AUT_EKPEPI                   WHERE  ILIKIA_ETH     = " & Ilikia & _
                " AND    ILIKIA_XRH     = " & XrhCode & _
                " AND    ILIKIA_EKP_EPI = " & EkptosEpivFlag & _
                " ")
            get_ilikia_oxhm_ekpt_epiv = False
            If Not .EOF Then
                Pososto = .Fields("ILIKIA_POSOSTO").Value
                get_ilikia_oxhm_ekpt_epiv = True
            End If
            .Close()
        End With
    End Function

End Module
