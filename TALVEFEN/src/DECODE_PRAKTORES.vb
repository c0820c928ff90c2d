''' <summary>
''' Every function here opens one read-only recordset on connSERVER and closes it before returning,
''' leaving the connection open. Most return True when a row was found and fill their ByRef outputs
''' from it. With no row, outputs become 0, "" or False. Numeric arguments are written straight into
''' the SQL text.
''' </summary>
Module DECODE_PRAKTORES

    '==============================================================================
    '  YPARXEI YPERPRAKTHRIO 
    '==============================================================================
    Public Function yperprakt_has_promh(ByVal pra_cif As Integer) As Boolean

        ' Each function builds its own Recordset, so no cursor state is shared between calls. The
        ' only shared state is connSERVER, which must already be open when any of these functions
        ' runs. Errors raised by Open or by a field conversion are not caught anywhere here. They
        ' reach the caller, and the Close at the end of that function is then skipped.
        Dim oRs As New ADODB.Recordset

        With oRs
            ' A client-side cursor is needed for the RecordCount tests used throughout this
            ' module. With it ADO fetches the whole result, so RecordCount is the real row count.
            ' A forward-only server cursor reports -1 instead, and every "< 1" test would then
            ' read as no row.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            ' With a client-side location, ADO supplies a static cursor whatever type is asked
            ' for. Asking for forward-only therefore does not spoil the RecordCount test.
            ' Read-only locking means rows can be read but never changed through this recordset.
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            ' CacheSize and PageSize of 1 only shape how rows are buffered and grouped into pages.
            ' No function in this module moves by page, and most read only the first row. The list
            ' builders are the exception: they walk every row with MoveNext.
            .CacheSize = 1
            .PageSize = 1
            ' SELECT * brings back the whole first row even though only its existence is used. TOP
            ' 1 caps the result at one row, so RecordCount can only be 0 or 1 here.
            .Open("SELECT   TOP 1 *                           " & _
                  "FROM     PROMBASYPER                       " & _
                  "WHERE    PRBYP_PRA_CIF= " & pra_cif & " ")
            ' True when PROMBASYPER holds at least one row for the agency, whatever its
            ' PRBYP_KLADOS.
            If .RecordCount < 1 Then
                yperprakt_has_promh = False
            Else
                ' True means get_yperprakt_baspromh or get_pososto_master_yperpra can find a row
                ' for some klados of this agency. It does not mean a row exists for the klados a
                ' caller may ask for later.
                yperprakt_has_promh = True
            End If
            ' Close releases the result but leaves connSERVER open for the next lookup. It runs
            ' only after the return value has been set on both branches.
            .Close()
        End With
    End Function

    '==============================================================================
    '  YPARXEI PRAKTHRIO 
    '==============================================================================
    Public Function prakt_has_promh(ByVal pra_cif As Integer) As Boolean

        ' Same existence test as yperprakt_has_promh, but on PROMBASAPL instead of PROMBASYPER. A
        ' caller can use the two together to see in which of the two tables an agency has rates.
        Dim oRs As New ADODB.Recordset
        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' pra_cif is an Integer, so its text form is plain digits with an optional minus sign.
            ' It therefore fits into the WHERE clause as a numeric literal.
            .Open("SELECT   TOP 1 *                          " & _
                  "FROM     PROMBASAPL                       " & _
                  "WHERE    PRBAP_PRA_CIF= " & pra_cif & " ")
            ' True when PROMBASAPL holds at least one row for the agency, whatever its
            ' PRBAP_KLADOS.
            If .RecordCount < 1 Then
                ' PROMBASAPL is also the table read by get_prakt_baspromh. True here means that
                ' function can find a row for at least one klados of this agency.
                prakt_has_promh = False
            Else
                prakt_has_promh = True
            End If
            .Close()
        End With
    End Function

    '==============================================================================
    '  YPERPRAKTEIO
    '==============================================================================
    Public Function get_master_yperpra_code(ByVal pra_cif As Integer, _
                                            ByVal level As Short, _
                                            ByRef master_yperprakt_code As Integer, _
                                   Optional ByRef prakt_hierarchy() As Integer = Nothing) As Boolean

        ' Returns True when a PRA_LEVELS row has pra_cif in the chosen level column. Both outputs
        ' are written on every path, so the caller can rely on them after the call even when
        ' nothing matched.
        Dim oRs As New ADODB.Recordset
        ' ReDim always replaces the caller's array with a new one of six elements (indexes 0 to
        ' 5). The size the caller passed does not matter, and the Nothing default is enough. Index
        ' i holds PRA_CIF_LEVELi+1 of the matched row.
        ReDim prakt_hierarchy(5)
        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' level is pasted into the column name: level 3 searches PRA_CIF_LEVEL3. Only 1 to 6
            ' name an existing column. Whatever level is searched, the master code comes back from
            ' the LEVEL1 column.
            .Open("SELECT TOP  1 PRA_LEVELS.PRA_CIF_LEVEL1, " & _
                  "       PRA_LEVELS.PRA_CIF_LEVEL2, " & _
                  "       PRA_LEVELS.PRA_CIF_LEVEL3, " & _
                  "       PRA_LEVELS.PRA_CIF_LEVEL4, " & _
                  "       PRA_LEVELS.PRA_CIF_LEVEL5, " & _
                  "       PRA_LEVELS.PRA_CIF_LEVEL6, " & _
                  "       PRA_LEVELS.PRA_EPON " & _
                  " FROM   PRA_LEVELS " & _
                  " WHERE  PRA_LEVELS.PRA_CIF_LEVEL" & level.ToString().Trim & " = " & pra_cif & " ")
            ' EOF is tested here instead of RecordCount; with at most one row the two agree. There
            ' is no ORDER BY, so when several rows carry pra_cif in that column, the server
            ' decides which one is used. All six slots come from that one row. Example: level 2
            ' and pra_cif 150 match a row with LEVEL1 10 and LEVEL2 150. That gives master 10,
            ' slots 10 and 150, then the row's LEVEL3 to LEVEL6.
            If .EOF = False Then
                ' Every level column of the matched row must be non-NULL, because CInt cannot
                ' convert DBNull.
                master_yperprakt_code = CInt(.Fields("PRA_CIF_LEVEL1").Value)
                ' Slot 0 always equals the master code, because both are read from PRA_CIF_LEVEL1.
                prakt_hierarchy(0) = CInt(.Fields("PRA_CIF_LEVEL1").Value)
                prakt_hierarchy(1) = CInt(.Fields("PRA_CIF_LEVEL2").Value)
                prakt_hierarchy(2) = CInt(.Fields("PRA_CIF_LEVEL3").Value)
                prakt_hierarchy(3) = CInt(.Fields("PRA_CIF_LEVEL4").Value)
                prakt_hierarchy(4) = CInt(.Fields("PRA_CIF_LEVEL5").Value)
                prakt_hierarchy(5) = CInt(.Fields("PRA_CIF_LEVEL6").Value)
                get_master_yperpra_code = True
            Else
                ' With no matching row, the caller gets 0 as the master code and in all six
                ' hierarchy slots.
                master_yperprakt_code = 0
                prakt_hierarchy(0) = 0
                prakt_hierarchy(1) = 0
                prakt_hierarchy(2) = 0
                prakt_hierarchy(3) = 0
                prakt_hierarchy(4) = 0
                prakt_hierarchy(5) = 0
                get_master_yperpra_code = False
            End If
            .Close()
        End With

    End Function

    '==============================================================================
    '       YPERPRAKTEIO -> POSOSTO APO KALYPSEIS
    '==============================================================================
    Public Function get_pososto_master_yperpra(ByVal pra_cif As Integer, ByVal klados As Short, ByRef pososto As Decimal, _
                                      Optional ByRef pososto_anan As Decimal = 0) As Boolean
        ' Reads a rate pair for one agency and klados from PROMBASYPER. Unlike
        ' get_yperprakt_baspromh, the level is fixed at 1, and the no_ekdid and DIKEO columns are
        ' not read. pososto_anan is optional, so a caller may ask for the plain rate alone.
        Dim oRs As New ADODB.Recordset

        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 *                          " & _
                  "FROM     PROMBASYPER                      " & _
                  "WHERE    PRBYP_PRA_CIF= " & pra_cif & " " & _
                  "AND      PRBYP_KLADOS = " & klados & " ")
            ' The module uses "< 1" and "= 0" interchangeably. With a client cursor RecordCount is
            ' never negative, so both tests mean that no row came back.
            If .RecordCount < 1 Then
                get_pososto_master_yperpra = False
                ' Assigning "0" to a Decimal goes through implicit string conversion and leaves 0.
                ' Only the level-1 columns are read here, whatever hierarchy the agency has.
                pososto = "0"
                pososto_anan = "0"
            Else
                get_pososto_master_yperpra = True
                ' Field values arrive as Object and are converted to Decimal by late-bound
                ' conversion. A NULL in PRBYP_PROMH_1 or PRBYP_PROMH_ANAN_1 cannot be converted,
                ' so it raises an error instead of giving 0.
                pososto = .Fields("PRBYP_PROMH_1").Value
                pososto_anan = .Fields("PRBYP_PROMH_ANAN_1").Value
            End If
            .Close()
        End With

    End Function

    '==============================================================================
    'BASH PROMHTHIAS
    '==============================================================================
    Public Function get_prakt_baspromh(ByVal prakt_key As Integer, _
                                       ByVal klado As Short, _
                                       ByRef promh As Decimal, _
                                       Optional ByRef no_ekdid As Boolean = False, _
                                       Optional ByRef PRA_BAS_DIKEO As Decimal = 0, _
                                       Optional ByRef PRA_MAX_DIKEO As Decimal = 0, _
                                       Optional ByRef PRA_ZERO_DIKEO As Boolean = False, _
                                       Optional ByVal UsePromiAnane As Boolean = False) As Boolean
        ' Looks up the agency's base rate for one klados in PROMBASAPL and, on request, the ANAN
        ' rate instead. Every ByRef output is written on both paths, so no value from a previous
        ' call survives into the caller's variables.
        Dim oRs As New ADODB.Recordset
        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Every candidate row shares the same PRBAP_PRA_CIF value. The ORDER BY therefore does
            ' not decide which row TOP 1 takes when several rows exist for the same klados.
            .Open("SELECT   TOP 1 *                           " & _
                  "FROM     PROMBASAPL                        " & _
                  "WHERE    PRBAP_PRA_CIF = " & prakt_key & " " & _
                  "AND      PRBAP_KLADOS  = " & klado & " " & _
                  "ORDER BY PRBAP_PRA_CIF  ASC                ")
            If .RecordCount = 0 Then
                get_prakt_baspromh = False
                ' Nothing assigned to a Decimal is 0, so a missing row and a stored rate of 0 look
                ' alike in promh. Only the return value tells them apart.
                promh = Nothing
                no_ekdid = False
                PRA_BAS_DIKEO = Nothing
                PRA_MAX_DIKEO = Nothing
                PRA_ZERO_DIKEO = False
            Else
                get_prakt_baspromh = True
                ' Each field is converted to its output's type by late binding. NOEKD and
                ' ZERODIKEO become Boolean, and the other three become Decimal. A NULL in any of
                ' them raises an error.
                promh = .Fields("PRBAP_PROMH").Value
                no_ekdid = .Fields("PRBAP_NOEKD").Value
                PRA_BAS_DIKEO = .Fields("PRBAP_BASDIKEO").Value
                PRA_MAX_DIKEO = .Fields("PRBAP_MAXDIKEO").Value
                PRA_ZERO_DIKEO = .Fields("PRBAP_ZERODIKEO").Value
                ' UsePromiAnane replaces only the rate. promh then comes from PRBAP_PROMH_ANAN,
                ' while no_ekdid and the DIKEO outputs still come from the same row.
                If UsePromiAnane Then
                    ' Example: PRBAP_PROMH 12.5 and PRBAP_PROMH_ANAN 10 give promh 10 when
                    ' UsePromiAnane is True. With UsePromiAnane False, promh stays 12.5.
                    promh = .Fields("PRBAP_PROMH_ANAN").Value
                End If
            End If
            .Close()
        End With
    End Function

    '==============================================================================
    'KALYPTIKH PROMHTHIA
    '==============================================================================
    Public Function get_prakt_kalpromh(ByVal prakt_key As Integer, _
                                       ByVal klado As Short, _
                                       ByVal Kalyps As Short, _
                                       ByVal Paket As Short, _
                                       ByRef promh As Decimal, _
                                       Optional ByVal UsePromiAnane As Boolean = False) As Boolean
        ' Returns the agency's rate for one cover from PROMKALAPL, and a package row takes
        ' priority over the cover row. The return value is False only when neither query finds a
        ' row. A package miss leaves promh untouched until the cover query decides it.
        Dim oRs As New ADODB.Recordset
        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            'SX. PAKETO
            If Paket <> 0 Then
                .Open("SELECT   TOP 1 *                           " & _
                      "FROM     PROMKALAPL                        " & _
                      "WHERE    PRKAP_PRA_CIF = " & prakt_key & " " & _
                      "AND      PRKAP_KLADOS  = " & klado & " " & _
                      "AND      PRKAP_KALYPS  = " & Paket & " ")
                If .RecordCount = 0 Then 'DEN YPARXEI PROMHTHEIA-PAKETO
                    ' The recordset must be closed before it can be opened again for the cover
                    ' query below.
                    .Close()
                Else
                    get_prakt_kalpromh = True
                    ' A package hit returns its rate even when a cover row for Kalyps also exists.
                    ' The cover row is then never consulted.
                    promh = .Fields("PRKAP_PROMH").Value
                    If UsePromiAnane Then
                        promh = .Fields("PRKAP_PROMH_ANAN").Value
                    End If
                    .Close()
                    ' The recordset is already closed, so leaving here skips both the cover query
                    ' and the final Close.
                    Exit Function
                End If
            End If

            'ME KALYPSH
            .Open("SELECT   TOP 1 *                           " & _
                  "FROM     PROMKALAPL                        " & _
                  "WHERE    PRKAP_PRA_CIF = " & prakt_key & " " & _
                  "AND      PRKAP_KLADOS  = " & klado & " " & _
                  "AND      PRKAP_KALYPS  = " & Kalyps & " ")
            ' This test applies to the cover query, whether or not the package query ran first.
            If .RecordCount = 0 Then
                get_prakt_kalpromh = False
                ' No package row and no cover row: promh is 0 and the function returns False.
                promh = Nothing
            Else
                get_prakt_kalpromh = True
                promh = .Fields("PRKAP_PROMH").Value
                If UsePromiAnane Then
                    promh = .Fields("PRKAP_PROMH_ANAN").Value
                End If
            End If
            .Close()
        End With
    End Function

    '==========================================================================
    ' Pare an to praktorio einai parakratoymeno
    '==========================================================================
    Public Function get_prakt_Parakrat(ByVal pra_cif As Integer, ByRef Parakrat As Boolean, _
                                       ByRef HmParakrat As String) As Boolean

        ' Reads PRA_PARAKRAT and PRA_HM_PARAKRAT from the same PRACIF row. All three results are
        ' set on both paths.
        Dim oRs As New ADODB.Recordset

        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 PRA_PARAKRAT,PRA_HM_PARAKRAT       " & _
                  "FROM     PRACIF                                 " & _
                  "WHERE    PRA_CIF  = " & pra_cif & "            " & _
                  "ORDER BY PRA_CIF  ASC                           ")
            If .RecordCount < 1 Then
                Parakrat = False
                HmParakrat = ""
                get_prakt_Parakrat = False
            Else
                ' Both columns are converted by late binding, PRA_PARAKRAT to Boolean and
                ' PRA_HM_PARAKRAT to String. The date text is passed on as stored, unlike
                ' get_prakt_AgentPrint, which sends its dates through STOC. A NULL in either
                ' column raises an error.
                Parakrat = .Fields("PRA_PARAKRAT").Value
                HmParakrat = .Fields("PRA_HM_PARAKRAT").Value
                get_prakt_Parakrat = True
            End If
            .Close()
        End With
    End Function
    '==========================================================================
    ' Pare an to praktorio einai printarismenh agora kai apotelei paistikh anaz.
    '==========================================================================
    Public Function get_prakt_AgentPrint(ByVal pra_cif As Integer, ByRef AgentPrint As Boolean, _
                                         Optional ByRef HmAgentPrint As String = "", _
                                         Optional ByRef MetafAgentPrint As Boolean = False, _
                                         Optional ByRef HmMetafAgentPrint As String = "", _
                                         Optional ByRef HmMetafXart As String = "", _
                                         Optional ByRef New_pra_cif As Integer = 0) As Boolean

        ' Collects the agent-print state of one agency from a single PRACIF row. Every output
        ' after AgentPrint is optional, so a caller may ask for AgentPrint alone. The other
        ' outputs are still written on both paths.
        Dim oRs As New ADODB.Recordset

        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' PRA_AGENT_ANALYSIS is selected only to feed the combined AgentPrint test and is not
            ' returned on its own. Prakt_IsAgentAnal reads that column by itself.
            .Open("SELECT TOP 1 PRA_AGENT_PRINT                          " & _
                  "           ,PRA_AGENT_ANALYSIS                       " & _
                  "           ,PRA_HM_ENARKS_AGENT                      " & _
                  "           ,PRA_METAF_AGENT                          " & _
                  "           ,PRA_HM_METAF_AGENT                       " & _
                  "           ,PRA_HM_XART                              " & _
                  "           ,PRA_NEW_PRA_CIF              " & _
                  "FROM     PRACIF                           " & _
                  "WHERE    PRA_CIF  = " & pra_cif & "      " & _
                  "ORDER BY PRA_CIF  ASC                     ")
            If .RecordCount < 1 Then
                AgentPrint = False
                ' With no row, the three date outputs come back as the fixed text "00/00/0000"
                ' rather than "". Callers that test for "" will not see a missing agency that way.
                HmAgentPrint = "00/00/0000"
                MetafAgentPrint = False
                HmMetafAgentPrint = "00/00/0000"
                HmMetafXart = "00/00/0000"
                New_pra_cif = 0
                get_prakt_AgentPrint = False
            Else
                ' AgentPrint is True when either PRA_AGENT_PRINT or PRA_AGENT_ANALYSIS is set on
                ' the row.
                If .Fields("PRA_AGENT_PRINT").Value Or .Fields("PRA_AGENT_ANALYSIS").Value Then
                    AgentPrint = True
                Else
                    AgentPrint = False
                End If
                ' The dates pass through STOC before reaching the caller. New_pra_cif is read from
                ' the same row.
                HmAgentPrint = STOC(.Fields("PRA_HM_ENARKS_AGENT").Value)
                ' PRA_METAF_AGENT is assigned as a Boolean without STOC. Only the three date
                ' columns pass through STOC.
                MetafAgentPrint = .Fields("PRA_METAF_AGENT").Value
                HmMetafAgentPrint = STOC(.Fields("PRA_HM_METAF_AGENT").Value)
                HmMetafXart = STOC(.Fields("PRA_HM_XART").Value)
                ' This is the same column that get_prakt_new_pracif returns as prakt_new.
                New_pra_cif = .Fields("PRA_NEW_PRA_CIF").Value
                get_prakt_AgentPrint = True
            End If
            .Close()
        End With

    End Function

    '==========================================================================
    ' Is prakt an.anal
    '==========================================================================
    Public Function Prakt_IsAgentAnal(ByVal pra_cif As Integer) As Boolean

        ' Reads the single PRA_AGENT_ANALYSIS flag from PRACIF. A missing agency and an agency
        ' with the flag unset both give False, so the result alone cannot tell them apart.
        Dim oRs As New ADODB.Recordset
        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 PRA_AGENT_ANALYSIS           " & _
                  "FROM     PRACIF                           " & _
                  "WHERE    PRA_CIF  = " & pra_cif & "      ")
            If .RecordCount < 1 Then
                Prakt_IsAgentAnal = False
            Else
                Prakt_IsAgentAnal = .Fields("PRA_AGENT_ANALYSIS").Value
            End If
            .Close()
        End With

    End Function

    ''' <summary>
    ''' Wraps the server function dbo.fn_infopad_AGENT_CHECK_LOCKOUT for one agency and maps its
    ''' numeric answer to a Boolean. No table is read here, so an unknown pra_cif gives whatever
    ''' that function returns for it.
    ''' </summary>
    Public Function prakt_agent_print_is_locked_out(ByVal pra_cif As Integer) As Boolean
        Dim oRs As New ADODB.Recordset
        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' The query has no FROM, so it yields exactly one row. ISNULL turns a NULL from
            ' fn_infopad_AGENT_CHECK_LOCKOUT into 0. The check runs at the server's GETDATE(), not
            ' the client clock.
            .Open("SELECT ISNULL(dbo.fn_infopad_AGENT_CHECK_LOCKOUT (GETDATE()," & pra_cif & "),0) AS APL ")
            If .RecordCount < 1 Then
                prakt_agent_print_is_locked_out = False
            ' Any nonzero result counts as locked out; only 0 or NULL gives False.
            ElseIf .Fields("APL").Value = 0 Then
                ' Example: APL values of 1 or -1 take the Else branch and give True. Only 0
                ' reaches this line.
                prakt_agent_print_is_locked_out = False
            Else
                prakt_agent_print_is_locked_out = True
            End If
            .Close()
        End With
    End Function

    '==============================================================================
    'ONOMA EPONYMIA PRAKTOREIOY
    '==============================================================================
    Public Function get_prakt_onom(ByVal pra_cif As Integer, _
                                   ByRef prakt_onom As String, _
                                   Optional ByRef last_level As Boolean = False, _
                                   Optional ByRef level As Short = 0, _
                                   Optional ByRef bathmos As String = "", _
                                   Optional ByRef kathg As Short = 0, _
                                   Optional ByRef HmTelKin As String = "", _
                                   Optional ByRef last_level_ep As Boolean = False, _
                                   Optional ByRef level_ep As Short = 0, _
                                   Optional ByRef bathmos_ep As String = "", _
                                   Optional ByRef Adran As Boolean = False, _
                                   Optional ByRef Katagell As Boolean = False, _
                                   Optional ByRef Diakop As Boolean = False, _
                                   Optional ByRef Diaxeir As Boolean = False, _
                                   Optional ByRef Code_diaxeir As Integer = 0, _
                                   Optional ByRef ypokat As Short = 0, _
                                   Optional ByRef OverDikeo As Decimal = 0, _
                                   Optional ByRef noektypepon As Boolean = False, _
                                   Optional ByRef HmPromEksofl As String = "", _
                                   Optional ByRef sgp As String = "", _
                                   Optional ByRef PraAfm As String = "", _
                                   Optional ByRef HmSymbas As String = "", _
                                   Optional ByRef PraEnoikiaz As Boolean = False) As Boolean
        ' Fills twenty-two ByRef outputs, all optional except prakt_onom, from a single PRACIF
        ' row. Adding an output means changing three places: the SELECT list, the reset branch and
        ' the fill branch. Otherwise the column is never read, or a stale value survives a failed
        ' lookup.
        Dim oRs As New ADODB.Recordset
        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Several outputs take their values from differently named columns. HmTelKin comes
            ' from PRA_HMENHM, HmPromEksofl from PRA_HM_EXOFLH, PraAfm from PRA_AFM and HmSymbas
            ' from PRA_HMSYMBAS. Any column read below must also appear in this list, since only
            ' these columns are fetched.
            .Open("SELECT TOP 1 PRA_EPON ,PRA_ONOM, PRA_LASTLEVEL, " & _
                "PRA_LEVEL,PRA_BATHMOS,PRA_KATHG,PRA_HMENHM, " & _
                "PRA_LASTLEVEL_EP, PRA_LEVEL_EP, PRA_BATHMOS_EP, " & _
                "PRA_ADRAN,PRA_KATAGELL,PRA_DIAKOP,PRA_DIAXEIR, " & _
                "PRA_CODE_DIAXEIR,PRA_BRANCH,PRA_OVER_DIKEO,PRA_NO_EKTYP_EPON,PRA_HM_EXOFLH, PRA_SGP,PRA_AFM, " & _
                "PRA_HMSYMBAS,PRA_ENOIKIAZOMENA " & _
                "FROM     PRACIF                                 " & _
                "WHERE    PRA_CIF  = " & pra_cif & "            " & _
                "ORDER BY PRA_CIF  ASC                           ")
            ' With no row, every ByRef output is reset to "", 0 or False, so no value from an
            ' earlier call reaches the caller.
            If .RecordCount < 1 Then
                prakt_onom = ""
                level = 0
                last_level = False
                bathmos = ""
                kathg = 0
                HmTelKin = ""
                level_ep = 0
                last_level_ep = False
                bathmos_ep = ""
                Adran = False
                Katagell = False
                Diakop = False
                Diaxeir = False
                Code_diaxeir = 0
                ypokat = 0
                OverDikeo = Nothing
                noektypepon = False
                get_prakt_onom = False
                HmPromEksofl = ""
                sgp = ""
                PraAfm = ""
                HmSymbas = ""
                PraEnoikiaz = False
            Else
                ' PRA_EPON comes first, then PRA_ONOM, each trimmed and joined by one space. An
                ' empty PRA_ONOM leaves a trailing space.
                prakt_onom = Trim(.Fields("PRA_EPON").Value) & " " & Trim(.Fields("PRA_ONOM").Value)
                ' level, kathg and level_ep are Short outputs. A stored value outside the Short
                ' range raises an overflow error when assigned.
                level = .Fields("PRA_LEVEL").Value
                bathmos = .Fields("PRA_BATHMOS").Value
                ' Numeric flag columns map to Boolean as 0 for False and anything else for True.
                ' PRA_LASTLEVEL_EP, PRA_DIAXEIR, PRA_NO_EKTYP_EPON and PRA_ENOIKIAZOMENA follow
                ' the same rule.
                If .Fields("PRA_LASTLEVEL").Value = 0 Then
                    last_level = False
                Else
                    last_level = True
                End If
                kathg = .Fields("PRA_KATHG").Value
                ' The date text in PRA_HMENHM, PRA_HM_EXOFLH and PRA_HMSYMBAS is passed on exactly
                ' as stored, without the STOC step used in get_prakt_AgentPrint.
                HmTelKin = .Fields("PRA_HMENHM").Value
                level_ep = .Fields("PRA_LEVEL_EP").Value
                If .Fields("PRA_LASTLEVEL_EP").Value = 0 Then
                    last_level_ep = False
                Else
                    last_level_ep = True
                End If
                bathmos_ep = .Fields("PRA_BATHMOS_EP").Value
                ' These three are assigned directly, so VB conversion gives True for any nonzero
                ' value, matching the explicit tests around them.
                Adran = .Fields("PRA_ADRAN").Value
                Katagell = .Fields("PRA_KATAGELL").Value
                Diakop = .Fields("PRA_DIAKOP").Value
                If .Fields("PRA_DIAXEIR").Value = 0 Then
                    Diaxeir = False
                Else
                    Diaxeir = True
                End If
                Code_diaxeir = .Fields("PRA_CODE_DIAXEIR").Value
                ' The ypokat output is filled from PRA_BRANCH.
                ypokat = .Fields("PRA_BRANCH").Value
                ' OverDikeo is a Decimal and takes PRA_OVER_DIKEO unchanged. On the no-row path it
                ' was set to 0 through Nothing.
                OverDikeo = .Fields("PRA_OVER_DIKEO").Value
                If .Fields("PRA_NO_EKTYP_EPON").Value = 0 Then
                    noektypepon = False
                Else
                    noektypepon = True
                End If
                HmPromEksofl = .Fields("PRA_HM_EXOFLH").Value
                ' sgp and PraAfm are plain strings copied from the row. A NULL in either column
                ' raises an error rather than giving "".
                sgp = .Fields("PRA_SGP").Value
                PraAfm = .Fields("PRA_AFM").Value
                HmSymbas = .Fields("PRA_HMSYMBAS").Value
                If .Fields("PRA_ENOIKIAZOMENA").Value = 0 Then
                    PraEnoikiaz = False
                Else
                    PraEnoikiaz = True
                End If
                get_prakt_onom = True
            End If
            .Close()
        End With
    End Function
    '==========================================================================
    ' Prakt If Foros-agoras
    '==========================================================================
    Public Function get_prakt_foros(ByVal pra_cif As Integer, ByRef prakt_foros As Boolean) As Boolean

        ' Reads only PRA_FOROS. The return value says whether the agency row exists, while
        ' prakt_foros carries the flag itself and is False when the row is missing.
        Dim oRs As New ADODB.Recordset

        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 PRA_FOROS                  " & _
                  "FROM     PRACIF                         " & _
                  "WHERE    PRA_CIF  = " & pra_cif & "    ")
            If .RecordCount < 1 Then
                prakt_foros = False
                get_prakt_foros = False
            Else
                ' Late-bound conversion turns the column into a Boolean, so any nonzero number
                ' becomes True.
                prakt_foros = .Fields("PRA_FOROS").Value
                get_prakt_foros = True
            End If
            .Close()
        End With

    End Function

    '==========================================================================
    ' Pare an to praktorio ekdidei tis meso ait. 
    '==========================================================================
    Public Function get_pra_ekd_meso_ait(ByVal pra_cif As Integer, _
                                Optional ByRef plithos_epitr_ait As Short = 0) As Boolean

        ' Answers whether the agency has PRA_EKD_MESO_AIT = 1 and, if so, returns its
        ' PRA_PLITHOS_EPITR_AIT. The flag test sits in the WHERE clause, so a missing agency and a
        ' flag other than 1 look the same to the caller.
        Dim oRs As New ADODB.Recordset

        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 PRA_EKD_MESO_AIT,PRA_PLITHOS_EPITR_AIT " & _
                  "FROM     PRACIF                                     " & _
                  "WHERE    PRA_CIF           = " & pra_cif & "       " & _
                  "AND      PRA_EKD_MESO_AIT  = 1                      ")
            If .RecordCount < 1 Then
                plithos_epitr_ait = 0
                get_pra_ekd_meso_ait = False
            Else
                ' Example: a row with PRA_EKD_MESO_AIT 1 and PRA_PLITHOS_EPITR_AIT 3 returns True
                ' with 3. The same agency with the flag at 0 returns False with 0.
                plithos_epitr_ait = .Fields("PRA_PLITHOS_EPITR_AIT").Value
                get_pra_ekd_meso_ait = True
            End If
            .Close()
        End With
    End Function


    '==========================================================================
    '  SYNERGA
    '==========================================================================
    Public Function get_praktsynerga_onom(ByVal PRA_SYNERGA As Integer, _
                                 ByRef SYNERGA_EPON As String) As Boolean

        ' Takes a partner code, not an agency code, and returns SYN_EPON of the first
        ' SYNERGA_PRAKT row carrying it. There is no ORDER BY, so the server picks that row when
        ' several share the code.
        Dim oRs As New ADODB.Recordset

        With oRs

            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 *                            " & _
                  "FROM     SYNERGA_PRAKT                      " & _
                  "WHERE    SYN_SYNERGA  = " & PRA_SYNERGA & " ")
            If .RecordCount < 1 Then
                SYNERGA_EPON = ""
                get_praktsynerga_onom = False
            Else
                ' SYN_EPON comes from the first row matched on SYN_SYNERGA, not on the agency
                ' code.
                SYNERGA_EPON = .Fields("SYN_EPON").Value
                get_praktsynerga_onom = True
            End If
            .Close()
        End With
    End Function

    '==========================================================================
    ' Pare thn perigrafh ths trapezas
    '==========================================================================
    Public Function get_trap_perigr(ByVal trap_key As Integer, ByRef trap_perigr As String) As Boolean

        ' Maps a bank code in TRAPEZES to its PERIGR text. An unknown code gives "" and False.
        Dim oRs As New ADODB.Recordset

        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 PERIGR               " & _
                  "FROM     TRAPEZES                   " & _
                  "WHERE    CODE  = " & trap_key & "   " & _
                  "ORDER BY CODE  ASC                  ")
            If .RecordCount < 1 Then
                trap_perigr = ""
                get_trap_perigr = False
            Else
                ' A NULL PERIGR cannot be converted to String, so it raises an error.
                trap_perigr = .Fields("PERIGR").Value
                get_trap_perigr = True
            End If
            .Close()
        End With
    End Function

    '==========================================================================
    ' Pare thn perigrafh ths trapezikhs synergasias
    '==========================================================================
    Public Function get_trapsynerga_onom(ByVal PRA_TRAP As Integer, _
                                 ByRef SYNERGA_EPON As String) As Boolean

        ' Follows the same pattern as get_praktsynerga_onom, but on SYNERGA_TRAP. The argument is
        ' matched against TRAP_SYNERGA, and TRAP_EPON of the first match is returned.
        Dim oRs As New ADODB.Recordset
        With oRs

            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 *                            " & _
                  "FROM     SYNERGA_TRAP                       " & _
                  "WHERE    TRAP_SYNERGA  = " & PRA_TRAP & " ")
            If .RecordCount < 1 Then
                SYNERGA_EPON = ""
                get_trapsynerga_onom = False
            Else
                ' TRAP_EPON comes from the first row matched on TRAP_SYNERGA.
                ' Prakt_Has_TrapSynerga searches by TRAP_PRA_CIF instead.
                SYNERGA_EPON = .Fields("TRAP_EPON").Value
                get_trapsynerga_onom = True
            End If
            .Close()
        End With
    End Function

    '==============================================================================
    '  BASH PROMHTHIAS YPERPRAKTHRIOY
    '==============================================================================
    Public Function get_yperprakt_baspromh(ByVal prakt_key As Integer, _
                                           ByVal klado As Short, _
                                           ByVal level As Short, _
                                           ByRef promh As Decimal, _
                                           Optional ByRef no_ekdid As Boolean = False, _
                                           Optional ByRef PRA_BAS_DIKEO As Decimal = 0, _
                                           Optional ByRef PRA_MAX_DIKEO As Decimal = 0, _
                                           Optional ByRef PRA_ZERO_DIKEO As Boolean = False) As Boolean
        ' Returns the PROMBASYPER rate of one level for an agency and klados. It also returns the
        ' same no_ekdid and DIKEO columns that get_prakt_baspromh reads from PROMBASAPL. There is
        ' no UsePromiAnane switch here, so the ANAN columns are never read.
        Dim oRs As New ADODB.Recordset
        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 *                           " & _
                  "FROM     PROMBASYPER                       " & _
                  "WHERE    PRBYP_PRA_CIF = " & prakt_key & " " & _
                  "AND      PRBYP_KLADOS  = " & klado & " " & _
                  "ORDER BY PRBYP_PRA_CIF  ASC                ")
            If .RecordCount = 0 Then
                get_yperprakt_baspromh = False
                no_ekdid = False
                promh = Nothing
                PRA_BAS_DIKEO = Nothing
                PRA_MAX_DIKEO = Nothing
                PRA_ZERO_DIKEO = False
            Else
                get_yperprakt_baspromh = True
                ' level picks the column: level 2 reads PRBYP_PROMH_2, and only 1 to 6 name an
                ' existing column. The no_ekdid and DIKEO outputs come from the same row whatever
                ' the level.
                promh = .Fields("PRBYP_PROMH_" & level).Value
                no_ekdid = .Fields("PRBYP_NOEKD").Value
                PRA_BAS_DIKEO = .Fields("PRBYP_BASDIKEO").Value
                PRA_MAX_DIKEO = .Fields("PRBYP_MAXDIKEO").Value
                PRA_ZERO_DIKEO = .Fields("PRBYP_ZERODIKEO").Value
            End If
            .Close()
        End With
    End Function

    '==============================================================================
    '  BASH PROMHTHION
    '==============================================================================
    Public Function get_yperprakt_baspromithies(ByVal prakt_key As Integer, _
                                               ByVal klado As Short, _
                                               ByRef promh() As Decimal, _
                                               Optional ByVal level As Short = 0, _
                                               Optional ByRef promh_anan() As Decimal = Nothing, _
                                               Optional ByVal UsePromiAnane As Boolean = False) As Boolean
        ' Reads all six level rates of one PROMBASYPER row in a single query, where
        ' get_yperprakt_baspromh returns one chosen level. The plain values go to promh and the
        ' ANAN values to promh_anan.
        Dim oRs As New ADODB.Recordset
        ' promh_anan is always replaced with a new six-element array. promh is not, so the caller
        ' must pass one with at least indexes 0 to 5.
        ReDim promh_anan(5)
        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 *                           " & _
                  "FROM     PROMBASYPER                       " & _
                  "WHERE    PRBYP_PRA_CIF = " & prakt_key & " " & _
                  "AND      PRBYP_KLADOS  = " & klado & " " & _
                  "ORDER BY PRBYP_PRA_CIF  ASC                ")
            If .RecordCount = 0 Then
                get_yperprakt_baspromithies = False
                ' The caller's promh array must already exist here too, since it is written
                ' without being resized. Each slot becomes 0.
                promh(0) = Nothing
                promh(1) = Nothing
                promh(2) = Nothing
                promh(3) = Nothing
                promh(4) = Nothing
                promh(5) = Nothing
                promh_anan(0) = Nothing
                promh_anan(1) = Nothing
                promh_anan(2) = Nothing
                promh_anan(3) = Nothing
                promh_anan(4) = Nothing
                promh_anan(5) = Nothing
            Else
                get_yperprakt_baspromithies = True
                ' Index i holds level i+1: promh(0) is PRBYP_PROMH_1 and promh(5) is
                ' PRBYP_PROMH_6. The same mapping holds for promh_anan.
                promh(0) = .Fields("PRBYP_PROMH_1").Value
                promh(1) = .Fields("PRBYP_PROMH_2").Value
                promh(2) = .Fields("PRBYP_PROMH_3").Value
                promh(3) = .Fields("PRBYP_PROMH_4").Value
                promh(4) = .Fields("PRBYP_PROMH_5").Value
                promh(5) = .Fields("PRBYP_PROMH_6").Value
                promh_anan(0) = .Fields("PRBYP_PROMH_ANAN_1").Value
                promh_anan(1) = .Fields("PRBYP_PROMH_ANAN_2").Value
                promh_anan(2) = .Fields("PRBYP_PROMH_ANAN_3").Value
                promh_anan(3) = .Fields("PRBYP_PROMH_ANAN_4").Value
                promh_anan(4) = .Fields("PRBYP_PROMH_ANAN_5").Value
                promh_anan(5) = .Fields("PRBYP_PROMH_ANAN_6").Value
                ' With UsePromiAnane, promh is overwritten with the ANAN columns, so promh and
                ' promh_anan end up holding the same six values.
                If UsePromiAnane Then
                    ' Example: PRBYP_PROMH_2 5 and PRBYP_PROMH_ANAN_2 4 with UsePromiAnane True
                    ' leave both promh(1) and promh_anan(1) at 4.
                    promh(0) = .Fields("PRBYP_PROMH_ANAN_1").Value
                    promh(1) = .Fields("PRBYP_PROMH_ANAN_2").Value
                    promh(2) = .Fields("PRBYP_PROMH_ANAN_3").Value
                    promh(3) = .Fields("PRBYP_PROMH_ANAN_4").Value
                    promh(4) = .Fields("PRBYP_PROMH_ANAN_5").Value
                    promh(5) = .Fields("PRBYP_PROMH_ANAN_6").Value
                End If
            End If
            .Close()
        End With
    End Function

    '==============================================================================
    '  KALYPTIKH PROMHTHIA YPERPRAKTHRIOY
    '==============================================================================
    Public Function get_yperprakt_kalyps_promithies(ByVal pra_cif As Integer, _
                                                    ByVal klados As Short, _
                                                    ByVal Kalyps As Short, _
                                                    ByVal Paket As Short, _
                                                    ByRef kalpromh() As Decimal, _
                                                    Optional ByVal level As Short = 0, _
                                                    Optional ByVal UsePromiAnane As Boolean = False) As Boolean
        ' Returns six level rates for one cover from PROMKALYPER, and a package row takes priority
        ' over the cover row. Only kalpromh is returned. With UsePromiAnane the ANAN columns
        ' replace the plain values in that same array, since there is no separate ANAN output.
        Dim oRs As New ADODB.Recordset

        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            'SX. PAKETO
            If Paket <> 0 Then
                ' Package first, then cover, as in get_prakt_kalpromh. kalpromh is not resized
                ' here, so the caller must pass an array with at least indexes 0 to 5. Index i
                ' gets level i+1.
                .Open("SELECT   TOP 1 *                           " & _
                      "FROM     PROMKALYPER                       " & _
                      "WHERE    PRKYP_PRA_CIF= " & pra_cif & "  " & _
                      "AND      PRKYP_KLADOS = " & klados & "  " & _
                      "AND      PRKYP_KALYPS = " & Paket & "  ")
                If .RecordCount = 0 Then 'DEN YPARXEI PROMHTHEIA-PAKETO
                    ' A package miss closes the recordset and falls through to the cover query
                    ' with kalpromh not yet touched.
                    .Close()
                Else
                    get_yperprakt_kalyps_promithies = True
                    kalpromh(0) = .Fields("PRKYP_PROMH_1").Value
                    kalpromh(1) = .Fields("PRKYP_PROMH_2").Value
                    kalpromh(2) = .Fields("PRKYP_PROMH_3").Value
                    kalpromh(3) = .Fields("PRKYP_PROMH_4").Value
                    kalpromh(4) = .Fields("PRKYP_PROMH_5").Value
                    kalpromh(5) = .Fields("PRKYP_PROMH_6").Value
                    If UsePromiAnane Then
                        ' Example: PRKYP_PROMH_1 8 and PRKYP_PROMH_ANAN_1 6 with UsePromiAnane
                        ' True leave kalpromh(0) at 6.
                        kalpromh(0) = .Fields("PRKYP_PROMH_ANAN_1").Value
                        kalpromh(1) = .Fields("PRKYP_PROMH_ANAN_2").Value
                        kalpromh(2) = .Fields("PRKYP_PROMH_ANAN_3").Value
                        kalpromh(3) = .Fields("PRKYP_PROMH_ANAN_4").Value
                        kalpromh(4) = .Fields("PRKYP_PROMH_ANAN_5").Value
                        kalpromh(5) = .Fields("PRKYP_PROMH_ANAN_6").Value
                    End If

                    .Close()
                    ' Leaving here keeps the package values. The cover query and its zero-fill
                    ' never run.
                    Exit Function
                End If
            End If

            'ME KALYPSH
            .Open("SELECT   TOP 1 *                           " & _
                  "FROM     PROMKALYPER                       " & _
                  "WHERE    PRKYP_PRA_CIF= " & pra_cif & "  " & _
                  "AND      PRKYP_KLADOS = " & klados & "  " & _
                  "AND      PRKYP_KALYPS = " & Kalyps & "  ")
            ' With no row, all six slots are set to 0 and the function returns False. On a package
            ' hit followed by Exit Function, the slots keep the package values.
            If .RecordCount = 0 Then
                get_yperprakt_kalyps_promithies = False
                kalpromh(0) = Nothing
                kalpromh(1) = Nothing
                kalpromh(2) = Nothing
                kalpromh(3) = Nothing
                kalpromh(4) = Nothing
                kalpromh(5) = Nothing
            Else
                get_yperprakt_kalyps_promithies = True
                kalpromh(0) = .Fields("PRKYP_PROMH_1").Value
                kalpromh(1) = .Fields("PRKYP_PROMH_2").Value
                kalpromh(2) = .Fields("PRKYP_PROMH_3").Value
                kalpromh(3) = .Fields("PRKYP_PROMH_4").Value
                kalpromh(4) = .Fields("PRKYP_PROMH_5").Value
                kalpromh(5) = .Fields("PRKYP_PROMH_6").Value
                If UsePromiAnane Then
                    kalpromh(0) = .Fields("PRKYP_PROMH_ANAN_1").Value
                    kalpromh(1) = .Fields("PRKYP_PROMH_ANAN_2").Value
                    kalpromh(2) = .Fields("PRKYP_PROMH_ANAN_3").Value
                    kalpromh(3) = .Fields("PRKYP_PROMH_ANAN_4").Value
                    kalpromh(4) = .Fields("PRKYP_PROMH_ANAN_5").Value
                    kalpromh(5) = .Fields("PRKYP_PROMH_ANAN_6").Value
                End If
            End If
            .Close()
        End With
    End Function

    '==========================================================================
    ' Elegxei an to Praktorio exei eidikh synergasia
    '==========================================================================
    Public Function Prakt_Has_PraktSynerga(ByVal cod_prakt As Integer) As Boolean
        ' True when SYNERGA_PRAKT has any row for the agency. Only SYN_PRA_CIF is selected,
        ' because existence is all that matters.
        Dim oRs As New ADODB.Recordset

        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1  SYN_PRA_CIF                    " & _
                  "FROM     SYNERGA_PRAKT                         " & _
                  "WHERE    SYN_PRA_CIF  = " & cod_prakt & "      ")
            ' This looks the agency up by SYN_PRA_CIF, while get_praktsynerga_onom searches by
            ' SYN_SYNERGA.
            If .RecordCount > 0 Then
                Prakt_Has_PraktSynerga = True
            Else
                Prakt_Has_PraktSynerga = False
            End If
            .Close()
        End With
    End Function
    '==========================================================================
    ' Elegxei an to Praktorio eimai Hierarhikos Proistamenos
    '==========================================================================
    Public Function prakt_has_subordinates(ByVal pra_cif As Integer) As Boolean
        ' Checks PRA_YPERPRA in the opposite direction from get_prakt_yperprakt. It looks for
        ' other agencies that name pra_cif as their PRA_YPERPRA.
        Dim oRs As New ADODB.Recordset
        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 PRA_YPERPRA                    " & _
                  "FROM     PRACIF                               " & _
                  "WHERE    PRA_YPERPRA = " & pra_cif & "        " & _
                  "AND      PRA_CIF     <>" & pra_cif & "        ")
            ' The PRA_CIF <> pra_cif condition ignores a row that names itself. Example: if only
            ' agency 10 has PRA_YPERPRA 10, the result is False. Adding a row with PRA_CIF 11 and
            ' PRA_YPERPRA 10 makes it True.
            If .RecordCount > 0 Then
                prakt_has_subordinates = True
            Else
                prakt_has_subordinates = False
            End If
            .Close()
        End With
    End Function

    '==========================================================================
    ' Elegxei an to Praktorio exei tapezikh synergasia
    '==========================================================================
    Public Function Prakt_Has_TrapSynerga(ByVal cod_prakt As Integer) As Boolean

        ' Existence check on SYNERGA_TRAP by TRAP_PRA_CIF. get_trapsynerga_onom searches the
        ' TRAP_SYNERGA column of the same table instead.
        Dim oRs As New ADODB.Recordset

        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1  TRAP_PRA_CIF                  " & _
                  "FROM     SYNERGA_TRAP                         " & _
                  "WHERE    TRAP_PRA_CIF  = " & cod_prakt & "    ")
            If .RecordCount > 0 Then
                Prakt_Has_TrapSynerga = True
            Else
                Prakt_Has_TrapSynerga = False
            End If
            .Close()
        End With
    End Function
    '==========================================================================
    ' Pare thn yperpraktora
    '==========================================================================
    Public Function get_prakt_yperprakt(ByVal pra_cif As Integer, ByRef yperpra As Integer) As Boolean

        ' Returns the PRA_YPERPRA code stored on the agency's own row, or 0 and False when the
        ' agency is missing. get_prakt_Wyperprakt does the same read on PRA_YPERPRA_EP.
        Dim oRs As New ADODB.Recordset

        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' No TOP 1 here. If more than one row had this PRA_CIF, the first one returned would
            ' be used.
            .Open("SELECT   PRA_YPERPRA                FROM     PRACIF                     " & _
                  "WHERE    PRA_CIF= " & pra_cif & " ")
            If .RecordCount < 1 Then
                get_prakt_yperprakt = False
                yperpra = 0
            Else
                get_prakt_yperprakt = True
                ' Converted to Integer by late binding, so a NULL PRA_YPERPRA raises an error
                ' rather than giving 0.
                yperpra = .Fields("PRA_YPERPRA").Value
            End If
            .Close()
        End With
    End Function

    '==============================================================================
    'NEO PRAKTORIO
    '==============================================================================
    Public Function get_prakt_new_pracif(ByVal pra_cif As Integer, _
                                 Optional ByRef prakt_new As Integer = 0, _
                                 Optional ByRef syn_new As Integer = 0) As Boolean
        ' Reads both PRA_NEW_PRA_CIF and PRA_NEW_SYNERGA of one agency. Both outputs are optional,
        ' so a caller passing neither gets only the existence answer.
        Dim oRs As New ADODB.Recordset
        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 PRA_NEW_PRA_CIF,PRA_NEW_SYNERGA " & _
                  "FROM     PRACIF                              " & _
                  "WHERE    PRA_CIF  = " & pra_cif & "         ")
            If .RecordCount < 1 Then
                prakt_new = 0
                syn_new = 0
                get_prakt_new_pracif = False
            Else
                ' The new agency code and the new partner code come from the same row, and both
                ' are 0 when the agency is missing.
                prakt_new = .Fields("PRA_NEW_PRA_CIF").Value
                syn_new = .Fields("PRA_NEW_SYNERGA").Value
                get_prakt_new_pracif = True
            End If
            .Close()
        End With
    End Function

    '==========================================================================
    ' Avset An ypararxei me nea diauvith sth basi (etsi oti yparxei allo pracif me
    ' new pracif me diauvith pou arxizei meta apo seimera kai meta
    '==========================================================================
    Public Function find_prakt_new_pracif(ByVal pra_cif As Integer, ByVal prakt_new As Integer) As Boolean

        ' Returns True when another agency already points at prakt_new through PRA_NEW_PRA_CIF.
        ' Its PRA_HM_XART must also be no older than the cutoff one year before the server date.
        Dim oRs As New ADODB.Recordset
        Dim CurDateServer As String
        Dim CurDateServerYMinus1 As Decimal
        Dim l_xar_minus1 As String

        ' The date comes from the server through get_server_date, so the one-year window does not
        ' depend on the client clock.
        CurDateServer = get_server_date()
        ' The server date string is taken to hold the year in its first four characters. One is
        ' subtracted from that year, and up to eight following characters are appended unchanged.
        ' The result is the same day one year earlier, in the same layout: YYYYMMDD becomes
        ' (YYYY-1)MMDD.
        CurDateServerYMinus1 = CDbl(Mid(CurDateServer, 1, 4)) - 1
        ' CStr of the whole-number Decimal gives plain digits with no decimal point. The remaining
        ' characters are copied from the server string unchanged and unchecked.
        l_xar_minus1 = CStr(CurDateServerYMinus1) & Mid(CurDateServer, 5, 8)

        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' The cutoff is pasted in without quotes, so PRA_HM_XART is compared with it as a
            ' plain literal. The >= only orders correctly if the column is stored in the same
            ' digit layout as the server date. A match needs a different agency (PRA_CIF <>
            ' pra_cif) that already points to the same nonzero new code. A prakt_new of 0 never
            ' matches.
            .Open("SELECT TOP 1 PRA_CIF,PRA_NEW_PRA_CIF,PRA_HM_XART FROM     PRACIF  " & _
                    "WHERE    PRA_CIF         <> " & pra_cif & "  " & _
                    "  AND     PRA_NEW_PRA_CIF =  " & prakt_new & "  " & _
                    "  AND     PRA_NEW_PRA_CIF <> 0                    " & _
                    "  AND     PRA_HM_XART     >= " & l_xar_minus1 & "  ")

            ' Example: pra_cif 20 and prakt_new 300 give True when some agency other than 20 has
            ' PRA_NEW_PRA_CIF 300 and a PRA_HM_XART at or after the cutoff.
            If .RecordCount < 1 Then
                find_prakt_new_pracif = False
            Else
                find_prakt_new_pracif = True
            End If
            .Close()
        End With
    End Function

    ''' <summary>
    ''' Lists, as comma-separated text, every agency whose PRA_NEW_PRA_CIF is pra_cif. There is no
    ''' TOP 1, so all matching rows are read, in whatever order the server returns them.
    ''' </summary>
    Public Function find_prakt_new_pracif_tree(ByVal pra_cif As Integer, ByRef TreePracifs As String) As Boolean
        Dim oRs As New ADODB.Recordset

        ' Cleared first, so the caller never sees an older list when nothing is found.
        TreePracifs = ""

        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            'Pare to Neo Praktorio
            .Open("SELECT   PRA_CIF                                 " & _
                  "FROM     PRACIF                                  " & _
                  "WHERE    PRA_NEW_PRA_CIF =  " & pra_cif & "  ")
            ' When no agency has pra_cif as its new code, TreePracifs stays "" and the function
            ' returns False. Only agencies that point straight at pra_cif are listed. Agencies
            ' that point at those codes are not followed.
            If .RecordCount < 1 Then
                find_prakt_new_pracif_tree = False
                ' The recordset is closed before the early exit, so nothing stays open on the
                ' no-row path.
                .Close()
                Exit Function
            End If
            Do While Not .EOF
                ' Each code is put after a comma, and Mid(...,2) drops the leading one. Example:
                ' rows 101 and 205 build ",101,205" and end as "101,205".
                TreePracifs = TreePracifs & "," & .Fields("PRA_CIF").Value
                .MoveNext()
            Loop
            TreePracifs = Mid(TreePracifs, 2)
            find_prakt_new_pracif_tree = True
            .Close()
        End With

    End Function


    '==============================================================================
    '   ypokatigoria
    '==============================================================================
    Public Function get_prakt_ypokat(ByVal pra_cif As Integer, ByRef ypokat As Short, _
                            Optional ByRef ypokatperigr As String = "") As Boolean
        ' Reads PRA_BRANCH and its description in one query. ypokat is a Short, so a branch code
        ' outside the Short range raises an overflow error.
        Dim oRs As New ADODB.Recordset
        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            ' The branch description is computed on the server by DBO.GET_YPOKAT_ONOM in the same
            ' query, so no second round trip is needed.
            .Open("SELECT  TOP 1 PRA_BRANCH , " & _
                        "    DBO.GET_YPOKAT_ONOM(PRA_BRANCH) AS YPOKATPERIGR " & _
                        "FROM    PRACIF                        " & _
                        "WHERE   PRA_CIF   = " & pra_cif & "   ")

            If .RecordCount < 1 Then
                ypokat = 0
                ypokatperigr = ""
                get_prakt_ypokat = False
            Else
                ypokat = .Fields("PRA_BRANCH").Value
                ' A NULL from DBO.GET_YPOKAT_ONOM cannot be converted to String and raises an
                ' error.
                ypokatperigr = .Fields("YPOKATPERIGR").Value
                get_prakt_ypokat = True
            End If
            .Close()
        End With
    End Function

    '==============================================================================
    '   pare edra
    '==============================================================================
    Public Function get_prakt_edra(ByVal pra_cif As Integer, ByRef edra As Short, _
                                   Optional ByRef autedra As Boolean = False) As Boolean
        ' Reads PRA_EDRA and PRA_AUTEDRA from the agency row. When the agency is missing they come
        ' back as 0 and False.
        Dim oRs As New ADODB.Recordset
        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1                             PRA_EDRA  ,PRA_AUTEDRA     " & _
                  "FROM   PRACIF                     " & _
                  "WHERE  PRA_CIF  = " & pra_cif & " ")
            If .RecordCount < 1 Then
                edra = 0
                autedra = False
                get_prakt_edra = False
            Else
                ' PRA_EDRA converts to Short and PRA_AUTEDRA to Boolean by late binding. A NULL in
                ' either column raises an error.
                edra = .Fields("PRA_EDRA").Value
                autedra = .Fields("PRA_AUTEDRA").Value
                get_prakt_edra = True
            End If
            .Close()
        End With
    End Function

    '==============================================================================
    'PRAKTORIA APO YPOKATASTHMA
    '==============================================================================
    Public Function get_ypokat_pracifs(ByVal ypokat As Short, _
                               ByVal pracif_from As Integer, _
                               ByVal pracif_to As Integer, _
                               ByRef pracif_string As String, _
                    Optional ByVal FindBelongsTo As Boolean = False) As Boolean
        ' Builds a comma-separated list of agency codes from pracif_from to pracif_to, both ends
        ' included, whose PRA_BRANCH is ypokat. With FindBelongsTo it also adds agencies in
        ' branches whose YPOKAT.BELONGSTO is ypokat. When pracif_from is above pracif_to, nothing
        ' matches and the function returns False.
        Dim oRs As New ADODB.Recordset
        ' Cleared first, so the caller never sees an older list when nothing is found.
        pracif_string = ""
        Dim select_clause As String = ""

        ' Each fragment ends in spaces, so the next piece of SQL, including the UNION below, never
        ' runs into the previous token.
        select_clause = "SELECT  PRA_CIF                             " & _
                    "FROM    PRACIF                              " & _
                    "WHERE   PRA_CIF     >= " & pracif_from & "  " & _
                    "  AND     PRA_CIF     <= " & pracif_to & "    " & _
                    "  AND     PRA_BRANCH   = " & ypokat & "  "
        ' Example: ypokat 5 with FindBelongsTo True takes the agencies in branch 5. It adds those
        ' in any branch whose BELONGSTO is 5, all within the same code range.
        If FindBelongsTo Then
            ' UNION, not UNION ALL, drops codes returned by both parts, so an agency found
            ' directly and through a child branch is listed once. The second part takes every
            ' branch whose BELONGSTO is ypokat, only one level down. The same code range applies
            ' to both parts.
            select_clause = select_clause & _
                    "UNION " & _
                    "   SELECT  PRA_CIF                                                 " & _
                    "FROM    PRACIF                                                  " & _
                    "WHERE   PRA_BRANCH IN (SELECT CODE                                                     " & _
                    "                       FROM   YPOKAT                                                   " & _
                    "                       WHERE  BELONGSTO = " & ypokat & " ) " & _
                    "    AND     PRA_CIF     >= " & pracif_from & "                       " & _
                    "   AND     PRA_CIF     <= " & pracif_to & "                       "
        End If

        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            ' There is no ORDER BY, so the order of codes in the list is up to the server.
            .Open(select_clause)

            ' Example: pracif_from 100, pracif_to 199 and ypokat 5 with no agency of branch 5 in
            ' that range return False and an empty list.
            If .RecordCount < 1 Then
                pracif_string = ""
                get_ypokat_pracifs = False
            Else
                While Not .EOF
                    ' Each code is followed by a comma, and the last comma is cut below. Example:
                    ' codes 12 and 34 build "12,34," and end as "12,34". When no row matches, the
                    ' string is "" and the function returns False.
                    pracif_string = pracif_string & .Fields("PRA_CIF").Value & ","
                    .MoveNext()
                End While

                ' After the loop the string always ends in a comma. This test is therefore True
                ' whenever rows were read, and the last character is dropped.
                If Trim(Mid(pracif_string.Trim, Len(pracif_string.Trim), 1)) = "," Then
                    pracif_string = Trim(Mid(pracif_string.Trim, 1, Len(pracif_string.Trim) - 1))
                End If

                get_ypokat_pracifs = True
            End If
            .Close()
        End With

        ' Guard so a lone comma is never handed back as a list.
        If pracif_string.Trim = "," Then
            pracif_string = ""
        End If
    End Function

    ''' <summary>
    ''' Builds the same kind of comma-separated code list as get_ypokat_pracifs, this time choosing
    ''' agencies whose branch is not among up to six excluded codes. The codes are given as text.
    ''' </summary>
    Public Function get_ypokat_pracifs_with_exclude(ByVal pracif_from As Integer, ByVal pracif_to As Integer, ByRef pracif_string As String, _
                                                    ByVal ypokat_key1 As String, ByVal ypokat_key2 As String, ByVal ypokat_key3 As String, ByVal ypokat_key4 As String, _
                                                    ByVal ypokat_key5 As String, ByVal ypokat_key6 As String) As Boolean
        Dim oRs As New ADODB.Recordset
        ' Cleared first, so the caller never sees an older list when nothing is found.
        pracif_string = ""
        Dim ypokat_excl As String = ""
        Dim select_clause As String

        ' Each non-empty key goes through CInt, so only integer text can reach the NOT IN list. A
        ' key that is not a number makes CInt throw here. An empty string means that slot is
        ' skipped, so callers pass "" for unused slots rather than "0".
        If ypokat_key1 <> "" Then : ypokat_excl = ypokat_excl & CInt(ypokat_key1) & ",": End If
        ' Duplicate keys are allowed. The same code listed twice in NOT IN excludes that branch
        ' exactly as once would.
        If ypokat_key2 <> "" Then : ypokat_excl = ypokat_excl & CInt(ypokat_key2) & ",": End If
        If ypokat_key3 <> "" Then : ypokat_excl = ypokat_excl & CInt(ypokat_key3) & ",": End If
        If ypokat_key4 <> "" Then : ypokat_excl = ypokat_excl & CInt(ypokat_key4) & ",": End If
        If ypokat_key5 <> "" Then : ypokat_excl = ypokat_excl & CInt(ypokat_key5) & ",": End If
        If ypokat_key6 <> "" Then : ypokat_excl = ypokat_excl & CInt(ypokat_key6) & ",": End If

        ' The trailing comma is cut by keeping all but the last character, so at least one of the
        ' six keys must be non-empty. With all six empty the length passed to Mid is -1 and Mid
        ' throws before any query runs. Example: keys "3", "", "7" build "3,7," and this line
        ' turns it into "3,7".
        ypokat_excl = Trim(Mid(ypokat_excl.Trim, 1, Len(ypokat_excl.Trim) - 1))

        select_clause = ""
        ' Agencies whose PRA_BRANCH is NULL also drop out, because a NULL tested with NOT IN is
        ' never true under SQL rules.
        select_clause = "SELECT  PRA_CIF                               " & _
                    "FROM    PRACIF                                " & _
                    "WHERE   PRA_CIF     >= " & pracif_from & "  " & _
                    "  AND     PRA_CIF     <= " & pracif_to & "    " & _
                    "  AND     PRA_BRANCH  NOT IN  (" & ypokat_excl & ")  "

        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open(select_clause)

            ' With no matching agency, pracif_string is "" and the function returns False.
            If .RecordCount < 1 Then
                pracif_string = ""
                get_ypokat_pracifs_with_exclude = False
            Else
                While Not .EOF
                    pracif_string = pracif_string & .Fields("PRA_CIF").Value & ","
                    .MoveNext()
                End While

                ' The same trailing-comma trim as in get_ypokat_pracifs. Example: codes 7 and 9
                ' build "7,9," and end as "7,9".
                If Trim(Mid(pracif_string.Trim, Len(pracif_string.Trim), 1)) = "," Then
                    pracif_string = Trim(Mid(pracif_string.Trim, 1, Len(pracif_string.Trim) - 1))
                End If

                get_ypokat_pracifs_with_exclude = True
            End If
            .Close()
        End With

        ' Guard so a lone comma is never handed back as a list.
        If pracif_string.Trim = "," Then
            pracif_string = ""
        End If
    End Function


    '==============================================================================
    '  YPARXEI PRAKTHRIO WORKING
    '==============================================================================
    Public Function prakt_has_Working_promh_kalyps(ByVal pra_cif As Integer, _
                                                   ByVal klados As Short) As Boolean

        ' Returns True when WPROMKALAPL has any row for the agency and klados. No output arguments
        ' are filled.
        Dim oRs As New ADODB.Recordset

        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Unlike prakt_has_promh, this check is per klados and looks at the working cover
            ' table WPROMKALAPL, not the base table.
            .Open("SELECT   TOP 1 *                          " & _
                  "FROM     WPROMKALAPL                      " & _
                  "WHERE    PRKAP_PRA_CIF= " & pra_cif & " " & _
                  "AND      PRKAP_KLADOS = " & klados & " ")
            If .RecordCount < 1 Then
                prakt_has_Working_promh_kalyps = False
            Else
                prakt_has_Working_promh_kalyps = True
            End If
            .Close()
        End With
    End Function

    '==============================================================================
    'WORKING BASH PROMHTHIAS
    '==============================================================================
    Public Function get_prakt_Working_baspromh(ByVal prakt_key As Integer, _
                                       ByVal klado As Short, _
                                       ByRef promh As Decimal, _
                                       Optional ByRef no_ekdid As Boolean = False) As Boolean
        ' Counterpart of get_prakt_baspromh on WPROMBASAPL that returns only the rate and the
        ' no_ekdid flag. There are no DIKEO outputs and no UsePromiAnane switch, so promh is
        ' always PRBAP_PROMH.
        Dim oRs As New ADODB.Recordset
        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 *                           " & _
                  "FROM     WPROMBASAPL                       " & _
                  "WHERE    PRBAP_PRA_CIF = " & prakt_key & " " & _
                  "AND      PRBAP_KLADOS  = " & klado & " " & _
                  "ORDER BY PRBAP_PRA_CIF  ASC                ")
            ' With no row, promh is 0 and no_ekdid False. The return value is the only way to tell
            ' this from a stored 0 rate.
            If .RecordCount = 0 Then
                get_prakt_Working_baspromh = False
                promh = Nothing
                no_ekdid = False
            Else
                get_prakt_Working_baspromh = True
                promh = .Fields("PRBAP_PROMH").Value
                ' PRBAP_NOEKD converts to Boolean by late binding, and a NULL there raises an
                ' error.
                no_ekdid = .Fields("PRBAP_NOEKD").Value
            End If
            .Close()
        End With
    End Function

    '==============================================================================
    '  YPARXEI YPERPRAKTHRIO WORKING
    '==============================================================================
    Public Function yperprakt_has_Working_promh_kalyps(ByVal pra_cif As Integer, _
                                                       ByVal klados As Short) As Boolean

        ' Returns True when WPROMKALYPER has any row for the agency and klados, and fills no
        ' outputs.
        Dim oRs As New ADODB.Recordset

        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Per-klados check on the working cover table WPROMKALYPER.
            .Open("SELECT   TOP 1 *                           " & _
                  "FROM     WPROMKALYPER                      " & _
                  "WHERE    PRKYP_PRA_CIF= " & pra_cif & "  " & _
                  "AND      PRKYP_KLADOS = " & klados & "  ")
            If .RecordCount < 1 Then
                yperprakt_has_Working_promh_kalyps = False
            Else
                yperprakt_has_Working_promh_kalyps = True
            End If
            .Close()
        End With
    End Function

    '==============================================================================
    'WORKING BASH PROMHTHIAS YPERPRAKTHRIOY
    '==============================================================================
    Public Function get_yperprakt_Working_baspromh(ByVal prakt_key As Integer, _
                                   ByVal klado As Short, _
                                   ByVal level As Short, _
                                   ByRef promh As Decimal, _
                                   Optional ByRef no_ekdid As Boolean = False) As Boolean
        ' Counterpart of get_yperprakt_baspromh on WPROMBASYPER, without the DIKEO outputs.
        ' Example: level 4 reads PRBYP_PROMH_4 of the first matching row.
        Dim oRs As New ADODB.Recordset
        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 *                           " & _
                  "FROM     WPROMBASYPER                      " & _
                  "WHERE    PRBYP_PRA_CIF = " & prakt_key & " " & _
                  "AND      PRBYP_KLADOS  = " & klado & " " & _
                  "ORDER BY PRBYP_PRA_CIF  ASC                ")
            If .RecordCount = 0 Then
                get_yperprakt_Working_baspromh = False
                no_ekdid = False
                promh = Nothing
            Else
                get_yperprakt_Working_baspromh = True
                ' level picks PRBYP_PROMH_<level> from the working copy, with the same 1 to 6 rule
                ' as the live lookup.
                promh = .Fields("PRBYP_PROMH_" & level).Value
                no_ekdid = .Fields("PRBYP_NOEKD").Value
            End If
            .Close()
        End With
    End Function
    '==========================================================================
    'WORKING K.P. Yperpraktoy
    '==========================================================================
    Public Function get_Working_pososto_master_yperpra(ByVal pra_cif As Integer, ByVal klados As Short, ByRef pososto As Decimal, _
                                                      Optional ByRef pososto_anan As Decimal = 0) As Boolean
        ' Reads the level-1 rate pair from WPROMBASYPER, mirroring get_pososto_master_yperpra on
        ' that table.
        Dim oRs As New ADODB.Recordset

        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 *                          " & _
                  "FROM     WPROMBASYPER                      " & _
                  "WHERE    PRBYP_PRA_CIF= " & pra_cif & "  " & _
                  "AND      PRBYP_KLADOS = " & klados & "  ")
            If .RecordCount < 1 Then
                get_Working_pososto_master_yperpra = False
                ' Same implicit "0" conversion. Only the level-1 columns of the working table are
                ' read.
                pososto = "0"
                pososto_anan = "0"
            Else
                get_Working_pososto_master_yperpra = True
                pososto = .Fields("PRBYP_PROMH_1").Value
                pososto_anan = .Fields("PRBYP_PROMH_ANAN_1").Value
            End If
            .Close()
        End With

    End Function

    '==============================================================================
    'WORKING BASH PROMHTHION YPERPRAKTORA
    '==============================================================================
    Public Function get_yperprakt_Working_baspromithies(ByVal prakt_key As Integer, _
                                                        ByVal klado As Short, _
                                                        ByRef promh() As Decimal, _
                                                        Optional ByVal level As Short = 0, _
                                                        Optional ByRef promh_anan() As Decimal = Nothing) As Boolean
        ' Counterpart of get_yperprakt_baspromithies on WPROMBASYPER. There is no UsePromiAnane
        ' switch, so promh always holds the plain columns and promh_anan the ANAN columns.
        Dim oRs As New ADODB.Recordset
        ReDim promh_anan(5)
        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 *                           " & _
                  "FROM     WPROMBASYPER                      " & _
                  "WHERE    PRBYP_PRA_CIF = " & prakt_key & " " & _
                  "AND      PRBYP_KLADOS  = " & klado & " " & _
                  "ORDER BY PRBYP_PRA_CIF  ASC                ")
            If .RecordCount = 0 Then
                get_yperprakt_Working_baspromithies = False
                ' promh is not resized, so the caller must supply an array with indexes 0 to 5
                ' even when no row exists.
                promh(0) = Nothing
                promh(1) = Nothing
                promh(2) = Nothing
                promh(3) = Nothing
                promh(4) = Nothing
                promh(5) = Nothing
                promh_anan(0) = Nothing
                promh_anan(1) = Nothing
                promh_anan(2) = Nothing
                promh_anan(3) = Nothing
                promh_anan(4) = Nothing
                promh_anan(5) = Nothing
            Else
                get_yperprakt_Working_baspromithies = True
                promh(0) = .Fields("PRBYP_PROMH_1").Value
                promh(1) = .Fields("PRBYP_PROMH_2").Value
                promh(2) = .Fields("PRBYP_PROMH_3").Value
                promh(3) = .Fields("PRBYP_PROMH_4").Value
                promh(4) = .Fields("PRBYP_PROMH_5").Value
                promh(5) = .Fields("PRBYP_PROMH_6").Value
                promh_anan(0) = .Fields("PRBYP_PROMH_ANAN_1").Value
                promh_anan(1) = .Fields("PRBYP_PROMH_ANAN_2").Value
                promh_anan(2) = .Fields("PRBYP_PROMH_ANAN_3").Value
                promh_anan(3) = .Fields("PRBYP_PROMH_ANAN_4").Value
                promh_anan(4) = .Fields("PRBYP_PROMH_ANAN_5").Value
                promh_anan(5) = .Fields("PRBYP_PROMH_ANAN_6").Value
            End If
            .Close()
        End With
    End Function

    '==============================================================================
    'WORKING KALYPTIKH PROMHTHIA YPERPRAKTHRIOY
    '==============================================================================
    Public Function get_yperprakt_Working_kalyps_promithies(ByVal pra_cif As Integer, _
                                                            ByVal klados As Short, _
                                                            ByVal Kalyps As Short, _
                                                            ByVal Paket As Short, _
                                                            ByRef kalpromh() As Decimal, _
                                                            Optional ByVal level As Short = 0, _
                                                            Optional ByRef kalpromh_anan() As Decimal = Nothing) As Boolean
        ' Counterpart of get_yperprakt_kalyps_promithies on WPROMKALYPER. Instead of a switch, the
        ' ANAN columns come back in their own array, kalpromh_anan, beside the plain values in
        ' kalpromh.
        Dim oRs As New ADODB.Recordset

        ' kalpromh_anan is always returned as a new six-element array. It stays zero unless a
        ' package or cover row is found.
        ReDim kalpromh_anan(5)
        kalpromh_anan(0) = Nothing
        kalpromh_anan(1) = Nothing
        kalpromh_anan(2) = Nothing
        kalpromh_anan(3) = Nothing
        kalpromh_anan(4) = Nothing
        kalpromh_anan(5) = Nothing

        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            'SX. PAKETO
            If Paket <> 0 Then
                ' Same package-then-cover order as the live lookup, reading WPROMKALYPER. Both
                ' kalpromh and kalpromh_anan are filled from whichever row is found.
                .Open("SELECT   TOP 1 *                           " & _
                      "FROM     WPROMKALYPER                      " & _
                      "WHERE    PRKYP_PRA_CIF= " & pra_cif & "  " & _
                      "AND      PRKYP_KLADOS = " & klados & "  " & _
                      "AND      PRKYP_KALYPS = " & Paket & "  ")
                If .RecordCount = 0 Then 'DEN YPARXEI PROMHTHEIA-PAKETO
                    ' After a package miss, kalpromh is untouched and kalpromh_anan still holds
                    ' zeros until the cover query decides.
                    .Close()
                Else
                    get_yperprakt_Working_kalyps_promithies = True
                    ' kalpromh is written without ReDim, so the caller's array must already hold
                    ' indexes 0 to 5.
                    kalpromh(0) = .Fields("PRKYP_PROMH_1").Value
                    kalpromh(1) = .Fields("PRKYP_PROMH_2").Value
                    kalpromh(2) = .Fields("PRKYP_PROMH_3").Value
                    kalpromh(3) = .Fields("PRKYP_PROMH_4").Value
                    kalpromh(4) = .Fields("PRKYP_PROMH_5").Value
                    kalpromh(5) = .Fields("PRKYP_PROMH_6").Value
                    kalpromh_anan(0) = .Fields("PRKYP_PROMH_ANAN_1").Value
                    kalpromh_anan(1) = .Fields("PRKYP_PROMH_ANAN_2").Value
                    kalpromh_anan(2) = .Fields("PRKYP_PROMH_ANAN_3").Value
                    kalpromh_anan(3) = .Fields("PRKYP_PROMH_ANAN_4").Value
                    kalpromh_anan(4) = .Fields("PRKYP_PROMH_ANAN_5").Value
                    kalpromh_anan(5) = .Fields("PRKYP_PROMH_ANAN_6").Value
                    .Close()
                    ' Leaving here keeps the package values in both arrays, and the cover query
                    ' does not run.
                    Exit Function
                End If
            End If

            'ME KALYPSH
            .Open("SELECT   TOP 1 *                           " & _
                  "FROM     WPROMKALYPER                      " & _
                  "WHERE    PRKYP_PRA_CIF= " & pra_cif & "  " & _
                  "AND      PRKYP_KLADOS = " & klados & "  " & _
                  "AND      PRKYP_KALYPS = " & Kalyps & "  ")
            ' On a cover miss both arrays are cleared, so the caller never sees part of an earlier
            ' result.
            If .RecordCount = 0 Then
                get_yperprakt_Working_kalyps_promithies = False
                kalpromh(0) = Nothing
                kalpromh(1) = Nothing
                kalpromh(2) = Nothing
                kalpromh(3) = Nothing
                kalpromh(4) = Nothing
                kalpromh(5) = Nothing
                kalpromh_anan(0) = Nothing
                kalpromh_anan(1) = Nothing
                kalpromh_anan(2) = Nothing
                kalpromh_anan(3) = Nothing
                kalpromh_anan(4) = Nothing
                kalpromh_anan(5) = Nothing
            Else
                get_yperprakt_Working_kalyps_promithies = True
                kalpromh(0) = .Fields("PRKYP_PROMH_1").Value
                kalpromh(1) = .Fields("PRKYP_PROMH_2").Value
                kalpromh(2) = .Fields("PRKYP_PROMH_3").Value
                kalpromh(3) = .Fields("PRKYP_PROMH_4").Value
                kalpromh(4) = .Fields("PRKYP_PROMH_5").Value
                kalpromh(5) = .Fields("PRKYP_PROMH_6").Value
                kalpromh_anan(0) = .Fields("PRKYP_PROMH_ANAN_1").Value
                kalpromh_anan(1) = .Fields("PRKYP_PROMH_ANAN_2").Value
                kalpromh_anan(2) = .Fields("PRKYP_PROMH_ANAN_3").Value
                kalpromh_anan(3) = .Fields("PRKYP_PROMH_ANAN_4").Value
                kalpromh_anan(4) = .Fields("PRKYP_PROMH_ANAN_5").Value
                kalpromh_anan(5) = .Fields("PRKYP_PROMH_ANAN_6").Value
            End If
            .Close()
        End With
    End Function
    '==============================================================================
    '  YPARXOYN WORKING YPOTELEIS
    '==============================================================================
    Public Function prakt_has_Wsubordinates(ByVal pra_cif As Integer) As Boolean

        ' Works like prakt_has_subordinates, but on PRA_YPERPRA_EP: True when some other agency
        ' names pra_cif in that column. A row that names itself is not counted.
        Dim oRs As New ADODB.Recordset
        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 PRA_YPERPRA_EP                 " & _
                  "FROM     PRACIF                               " & _
                  "WHERE    PRA_YPERPRA_EP = " & pra_cif & "     " & _
                  "AND      PRA_CIF     <>" & pra_cif & "        ")
            If .RecordCount > 0 Then
                prakt_has_Wsubordinates = True
            Else
                prakt_has_Wsubordinates = False
            End If
            .Close()
        End With

    End Function
    '==============================================================================
    '  YPARXEI WORKING PRAKTHRIO
    '==============================================================================
    Public Function prakt_has_Wpromh(ByVal pra_cif As Integer) As Boolean
        ' True when WPROMBASAPL holds any row for the agency. It mirrors prakt_has_promh on that
        ' table.
        Dim oRs As New ADODB.Recordset
        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Existence check on the working base table for any klados.
            .Open("SELECT   TOP 1 *                           " & _
                  "FROM     WPROMBASAPL                       " & _
                  "WHERE    PRBAP_PRA_CIF= " & pra_cif & "  ")
            If .RecordCount < 1 Then
                prakt_has_Wpromh = False
            Else
                prakt_has_Wpromh = True
            End If
            .Close()
        End With
    End Function

    '==============================================================================
    '  YPARXEI WORKING YPERPRAKTHRIO
    '==============================================================================
    Public Function yperprakt_has_Wpromh(ByVal pra_cif As Integer) As Boolean

        ' True when WPROMBASYPER holds any row for the agency. It mirrors yperprakt_has_promh on
        ' that table.
        Dim oRs As New ADODB.Recordset

        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Existence check on the working parent base table for any klados.
            .Open("SELECT   TOP 1 *                            " & _
                  "FROM     WPROMBASYPER                       " & _
                  "WHERE    PRBYP_PRA_CIF= " & pra_cif & "   ")
            If .RecordCount < 1 Then
                yperprakt_has_Wpromh = False
            Else
                yperprakt_has_Wpromh = True
            End If
            .Close()
        End With
    End Function

    '==========================================================================
    ' Pare thn yperpraktora
    '==========================================================================
    Public Function get_prakt_Wyperprakt(ByVal pra_cif As Integer, ByRef yperpra As Integer) As Boolean

        Dim oRs As New ADODB.Recordset

        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Reads PRA_YPERPRA_EP instead of PRA_YPERPRA. 0 comes back when the agency is
            ' missing.
            .Open("SELECT   PRA_YPERPRA_EP             FROM     PRACIF                     " & _
                  "WHERE    PRA_CIF= " & pra_cif & " ")
            If .RecordCount < 1 Then
                get_prakt_Wyperprakt = False
                yperpra = 0
            Else
                get_prakt_Wyperprakt = True
                ' A NULL PRA_YPERPRA_EP cannot be converted to Integer and raises an error.
                yperpra = .Fields("PRA_YPERPRA_EP").Value
            End If
            .Close()
        End With
    End Function
    '==============================================================================
    ' YPERPRAKTEIO
    '==============================================================================
    Public Function get_master_Wyperpra_code(ByVal pra_cif As Integer, _
                                             ByVal level As Short, _
                                             ByRef master_yperprakt_code As Integer, _
                                    Optional ByRef prakt_hierarchy() As Integer = Nothing) As Boolean

        ' Counterpart of get_master_yperpra_code on WPRA_LEVELS. prakt_hierarchy is replaced by a
        ' six-element array before the query, so a caller may leave it out.
        Dim oRs As New ADODB.Recordset
        ReDim prakt_hierarchy(5)
        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Same lookup as get_master_yperpra_code, but against WPRA_LEVELS, with the same level
            ' rule and the same zero-filled result on no match.
            .Open("SELECT TOP  1 WPRA_LEVELS.PRA_CIF_LEVEL1, " & _
                  "       WPRA_LEVELS.PRA_CIF_LEVEL2, " & _
                  "       WPRA_LEVELS.PRA_CIF_LEVEL3, " & _
                  "       WPRA_LEVELS.PRA_CIF_LEVEL4, " & _
                  "       WPRA_LEVELS.PRA_CIF_LEVEL5, " & _
                  "       WPRA_LEVELS.PRA_CIF_LEVEL6, " & _
                  "       WPRA_LEVELS.PRA_EPON " & _
                  " FROM   WPRA_LEVELS " & _
                  " WHERE  WPRA_LEVELS.PRA_CIF_LEVEL" & level.ToString().Trim & " = " & pra_cif & " ")
            If .EOF = False Then
                ' Example: level 1 and pra_cif 10 match a row whose PRA_CIF_LEVEL1 is 10. The
                ' master code returned is then pra_cif itself.
                master_yperprakt_code = CInt(.Fields("PRA_CIF_LEVEL1").Value)
                prakt_hierarchy(0) = CInt(.Fields("PRA_CIF_LEVEL1").Value)
                prakt_hierarchy(1) = CInt(.Fields("PRA_CIF_LEVEL2").Value)
                prakt_hierarchy(2) = CInt(.Fields("PRA_CIF_LEVEL3").Value)
                prakt_hierarchy(3) = CInt(.Fields("PRA_CIF_LEVEL4").Value)
                prakt_hierarchy(4) = CInt(.Fields("PRA_CIF_LEVEL5").Value)
                prakt_hierarchy(5) = CInt(.Fields("PRA_CIF_LEVEL6").Value)
                get_master_Wyperpra_code = True
            Else
                master_yperprakt_code = 0
                prakt_hierarchy(0) = 0
                prakt_hierarchy(1) = 0
                prakt_hierarchy(2) = 0
                prakt_hierarchy(3) = 0
                prakt_hierarchy(4) = 0
                prakt_hierarchy(5) = 0
                get_master_Wyperpra_code = False
            End If
            .Close()
        End With

    End Function

    '==========================================================================
    ' Pare an to praktorio eispraxis eispraktheis apo table eggrafes
    '==========================================================================
    Public Function get_pra_eispr_data(ByVal pra_cif As Integer, _
                                Optional ByRef eispr_mhn_diak As Short = 0) As Boolean

        ' Reads PRA_EISPR_DIAK into a Short, giving 0 and False when the agency is missing. A
        ' value outside the Short range raises an overflow error.
        Dim oRs As New ADODB.Recordset

        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 PRA_EISPR_DIAK             FROM     PRACIF                         " & _
                  "WHERE    PRA_CIF  = " & pra_cif & "    ")
            If .RecordCount < 1 Then
                eispr_mhn_diak = 0
                get_pra_eispr_data = False
            Else
                eispr_mhn_diak = .Fields("PRA_EISPR_DIAK").Value
                get_pra_eispr_data = True
            End If
            .Close()
        End With
    End Function

    '==========================================================================
    '  Pare tropo plhrvmhs
    '==========================================================================
    Public Function get_pra_tropo_plhr(ByVal pra_cif As Integer, ByRef tropos_plhr As Short) As Boolean

        ' Reads PRA_TROPOS_PLHR for the agency into a Short. When no row exists it returns 0 and
        ' False.
        Dim oRs As New ADODB.Recordset

        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 PRA_TROPOS_PLHR            FROM     PRACIF                         " & _
                  "WHERE    PRA_CIF  = " & pra_cif & "    ")
            ' Tested on EOF rather than RecordCount. With TOP 1 on a client cursor both give the
            ' same answer.
            If .EOF = False Then
                tropos_plhr = .Fields("PRA_TROPOS_PLHR").Value
                get_pra_tropo_plhr = True
            Else
                tropos_plhr = 0
                get_pra_tropo_plhr = False
            End If
            .Close()
        End With
    End Function

    '==================================================================================
    '  PRAKT_IDIOT_FOR_GNL   Find Idiot for Genikes mases
    '==================================================================================

    Public Function get_prakt_idiot_for_gnl(ByVal pra_cif As Integer, _
                                   ByRef RetIdiot As Short) As Boolean
        ' Reads PRA_IDIOT and turns it into an amount in RetIdiot through fixed cases. The return
        ' value reflects only whether the row was found. For example, PRA_IDIOT 7 returns True
        ' while RetIdiot keeps the caller's value.
        Dim Idiot As Short
        Dim oRs As New ADODB.Recordset

        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT TOP 1 PRA_IDIOT               FROM     PRACIF                      " & _
                  "WHERE    PRA_CIF  = " & pra_cif & " ")

            If .RecordCount < 1 Then
                Idiot = 0
                get_prakt_idiot_for_gnl = False
            Else
                ' PRA_IDIOT is converted to Short by late binding, so a NULL raises an error
                ' before the mapping runs.
                Idiot = .Fields("PRA_IDIOT").Value
                get_prakt_idiot_for_gnl = True
            End If
            .Close()
        End With

        ' Mapping: PRA_IDIOT 1, 2 and 4 give 500, 5 gives 800, and 0, 3 and 6 give 0. Any other
        ' value leaves RetIdiot as the caller passed it. A missing agency counts as 0, so RetIdiot
        ' is 0 and the function returns False.
        If Idiot = 0 Then
            RetIdiot = 0
        End If

        If Idiot = 1 Then
            RetIdiot = 500
        End If

        If Idiot = 2 Then
            RetIdiot = 500
        End If

        If Idiot = 3 Then
            RetIdiot = 0
        End If

        If Idiot = 4 Then
            RetIdiot = 500
        End If

        ' Only this test matches when PRA_IDIOT is 5, so RetIdiot ends as 800.
        If Idiot = 5 Then
            RetIdiot = 800
        End If

        If Idiot = 6 Then
            RetIdiot = 0
        End If

    End Function

    '==============================================================================
    '  PRA_ANTASF_D_BATH   Yposthrizw an exw eidikh varyth sto praktorio
    '==============================================================================
    Public Function get_pra_antasf_d_bath(ByVal pra_cif As Integer, _
                                          ByRef D_Bath As Integer) As Boolean
        ' Reads PRA_ANTASF_DBATH into D_Bath, then reports whether the value read is nonzero.
        Dim oRs As New ADODB.Recordset
        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 PRA_ANTASF_DBATH        FROM     PRACIF                      " & _
                  "WHERE    PRA_CIF  = " & pra_cif & " ")

            If .RecordCount < 1 Then
                D_Bath = 0
            Else
                ' Example: a stored 3 gives D_Bath 3 and a return of True.
                D_Bath = .Fields("PRA_ANTASF_DBATH").Value
            End If
            .Close()
        End With
        ' The result depends only on the value read. A missing agency and a stored 0 both give
        ' False, with D_Bath 0.
        If D_Bath = 0 Then
            get_pra_antasf_d_bath = False
        Else
            get_pra_antasf_d_bath = True
        End If

    End Function
    '==============================================================================
    '  Elegxei an to Praktorio exei paragwgh
    '==============================================================================
    Public Function prakt_has_parag(ByVal pra_cif As Integer) As Boolean
        Dim oRs As New ADODB.Recordset

        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Two TOP 1 selects joined by UNION ALL return at most two rows. A row for this agency
            ' in either CAREKDOSH or PYREKDOSH makes the result True.
            .Open("SELECT   TOP 1 CAR_MAS_PRA_CIF AS PRA_CIF     FROM     CAREKDOSH                            " & _
                    "WHERE    CAR_MAS_PRA_CIF = " & pra_cif & "    " & _
                    "UNION ALL                                     " & _
                    "SELECT   TOP 1 PYR_MAS_PRA_CIF AS PRA_CIF     FROM     PYREKDOSH                            " & _
                    "WHERE    PYR_MAS_PRA_CIF = " & pra_cif & "    ")
            ' Example: an agency found only in PYREKDOSH yields one row and True. An agency found
            ' in both tables yields two rows and is still True.
            If .RecordCount > 0 Then
                prakt_has_parag = True
            Else
                prakt_has_parag = False
            End If
            .Close()
        End With
    End Function

    '==============================================================================
    '  PRAKT_IS_DIAG_ENOIK   
    ' Elegxei an eiani pra kathestws enoikiaziomeno 
    '==============================================================================
    Public Function get_prakt_is_diag_enoik(ByVal pra_cif As Integer, _
                                   Optional ByRef PraDiagon As Boolean = False, _
                                   Optional ByRef PraEnoikiaz As Boolean = False) As Boolean
        ' Reads PRA_DIAKEKR into PraDiagon and PRA_ENOIKIAZOMENA into PraEnoikiaz, then reports
        ' whether either is set. get_prakt_onom also returns PRA_ENOIKIAZOMENA, under the same
        ' output name.
        Dim oRs As New ADODB.Recordset
        ' The default result is False and is raised only by the flag test below.
        get_prakt_is_diag_enoik = False

        With oRs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT TOP 1 PRA_DIAKEKR , " & _
                  "                PRA_ENOIKIAZOMENA " & _
                  "FROM     PRACIF                                 " & _
                  "WHERE    PRA_CIF  = " & pra_cif & "            ")
            If .RecordCount < 1 Then
                PraDiagon = False
                PraEnoikiaz = False
            Else
                ' Both columns convert to Boolean by late binding. Nonzero values become True, and
                ' a NULL raises an error.
                PraDiagon = .Fields("PRA_DIAKEKR").Value
                PraEnoikiaz = .Fields("PRA_ENOIKIAZOMENA").Value
            End If
            .Close()
        End With

        ' True when either flag is set. A missing agency leaves both flags False and returns
        ' False.
        If PraDiagon Or PraEnoikiaz Then
            ' Example: PRA_DIAKEKR 0 and PRA_ENOIKIAZOMENA 1 give True, with PraDiagon False and
            ' PraEnoikiaz True.
            get_prakt_is_diag_enoik = True
        End If

    End Function
End Module
