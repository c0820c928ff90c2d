''' <summary>
''' Looks up motor-policy rating data in server tables over the shared connection connSERVER, and
''' computes per-item amounts into the module arrays KATH_ASF and AUT_APALAG. Most functions open a
''' read-only, client-side static recordset, read at most one row, and report through a Boolean
''' result plus ByRef outputs. The rating path runs in order: Get_Init_Timol_A resolves which TIMA
''' header row applies for a year and month and sets the capital key. Get_Timol_A then copies that
''' header's values into the Public tmp fields, and Metavlhth_Apallagh derives the AUT_APALAG
''' amount. The TIMB readers supply tier limits and rates to the two Calculate functions, which take
''' only an item index and read and overwrite the Public tmp fields, so those fields must be set
''' first. Error_Routine turns numeric codes into message text and then shows, stores or logs it
''' depending on the mode and a special argument value.
''' </summary>
Module CAR_TIMOL_ASSIST

    ''' <summary>
    ''' Year, month and location key of the current rating lookup. The Calculate functions pass
    ''' tmpETOS, tmpMINAS and tmpEDRA straight into Get_Timol_A and the TIMB readers as equality
    ''' filters. These fields must therefore hold the exact keys of an existing TIMA row before
    ''' either Calculate function runs; Get_Init_Timol_A can supply them when the fields are passed
    ''' to its ByRef parameters.
    ''' </summary>
    Public tmpETOS As Short
    Public tmpMINAS As Short
    Public tmpEDRA As Short

    ''' <summary>
    ''' Key compared with TIMA_TYPOS and TIMB_TYPOS in every rating query of the Calculate path.
    ''' </summary>
    Public tmpSKATYPOS As Short
    ''' <summary>
    ''' Capital key matched against TIMB_KEFAL by the TIMB readers. Get_Init_Timol_A sets it from
    ''' TIMA_KEFAPA: "1" copies the user capital, "2" copies its tmpSKAAUTAPAL argument, "3" sets 1
    ''' and "4" sets its BonMal argument. The header read by the Calculate functions still uses
    ''' TIMA_KEFAL = 1, whatever this field holds.
    ''' </summary>
    Public tmpTIMAKEFAL As Long

    ''' <summary>
    ''' Receives TIMA_TROTIM when Get_Timol_A is called with this field as its ByRef argument, as
    ''' both Calculate functions do.
    ''' </summary>
    Public tmpTROTIM As String
    ''' <summary>
    ''' tmpXRH is the key compared with TIMA_XRHSH and TIMB_XRHSH. tmpUSERKEFAL is the capital
    ''' amount that every calculation here starts from: the band split in
    ''' Calculate_PosostaPoliklimakoumena, the unit count in Calculate_Poliklimakoumena and the
    ''' percentage in Metavlhth_Apallagh.
    ''' </summary>
    Public tmpXRH As Short, tmpUSERKEFAL As Long

    ''' <summary>
    ''' tmpKLIMAK receives TIMA_KLIMAK from Get_Timol_A; the Calculate functions do not read it
    ''' afterwards.
    ''' </summary>
    Public tmpKLIMAK As String
    ''' <summary>
    ''' tmpKEFBHMA is the capital divisor, and the Calculate functions treat 0 as 1. tmpASFBHMA is a
    ''' per-unit rate: when positive it replaces the TIMB lookup in Calculate_Poliklimakoumena.
    ''' tmpORIOASF, when positive, caps the KATH_ASF result.
    ''' </summary>
    Public tmpKEFBHMA, tmpASFBHMA, tmpORIOASF As Decimal

    ''' <summary>
    ''' tmpPOSAPA arrives as a percentage from TIMA_POSAPA, but Metavlhth_Apallagh overwrites it
    ''' with a rounded amount. Its meaning therefore changes after the first Calculate call.
    ''' tmpORIOAPA is the minimum that amount is raised to.
    ''' </summary>
    Public tmpPOSAPA, tmpORIOAPA As Decimal
    ''' <summary>
    ''' Raw TIMA_KEFAPA text, the same code Get_Init_Timol_A uses to choose the capital key.
    ''' </summary>
    Public tmpKEFAPA As String
    ''' <summary>
    ''' Passed as the lower TIMB_KLIM bound to Get_Timb_Poso_PolyKlimakoumena in
    ''' Calculate_Poliklimakoumena. Whatever value it holds at that moment selects the rate band.
    ''' </summary>
    Public tmpTIMBKLIM As Decimal

    ''' <summary>
    ''' Per-item amounts written by Metavlhth_Apallagh at index KAL_INDEX. The array must already be
    ''' dimensioned past the largest index used, or the write throws IndexOutOfRangeException.
    ''' </summary>
    Public AUT_APALAG() As Decimal
    ''' <summary>
    ''' Per-item results of both Calculate functions, indexed by KAL_SEQ_NO. Same sizing rule as
    ''' AUT_APALAG; 0 is written when the band split cannot absorb the whole capital.
    ''' </summary>
    Public KATH_ASF() As Decimal

    Public AnaneoLogFile As String
    ''' <summary>
    ''' Set by Error_Routine instead of showing or logging when ArithAnaneotiriou equals
    ''' -9999999999, so the caller can read the last message afterwards.
    ''' </summary>
    Public strMASTEREDITMESSAGE As String

    ''' <summary>
    ''' Reads the XRHSEISB row for the key pair and copies its three XRHB_PROSAYKS columns to the
    ''' ByRef outputs; with no row all three are set to 0. The declared return type is Object, so
    ''' the True/False result reaches callers boxed.
    ''' </summary>
    Public Function Find_Kalypsh_Xrh_Prosayks(ByVal XRH_KEY As Short _
                                             , ByVal KAL_CODE As Short _
                                             , ByRef XRHPROSAYKS As Decimal _
                                             , ByRef XRHPROSAYKS_A As Short _
                                             , ByRef XRHPROSAYKS_P As Short _
                                             ) As Object
        ' Client-side static read-only cursor: the matching rows are fetched to the client and
        ' only read. Each lookup in this module uses this same setup before Open.
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' TOP 1 with no ORDER BY: if several rows match, the one returned is whichever the
            ' server yields first, and EOF is the only not-found test.
            .Open("SELECT TOP 1 * FROM XRHSEISB           " & _
                  "WHERE  XRHB_KEY    = " & XRH_KEY & _
                  "   AND    XRHB_KALYPS = " & KAL_CODE & _
                  "  ")
            If .EOF Then
                XRHPROSAYKS = 0
                XRHPROSAYKS_A = 0
                XRHPROSAYKS_P = 0
                Find_Kalypsh_Xrh_Prosayks = False
                .Close()
            Else
                ' CDec and CShort raise an exception on a DBNull field value rather than returning
                ' 0, so null columns surface as errors here.
                XRHPROSAYKS = CDec(.Fields("XRHB_PROSAYKS").Value)
                XRHPROSAYKS_A = CShort(.Fields("XRHB_PROSAYKS_A").Value)
                XRHPROSAYKS_P = CShort(.Fields("XRHB_PROSAYKS_P").Value)
                Find_Kalypsh_Xrh_Prosayks = True
                .Close()
            End If
        End With
    End Function

    ''' <summary>
    ''' Existence test only: True when BASXRHB has any row whose BASXRHB_KALYPS equals the argument.
    ''' </summary>
    Public Function Kalypsh_In_BasxrhB(ByVal Kal_Kalyps As Short) As Boolean
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM BASXRHB                 " & _
                  "WHERE  BASXRHB_KALYPS = " & Kal_Kalyps & "  ")
            If .EOF Then
                Kalypsh_In_BasxrhB = False
                .Close()
            Else
                Kalypsh_In_BasxrhB = True
                .Close()
            End If
        End With
    End Function

    ''' <summary>
    ''' True only when PAKETAB has a row for the package and item pair and its SPAB_KEF is greater
    ''' than 0. A missing row and a zero or negative value both give False. Paket_Kal_Code is ByRef
    ''' but only read. The next four functions have the same shape.
    ''' </summary>
    Public Function Paket_Kalyps_Autkef(ByVal Paket_Code As Short, ByRef Paket_Kal_Code As Short) As Boolean
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PAKETAB                  " & _
                  "WHERE  SPAB_PAKET  =  " & Paket_Code & _
                  "     AND    SPAB_KALYPS =  " & Paket_Kal_Code & " ")
            If .EOF Then
                Paket_Kalyps_Autkef = False
                .Close()
            Else
                ' Late-bound comparison of the field value with 0; a value of 0 falls to the False
                ' branch exactly like a missing row.
                If .Fields("SPAB_KEF").Value > 0 Then
                    Paket_Kalyps_Autkef = True
                    .Close()
                Else
                    .Close()
                    rs = Nothing
                    Paket_Kalyps_Autkef = False
                End If
            End If
        End With
    End Function

    ''' <summary>
    ''' Same PAKETAB test as Paket_Kalyps_Autkef, on the SPAB_APAL column.
    ''' </summary>
    Public Function Paket_Kalyps_AutApal(ByVal Paket_Code As Short, ByRef Paket_Kal_Code As Short) As Boolean
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PAKETAB                  " & _
                  "WHERE  SPAB_PAKET  =  " & Paket_Code & _
                  "     AND    SPAB_KALYPS =  " & Paket_Kal_Code & " ")
            If .EOF Then
                Paket_Kalyps_AutApal = False
                .Close()
            Else
                If .Fields("SPAB_APAL").Value > 0 Then
                    Paket_Kalyps_AutApal = True
                    .Close()
                Else
                    .Close()
                    rs = Nothing
                    Paket_Kalyps_AutApal = False
                End If
            End If
        End With
    End Function

    ''' <summary>
    ''' Same PAKETAB test as Paket_Kalyps_Autkef, on the SPAB_ASF column.
    ''' </summary>
    Public Function Paket_Kalyps_AutAsf(ByVal Paket_Code As Short, ByRef Paket_Kal_Code As Short) As Boolean
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PAKETAB                  " & _
                  "WHERE  SPAB_PAKET  =  " & Paket_Code & _
                  "     AND    SPAB_KALYPS =  " & Paket_Kal_Code & " ")
            If .EOF Then
                Paket_Kalyps_AutAsf = False
                .Close()
            Else
                If .Fields("SPAB_ASF").Value > 0 Then
                    Paket_Kalyps_AutAsf = True
                    .Close()
                Else
                    .Close()
                    rs = Nothing
                    Paket_Kalyps_AutAsf = False
                End If
            End If
        End With
    End Function

    ''' <summary>
    ''' Same PAKETAB test as Paket_Kalyps_Autkef, on the SPAB_EKPTOS column.
    ''' </summary>
    Public Function Paket_Kalyps_AutEkp(ByVal Paket_Code As Short, ByRef Paket_Kal_Code As Short) As Boolean
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PAKETAB                  " & _
                  "WHERE  SPAB_PAKET  =  " & Paket_Code & _
                  "     AND    SPAB_KALYPS =  " & Paket_Kal_Code & " ")
            If .EOF Then
                Paket_Kalyps_AutEkp = False
                .Close()
            Else
                If .Fields("SPAB_EKPTOS").Value > 0 Then
                    Paket_Kalyps_AutEkp = True
                    .Close()
                Else
                    .Close()
                    rs = Nothing
                    Paket_Kalyps_AutEkp = False
                End If
            End If
        End With
    End Function

    ''' <summary>
    ''' Same PAKETAB test as Paket_Kalyps_Autkef, on the SPAB_EPIVAR column.
    ''' </summary>
    Public Function Paket_Kalyps_AutEpiv(ByVal Paket_Code As Short, ByRef Paket_Kal_Code As Short) As Boolean
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PAKETAB                  " & _
                  "WHERE  SPAB_PAKET  =  " & Paket_Code & _
                  "     AND    SPAB_KALYPS =  " & Paket_Kal_Code & " ")
            If .EOF Then
                Paket_Kalyps_AutEpiv = False
                .Close()
            Else
                If .Fields("SPAB_EPIVAR").Value > 0 Then
                    Paket_Kalyps_AutEpiv = True
                    .Close()
                Else
                    .Close()
                    rs = Nothing
                    Paket_Kalyps_AutEpiv = False
                End If
            End If
        End With
    End Function

    ''' <summary>
    ''' Reads SPA_BM and SPA_EPITR_HLIKIA_OXHM from the PAKETAA row of the package; both outputs are
    ''' 0 when there is no row. When the optional EtosOxhmEOS is omitted, its value is written to a
    ''' temporary the caller never sees. The result is a boxed Boolean.
    ''' </summary>
    Public Function Find_Paketo_BM_Eos(ByVal Paket_Code As Short _
                                       , ByRef tmpBMEOS As Short _
                                       , Optional ByRef EtosOxhmEOS As Short = 0 _
                                       ) As Object
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PAKETAA               " & _
                  "WHERE  SPA_PAKET  =  " & Paket_Code & "   ")

            If .EOF Then
                tmpBMEOS = 0
                EtosOxhmEOS = 0
                Find_Paketo_BM_Eos = False
                .Close()
            Else
                tmpBMEOS = CShort(.Fields("SPA_BM").Value)
                ' Both columns go through CShort, so a value outside the Short range or a DBNull
                ' raises an exception instead of giving a False result.
                EtosOxhmEOS = CShort(.Fields("SPA_EPITR_HLIKIA_OXHM").Value)
                Find_Paketo_BM_Eos = True
                .Close()
                rs = Nothing
            End If
        End With
    End Function

    ''' <summary>
    ''' Reads SPA_EKPTOS of the package into Paket_Poekpt, or 0 with False when PAKETAA has no row
    ''' for it.
    ''' </summary>
    Public Function Find_Paketo_Ekptosi(ByVal Paket_Code As Short _
                                        , ByRef Paket_Poekpt As Decimal _
                                        ) As Boolean
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PAKETAA              " & _
                  "WHERE  SPA_PAKET  =  " & Paket_Code & "  ")
            If .EOF Then
                Paket_Poekpt = 0
                Find_Paketo_Ekptosi = False
                .Close()
            Else
                Paket_Poekpt = CDec(.Fields("SPA_EKPTOS").Value)
                Find_Paketo_Ekptosi = True
                .Close()
                rs = Nothing
            End If
        End With
    End Function

    ''' <summary>
    ''' Existence test on PAKETAC for the package and item pair; nothing is read from the row.
    ''' </summary>
    Public Function Find_ProKal_Ekptos(ByVal PaketCode As Short _
                                       , ByVal KalypsCode As Short _
                                       ) As Boolean
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PAKETAC               " & _
                  "WHERE  SPAC_PAKET   =  " & PaketCode & _
                  "  AND    SPAC_KALYPS  =  " & KalypsCode & " ")
            If .EOF Then
                Find_ProKal_Ekptos = False
                .Close()
            Else
                Find_ProKal_Ekptos = True
                .Close()
                rs = Nothing
            End If
        End With
    End Function

    ''' <summary>
    ''' Finds the TIMA header that applies for a requested year and month, then rewrites tmpETOS,
    ''' tmpMINAS and tmpXRH with the header's own keys and sets tmpTIMAKEFAL from TIMA_KEFAPA. The
    ''' search first tries the requested year with a month not after the requested one, and
    ''' otherwise falls back to the latest earlier year. On False no ByRef output is changed.
    ''' KAL_PAKETO is not referenced in the body.
    ''' </summary>
    Public Function Get_Init_Timol_A(ByRef tmpEDRA As Short _
                                     , ByRef tmpXRHKEY As Short _
                                     , ByRef tmpBASXRH As Short _
                                     , ByRef tmpASTEFT As String _
                                     , ByRef tmpSKATYPOS As Short _
                                     , ByRef tmpSKAAUTAPAL As Long _
                                     , ByRef tmpETOS As Short _
                                     , ByRef tmpMINAS As Short _
                                     , ByRef tmpUSERKEFAL As Long _
                                     , ByRef tmpTIMAKEFAL As Long _
                                     , ByRef tmpXRH As Short _
                                     , Optional ByVal BonMal As Short = 0 _
                                     , Optional ByVal KAL_PAKETO As Short = 0 _
                                     ) As Boolean

        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            Dim MyWhere As String
            MyWhere = ""

            MyWhere = "SELECT TOP 1 * FROM TIMA                " & _
                      "WHERE  TIMA_EDRA   =  " & tmpEDRA & "   "

            ' Trim lets a padded "0" still select tmpBASXRH as the XRHSH key; any other text,
            ' including an empty string, selects tmpXRHKEY.
            If Trim(tmpASTEFT) = "0" Then
                MyWhere = MyWhere & "AND TIMA_XRHSH = " & tmpBASXRH & " "
            Else
                MyWhere = MyWhere & "AND TIMA_XRHSH = " & tmpXRHKEY & " "
            End If

            MyWhere = MyWhere & "AND TIMA_TYPOS = " & tmpSKATYPOS & " "

            ' Same year, month not after the requested one, newest first, so TOP 1 gives the
            ' latest row in effect at that month. Example: requesting month 6 when the year has
            ' rows for months 1 and 3 returns month 3.
            MyWhere = MyWhere & "AND TIMA_ETOS   = " & tmpETOS & " AND " & _
                      "TIMA_MHNAS <= " & tmpMINAS & " "

            MyWhere = MyWhere & "ORDER BY TIMA_ETOS DESC, TIMA_MHNAS DESC "

            .Open(MyWhere)
            ' No row in the requested year at or before that month, so the search moves to earlier
            ' years. The recordset is closed before reopening because an open ADODB recordset
            ' cannot be reopened.
            If .EOF Then
                MyWhere = ""
                MyWhere = "SELECT TOP 1 * FROM TIMA                " & _
                          "WHERE  TIMA_EDRA   =  " & tmpEDRA & "   "

                If Trim(tmpASTEFT) = "0" Then
                    MyWhere = MyWhere & "AND TIMA_XRHSH = " & tmpBASXRH & " "
                Else
                    MyWhere = MyWhere & "AND TIMA_XRHSH = " & tmpXRHKEY & " "
                End If

                MyWhere = MyWhere & "AND TIMA_TYPOS = " & tmpSKATYPOS & " "

                ' Strictly earlier years, newest year and month first. Example: requesting year Y
                ' with nothing in Y up to that month returns, say, year Y-1 month 12 if that row
                ' exists.
                MyWhere = MyWhere & "AND TIMA_ETOS   < " & tmpETOS & "  "

                MyWhere = MyWhere & "ORDER BY TIMA_ETOS DESC, TIMA_MHNAS DESC "
                .Close()
                .Open(MyWhere)
            End If
            ' Both searches empty: False is returned and tmpTIMAKEFAL, tmpETOS, tmpMINAS and
            ' tmpXRH keep the caller's values.
            If .EOF Then
                .Close()
                Return False
            Else
                ' Chooses the capital key the TIMB tables are keyed by. "1" copies tmpUSERKEFAL,
                ' "2" copies tmpSKAAUTAPAL, "3" sets 1 and "4" sets BonMal. Any other code leaves
                ' tmpTIMAKEFAL unchanged from what the caller passed.
                If Trim(.Fields("TIMA_KEFAPA").Value) = "1" Then
                    tmpTIMAKEFAL = tmpUSERKEFAL
                ElseIf Trim(.Fields("TIMA_KEFAPA").Value) = "2" Then
                    tmpTIMAKEFAL = tmpSKAAUTAPAL
                ElseIf Trim(.Fields("TIMA_KEFAPA").Value) = "3" Then
                    tmpTIMAKEFAL = 1
                ElseIf Trim(.Fields("TIMA_KEFAPA").Value) = "4" Then
                    tmpTIMAKEFAL = BonMal
                End If
                ' The keys of the row actually found replace the requested ones. This matters
                ' because Get_Timol_A and the TIMB readers filter with "=", so they need the
                ' effective year and month, not the requested one.
                tmpETOS = CShort(.Fields("TIMA_ETOS").Value)
                tmpMINAS = CShort(.Fields("TIMA_MHNAS").Value)
                tmpXRH = CShort(.Fields("TIMA_XRHSH").Value)
                Get_Init_Timol_A = True
                .Close()
                rs = Nothing
            End If
        End With

    End Function

    ''' <summary>
    ''' Reads the TIMA row that matches all six keys exactly and copies eight value columns into the
    ''' ByRef outputs. Because year and month are equality filters, the keys must come from a row
    ''' that exists, normally after Get_Init_Timol_A. On no row it returns False and leaves every
    ''' output untouched.
    ''' </summary>
    Public Function Get_Timol_A(ByRef tmpEDRA As Short _
                                     , ByRef tmpXRH As Short _
                                     , ByRef tmpSKATYPOS As Short _
                                     , ByRef tmpTIMAKEFAL As Long _
                                     , ByRef tmpETOS As Short _
                                     , ByRef tmpMINAS As Short _
                                     , ByRef tmpTROTIM As String _
                                     , ByRef tmpKLIMAK As String _
                                     , ByRef tmpKEFBHMA As Decimal _
                                     , ByRef tmpASFBHMA As Decimal _
                                     , ByRef tmpPOSAPA As Decimal _
                                     , ByRef tmpORIOAPA As Decimal _
                                     , ByRef tmpKEFAPA As String _
                                     , ByRef tmpORIOASF As Decimal _
                                     ) As Boolean

        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM TIMA                 " &
                  "WHERE  TIMA_EDRA  = " & tmpEDRA & "      " &
                  "AND    TIMA_XRHSH = " & tmpXRH & "       " &
                  "AND    TIMA_TYPOS = " & tmpSKATYPOS & "  " &
                  "AND    TIMA_KEFAL = " & tmpTIMAKEFAL & " " &
                  "AND    TIMA_ETOS  = " & tmpETOS & "      " &
                  "AND    TIMA_MHNAS = " & tmpMINAS & "     " _
                 )
            If .EOF Then
                Get_Timol_A = False
                .Close()
            Else
                ' The three string columns are assigned without conversion, so a DBNull in them
                ' raises an exception. The decimal columns go through CDec, which also raises on
                ' DBNull.
                tmpTROTIM = .Fields("TIMA_TROTIM").Value
                tmpKLIMAK = .Fields("TIMA_KLIMAK").Value
                tmpKEFBHMA = CDec(.Fields("TIMA_KEFBHMA").Value)
                tmpASFBHMA = CDec(.Fields("TIMA_ASFBHMA").Value)
                tmpORIOASF = CDec(.Fields("TIMA_ORIOASF").Value)
                tmpPOSAPA = CDec(.Fields("TIMA_POSAPA").Value)
                tmpORIOAPA = CDec(.Fields("TIMA_ORIOAPA").Value)
                tmpKEFAPA = .Fields("TIMA_KEFAPA").Value
                Get_Timol_A = True
                .Close()
                rs = Nothing
            End If
        End With

    End Function

    ''' <summary>
    ''' Computes a tiered amount for item KAL_SEQ_NO into KATH_ASF. The capital tmpUSERKEFAL is
    ''' split over successive TIMB bands, each slice is multiplied by its band rate, and the sum is
    ''' divided by the capital divisor. Returns False when the header or bands are missing, or when
    ''' the capital exceeds the top band limit; in that last case KATH_ASF is set to 0. It reads and
    ''' overwrites the Public tmp fields.
    ''' </summary>
    Public Function Calculate_PosostaPoliklimakoumena(ByRef KAL_SEQ_NO As Short) As Boolean

        Dim tmpTIMBPOSOSTO() As Decimal
        Dim tmpTIMBKLIM() As Decimal

        Dim KalimmenoPoso As Decimal
        Dim RestPoso As Decimal
        Dim ENDIAS_DIAFORA As Decimal
        Dim TOTAL_DIAFORA As Decimal
        Dim TIMOLRESTPOSO As Decimal
        Dim KEFALAIO_RES As Decimal
        Dim APALLAGH As Decimal

        TOTAL_DIAFORA = 0
        ENDIAS_DIAFORA = 0
        APALLAGH = 0

        ' The literal 1 is passed for tmpTIMAKEFAL, so the header is always read with TIMA_KEFAL =
        ' 1. All other arguments are the module's Public fields, so Get_Timol_A overwrites them in
        ' place.
        If Get_Timol_A(tmpEDRA, tmpXRH, tmpSKATYPOS, 1, tmpETOS, tmpMINAS, _
                       tmpTROTIM, tmpKLIMAK, tmpKEFBHMA, tmpASFBHMA, tmpPOSAPA, _
                       tmpORIOAPA, tmpKEFAPA, tmpORIOASF) = False Then
            Return False
        End If

        ' Fills AUT_APALAG for this item and turns tmpPOSAPA into an amount. Its result does not
        ' feed the KATH_ASF computation below.
        Call Metavlhth_Apallagh(tmpTIMAKEFAL, tmpORIOAPA, tmpPOSAPA, KAL_SEQ_NO)

        ' A zero divisor is replaced by 1 so the rate division below never divides by zero; the
        ' slices are then used as whole amounts.
        If tmpKEFBHMA = 0 Then
            KalimmenoPoso = 1
        Else
            KalimmenoPoso = tmpKEFBHMA
        End If

        ' Unlike the header read, the bands are looked up with the module's tmpTIMAKEFAL, as set
        ' by Get_Init_Timol_A. The arrays come back ordered by ascending TIMB_KLIM.
        If Get_Timb_PosostaPolyKlimakoumena(tmpEDRA, tmpXRH, tmpSKATYPOS, tmpTIMAKEFAL, _
                             tmpMINAS, tmpETOS, tmpTIMBPOSOSTO, tmpTIMBKLIM) = False Then
            Return False
        End If

        ' RestPoso is the capital still to be placed into bands; ENDIAS_DIAFORA holds the previous
        ' band's upper limit, 0 before the first band.
        RestPoso = tmpUSERKEFAL

        ' Worked example: capital 25000, limits 10000, 30000 and 50000, rates 2, 1.5 and 1,
        ' divisor 1000. Band 0 takes 10000, adding 20 and leaving 15000. Band 1 is 20000 wide but
        ' only 15000 remains: 22.5 is added, the difference is -5000 and the loop exits. APALLAGH
        ' = 42.5 and KATH_ASF = 42.50.
        For J As Short = 0 To UBound(tmpTIMBKLIM)
            ' The width of band J is its limit minus the previous limit, so TIMB_KLIM values are
            ' cumulative upper bounds, not widths.
            TIMOLRESTPOSO = tmpTIMBKLIM(J) - ENDIAS_DIAFORA
            TOTAL_DIAFORA = RestPoso - TIMOLRESTPOSO

            ' When the remaining capital covers the whole band, the full width is charged;
            ' otherwise only what remains. A difference of exactly 0 charges the full band and
            ' then ends the loop.
            If TOTAL_DIAFORA >= 0 Then

                KEFALAIO_RES = TIMOLRESTPOSO

            Else

                KEFALAIO_RES = RestPoso

            End If

            ' Each slice is priced at its own band rate. Dividing by KalimmenoPoso expresses the
            ' rate per that many units of capital; e.g. 10000 × 2 / 1000 = 20.
            APALLAGH = APALLAGH + (KEFALAIO_RES * tmpTIMBPOSOSTO(J)) / KalimmenoPoso
            RestPoso = RestPoso - KEFALAIO_RES

            ' A difference of zero or less means the capital is used up, so later bands are
            ' skipped. Otherwise the current limit becomes the lower edge of the next band.
            If TOTAL_DIAFORA <= 0 Then
                Exit For
            Else
                ENDIAS_DIAFORA = tmpTIMBKLIM(J)
            End If

        Next

        ' A positive difference after the last band means capital remained beyond the highest
        ' TIMB_KLIM. The item gets 0 and the function reports failure.
        If TOTAL_DIAFORA > 0 Then

            KATH_ASF(KAL_SEQ_NO) = 0
            Return False

        Else

            ' The total is rounded to 2 decimals, then capped at tmpORIOASF when that cap is
            ' positive; e.g. 42.5 with a cap of 40 gives 40.
            KATH_ASF(KAL_SEQ_NO) = NUMERIC_FUNCTIONS.My_Rounding(APALLAGH, 2, True)
            If tmpORIOASF > 0 Then
                If KATH_ASF(KAL_SEQ_NO) > tmpORIOASF Then
                    KATH_ASF(KAL_SEQ_NO) = tmpORIOASF
                End If
            End If

            Return True

        End If

    End Function

    ''' <summary>
    ''' Loads every TIMB row for the six keys into two parallel arrays, rates in calTIMBPOSOSTO and
    ''' limits in tmpTIMBKLIM, with index 0 holding the lowest limit. When no row matches, both
    ''' arrays are set to Nothing and False is returned, so callers must check the result before
    ''' calling UBound.
    ''' </summary>
    Public Function Get_Timb_PosostaPolyKlimakoumena(ByRef tmpEDRA As Short, _
                          ByRef tmpXRH As Short, _
                          ByRef tmpSKATYPOS As Short, _
                          ByRef tmpTIMAKEFAL As Long, _
                          ByRef tmpMINAS As Short, _
                          ByRef tmpETOS As Short, _
                          ByRef calTIMBPOSOSTO() As Decimal, _
                          ByRef tmpTIMBKLIM() As Decimal) As Boolean

        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Every ORDER BY column except TIMB_KLIM is fixed by the WHERE clause, so the rows
            ' effectively come out by ascending TIMB_KLIM. The band loop in
            ' Calculate_PosostaPoliklimakoumena depends on that order.
            .Open("SELECT   * FROM TIMB                         WHERE  TIMB_EDRA   =   " & tmpEDRA & _
                  "       AND    TIMB_XRHSH  =   " & tmpXRH & _
                  "        AND    TIMB_TYPOS  =   " & tmpSKATYPOS & _
                  "   AND    TIMB_KEFAL  =   " & tmpTIMAKEFAL & _
                  "  AND    TIMB_ETOS   =   " & tmpETOS & _
                  "       AND    TIMB_MHNAS  =   " & tmpMINAS & _
                  "      ORDER BY TIMB_EDRA  ASC,  TIMB_XRHSH ASC,             TIMB_TYPOS ASC, TIMB_KEFAL  ASC,             TIMB_ETOS  ASC, TIMB_MHNAS  ASC,             TIMB_KLIM ASC                       " _
                   )
            If .EOF Then
                calTIMBPOSOSTO = Nothing
                tmpTIMBKLIM = Nothing
                Get_Timb_PosostaPolyKlimakoumena = False
                .Close()
            Else
                If Not .EOF Then
                    .MoveFirst()
                End If

                Do While Not .EOF
                    ' AbsolutePosition is 1-based on a client cursor, so each row grows both
                    ' arrays by one and fills the new last slot. Three rows give indices 0 to 2.
                    ' ReDim Preserve copies the arrays on every row.
                    ReDim Preserve calTIMBPOSOSTO(.AbsolutePosition - 1)
                    ReDim Preserve tmpTIMBKLIM(.AbsolutePosition - 1)
                    calTIMBPOSOSTO(.AbsolutePosition - 1) = .Fields("TIMB_POSO").Value
                    tmpTIMBKLIM(.AbsolutePosition - 1) = .Fields("TIMB_KLIM").Value
                    .MoveNext()
                Loop

                .Close()
                Get_Timb_PosostaPolyKlimakoumena = True
                rs = Nothing
            End If
        End With

    End Function

    ''' <summary>
    ''' Computes a per-unit amount for item KAL_SEQ_NO into KATH_ASF: capital divided by the
    ''' divisor, times a single rate. The rate is tmpASFBHMA when positive, otherwise the TIMB_POSO
    ''' of the first band at or above tmpTIMBKLIM. The header read, AUT_APALAG update and divisor
    ''' rule are the same as in Calculate_PosostaPoliklimakoumena.
    ''' </summary>
    Public Function Calculate_Poliklimakoumena(ByRef KAL_SEQ_NO As Short) As Boolean

        Dim tmpTIMBPOSO As Decimal
        Dim KalimmenoPoso As Decimal

        Dim Kali_Posa_Kal As Decimal
        Dim Timh_Monadas As Decimal

        If Get_Timol_A(tmpEDRA, tmpXRH, tmpSKATYPOS, 1, tmpETOS, tmpMINAS, _
                       tmpTROTIM, tmpKLIMAK, tmpKEFBHMA, tmpASFBHMA, tmpPOSAPA, _
                       tmpORIOAPA, tmpKEFAPA, tmpORIOASF) = False Then
            Return False
        End If
        Call Metavlhth_Apallagh(tmpTIMAKEFAL, tmpORIOAPA, tmpPOSAPA, KAL_SEQ_NO)

        If tmpKEFBHMA = 0 Then
            KalimmenoPoso = 1
        Else
            KalimmenoPoso = tmpKEFBHMA
        End If

        ' Number of capital units, rounded to 5 decimals; e.g. capital 25000 with divisor 1000
        ' gives 25, and with divisor 0 (treated as 1) gives 25000.
        Kali_Posa_Kal = NUMERIC_FUNCTIONS.My_Rounding(tmpUSERKEFAL / (KalimmenoPoso / 1), 5, True)

        ' A positive header rate overrides the band table entirely, so TIMB is only queried when
        ' tmpASFBHMA is 0 or negative.
        If tmpASFBHMA > 0 Then
            Timh_Monadas = tmpASFBHMA
        Else
            ' The band chosen is the lowest TIMB_KLIM not below the current tmpTIMBKLIM. If no
            ' band reaches that value, the function returns False and KATH_ASF for this item is
            ' not written.
            If Get_Timb_Poso_PolyKlimakoumena(tmpEDRA, tmpXRH, tmpSKATYPOS, _
                                              tmpTIMAKEFAL, tmpMINAS, tmpETOS, _
                                              tmpTIMBPOSO, tmpTIMBKLIM) = False Then
                Return False
            End If
            Timh_Monadas = tmpTIMBPOSO
        End If

        ' Example: 25 units at rate 3.2 give 80.00, then the positive-cap rule of tmpORIOASF
        ' applies as in the tiered calculation.
        KATH_ASF(KAL_SEQ_NO) = NUMERIC_FUNCTIONS.My_Rounding(Kali_Posa_Kal * Timh_Monadas, 2, True)
        If tmpORIOASF > 0 Then
            If KATH_ASF(KAL_SEQ_NO) > tmpORIOASF Then
                KATH_ASF(KAL_SEQ_NO) = tmpORIOASF
            End If
        End If
        Return True

    End Function

    ''' <summary>
    ''' Returns the rate of the lowest band whose TIMB_KLIM is at or above tmpTIMBKLIM. When no band
    ''' reaches that value, it falls back to the band with the smallest TIMB_KLIM. It returns False
    ''' only when the six keys match no TIMB row at all.
    ''' </summary>
    Public Function Get_Timb_Poso_MethodPolyKlimakoumena(ByRef tmpEDRA As Short, _
                          ByRef tmpXRH As Short, _
                          ByRef tmpSKATYPOS As Short, _
                          ByRef tmpTIMAKEFAL As Long, _
                          ByRef tmpMINAS As Short, _
                          ByRef tmpETOS As Short, _
                          ByRef calTIMBPOSO As Decimal, _
                          ByRef tmpTIMBKLIM As Decimal) As Boolean

        Dim rs As New ADODB.Recordset

        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM TIMB                     WHERE  TIMB_EDRA   =   " & tmpEDRA & _
                  "       AND    TIMB_XRHSH  =   " & tmpXRH & _
                  "        AND    TIMB_TYPOS  =   " & tmpSKATYPOS & _
                  "   AND    TIMB_KEFAL  =   " & tmpTIMAKEFAL & _
                  "  AND    TIMB_ETOS   =   " & tmpETOS & _
                  "       AND    TIMB_MHNAS  =   " & tmpMINAS & _
                  "      AND    TIMB_KLIM  >=   " & tmpTIMBKLIM & _
                  "   ORDER BY TIMB_EDRA  ASC,  TIMB_XRHSH ASC,             TIMB_TYPOS ASC, TIMB_KEFAL  ASC,             TIMB_ETOS  ASC, TIMB_MHNAS  ASC,             TIMB_KLIM ASC                       " _
                   )
            ' Fallback query without the limit filter, ordered by ascending TIMB_KLIM, so TOP 1 is
            ' the lowest band rather than the highest.
            If .EOF Then
                .Close()
                .Open("SELECT TOP 1 * FROM TIMB                    WHERE  TIMB_EDRA   =  " & tmpEDRA & _
                      "       AND    TIMB_XRHSH  =  " & tmpXRH & _
                      "        AND    TIMB_TYPOS  =  " & tmpSKATYPOS & _
                      "   AND    TIMB_KEFAL  =  " & tmpTIMAKEFAL & _
                      "  AND    TIMB_ETOS   =  " & tmpETOS & _
                      "       AND    TIMB_MHNAS  =  " & tmpMINAS & _
                      "      ORDER BY  TIMB_KLIM  ASC                    " _
                     )
            End If
            If .EOF Then
                calTIMBPOSO = 0
                Get_Timb_Poso_MethodPolyKlimakoumena = False
                .Close()
            Else
                calTIMBPOSO = .Fields("TIMB_POSO").Value
                .Close()
                Get_Timb_Poso_MethodPolyKlimakoumena = True
                rs = Nothing
            End If
        End With

    End Function

    ''' <summary>
    ''' Same band search as Get_Timb_Poso_MethodPolyKlimakoumena but without a fallback: a limit
    ''' above every band gives 0 and False. Calculate_Poliklimakoumena uses this version.
    ''' </summary>
    Public Function Get_Timb_Poso_PolyKlimakoumena(ByRef tmpEDRA As Short, _
                          ByRef tmpXRH As Short, _
                          ByRef tmpSKATYPOS As Short, _
                          ByRef tmpTIMAKEFAL As Long, _
                          ByRef tmpMINAS As Short, _
                          ByRef tmpETOS As Short, _
                          ByRef calTIMBPOSO As Decimal, _
                          ByRef tmpTIMBKLIM As Decimal) As Boolean

        Dim rs As New ADODB.Recordset

        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM TIMB                     WHERE  TIMB_EDRA   =   " & tmpEDRA & _
                  "       AND    TIMB_XRHSH  =   " & tmpXRH & _
                  "        AND    TIMB_TYPOS  =   " & tmpSKATYPOS & _
                  "   AND    TIMB_KEFAL  =   " & tmpTIMAKEFAL & _
                  "  AND    TIMB_ETOS   =   " & tmpETOS & _
                  "       AND    TIMB_MHNAS  =   " & tmpMINAS & _
                  "      AND    TIMB_KLIM  >=   " & tmpTIMBKLIM & _
                  "   ORDER BY TIMB_EDRA  ASC,  TIMB_XRHSH ASC,             TIMB_TYPOS ASC, TIMB_KEFAL  ASC,             TIMB_ETOS  ASC, TIMB_MHNAS  ASC,             TIMB_KLIM ASC                       " _
                   )
            If .EOF Then
                calTIMBPOSO = 0
                Get_Timb_Poso_PolyKlimakoumena = False
                .Close()
            Else
                calTIMBPOSO = .Fields("TIMB_POSO").Value
                .Close()
                Get_Timb_Poso_PolyKlimakoumena = True
                rs = Nothing
            End If
        End With

    End Function

    ''' <summary>
    ''' Returns the rate of the first band whose TIMB_KLIM is at or above a Long limit. Only
    ''' TIMB_KLIM is in the ORDER BY, which gives the same row as the longer ordering since the
    ''' other keys are fixed.
    ''' </summary>
    Public Function Get_Timb_Poso_Klimakwta(ByRef tmpEDRA As Short, _
                          ByRef tmpXRH As Short, _
                          ByRef tmpSKATYPOS As Short, _
                          ByRef tmpTIMAKEFAL As Long, _
                          ByRef tmpMINAS As Short, _
                          ByRef tmpETOS As Short, _
                          ByRef tmpTIMBKLIM As Long, _
                          ByRef calTIMBPOSO As Decimal) As Boolean

        Dim rs As New ADODB.Recordset

        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM TIMB                    WHERE  TIMB_EDRA   =  " & tmpEDRA & _
                  "       AND    TIMB_XRHSH  =  " & tmpXRH & _
                  "        AND    TIMB_TYPOS  =  " & tmpSKATYPOS & _
                  "   AND    TIMB_KEFAL  =  " & tmpTIMAKEFAL & _
                  "  AND    TIMB_ETOS   =  " & tmpETOS & _
                  "       AND    TIMB_MHNAS  =  " & tmpMINAS & _
                  "      AND    TIMB_KLIM  >=  " & tmpTIMBKLIM & _
                  "   ORDER BY  TIMB_KLIM  ASC                    " _
                 )
            If .EOF Then
                calTIMBPOSO = 0
                Get_Timb_Poso_Klimakwta = False
                .Close()
            Else
                calTIMBPOSO = .Fields("TIMB_POSO").Value
                .Close()
                Get_Timb_Poso_Klimakwta = True
                rs = Nothing
            End If
        End With

    End Function

    ''' <summary>
    ''' Like Get_Timb_Poso_Klimakwta but also returns the matched band's own TIMB_KLIM, so a caller
    ''' can step band by band, starting the next search just above that limit. Both outputs are 0 on
    ''' no match.
    ''' </summary>
    Public Function Get_Timb_Poso_Klimakoumena(ByRef tmpEDRA As Short, _
                                               ByRef tmpXRH As Short, _
                                               ByRef tmpSKATYPOS As Short, _
                                               ByRef tmpTIMAKEFAL As Long, _
                                               ByRef tmpMINAS As Short, _
                                               ByRef tmpETOS As Short, _
                                               ByRef tmpREADTIMBKLIM As Long, _
                                               ByRef calTIMBPOSO As Decimal, _
                                               ByRef tmpRETURNTIMBKLIM As Long) As Boolean

        Dim rs As New ADODB.Recordset

        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM TIMB                        WHERE  TIMB_EDRA   =  " & tmpEDRA & _
                  "           AND    TIMB_XRHSH  =  " & tmpXRH & _
                  "            AND    TIMB_TYPOS  =  " & tmpSKATYPOS & _
                  "       AND    TIMB_KEFAL  =  " & tmpTIMAKEFAL & _
                  "      AND    TIMB_ETOS   =  " & tmpETOS & _
                  "           AND    TIMB_MHNAS  =  " & tmpMINAS & _
                  "          AND    TIMB_KLIM  >=  " & tmpREADTIMBKLIM & _
                  "   ORDER BY  TIMB_KLIM  ASC                        " _
                 )
            If .EOF Then
                calTIMBPOSO = 0
                tmpRETURNTIMBKLIM = 0
                Get_Timb_Poso_Klimakoumena = False
                .Close()
            Else
                calTIMBPOSO = .Fields("TIMB_POSO").Value
                tmpRETURNTIMBKLIM = .Fields("TIMB_KLIM").Value
                .Close()
                Get_Timb_Poso_Klimakoumena = True
                rs = Nothing
            End If
        End With

    End Function

    ''' <summary>
    ''' Derives the AUT_APALAG amount for item KAL_INDEX from the module capital tmpUSERKEFAL. A
    ''' non-zero percentage becomes a whole-number amount, which is then raised to the minimum
    ''' tmpORIOAPA when that minimum is non-zero. Both rules write through the ByRef arguments, so
    ''' the module fields passed in are changed. It always returns True, and when both inputs are 0
    ''' AUT_APALAG is left as it was.
    ''' </summary>
    Public Function Metavlhth_Apallagh(ByRef tmpTIMAKEFAL As Long, _
                                       ByRef tmpORIOAPA As Decimal, _
                                       ByRef tmpPOSAPA As Decimal, _
                                       ByRef KAL_INDEX As Short) As Boolean

        '######## APALLAGH ########

        If tmpPOSAPA <> 0 Then
            ' Percentage of capital rounded to 0 decimals; e.g. capital 20000 at 2 gives 400. The
            ' percentage in tmpPOSAPA is replaced by this amount.
            tmpPOSAPA = My_Rounding(((tmpUSERKEFAL * tmpPOSAPA) / 100), 0, True)

            AUT_APALAG(KAL_INDEX) = tmpPOSAPA
        End If

        ' Applies a floor, not a cap: with the 400 above and a minimum of 500, both tmpPOSAPA and
        ' AUT_APALAG become 500. With a zero percentage, any non-zero minimum is applied directly.
        If tmpORIOAPA <> 0 Then
            If tmpPOSAPA < tmpORIOAPA Then
                tmpPOSAPA = tmpORIOAPA
                AUT_APALAG(KAL_INDEX) = tmpORIOAPA
            End If
        End If
        Return True

    End Function

    ''' <summary>
    ''' The presence of a BASXRHC row for the key and package means the package is excluded, so True
    ''' means not allowed and no row means allowed. The recordset is closed on both paths.
    ''' </summary>
    Public Function Paketo_Not_Allowed_InBasXrh(ByVal BASXRH As Short _
                                                , ByVal Paket_Code As Short _
                                                ) As Boolean
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM BASXRHC               " & _
                  "WHERE  BASXRHC_KEY   = " & BASXRH & "     " & _
                  "AND    BASXRHC_PAKET = " & Paket_Code & " ")
            If Not .EOF Then
                Paketo_Not_Allowed_InBasXrh = True
            Else
                Paketo_Not_Allowed_InBasXrh = False
            End If
            .Close()
        End With
        rs = Nothing
    End Function

    ''' <summary>
    ''' Same exclusion test against XRHSEISF for a single XRHSH key and package: a matching row
    ''' gives True.
    ''' </summary>
    Public Function Paketo_Not_Allowed_InXrh(ByVal XRH As Short _
                                             , ByVal Paket_Code As Short _
                                             ) As Boolean
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM XRHSEISF           " & _
                  "WHERE  XRHF_KEY   = " & XRH & _
                  " AND    XRHF_PAKET = " & Paket_Code & " ")
            If Not .EOF Then
                Paketo_Not_Allowed_InXrh = True
            Else
                Paketo_Not_Allowed_InXrh = False
            End If
            .Close()
        End With
        rs = Nothing
    End Function

    ''' <summary>
    ''' Exclusion test on XRHSEISC: True when the key and EKPTOS code pair is listed there.
    ''' </summary>
    Public Function Ekptos_Not_Allowed_InXrh(ByVal XRH As Short _
                                             , ByVal Ektpos_Code As Short _
                                             ) As Boolean
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM XRHSEISC             " & _
                  "WHERE  XRHC_KEY    = " & XRH & "         " & _
                  "AND    XRHC_EKPTOS = " & Ektpos_Code & " ")
            If Not .EOF Then
                Ekptos_Not_Allowed_InXrh = True
            Else
                Ekptos_Not_Allowed_InXrh = False
            End If
            .Close()
        End With
        rs = Nothing
    End Function

    ''' <summary>
    ''' Exclusion test on XRHSEISD: True when the key and DIARK code pair is listed there.
    ''' </summary>
    Public Function Diark_Not_Allowed_InXrh(ByVal XRH As Short _
                                            , ByVal Diark_Code As Short _
                                            ) As Boolean
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM XRHSEISD             " & _
                  "WHERE  XRHD_KEY     = " & XRH & "        " & _
                  "AND    XRHD_DIARK   = " & Diark_Code & " ")
            If Not .EOF Then
                Diark_Not_Allowed_InXrh = True
            Else
                Diark_Not_Allowed_InXrh = False
            End If
            .Close()
        End With
        rs = Nothing
    End Function

    ''' <summary>
    ''' Exclusion test on PAKETAD: True when the package and DIARK code pair is listed there.
    ''' </summary>
    Public Function Diark_Not_Allowed_InPaket(ByVal Paket As Short _
                                              , ByVal Diark_Code As Short _
                                              ) As Boolean
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PAKETAD              " & _
                  "WHERE  SPAD_PAKET   = " & Paket & " " & _
                  "AND    SPAD_DIARK   = " & Diark_Code & " ")
            If Not .EOF Then
                Diark_Not_Allowed_InPaket = True
            Else
                Diark_Not_Allowed_InPaket = False
            End If
            .Close()
        End With
        rs = Nothing
    End Function

    ''' <summary>
    ''' KalypsList is placed verbatim inside IN ( ), so it must be a comma-separated list of numeric
    ''' codes, such as "3,7,12". An empty list yields "IN ()", which SQL Server rejects, so Open
    ''' raises an error. True when any listed code is excluded for the key.
    ''' </summary>
    Public Function Kalyps_Not_Allowed_InXrh(ByVal XRH As Short _
                                             , ByVal KalypsList As String _
                                             ) As Boolean
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM XRHSEISE                 " & _
                  "WHERE  XRHE_KEY     = " & XRH & "            " & _
                  "AND    XRHE_KALYPSH IN (" & KalypsList & ")  ")
            If Not .EOF Then
                Kalyps_Not_Allowed_InXrh = True
            Else
                Kalyps_Not_Allowed_InXrh = False
            End If
            .Close()
        End With
        rs = Nothing
    End Function

    ''' <summary>
    ''' Returns the EKP_EPI_MONO_AYTOM column converted to Boolean for the branch and code pair, or
    ''' False when no row exists. A non-boolean value is converted by VB rules, so any non-zero
    ''' number gives True.
    ''' </summary>
    Public Function Ekptos_Is_Automati(ByVal Ektpos_Klados As Short _
                                       , ByVal Ektpos_Code As Short _
                                       ) As Boolean
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 EKP_EPI_MONO_AYTOM FROM EKPTOS_EPIVAR WHERE EKP_EPI_KLAD_KEY    = " & Ektpos_Klados & _
                  " AND   EKP_EPI_KEY         = " & Ektpos_Code & "   ")
            If Not .EOF Then
                Ekptos_Is_Automati = .Fields("EKP_EPI_MONO_AYTOM").Value
            Else
                Ekptos_Is_Automati = False
            End If
            .Close()
        End With
        rs = Nothing
    End Function

    ''' <summary>
    ''' Looks up the forced-discount row for agent, XRHSH key, EDRA, discount code and category. It
    ''' returns the HIDDEN column as the result and PERCENT as Ekptos_Perc. With no row, it returns
    ''' False and 0. A found row can still return False when HIDDEN is false, while Ekptos_Perc is
    ''' filled.
    ''' </summary>
    Public Function Find_Hidden_Ekp_From_Pracif(ByVal EkpKlados As Short _
                                               , ByVal EkpPraCif As Long _
                                               , ByVal EkpXRH As Short _
                                               , ByVal EkpEDRA As Short _
                                               , ByVal Ektpos_Code As Short _
                                               , ByRef Ekptos_Perc As Decimal) As Boolean
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM infopad_AGENT_DISCOUNT_FORCED     " & _
                  "WHERE  AGENT_ID                = " & EkpPraCif & "  " & _
                  "AND    DISCOUNT_USAGE          = " & EkpXRH & "  " & _
                  "AND    DISCOUNT_ESTABLISHMENT  = " & EkpEDRA & "  " & _
                  "AND    DISCOUNT_ID             = " & Ektpos_Code & "  " & _
                  "AND    CATEGORY                = " & EkpKlados & "  ")
            If Not .EOF Then
                Find_Hidden_Ekp_From_Pracif = .Fields("HIDDEN").Value
                Ekptos_Perc = CDec(.Fields("PERCENT").Value)
            Else
                Find_Hidden_Ekp_From_Pracif = False
                Ekptos_Perc = 0
            End If
            .Close()
        End With
        rs = Nothing
    End Function

    ''' <summary>
    ''' Same year and month fallback as Get_Init_Timol_A, applied to BONMAL for one BM_BATH level.
    ''' The latest month not after MHNAS in year ETOS is tried first, then the latest row of any
    ''' earlier year. POSOSTO is a Long, so a fractional BM_POSOSTO is rounded when assigned.
    ''' </summary>
    Public Function Find_BM_Pososto(ByRef ETOS As Short _
                                    , ByRef MHNAS As Short _
                                    , ByRef BM_BATH As Short _
                                    , ByRef POSOSTO As Long) As Boolean
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM BONMAL           WHERE BM_ETOS    = " & ETOS & _
                  "      AND   BM_MHNAS  <= " & MHNAS & _
                  "     AND   BM_BATH    = " & BM_BATH & "   ORDER BY BM_ETOS DESC, BM_MHNAS DESC ")
            ' The first query found nothing in the requested year, so earlier years are searched,
            ' newest first; the recordset must be closed before reopening.
            If .EOF Then
                .Close()
                .Open("SELECT TOP 1 * FROM BONMAL             WHERE    BM_ETOS    < " & ETOS & _
                      "     AND      BM_BATH    = " & BM_BATH & "  ORDER BY BM_ETOS DESC,BM_MHNAS DESC    ")
            End If
            If .EOF Then
                POSOSTO = 0
                Find_BM_Pososto = False
                .Close()
            Else
                POSOSTO = .Fields("BM_POSOSTO").Value
                Find_BM_Pososto = True
                .Close()
                rs = Nothing
            End If
        End With
    End Function

    ''' <summary>
    ''' True when KALYPS_EKPTOS links the item code to the discount key; existence only.
    ''' </summary>
    Public Function Ekpt_Applies_To_Kalyps(ByVal kal_code As Short _
                                           , ByVal ekpt_code As Short _
                                           ) As Boolean
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM KALYPS_EKPTOS      WHERE  SKA_KALYPS  = " & kal_code & _
                  "  AND    EKP_EPI_KEY = " & ekpt_code & " ")
            If .EOF Then
                Ekpt_Applies_To_Kalyps = False
                .Close()
            Else
                Ekpt_Applies_To_Kalyps = True
                .Close()
            End If
        End With
    End Function

    ''' <summary>
    ''' Same link test on KALYPS_EPIVAR for the EPIVAR key.
    ''' </summary>
    Public Function Epiv_Applies_To_Kalyps(ByVal kal_code As Short _
                                           , ByVal epiv_code As Short _
                                           ) As Boolean
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM KALYPS_EPIVAR      WHERE  SKA_KALYPS  = " & kal_code & _
                  "  AND    EKP_EPI_KEY = " & epiv_code & " ")
            If .EOF Then
                Epiv_Applies_To_Kalyps = False
                .Close()
            Else
                Epiv_Applies_To_Kalyps = True
                .Close()
            End If
        End With
    End Function

    ''' <summary>
    ''' Maps ErrorNumber to message text, appending or embedding SpecialMessage for the codes that
    ''' take it. What happens next depends on two things. An ArithAnaneotiriou of -9999999999 only
    ''' stores the text in strMASTEREDITMESSAGE. Otherwise EKDOSH_MODE and PROSTH_PRAXEΙS show a
    ''' dialog, and ANANEWSH_MODE writes a log line unless one of the listed exceptions applies. Any
    ''' other mode produces no output.
    ''' </summary>
    Public Sub Error_Routine(ByVal ErrorNumber As Integer, _
    ByVal Mode As DECODE_EKDOSH.AUT_ASFAL_MODE, _
    Optional ByVal SpecialMessage As String = "", _
    Optional ByVal ArithAnaneotiriou As Long = 0)

        Dim Error_Message As String
        ' Numbers with no Case leave Error_Message unassigned. Codes 91 and 117 pass
        ' SpecialMessage through unchanged, and the range 0 to 126 plus 999 is covered.
        Select Case ErrorNumber
            Case 0
                Error_Message = "ΑΝΥΠΑΡΚΤΗ ΧΡΗΣΗ"
            Case 1
                Error_Message = "ΜΗ ΕΓΚΥΡΗ ΗΜΕΡΟΜΗΝΙΑ ΕΝΑΡΞΗΣ ΑΣΦΑΛΙΣΗΣ"
            Case 2
                Error_Message = "Η ΗΜΕΡΟΜΗΝΙΑ ΕΝΑΡΞΗΣ ΑΣΦΑΛΙΣΗΣ ΕΙΝΑΙ ΜΙΚΡΟΤΕΡΗ ΤΗΣ ΣΗΜΕΡΙΝΗΣ ΗΜΕΡΟΜΗΝΙΑΣ"
            Case 3
                Error_Message = "ΑΝΥΠΑΡΚΤΗ ΒΑΘΜΙΔΑ BONUS/MALUS"
            Case 4
                Error_Message = "ΜΗ ΕΓΚΥΡΗ ΗΜΕΡΟΜΗΝΙΑ ΛΗΞΗΣ ΑΣΦΑΛΙΣΗΣ"
            Case 5
                Error_Message = "Η ΗΜΕΡΟΜΗΝΙΑ ΛΗΞΗΣ ΑΣΦΑΛΙΣΗΣ ΕΙΝΑΙ ΜΕΓΑΛΥΤΕΡΗ ΤΗΣ ΗΜΕΡΟΜΗΝΙΑΣ ΕΝΑΡΞΗΣ ΑΣΦΑΛΙΣΗΣ"
            Case 6
                Error_Message = "ΜΗ ΕΓΚΥΡΗ ΗΜΕΡΟΜΗΝΙΑ ΕΠΕΤΕΙΟΥ BONUS/MALUS"
            Case 7
                Error_Message = "ΜΗ ΕΓΚΥΡΗ ΗΜΕΡΟΜΗΝΙΑ ΕΚΔΟΣΗΣ ΑΔΕΙΑΣ ΟΔΗΓΗΣΗΣ"
            Case 8
                Error_Message = "Η ΗΜΕΡΟΜΗΝΙΑ ΕΚΔΟΣΗΣ ΑΔΕΙΑΣ ΟΔΗΓΗΣΗΣ ΕΙΝΑΙ ΜΕΓΑΛΥΤΕΡΗ ΤΗΣ ΣΗΜΕΡΙΝΗΣ ΗΜΕΡΟΜΗΝΙΑΣ"
            Case 9
                Error_Message = "Η ΗΜΕΡΟΜΗΝΙΑ ΕΚΔΟΣΗΣ ΑΔΕΙΑΣ ΟΔΗΓΗΣΗΣ ΕΙΝΑΙ ΜΙΚΡΟΤΕΡΗ ΤΗΣ ΗΜΕΡΟΜΗΝΙΑΣ ΓΕΝΝΗΣΗΣ"
            Case 10
                Error_Message = "ΛΑΘΟΣ ΣΧΕΣΗΣ ΗΜΕΡΟΜΗΝΙΩΝ ΑΔΕΙΑΣ ΟΔΗΓΗΣΗΣ - ΓΕΝΝΗΣΗΣ"
            Case 11
                Error_Message = "ΜΗ ΕΓΚΥΡΗ ΗΜΕΡΟΜΗΝΙΑ ΓΕΝΝΗΣΗΣ"
            Case 12
                Error_Message = "Ο ΟΔΗΓΟΣ ΠΡΕΠΕΙ ΝΑ ΕΙΝΑΙ ΜΕΓΑΛΥΤΕΡΟΣ ΤΩΝ 16 ΕΤΩΝ"
            Case 13
                Error_Message = "Η ΗΜΕΡΟΜΗΝΙΑ ΓΕΝΝΗΣΗΣ ΕΙΝΑΙ ΜΕΓΑΛΥΤΕΡΗ ΤΗΣ ΗΜΕΡΟΜΗΝΙΑΣ ΕΝΑΡΞΗΣ "
            Case 14
                Error_Message = "Η ΗΛΙΚΙΑ ΤΟΥ ΟΔΗΓΟΥ ΕΙΝΑΙ ΕΚΤΟΣ ΟΡΙΩΝ"
            Case 15
                Error_Message = "Η ΗΜΕΡΟΜΗΝΙΑ ΕΚΔΟΣΗΣ ΤΟΥ ΔΙΠΛΩΜΑΤΟΣ ΕΙΝΑΙ ΜΕΓΑΛΥΤΕΡΗ ΤΗΣ ΗΜΕΡΟΜΗΝΙΑ ΕΝΑΡΞΗΣ"
            Case 16
                Error_Message = "ΕΤΗ ΔΙΠΛΩΜΑΤΟΣ ΕΚΤΟΣ ΟΡΙΩΝ"
            Case 17
                Error_Message = "ΑΝΥΠΑΡΚΤΗ ΕΔΡΑ"
            Case 18
                Error_Message = "ΑΝΥΠΑΡΚΤΗ ΚΑΛΥΨΗ " & SpecialMessage
            Case 19
                Error_Message = "ΑΝΥΠΑΡΚΤO ΑΡΧΙΚΟ ΤΙΜΟΛΟΓΙΟ ΓΙΑ ΤΗΝ ΚΑΛΥΨΗ " & SpecialMessage
            Case 20
                Error_Message = "[02]-ΔΕΝ ΕΧΕΙ ΟΡΙΣΘΕΙ ΤΙΜΟΛΟΓΙΟ ΓΙΑ ΤΗΝ ΚΑΛΥΨΗ " & SpecialMessage
            Case 21
                Error_Message = "ΔΕΝ ΕΧΕTE ΚΑΤΑΧΩΡΗΣΕΙ ΤΟΥΣ ΙΠΠΟΥΣ ΤΟΥ ΟΧΗΜΑΤΟΣ"
            Case 22
                Error_Message = "ΔΕΝ ΕΧΕTE ΚΑΤΑΧΩΡΗΣΕΙ ΤΑ ΚΥΒΙΚΑ ΤΟΥ ΟΧΗΜΑΤΟΣ"
            Case 23
                Error_Message = "ΔΕΝ ΕΧΕTE ΚΑΤΑΧΩΡΗΣΕΙ ΤΟΝ ΑΡΙΘΜΟ ΘΕΣΕΩΝ ΤΟΥ ΟΧΗΜΑΤΟΣ"
            Case 24
                Error_Message = "ΜΗ ΕΓΚΥΡΟ ΠΡΩΤΟ ΕΤΟΣ ΚΥΚΛΟΦΟΡΙΑΣ ΤΟΥ ΟΧΗΜΑΤΟΣ"
            Case 25
                Error_Message = "[03]-ΔΕΝ ΕΧΕΙ ΟΡΙΣΘΕΙ ΤΙΜΟΛΟΓΙΟ ΓΙΑ ΤΗΝ ΚΑΛΥΨΗ " & SpecialMessage
            Case 26
                Error_Message = "[04]-ΔΕΝ ΕΧΕΙ ΟΡΙΣΘΕΙ ΤΙΜΟΛΟΓΙΟ ΓΙΑ ΤΗΝ ΚΑΛΥΨΗ " & SpecialMessage
            Case 27
                Error_Message = "[05]-ERROR PARAGRAPH KLIMAKOYMENA!-ΚΑΛΥΨΗ : " & SpecialMessage
            Case 28
                Error_Message = "[06]-ΔΕΝ ΕΧΕΙ ΟΡΙΣΘΕΙ ΤΙΜΟΛΟΓΙΟ ΓΙΑ ΤΗΝ ΚΑΛΥΨΗ " & SpecialMessage
            Case 29
                Error_Message = "[07]-ΔΕΝ ΕΧΕΙ ΟΡΙΣΘΕΙ ΤΙΜΟΛΟΓΙΟ ΓΙΑ ΤΗΝ ΚΑΛΥΨΗ " & SpecialMessage
            Case 30
                Error_Message = "[06a]-ΔΕΝ ΕΧΕΙ ΟΡΙΣΘΕΙ ΤΙΜΟΛΟΓΙΟ ΓΙΑ ΤΗΝ ΚΑΛΥΨΗ " & SpecialMessage
            Case 31
                Error_Message = "ΑΝΥΠΑΡΚΤΗ ΕΠΙΒΑΡΥΝΣΗ : " & SpecialMessage
            Case 32
                Error_Message = "ΥΠΟΧΡΕΩΤΙΚΗ ΗΜ.ΛΗΞΗΣ ΓΙΑ ΤΗΝ ΕΠΙΒΑΡΥΝΣΗ : " & SpecialMessage
            Case 33
                Error_Message = "ΑΝΥΠΑΡΚΤΗ ΕΚΠΤΩΣΗ : " & SpecialMessage
            Case 34
                Error_Message = "ΥΠΟΧΡΕΩΤΙΚΗ ΗΜ.ΛΗΞΗΣ ΓΙΑ ΤΗΝ ΕΚΠΤΩΣΗ : " & SpecialMessage
            Case 35
                Error_Message = "ΜΗ ΕΠΙΤΡΕΠΟΜΕΝΟ ΠΑΚΕΤΟ ΓΙΑ :" & SpecialMessage
            Case 36
                Error_Message = "ΤΟ BONUS/MALUS ΕΙΝΑΙ ΜΕΓΑΛΥΤΕΡΟ ΑΠΟ ΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ BONUS/MALUS ΤΟΥ ΠΑΚΕΤΟΥ : " & SpecialMessage
            Case 37
                Error_Message = "ΕΧΟΥΝ ΣΥΜΠΕΡΙΛΗΦΘΕΙ ΚΑΛΥΨΕΙΣ ΠΟΥ ΑΝΟΙΚΟΥΝ ΣΤΗΝ ΙΔΙΑ ΟΜΑΔΑ!"
            Case 38
                Error_Message = "ΛΑΘΟΣ ΤΡΟΠΟΣ ΠΛΗΡΩΜΗΣ "
            Case 39
                Error_Message = "ΛΑΘΟΣ ΑΡΙΘΜΟΣ ΔΟΣΗΣ "
            Case 40
                Error_Message = "ΛΑΘΟΣ ΠΛΗΘΟΣ ΔΟΣΕΩΝ "
            Case 41
                Error_Message = "ΑΝΥΠΑΡΚΤΟΣ ΠΕΛΑΤΗΣ "
            Case 42
                Error_Message = "ΑΝΥΠΑΡΚΤΟΣ ΠΡΑΚΤΟΡΑΣ "
            Case 43
                Error_Message = "ΔΕΝ ΕΧΟΥΝ ΟΡΙΣΘΕΙ ΠΡΟΜΗΘΕΙΕΣ ΓΙΑ ΤΟΝ ΠΡΑΚΤΟΡΑ "
            Case 44
                Error_Message = "ΔΕΝ ΕΧΟΥΝ ΟΡΙΣΘΕΙ ΠΡΟΜΗΘΕΙΕΣ ΓΙΑ ΤΟΝ ΥΠΕΡΠΡΑΚΤΟΡΑ "
            Case 45
                Error_Message = "Ο ΠΡΑΚΤΟΡΑΣ ΔΕΝ ΕΚΔΙΔΕΙ ΣΕ ΑΥΤΟΝ ΤΟΝ ΚΛΑΔΟ "
            Case 46
                Error_Message = "ΛΑΘΟΣ ΕΠΙΛΟΓΗ ΠΡΑΚΤΟΡΑ "
            Case 47
                Error_Message = "ΛΑΘΟΣ ΣΧΕΣΗΣ ΠΕΛΑΤΗ-ΠΡΑΚΤΟΡΑ "
            Case 48
                Error_Message = "ΤΟ ΔΙΚΑΙΩΜΑ ΤΟΥ ΠΡΑΚΤΟΡΑ ΕΙΝΑΙ ΜΕΓΑΛΥΤΕΡΟ ΤΟΥ ΜΕΓΙΣΤΟΥ ΔΙΚΑΙΩΜΑΤΟΣ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΜΕΓΙΣΤΟ) "
            Case 49
                Error_Message = "ΤΟ ΔΙΚΑΙΩΜΑ ΤΟΥ ΠΡΑΚΤΟΡΑ ΕΙΝΑΙ ΜΙΚΡΟΤΕΡΟ ΤΟΥ ΒΑΣΙΚΟΥ ΔΙΚΑΙΩΜΑΤΟΣ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΒΑΣΙΚΟ) "
            Case 50
                Error_Message = "ΑΝΥΠΑΡΚΤΟΣ ΣΥΝΕΡΓΑΤΗΣ "
            Case 51
                Error_Message = "ΛΑΘΟΣ ΣΥΝΕΡΓΑΤΗΣ "

            Case 52
                Error_Message = "ΥΠΟΧΡΕΩΤΙΚΟΣ ΚΩΔΙΚΟΣ ΣΥΝΕΡΓΑΤΗ "

            Case 53
                Error_Message = "Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ "

            Case 54
                Error_Message = "Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΙΚΡΟΤΕΡΟ ΚΕΦΑΛΑΙΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΕΛΑΧΙΣΤΟ)"

            Case 55
                Error_Message = "Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΕΓΑΛΥΤΕΡΟ ΚΕΦΑΛΑΙΟ ΑΠΟ ΤΟ ΜΕΓΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΜΕΓΙΣΤΟ) "

            Case 56
                Error_Message = "Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΙΚΡΟΤΕΡΗ ΑΠΑΛΛΑΓΗ ΑΠΟ ΤΗΝ ΕΛΑΧΙΣΤΗ ΕΠΙΤΡΕΠΟΜΕΝΗ (ΕΦΑΡΜΟΣΘΗΚΕ Η ΕΛΑΧΙΣΤΗ)"

            Case 57
                Error_Message = "Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΕΓΑΛΥΤΕΡΗ ΑΠΑΛΛΑΓΗ ΑΠΟ ΤΗ ΜΕΓΙΣΤΗ ΕΠΙΤΡΕΠΟΜΕΝΗ  (ΕΦΑΡΜΟΣΘΗΚΕ Η ΜΕΓΙΣΤΗ) "

            Case 58
                Error_Message = "Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΙΚΡΟΤΕΡΟ ΑΣΦΑΛΙΣΤΡΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΕΛΑΧΙΣΤΟ)"

            Case 59
                Error_Message = "Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΕΓΑΛΥΤΕΡΟ ΑΣΦΑΛΙΣΤΡΟ ΑΠΟ ΤΟ ΜΕΓΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΜΕΓΙΣΤΟ) "

            Case 60
                Error_Message = "Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΙΚΡΟΤΕΡΗ ΕΚΠΤΩΣΗ ΑΠΟ ΤΗΝ ΕΛΑΧΙΣΤΗ ΕΠΙΤΡΕΠΟΜΕΝΗ (ΕΦΑΡΜΟΣΘΗΚΕ Η ΕΛΑΧΙΣΤΗ)"

            Case 61
                Error_Message = "Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΕΓΑΛΥΤΕΡΗ ΕΚΠΤΩΣΗ ΑΠΟ ΤΗ ΜΕΓΙΣΤΗ ΕΠΙΤΡΕΠΟΜΕΝΗ  (ΕΦΑΡΜΟΣΘΗΚΕ Η ΜΕΓΙΣΤΗ) "

            Case 62
                Error_Message = "Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΙΚΡΟΤΕΡΗ ΕΠΙΒΑΡΥΝΣΗ ΑΠΟ ΤΗΝ ΕΛΑΧΙΣΤΗ ΕΠΙΤΡΕΠΟΜΕΝΗ (ΕΦΑΡΜΟΣΘΗΚΕ Η ΕΛΑΧΙΣΤΗ)"

            Case 63
                Error_Message = "Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΕΓΑΛΥΤΕΡΗ ΕΠΙΒΑΡΥΝΣΗ ΑΠΟ ΤΗ ΜΕΓΙΣΤΗ ΕΠΙΤΡΕΠΟΜΕΝΗ  (ΕΦΑΡΜΟΣΘΗΚΕ Η ΜΕΓΙΣΤΗ) "

            Case 64
                Error_Message = "ΔΕΝ ΕΧΕΤΑΙ ΣΥΜΠΕΡΙΛΑΒΕΙ ΤΙΣ ΥΠΟΧΡΕΩΤΙΚΕΣ ΚΑΛΥΨΕΙΣ ΓΙΑ ΤΗ ΧΡΗΣΗ "

            Case 65
                Error_Message = "Η ΕΚΠΤΩΣΗ " & SpecialMessage & " ΕΙΧΕ ΜΙΚΡΟΤΕΡΟ ΠΟΣΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΕΛΑΧΙΣΤΟ) "

            Case 66
                Error_Message = "Η ΕΚΠΤΩΣΗ " & SpecialMessage & " ΕΙΧΕ ΜΕΓΑΛΥΤΕΡΟ ΠΟΣΟ ΑΠΟ ΤΟ ΜΕΓΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΜΕΓΙΣΤΟ) "

            Case 67
                Error_Message = "Η ΕΚΠΤΩΣΗ " & SpecialMessage & " ΕΙΧΕ ΜΙΚΡΟΤΕΡΟ ΠΟΣΟΣΤΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΕΛΑΧΙΣΤΟ) "

            Case 68
                Error_Message = "Η ΕΚΠΤΩΣΗ " & SpecialMessage & " ΕΙΧΕ ΜΕΓΑΛΥΤΕΡΟ ΠΟΣΟΣΤΟ ΑΠΟ ΤΟ ΜΕΓΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΜΕΓΙΣΤΟ) "

            Case 69
                Error_Message = "Η ΕΠΙΒΑΡΥΝΣΗ " & SpecialMessage & " ΕΙΧΕ ΜΙΚΡΟΤΕΡΟ ΠΟΣΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΕΛΑΧΙΣΤΟ) "

            Case 70
                Error_Message = "Η ΕΠΙΒΑΡΥΝΣΗ " & SpecialMessage & " ΕΙΧΕ ΜΕΓΑΛΥΤΕΡΟ ΠΟΣΟ ΑΠΟ ΤΟ ΜΕΓΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΜΕΓΙΣΤΟ) "

            Case 71
                Error_Message = "Η ΕΠΙΒΑΡΥΝΣΗ " & SpecialMessage & " ΕΙΧΕ ΜΙΚΡΟΤΕΡΟ ΠΟΣΟΣΤΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΕΛΑΧΙΣΤΟ) "

            Case 72
                Error_Message = "Η ΕΠΙΒΑΡΥΝΣΗ " & SpecialMessage & " ΕΙΧΕ ΜΕΓΑΛΥΤΕΡΟ ΠΟΣΟΣΤΟ ΑΠΟ ΤΟ ΜΕΓΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΜΕΓΙΣΤΟ) "

            Case 73
                Error_Message = "ΑΝΥΠΑΡΚΤΕΣ ΚΑΛΥΨΕΙΣ ΓΙΑ ΤΟ ΑΣΦΑΛΙΣΤΗΡΙΟ " & SpecialMessage & " (MASTER) "

            Case 74
                Error_Message = "ΤΟ ΕΤΟΣ ΤΟΥ ΟΧΗΜΑΤΟΣ ΕΙΝΑΙ ΥΠΟΧΡΕΩΤΙΚΟ ΓΙΑ ΤΗΝ ΚΑΛΥΨΗ : " & SpecialMessage

            Case 75
                Error_Message = " Ο ΚΛΑΔΟΣ ΕΚΔΙΔΕΙ ΧΩΡΙΣ ΜΕΤΑΒΛΗΤΟ ΔΙΚΑΙΩΜΑ (ΕΦΑΡΜΟΣΘΗΚΕ ΜΗΔΕΝΙΚΟ ΔΙΚΑΙΩΜΑ) "

            Case 76
                Error_Message = "Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΙΚΡΟΤΕΡΟ ΚΕΦΑΛΑΙΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΔΕΝ ΕΓΙΝΕ ΑΛΛΑΓΗ)"

            Case 77
                Error_Message = "Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΕΓΑΛΥΤΕΡΟ ΚΕΦΑΛΑΙΟ ΑΠΟ ΤΟ ΜΕΓΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΔΕΝ ΕΓΙΝΕ ΑΛΛΑΓΗ) "

            Case 78
                Error_Message = "Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΙΚΡΟΤΕΡΗ ΑΠΑΛΛΑΓΗ ΑΠΟ ΤΗΝ ΕΛΑΧΙΣΤΗ ΕΠΙΤΡΕΠΟΜΕΝΗ (ΔΕΝ ΕΓΙΝΕ ΑΛΛΑΓΗ)"

            Case 79
                Error_Message = "Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΕΓΑΛΥΤΕΡΗ ΑΠΑΛΛΑΓΗ ΑΠΟ ΤΗ ΜΕΓΙΣΤΗ ΕΠΙΤΡΕΠΟΜΕΝΗ  (ΔΕΝ ΕΓΙΝΕ ΑΛΛΑΓΗ) "

            Case 80
                Error_Message = "Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΙΚΡΟΤΕΡΟ ΑΣΦΑΛΙΣΤΡΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΔΕΝ ΕΓΙΝΕ ΑΛΛΑΓΗ)"

            Case 81
                Error_Message = "Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΕΓΑΛΥΤΕΡΟ ΑΣΦΑΛΙΣΤΡΟ ΑΠΟ ΤΟ ΜΕΓΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΔΕΝ ΕΓΙΝΕ ΑΛΛΑΓΗ) "

            Case 82
                Error_Message = "Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΙΚΡΟΤΕΡΗ ΕΚΠΤΩΣΗ ΑΠΟ ΤΗΝ ΕΛΑΧΙΣΤΗ ΕΠΙΤΡΕΠΟΜΕΝΗ (ΔΕΝ ΕΓΙΝΕ ΑΛΛΑΓΗ)"

            Case 83
                Error_Message = "Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΕΓΑΛΥΤΕΡΗ ΕΚΠΤΩΣΗ ΑΠΟ ΤΗ ΜΕΓΙΣΤΗ ΕΠΙΤΡΕΠΟΜΕΝΗ  (ΔΕΝ ΕΓΙΝΕ ΑΛΛΑΓΗ) "

            Case 84
                Error_Message = "Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΙΚΡΟΤΕΡΗ ΕΠΙΒΑΡΥΝΣΗ ΑΠΟ ΤΗΝ ΕΛΑΧΙΣΤΗ ΕΠΙΤΡΕΠΟΜΕΝΗ (ΔΕΝ ΕΓΙΝΕ ΑΛΛΑΓΗ)"

            Case 85
                Error_Message = "Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΕΓΑΛΥΤΕΡΗ ΕΠΙΒΑΡΥΝΣΗ ΑΠΟ ΤΗ ΜΕΓΙΣΤΗ ΕΠΙΤΡΕΠΟΜΕΝΗ  (ΔΕΝ ΕΓΙΝΕ ΑΛΛΑΓΗ) "

            Case 86
                Error_Message = "ΝΑ ΓΙΝΕΙ ΕΛΕΓΧΟΣ ΤΟΥ ΑΣΦΑΛΙΣΤΗΡΙΟΥ (ΖΗΤΗΘΗΚΕ ΑΠΟ ΤΟΝ ΧΡΗΣΤΗ) "

            Case 87
                Error_Message = "[08]-ΔΕΝ ΕΧΕΙ ΟΡΙΣΘΕΙ ΤΙΜΟΛΟΓΙΟ ΓΙΑ ΤΗΝ ΚΑΛΥΨΗ " & SpecialMessage

            Case 88
                Error_Message = "Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕINAI ΑΔΡΑΝΗΣ ΚΑΙ ΑΝΟΙΚΕΙ ΣΕ ΠΑΚΕΤΟ (ΑΦΑΙΡΕΘΗΚΕ) "

            Case 89
                Error_Message = "Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕINAI ΑΔΡΑΝΗΣ (ΑΦΑΙΡΕΘΗΚΕ) "

            Case 90
                Error_Message = "ΤΟ ΠΑΚΕΤΟ " & SpecialMessage & " ΕINAI ΑΔΡΑΝΕΣ (ΑΦΑΙΡΕΘΗΚΕ) "

            Case 91
                Error_Message = SpecialMessage

            Case 92
                Error_Message = "ΠΙΘΑΝΕΣ ΑΝΥΠΑΡΚΤΕΣ ΚΑΛΥΨΕΙΣ " & SpecialMessage

            Case 93
                Error_Message = "ΑΠΟΠΕΙΡΑ ΕΙΣΑΓΩΓΗΣ ΔΙΠΛΩΝ ΚΑΛΥΨΕΩΝ " & SpecialMessage

            Case 94
                Error_Message = "ΤΡΟΠ.ΠΛΗΡΩΜΗΣ ΑΣΦΑΛΙΣΤΗΡΙΟΥ = 88 (ΔΕΝ ΕΓΙΝΕ ΜΕΙΩΣΗ ΚΕΦΑΛΑΙΟΥ) " & SpecialMessage

            Case 95
                Error_Message = "ΜΕΤΑ ΑΠΟ ΜΕΙΩΣΗ ΚΕΦΑΛΑΙΟΥ Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΗΔΕΝΙΚΟ ΚΕΦΑΛΑΙΟ "

            Case 96
                Error_Message = "ΜΕΤΑ ΑΠΟ ΜΕΙΩΣΗ ΚΕΦΑΛΑΙΟΥ Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΙΚΡΟΤΕΡΟ ΚΕΦΑΛΑΙΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΕΛΑΧΙΣΤΟ)"

            Case 97
                Error_Message = "ΜΕΤΑ ΑΠΟ ΜΕΙΩΣΗ ΚΕΦΑΛΑΙΟΥ Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΕΓΑΛΥΤΕΡΟ ΚΕΦΑΛΑΙΟ ΑΠΟ ΤΟ ΜΕΓΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΕΦΑΡΜΟΣΘΗΚΕ ΤΟ ΜΕΓΙΣΤΟ) "

            Case 98
                Error_Message = "ΜΕΤΑ ΑΠΟ ΜΕΙΩΣΗ ΚΕΦΑΛΑΙΟΥ Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΙΚΡΟΤΕΡΟ ΚΕΦΑΛΑΙΟ ΑΠΟ ΤΟ ΕΛΑΧΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΔΕΝ ΕΓΙΝΕ ΑΛΛΑΓΗ)"

            Case 99
                Error_Message = "ΜΕΤΑ ΑΠΟ ΜΕΙΩΣΗ ΚΕΦΑΛΑΙΟΥ Η ΚΑΛΥΨΗ " & SpecialMessage & " ΕΧΕΙ ΜΕΓΑΛΥΤΕΡΟ ΚΕΦΑΛΑΙΟ ΑΠΟ ΤΟ ΜΕΓΙΣΤΟ ΕΠΙΤΡΕΠΟΜΕΝΟ (ΔΕΝ ΕΓΙΝΕ ΑΛΛΑΓΗ) "

            Case 100
                Error_Message = "O ΠΡΑΚΤΟΡΑΣ ΕΙΝΑΙ ΑΔΡΑΝΗΣ "

            Case 101
                Error_Message = "O ΠΡΑΚΤΟΡΑΣ ΕΙΝΑΙ ΚΑΤΑΓΓΕΛΟΜΕΝΟΣ"

            Case 102
                Error_Message = "Η ΣΥΝΕΡΓΑΣΙΑ ΜΕ ΤΟΝ ΠΡΑΚΤΟΡΑ ΕΧΕΙ ΔΙΑΚΟΠΕΙ"

            Case 103
                Error_Message = "ΕΔΡΑ " & SpecialMessage

            Case 104
                Error_Message = "ΧΡΗΣΗ " & SpecialMessage

            Case 105
                Error_Message = "ΕΝΔΕΙΞΗ ΟΧΙ ΜΕΙΩΣΗΣ ΚΕΦΑΛΑΙΟΥ ΑΠΟ MASTER (ΔΕΝ ΕΓΙΝΕ ΜΕΙΩΣΗ ΚΕΦΑΛΑΙΟΥ) " & SpecialMessage

            Case 106
                Error_Message = "ΔΕΝ ΕΧΕTE ΚΑΤΑΧΩΡΗΣΕΙ ΤΟ BONUS/MALUS ΤΟΥ ΟΧΗΜΑΤΟΣ"

            Case 107
                Error_Message = "ΤΟ ΚΕΦΑΛΑΙΟ ΕΙΝΑΙ ΠΑΝΩ ΑΠΟ " & SpecialMessage

            Case 108
                Error_Message = "ΤΟ ΚΕΦΑΛΑΙΟ ΕΙΝΑΙ ΚΑΤΩ ΑΠΟ " & SpecialMessage

            Case 109
                Error_Message = "ΤΡΟΠΟΣ ΠΛΗΡΩΜΗΣ " & SpecialMessage

            Case 110
                Error_Message = "ΤΑ ΕΤΗ ΟΧΗΜΑΤΟΣ ΕΙΝΑΙ ΠΑΝΩ ΑΠΟ " & SpecialMessage

            Case 111
                Error_Message = "ΔΕΝ ΒΡΕΘΗΚΕ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΚΑΛΥΨΗ ΑΝΑΝΕΩΣΗΣ ΠΡΑΚΤΟΡΑ " & SpecialMessage

            Case 112
                Error_Message = "ΔΕΝ ΒΡΕΘΗΚΕ ΚΕΦΑΛΑΙΟ ΓΙΑ ΤΗΝ ΥΠΟΧΡΕΩΤΙΚΗ ΚΑΛΥΨΗ " & SpecialMessage

            Case 113
                Error_Message = "ΚΩΔΙΚΟΣ ΚΑΛΥΨΗΣ " & SpecialMessage

            Case 114
                Error_Message = "ΔΕΝ ΒΡΕΘΗΚΕ ΑΝΤΙΣΤΟΙΧΙΑ ΕΔΡΑΣ - ΠΑΡΕΜΕΙΝΕ Η " & SpecialMessage

            Case 115
                Error_Message = "ΑΝΟΙΧΘΗΚΕ ΝΕΟΣ ΠΕΛΑΤΗΣ : " & SpecialMessage

            Case 116
                Error_Message = "ΔΕΝ ΒΡΕΘΗΚΕ ΤΟ GROUP ID " & SpecialMessage

            Case 117
                Error_Message = SpecialMessage

            Case 118
                Error_Message = "ΑΡΙΘ.ΚΥΚΛ ΣΕ BLACK LIST ΓΙΑ ΤΟ ΑΣΦΑΛΙΣΤΗΡΙΟ " & SpecialMessage & " (MASTER) "

            Case 119
                Error_Message = "Η ΕΚΠΤΩΣΗ " & SpecialMessage & "ΔΕΝ ΕΠΙΤΡΕΠΕΤΑΙ ΣΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΧΡΗΣΗ "
            Case 120
                Error_Message = "Η ΔΙΑΡΚΕΙΑ " & SpecialMessage & "ΔΕΝ ΕΠΙΤΡΕΠΕΤΑΙ ΣΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΧΡΗΣΗ "

            Case 121
                Error_Message = "ΜΗ ΕΠΙΤΡΕΠΟΜΕΝΕΣ ΚΑΛΥΨΕΙΣ " & SpecialMessage & " ΣΤΗΝ ΣΥΓΚΕΚΡΙΜΕΝΗ ΧΡΗΣΗ "

            Case 122
                Error_Message = "ΤΟ ΑΝΑΝΕΩΤΗΡΙΟ ΕΧΕΙ ΜΗΔΕΝΙΚΑ ΑΣΦΑΛΙΣΤΡΑ "

            Case 123
                Error_Message = "ΤΑ ΕΤΗ ΟΧΗΜΑΤΟΣ ΕΙΝΑΙ ΜΕΓΑΛΥΤΕΡΑ ΑΠΟ ΤΟ ΕΠΙΤΡΕΠΟΜΕΝΑ ΕΤΗ ΤΟΥ ΠΑΚΕΤΟΥ: " & SpecialMessage

            Case 124
                Error_Message = "Η ΔΙΑΡΚΕΙΑ " & SpecialMessage & "ΔΕΝ ΕΠΙΤΡΕΠΕΤΑΙ ΣΤΟ ΣΥΓΚΕΚΡΙΜΕΝΟ ΠΑΚΕΤΟ "

            Case 125
                Error_Message = "Ο ΑΦΜ ΤΟΥ ΠΕΛΑΤΗ ΕΙΝΑΙ ΚΑΤΑΧΩΡΗΜΕΝΟΣ ΣΤΗΝ BLACK LIST "

            Case 126
                Error_Message = "Ο ΑΦΜ ΤΟΥ ΠΡΑΚΤΟΡΑ ΕΙΝΑΙ ΚΑΤΑΧΩΡΗΜΕΝΟΣ ΣΤΗΝ BLACK LIST "

            Case 999
                Error_Message = "ΔΕΝ ΒΡΕΘΗΚΕ ΤΙΜΟΛΟΓΙΟ [JOKER] " & SpecialMessage

        End Select
        ' This check runs before any mode test, so with this value no dialog is shown and nothing
        ' is logged, whatever the mode.
        If ArithAnaneotiriou = -9999999999 Then
            strMASTEREDITMESSAGE = Error_Message
            Exit Sub
        End If
        ' The interactive modes only show a dialog and return; they never write to the log file.
        If Mode = DECODE_EKDOSH.AUT_ASFAL_MODE.EKDOSH_MODE Then
            MessageBox.Show(Error_Message, "ΕΚΔΟΣΗ ΑΣΦΑΛΙΣΤΗΡΙΩΝ ΑΥΤΟΚΙΝΗΤΩΝ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        If Mode = DECODE_EKDOSH.AUT_ASFAL_MODE.PROSTH_PRAXEΙS Then
            MessageBox.Show(Error_Message, "ΠΡΟΣΘΕΤΕΣ ΠΡΑΞΕΙΣ ΑΣΦΑΛΙΣΤΗΡΙΩΝ ΑΥΤΟΚΙΝΗΤΩΝ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        ' In ANANEWSH_MODE the message is logged, with ArithAnaneotiriou written as the prefix of
        ' the line.
        If Mode = DECODE_EKDOSH.AUT_ASFAL_MODE.ANANEWSH_MODE Then


            ' When PROT_COMMON.My_ASFYSAE equals 1029, some codes are dropped without logging: 24
            ' and 52 always, 54 for certain leading numbers, and 65 to 68 when SpecialMessage is
            ' 8.
            If PROT_COMMON.My_ASFYSAE = 1029 Then
                If ErrorNumber = 24 Then
                    Exit Sub
                End If

                If ErrorNumber = 52 Then
                    Exit Sub
                End If

                If ErrorNumber = 54 Then
                    Try

                        ' Takes the text before the first "-" as a number. Example: "10-XYZ"
                        ' yields 10 and "50-XYZ" yields 50, and either exits without logging. A
                        ' different number falls through to the log. With no hyphen, InStr returns
                        ' 0, the Mid length becomes -1 and ArgumentException is raised.
                        If CDec(Trim(Mid(SpecialMessage, 1, InStr(SpecialMessage.Trim, "-", CompareMethod.Text) - 1))) = 10 Then
                            Exit Sub
                        End If

                        If CDec(Trim(Mid(SpecialMessage, 1, InStr(SpecialMessage.Trim, "-", CompareMethod.Text) - 1))) = 50 Then
                            Exit Sub
                        End If
                    Catch
                        ' A parse failure is logged: control jumps straight to the log write
                        ' rather than leaving the Sub.
                        GoTo lPabo
                    End Try
                End If

                If ErrorNumber = 65 Or ErrorNumber = 66 Or ErrorNumber = 67 Or ErrorNumber = 68 Then
                    Try
                        ' Only an exact numeric 8 suppresses these codes. Non-numeric text makes
                        ' CDec throw, the empty Catch swallows it, and the message is then logged.
                        If CDec(SpecialMessage) = 8 Then
                            Exit Sub
                        End If
                    Catch
                    End Try

                End If

            End If
' Both the normal path and the GoTo from the code-54 parse failure arrive here.
lPabo:
            Call WriteLogFile(ArithAnaneotiriou, Error_Message)
        End If
    End Sub

    ''' <summary>
    ''' PrintLine writes to file number 1 as "number-message". That file number must already be open
    ''' for output when an ANANEWSH_MODE error arrives; otherwise PrintLine raises an IOException.
    ''' </summary>
    Private Sub WriteLogFile(ByRef ArithAnaneo As Long, ByRef MessageToPrint As String)
        Dim FileNumber As Integer = 1
        PrintLine(FileNumber, ArithAnaneo.ToString & "-" & MessageToPrint)
    End Sub

    ''' <summary>
    ''' Exclusion test on PRANOPAKET: True when the agent code and package key pair is listed there.
    ''' </summary>
    Public Function Paketo_Not_Allowed_ForPraCif(ByVal Pracif As Integer, ByVal Paket_Code As Short) As Boolean
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PRANOPAKET        WHERE  PRA_CIF   = " & Pracif & "     AND    PAKET_KEY = " & Paket_Code & " ")
            If Not .EOF Then
                Paketo_Not_Allowed_ForPraCif = True
            Else
                Paketo_Not_Allowed_ForPraCif = False
            End If
            .Close()
        End With
        rs = Nothing
    End Function

    ''' <summary>
    ''' True when PAKETAB has a row for the package and item pair; only SPAB_PAKET is selected
    ''' because only existence is used.
    ''' </summary>
    Public Function KalypsBelongsToPaketo(ByVal Kal_Code As Short _
                                          , ByRef Paket_Code As Short _
                                          ) As Boolean
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 SPAB_PAKET FROM PAKETAB      WHERE  SPAB_PAKET  =  " & Paket_Code & _
                  "  AND    SPAB_KALYPS =  " & Kal_Code & "  ")
            If Not .EOF Then
                KalypsBelongsToPaketo = True
                .Close()
            Else
                .Close()
                rs = Nothing
                KalypsBelongsToPaketo = False
            End If
        End With
    End Function

    ''' <summary>
    ''' Finds the EKPTOS percentage for an EDRA, XRHSH key and discount code. The lookup is keyed by
    ''' a duration band and by year and month, both derived from the start and end date strings.
    ''' Year and month come from fixed character positions of HmeEnarks, so it must begin with four
    ''' year digits followed by two month digits. When nothing matches, Ekptos_Perc is 0 and the
    ''' result is False.
    ''' </summary>
    Public Function Find_BasXrh_Ekptos(ByVal HmeEnarks As String, _
                                       ByVal HmLhks As String, _
                                       ByVal BasXrh As Short, _
                                       ByVal Edra As Short, _
                                       ByVal Ekptos_Code As Short, _
                                       ByRef Ekptos_Perc As Decimal) As Boolean
        Dim tmpYear, tmpMonth, tmpDayL, Diark, Ke As Integer
        Dim rs As ADODB.Recordset
        rs = New ADODB.Recordset
        ' CInt on these substrings raises an exception when the characters at positions 1 to 4 or
        ' 5 to 6 are not digits.
        tmpMonth = CInt(Mid(HmeEnarks, 5, 2))
        tmpYear = CInt(Mid(HmeEnarks, 1, 4))
        ' Duration in whole months, rounded: Ke is the month difference from DATE_FUNCTIONS.
        ' tmpDayL is the day gap between the start date shifted by Ke months and the end date.
        Ke = (DATE_FUNCTIONS.Date_Diff_With_Month(HmeEnarks, HmLhks))
        tmpDayL = DATE_FUNCTIONS.Date_Diff(DATE_FUNCTIONS.Date_Add_With_Month(HmeEnarks, Ke), HmLhks)
        ' A remainder of 15 days or less is dropped, and more than 15 adds a month. Example: Ke =
        ' 5 with 20 leftover days gives Diark = 6; with 10 leftover days it gives 5.
        If tmpDayL <= 15 Then
            Diark = Ke
        Else
            Diark = Ke + 1
        End If

        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenStatic
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' The band must contain Diark at both ends (APO and EOS inclusive). Within the start
            ' year, the latest month not after the start month wins.
            .Open("SELECT TOP 1 ENOIK_EKPTOS_PERC                              FROM   ENOIK_EKPTOS                                         WHERE  ENOIK_EKPTOS_EDRA        = " & Edra & _
                  "      AND    ENOIK_EKPTOS_XRHSH       = " & BasXrh & _
                  "      AND    ENOIK_EKPTOS_EKP         = " & Ekptos_Code & _
                  "      AND    ENOIK_EKPTOS_DIARK_APO  <= " & Diark & _
                  "      AND    ENOIK_EKPTOS_DIARK_EOS  >= " & Diark & _
                  "      AND    ENOIK_EKPTOS_ETOS        = " & tmpYear & _
                  "      AND    ENOIK_EKPTOS_MHNAS      <= " & tmpMonth & _
                  "      ORDER BY    ENOIK_EKPTOS_ETOS DESC, ENOIK_EKPTOS_MHNAS DESC ")

            ' Same duration band in any earlier year, newest year and month first, mirroring the
            ' fallback in Get_Init_Timol_A.
            If .EOF Then
                .Close()
                .Open("SELECT TOP 1 ENOIK_EKPTOS_PERC                              FROM   ENOIK_EKPTOS                                         WHERE  ENOIK_EKPTOS_EDRA        = " & Edra & _
                      "      AND    ENOIK_EKPTOS_XRHSH       = " & BasXrh & _
                      "      AND    ENOIK_EKPTOS_EKP         = " & Ekptos_Code & _
                      "      AND    ENOIK_EKPTOS_DIARK_APO  <= " & Diark & _
                      "      AND    ENOIK_EKPTOS_DIARK_EOS  >= " & Diark & _
                      "      AND    ENOIK_EKPTOS_ETOS        < " & tmpYear & _
                      "      ORDER BY    ENOIK_EKPTOS_ETOS DESC, ENOIK_EKPTOS_MHNAS DESC ")

            End If

            ' The recordset is closed on both outcomes below, unlike several lookups above that
            ' close it inside each branch.
            If .EOF Then
                Ekptos_Perc = 0
                Find_BasXrh_Ekptos = False
            Else
                Ekptos_Perc = CDec(.Fields("ENOIK_EKPTOS_PERC").Value)
                Find_BasXrh_Ekptos = True
            End If
            .Close()
        End With
        rs = Nothing
    End Function

End Module
