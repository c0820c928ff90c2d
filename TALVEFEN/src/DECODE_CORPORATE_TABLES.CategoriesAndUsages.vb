' Looks up single values in reference and parameter tables on the shared connSERVER connection,
' one small function per lookup. Every function opens a client-side, forward-only, read-only
' recordset, runs a TOP 1 query built from its arguments, and copies the columns into ByRef
' outputs. The Boolean result tells whether a row was found. Outputs are reset to 0 or an empty
' string on a miss, so callers can read them either way. The functions share no state beyond
' connSERVER and need no particular call order, except that connSERVER must already be open.
Option Strict Off
Option Explicit On

Imports ADODB
Partial Module DECODE_CORPORATE_TABLES

    ''' <summary>
    ''' Reads the single parameter value from PARAMETAIR into EtairCode and returns True. If the
    ''' table is empty, it sets EtairCode to 0 and returns False.
    ''' </summary>
    Public Function get_param_PostCredit(ByRef EtairCode As Short) As Boolean
        Dim Rs As New ADODB.Recordset
        With Rs
            ' A client-side cursor makes RecordCount hold the real row count, which is what makes
            ' the RecordCount < 1 test for "no row" work here and in the other lookups that use
            ' it.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' The query has no WHERE or ORDER BY, so if PARAMETAIR held several rows, the query
            ' itself would not decide which one is returned.
            .Open("SELECT" & "  TOP 1 PRME_POSTCREDIT_CODE FROM    PARAMETAIR " & "       ")
            If .RecordCount < 1 Then
                EtairCode = 0
                get_param_PostCredit = False
            Else
                ' The field value is narrowed to Short implicitly under Option Strict Off, so a
                ' NULL or an out-of-range value raises a conversion error instead of giving 0.
                EtairCode = .Fields("PRME_POSTCREDIT_CODE").Value
                get_param_PostCredit = True
            End If
            .Close()
        End With
    End Function

    ''' <summary>
    ''' Returns ELTA_AA from the most recent IMPORT_ELTA row, but only when that row's
    ''' ELTA_HM_IMPORT equals the server date. Otherwise EltaAA is 0.
    ''' </summary>
    Public Function get_EltaAA(ByRef EltaAA As Short) As Boolean
        Dim Rsi As New ADODB.Recordset
        Dim Current_Date As String = get_server_date()
        With Rsi
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Ordering by ELTA_HM_IMPORT descending with TOP 1 keeps only the newest import, so
            ' older rows are never compared with the date.
            .Open("SELECT  TOP 1 ELTA_HM_IMPORT,ELTA_AA " & _
                  "FROM    IMPORT_ELTA " & _
                  "                 ORDER BY ELTA_HM_IMPORT DESC        " & " ")
            ' False is returned only when IMPORT_ELTA has no rows at all.
            If .EOF Then
                EltaAA = 0
                get_EltaAA = False
                .Close()
            Else
                ' The comparison is late-bound between the field value and the date string
                ' returned by get_server_date.
                If .Fields("ELTA_HM_IMPORT").Value = Current_Date Then
                    EltaAA = .Fields("ELTA_AA").Value
                    get_EltaAA = True
                Else
                    ' A newest import that is not from today still returns True, with EltaAA 0, so
                    ' True means "table not empty" rather than "imported today".
                    EltaAA = 0
                    get_EltaAA = True
                End If
                .Close()
            End If
        End With
    End Function

    ''' <summary>
    ''' Maps a CODE in TRAPEZES_TTE to its CODE_TTE. get_code_trap performs the reverse mapping on
    ''' the same table.
    ''' </summary>
    Public Function get_code_trap_TTE(ByVal code As Short, ByRef code_TTE As Short) As Boolean
        Dim Rsi As New ADODB.Recordset
        Dim Current_Date As String = get_server_date()
        With Rsi
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' The Short argument is concatenated straight into the SQL text, so the WHERE clause
            ' compares against a numeric literal.
            .Open("SELECT  TOP 1 CODE_TTE          " &
                  "FROM    TRAPEZES_TTE            " &
                  "WHERE   CODE =   " & code & "   ")
            If .EOF Then
                code_TTE = 0
                get_code_trap_TTE = False
                .Close()
            Else
                code_TTE = .Fields("CODE_TTE").Value
                get_code_trap_TTE = True
                .Close()
            End If
        End With
    End Function

    ''' <summary>
    ''' Reverse of get_code_trap_TTE: finds the CODE whose CODE_TTE matches, returning 0 and False
    ''' when there is none.
    ''' </summary>
    Public Function get_code_trap(ByVal code_TTE As Short, ByRef code As Short) As Boolean
        Dim Rsi As New ADODB.Recordset
        Dim Current_Date As String = get_server_date()
        With Rsi
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' If several rows share the same CODE_TTE, TOP 1 without ORDER BY returns one of them,
            ' and the query does not decide which.
            .Open("SELECT  TOP 1 CODE                      " &
                  "FROM    TRAPEZES_TTE                    " &
                  "WHERE   CODE_TTE =   " & code_TTE & "   ")
            If .EOF Then
                code = 0
                get_code_trap = False
                .Close()
            Else
                code = .Fields("CODE").Value
                get_code_trap = True
                .Close()
            End If
        End With
    End Function

    ''' <summary>
    ''' Fetches PERIGR from EPITKATAN for the given code, returning an empty string and False when
    ''' the code is absent.
    ''' </summary>
    Public Function get_epit_katanom_perigr(ByVal code As Short, ByRef perigr As String) As Boolean
        Dim Rsi As New ADODB.Recordset
        With Rsi
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT  TOP 1 PERIGR         " &
                  "FROM    EPITKATAN            " &
                  "WHERE   CODE = " & code & "  ")
            If .EOF Then
                perigr = ""
                get_epit_katanom_perigr = False
                .Close()
            Else
                ' A NULL PERIGR cannot be assigned to the String output and raises a conversion
                ' error.
                perigr = .Fields("PERIGR").Value
                get_epit_katanom_perigr = True
                .Close()
            End If
        End With
    End Function

    ''' <summary>
    ''' Reports whether EDK_CIF exists in EDKCIF and, through the optional epon argument, returns
    ''' its EDK_EPON. Callers that only need the existence check can omit epon.
    ''' </summary>
    Public Function eidiko_katholiko_exists(ByVal ekd_cif As Integer, Optional ByRef epon As String = "") As Boolean
        Dim Rs As New ADODB.Recordset
        With Rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1  EDK_EPON            " & _
                  "FROM     EDKCIF                     " & _
                  "WHERE    EDK_CIF = " & ekd_cif & "  ")
            If .RecordCount < 1 Then
                epon = ""
                eidiko_katholiko_exists = False
            Else
                epon = .Fields("EDK_EPON").Value
                eidiko_katholiko_exists = True
            End If
            .Close()
        End With
    End Function


    ''' <summary>
    ''' Fills up to five optional outputs from the PYRCATKIN row whose KIN_CODE matches. Callers
    ''' pass only the outputs they need.
    ''' </summary>
    Public Function get_pyr_katkin(ByVal kin_code As Short, Optional ByRef KIN_PERIGR As String = "", Optional ByRef KIN_SYMBAS As Integer = 0, Optional ByRef KIN_EIDOS As String = "", Optional ByRef KIN_TYPOS As Short = 0, Optional ByRef KIN_PAK_EIDOS As Short = 0) As Boolean
        'ΒΡΙΣΚΕΙ ΣΤΟΙΧΕΙΑ ΤΗΣ ΠΥΡΓΙΑΣ ΕΤΑΙΡΙΑΣ
        Dim Rs As New ADODB.Recordset
        With Rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' SELECT * brings back the whole row, and the five columns read below must exist under
            ' these exact names or the Fields lookup fails.
            .Open("SELECT TOP 1 * " & _
                  "FROM PYRCATKIN       " & _
                  "WHERE  KIN_CODE = " & kin_code & "  ")
            ' On a miss, every output is cleared before returning, so stale caller values never
            ' survive a failed lookup.
            If .EOF Then
                KIN_PERIGR = ""
                KIN_SYMBAS = 0
                KIN_EIDOS = ""
                KIN_TYPOS = 0
                KIN_PAK_EIDOS = 0
                .Close()
                ' The recordset is closed before the early exit because the With block is left
                ' without reaching the later Close.
                get_pyr_katkin = False
                Exit Function
            End If

            KIN_PERIGR = .Fields("KIN_PERIGR").Value
            KIN_SYMBAS = .Fields("KIN_SYMBAS").Value '17901
            KIN_EIDOS = .Fields("KIN_EIDOS").Value
            KIN_TYPOS = .Fields("KIN_TYPOS").Value
            KIN_PAK_EIDOS = .Fields("KIN_PAK_EIDOS").Value

            .Close()
        End With
        get_pyr_katkin = True
    End Function

    ''' <summary>
    ''' Reads SKAFTYPOS by KIN_CODE. Klados is not part of the query; it only picks which KIN_SYMBAS
    ''' column is returned.
    ''' </summary>
    Public Function get_skaf_katkin(ByVal Klados As Short, ByVal kin_code As Short, Optional ByRef KIN_PERIGR As String = "", Optional ByRef KIN_SYMBAS As Integer = 0, Optional ByRef KIN_TYPOS As Short = 0) As Boolean
        'ΒΡΙΣΚΕΙ ΣΤΟΙΧΕΙΑ ΤΟΥ ΣΚΑΦΟΥΣ ΕΤΑΙΡΙΑΣ
        Dim Rs As New ADODB.Recordset
        With Rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 * " & _
                  "FROM SKAFTYPOS       " & _
                  "WHERE  KIN_CODE = " & kin_code & "  ")
            If .EOF Then
                KIN_PERIGR = ""
                KIN_SYMBAS = 0
                KIN_TYPOS = 0
                .Close()
                get_skaf_katkin = False
                Exit Function
            End If

            KIN_PERIGR = .Fields("KIN_PERIGR").Value
            KIN_TYPOS = .Fields("KIN_TYPOS").Value

            ' KIN_SYMBAS starts at 0, so any Klados other than 15 or 21 yields 0 while the
            ' function still returns True.
            KIN_SYMBAS = 0
            ' Example: Klados 15 reads KIN_SYMBAS15, Klados 21 reads KIN_SYMBAS21, and Klados 10
            ' leaves KIN_SYMBAS at 0.
            If Klados = 15 Then KIN_SYMBAS = .Fields("KIN_SYMBAS15").Value '17901
            If Klados = 21 Then KIN_SYMBAS = .Fields("KIN_SYMBAS21").Value '17901

            .Close()
        End With
        get_skaf_katkin = True
    End Function

    ''' <summary>
    ''' Despite the parameter name, kin_code is matched against TIMA_CODE in PYRTIMA_ANTASF, and the
    ''' description comes from TIMA_PERIGR.
    ''' </summary>
    Public Function get_yg_antasf_katkin(ByVal kin_code As Short, Optional ByRef KIN_PERIGR As String = "") As Boolean
        'ΒΡΙΣΚΕΙ ΤΙΣ ΥΓΕΙΟΝΟΜΙΚΕΣ ΚΑΤΗΓΟΡΙΕΣ
        Dim Rs As New ADODB.Recordset
        With Rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 *                            " & _
                  "FROM   PYRTIMA_ANTASF                     " & _
                  "WHERE  TIMA_CODE = " & kin_code & " ")
            If .EOF Then
                KIN_PERIGR = ""
                .Close()
                get_yg_antasf_katkin = False
                Exit Function
            End If

            KIN_PERIGR = .Fields("TIMA_PERIGR").Value

            .Close()
        End With
        get_yg_antasf_katkin = True
    End Function

    ''' <summary>
    ''' Fetches PERIGR from XROMA for the given code, with an empty string and False on a miss.
    ''' </summary>
    Public Function get_xroma_perigr(ByVal code_xroma As Short, ByRef perig As String) As Boolean
        Dim Rsi As New ADODB.Recordset
        With Rsi
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Since CODE is fixed by the equality filter, the ORDER BY CODE does not change which
            ' row TOP 1 picks among duplicates.
            .Open("SELECT   TOP 1 PERIGR               " & _
                  "FROM     XROMA                      " & _
                  "WHERE    CODE  = " & code_xroma & " ORDER BY CODE  ASC                  ")
            If .RecordCount < 1 Then
                perig = ""
                get_xroma_perigr = False
            Else
                perig = .Fields("PERIGR").Value
                get_xroma_perigr = True
            End If
            .Close()
        End With
    End Function

    ''' <summary>
    ''' Returns XRH_CODISA for the XRHSEIS row with the given XRH_KEY, or 0 and False when no such
    ''' key exists.
    ''' </summary>
    Public Function get_xrh_ysae(ByVal xrh_key As Integer, ByRef ysae_xrh_key As Short) As Boolean
        Dim Rsi As New ADODB.Recordset
        With Rsi
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1  XRH_CODISA                 " & _
                  "FROM     XRHSEIS                           " & _
                  "WHERE    XRH_KEY = " & xrh_key & "    ")
            If .RecordCount < 1 Then
                ysae_xrh_key = 0
                get_xrh_ysae = False
            Else
                ysae_xrh_key = .Fields("XRH_CODISA").Value
                get_xrh_ysae = True
            End If
            .Close()
        End With
    End Function


    ''' <summary>
    ''' The XRH_NEW_XRH_ANAN &lt;&gt; 0 filter makes a stored 0 count as "not found", so True always
    ''' comes with a non-zero value.
    ''' </summary>
    Public Function get_xrh_new_xrh_anan(ByVal xrh_key As Integer, ByRef new_xrh_anan As Short) As Boolean
        Dim Rsi As New ADODB.Recordset
        With Rsi
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Example: a key whose row holds XRH_NEW_XRH_ANAN = 0 matches no row, giving
            ' new_xrh_anan = 0 and False, the same result as a missing key.
            .Open("SELECT   TOP 1  XRH_NEW_XRH_ANAN           " & _
                  "FROM     XRHSEIS                           " & _
                  "WHERE    XRH_KEY       = " & xrh_key & "   AND      XRH_NEW_XRH_ANAN <> 0             ")
            If .RecordCount < 1 Then
                new_xrh_anan = 0
                get_xrh_new_xrh_anan = False
            Else
                new_xrh_anan = .Fields("XRH_NEW_XRH_ANAN").Value
                get_xrh_new_xrh_anan = True
            End If
            .Close()
        End With
    End Function


    ''' <summary>
    ''' Same pattern as get_xrh_new_xrh_anan, but for XRH_MIN_BM_ANAN: a zero value and a missing
    ''' key both give 0 and False.
    ''' </summary>
    Public Function get_xrh_min_bm_anan(ByVal xrh_key As Integer, ByRef min_bm_anan As Short) As Boolean
        'ΒΡΙΣΚΕΙ ΤΟ ΠΟΛΥ ΑΝΑΓΝΩΡΙΣΤΙΚΟ ΠΟΥ ΜΠΟΡΕΙ ΝΑ ΔΕΙ ΣΤΟΙΧΕΙΑ ΤΗΣ ΣΕΙΡΑΣ ΑΝΑΦΟΡΑΣ 
        Dim Rsi As New ADODB.Recordset
        With Rsi
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1  XRH_MIN_BM_ANAN            " & _
                  "FROM     XRHSEIS                           " & _
                  "WHERE    XRH_KEY       = " & xrh_key & "   AND      XRH_MIN_BM_ANAN  <> 0             ")
            If .RecordCount < 1 Then
                min_bm_anan = 0
                get_xrh_min_bm_anan = False
            Else
                min_bm_anan = .Fields("XRH_MIN_BM_ANAN").Value
                get_xrh_min_bm_anan = True
            End If
            .Close()
        End With
    End Function

    ''' <summary>
    ''' Rows whose XRH_SYMV_MSG is an empty string are excluded, so True always comes with a
    ''' non-empty message. A NULL message also fails the &lt;&gt; '' test in SQL and is treated as
    ''' not found.
    ''' </summary>
    Public Function get_xrh_symv_msg(ByVal xrh_key As Integer, ByRef symv_msg As String) As Boolean
        'ΒΡΙΣΚΕΙ ΤΟ ΜΗΝΥΜΑ ΣΥΜΒΑΝΤΟΣ ΑΠΟ ΤΟΥΣ ΓΕΝΙΚΟΥΣ ΟΡΟΥΣ
        Dim Rsi As New ADODB.Recordset
        With Rsi
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1  XRH_SYMV_MSG               " & _
                  "FROM     XRHSEIS                           " & _
                  "WHERE    XRH_KEY       = " & xrh_key & "   AND      XRH_SYMV_MSG <> ''                ")
            If .RecordCount < 1 Then
                symv_msg = ""
                get_xrh_symv_msg = False
            Else
                symv_msg = .Fields("XRH_SYMV_MSG").Value
                get_xrh_symv_msg = True
            End If
            .Close()
        End With
    End Function


    ''' <summary>
    ''' Fills a nine-slot array with the distinct codes returned by DBO.GET_KALYPS_ZHM_YSAE for the
    ''' matching ZHMPROV rows. Unused slots keep the "ZZ" filler. The function always returns True,
    ''' including when no rows match.
    ''' </summary>
    Public Function Define_PATH_COD_ZHM(ByVal Klados As Short, ByVal Arith_Zhmias As Integer, ByVal Path As Integer, ByRef PathCodZhm() As String) As Boolean
        'ΒΡΙΣΚΕΙ ΤΟΥΣ ΚΩΔΙΚΟΥΣ ZHMIAS ΕΛΕΓΧΟΥ ΣΤΑ ΣΧΗΜΑΤΑ
        Dim i As Short
        Dim num As Short
        Dim Rsi As New ADODB.Recordset
        ' ReDim replaces the caller's array with a new one, indexed 0 to 8, so the caller's
        ' earlier contents and size are discarded.
        ReDim PathCodZhm(8)
        For i = 0 To 8
            ' "ZZ" marks unfilled slots, and callers see it in every slot when nothing matches.
            PathCodZhm(i) = "ZZ"
        Next
        With Rsi
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' DISTINCT means duplicate codes across several ZHMPROV rows take only one slot.
            .Open("SELECT DISTINCT DBO.GET_KALYPS_ZHM_YSAE(ZPROV_COD_PROV) AS CODE_ZHM_YSAE  " & _
                  "FROM   ZHMPROV                                                   " & _
                  "WHERE  ZPROV_KLAD_KEY     =   " & Klados & "          AND    " & _
                  "ZPROV_ARITH_ZHMIAS =   " & Arith_Zhmias & "          AND    " & _
                  "ZPROV_PATH_KEY     =   " & Path & "          ")
            ' Zero matching rows is not an error: the array stays all "ZZ" and True is returned.
            If .EOF Then
                .Close()
                Define_PATH_COD_ZHM = True
                Exit Function
            End If
            ' Caps the loop at index 8 so at most nine codes are copied. Example: 12 rows give num
            ' 8, and 3 rows give num 2, filling slots 0 to 2 and leaving 3 to 8 as "ZZ".
            If .RecordCount > 9 Then
                num = 8
            Else
                num = .RecordCount - 1
            End If
            ' With more than nine distinct codes, the query has no ORDER BY, so it does not decide
            ' which nine are kept.
            For i = 0 To num
                ' Trim strips padding from the code so callers can compare it with plain strings.
                PathCodZhm(i) = Trim(.Fields("CODE_ZHM_YSAE").Value)
                .MoveNext()
            Next
            .Close()
        End With
        Define_PATH_COD_ZHM = True
    End Function

End Module
