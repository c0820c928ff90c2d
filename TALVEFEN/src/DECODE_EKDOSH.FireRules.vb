' Read-only lookups that each open an ADODB recordset on the shared connSERVER connection and run
' one TOP 1 query, built by concatenating the arguments into SQL text. Each copies one or two
' columns into its Boolean result or ByRef outputs and closes the recordset before returning. A
' missing row is reported as False, usually with outputs reset to 0 or empty.
' Pyr_Kal_Omad_Has_Duplicates instead loops over many entries through Find_PyrKalypsh_Details and
' compares the group values it returns. Every function needs connSERVER to be open before it is
' called.
Imports ADODB
Partial Module DECODE_EKDOSH

    ''' <summary>
    ''' Returns the PYRSPA_XAR column of the first PYRPAKETAA row for package Paket through Xarak.
    ''' The result is True when such a row exists; otherwise it is False and Xarak is 0.
    ''' </summary>
    Public Function FindPaketXar(ByVal Paket As Short, ByRef Xarak As Short) As Boolean

        Dim rs As New ADODB.Recordset

        With rs
            ' With a client-side cursor location, ADO loads the result into a local static set, so
            ' RecordCount below gives the true row count (0 or 1 here) rather than -1.
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            ' Assigning the shared connection requires connSERVER to be open; the recordset only
            ' borrows it and never closes it.
            .ActiveConnection = connSERVER
            .CacheSize = 1 'FORWARD_ONLY CURSORS KANOYN NOT PAGEABLE (AFOU OMWS KAI MONOTONIKOI EINAI TAXYTEROI !)
            .PageSize = 1
            ' PYRSPA_KLADOS is fixed at 17 inside the SQL, so only Paket picks the row and no
            ' branch argument takes part.
            .Open("SELECT   TOP 1 PYRSPA_XAR               " & _
                  "FROM     PYRPAKETAA                     " & _
                  "WHERE    PYRSPA_KLADOS = 17             " & _
                  "AND      PYRSPA_PAKET  = " & Paket & "  ")
            ' On no row, Xarak is set to 0 so the caller never keeps a stale value. Because a
            ' stored PYRSPA_XAR may also be 0, the return value is the only way to tell the two
            ' cases apart.
            If .RecordCount < 1 Then
                Xarak = 0
                FindPaketXar = False
                .Close()
                Exit Function
            Else
                ' CShort makes the stored value fit the Short output and raises a conversion error
                ' if the field is not numeric.
                Xarak = CShort(.Fields("PYRSPA_XAR").Value)
                FindPaketXar = True
                .Close()
            End If
        End With
    End Function


    ''' <summary>
    ''' Returns True when two entries of Kalypseis, looked up under Klados, report the same nonzero
    ''' group value. Entries whose group is 0 never count, so several ungrouped entries are allowed.
    ''' </summary>
    Public Function Pyr_Kal_Omad_Has_Duplicates(ByVal Klados As Short, ByVal Kalypseis As Short()) As Boolean

        Dim i As Short
        Dim j As Short
        Dim FoundDuplicate As Boolean
        Dim PyrKalArray() As Short
        Dim PyrThisKalArray() As Boolean

        ' Each entry is resolved on its own through Find_PyrKalypsh_Details, one call per element,
        ' before any comparison is made.
        For i = 0 To UBound(Kalypseis)

            ' The locals below only exist to fill the long argument list of
            ' Find_PyrKalypsh_Details. Of its outputs, this function reads only grp.
            Dim KL As String = ""
            Dim KK As String = ""
            Dim AK_ΑΣΦ As Long = 0
            Dim HM_ΑΣΦ As Long = 0
            Dim DATE_PERAT As Long = 0
            Dim EPIV_FRPS_LEKT As String = ""
            Dim KALYPSEI_POS As Decimal = 0
            Dim KALYPSEI_NEG As Decimal = 0
            Dim YPOLOIPO_POS As Decimal = 0
            Dim TEKMHR_SYSTAS As String = ""
            Dim TEKMH_POS As Decimal = 0
            Dim TEKMH_NEG As Decimal = 0
            Dim YPOLOIPO_POSTE As Decimal = 0
            Dim AM_THES_EKDIKHSHS As String = ""
            Dim POSO_THES_EKDIKISHS As Decimal = 0
            Dim POSO_EKDIKISHS_NEG As Decimal = 0
            Dim YPOLOIPO_EKDIKISH As Decimal = 0
            Dim KATHGORIA_KINDYNOY As String = ""
            Dim KIN_POSO As Decimal = 0
            Dim KIN_POSO_EKXORHSEWS As Decimal = 0
            Dim KIN_POSO_KATAVOLHS As Decimal = 0
            Dim STADIO_EKDOSHS As Short = 0
            Dim KATASTASH_EKDOSHS As Short = 0
            Dim FLAG_FAKELOS As Short = 0
            Dim PLEIST_EXS As Boolean = False
            Dim YPERAM_EXS As Boolean = False
            Dim AXREOSEIS As Decimal = 0
            Dim PISTWSEIS As Decimal = 0
            Dim KWD_KEFAL_PAR_PRAXHS As String = ""
            Dim ARITH_PRAX_ORIG_DIK As String = ""
            Dim ORIGINAL_ME_YPERMEGETHS As Boolean = False
            Dim TOTAL_YPERHMERIA As Integer = 0
            Dim IS_KATASXESH_ALLHLXREOWSEWS As Boolean = False
            Dim SYM_EPIVARINSEWS As Short = 0
            Dim SXETIZETAI_ME_DEYTERO As Boolean = False
            Dim EPIV_PRAGM As Decimal = 0
            Dim EMFANIZETAI_STO_FYLLO As Short = 0
            Dim PINAKAS_KINHTWN_KATHGORION_KINDYNOY As Short = 0
            Dim KLEISIMO_PERIODOY As Boolean = False
            Dim Is_Eispr_Eklog As Boolean = False
            Dim KINHTOTH As Boolean = False
            Dim POSO_DIAF_SYN_KEFAL As Decimal = 0
            Dim EPIL_YPERHM As Boolean = False
            Dim EPIL_AXR_SYN As Boolean = False
            Dim EPIL_AXR_KNDN As Boolean = False
            Dim ATOKO_KINHTOTHS As Boolean = False
            Dim BIOS_KINHTOTH As Boolean = False
            Dim SXETIZETAI_ΑΝΑΔΟΧΟΣ_ΠΛΕΟΝΑΣΜΑΤΟΣ As Boolean = False
            Dim EPIL_KALYPSH_1 As Boolean = False
            Dim EPIL_KALYPSH_2 As Boolean = False
            Dim EPIL_KALYPSH_3 As Boolean = False
            Dim EPIL_KALYPSH_4 As Boolean = False
            Dim EPIL_KALYPSH_5 As Boolean = False
            Dim EPIL_KALYPSH_6 As Boolean = False

            ' grp is the group value that is read back after the call and stored for the
            ' comparison pass.
            Dim grp As Short

            Call Find_PyrKalypsh_Details(Klados, Kalypseis(i), KL, KK, AK_ΑΣΦ, HM_ΑΣΦ, DATE_PERAT, _
                                         EPIV_FRPS_LEKT, KALYPSEI_POS, KALYPSEI_NEG, YPOLOIPO_POS, _
                                         TEKMHR_SYSTAS, TEKMH_POS, TEKMH_NEG, YPOLOIPO_POSTE, _
                                         AM_THES_EKDIKHSHS, POSO_THES_EKDIKISHS, POSO_EKDIKISHS_NEG, YPOLOIPO_EKDIKISH, _
                                         KATHGORIA_KINDYNOY, KIN_POSO, KIN_POSO_EKXORHSEWS, _
                                         KIN_POSO_KATAVOLHS, STADIO_EKDOSHS, KATASTASH_EKDOSHS, _
                                         FLAG_FAKELOS, PLEIST_EXS, YPERAM_EXS, AXREOSEIS, PISTWSEIS, _
                                         KWD_KEFAL_PAR_PRAXHS, ARITH_PRAX_ORIG_DIK, ORIGINAL_ME_YPERMEGETHS, _
                                         grp, TOTAL_YPERHMERIA, IS_KATASXESH_ALLHLXREOWSEWS, _
                                         SYM_EPIVARINSEWS, SXETIZETAI_ME_DEYTERO, EPIV_PRAGM, EMFANIZETAI_STO_FYLLO, _
                                         PINAKAS_KINHTWN_KATHGORION_KINDYNOY, KLEISIMO_PERIODOY, _
                                         Is_Eispr_Eklog, KINHTOTH, POSO_DIAF_SYN_KEFAL, _
                                         EPIL_YPERHM, EPIL_AXR_SYN, EPIL_AXR_KNDN, ATOKO_KINHTOTHS, BIOS_KINHTOTH, _
                                         SXETIZETAI_ΑΝΑΔΟΧΟΣ_ΠΛΕΟΝΑΣΜΑΤΟΣ, EPIL_KALYPSH_1, EPIL_KALYPSH_2, _
                                         EPIL_KALYPSH_3, EPIL_KALYPSH_4, EPIL_KALYPSH_5, EPIL_KALYPSH_6)

            ' ReDim Preserve grows both arrays by one slot per pass, keeping earlier values, so
            ' index i always lines up with Kalypseis(i).
            ReDim Preserve PyrKalArray(i)
            ReDim Preserve PyrThisKalArray(i)

            PyrKalArray(i) = grp
            PyrThisKalArray(i) = FoundDuplicate

        Next i

        ' Compares every nonzero group with every other slot. Each pair is checked from both
        ' sides, and the first match ends the function at once.
        For i = 0 To UBound(PyrKalArray)
            ' A 0 group marks an entry outside any group, so that slot is skipped as the left
            ' side; the inner test skips it as the right side too.
            If PyrKalArray(i) = 0 Then GoTo EndOf_For_1st_Loop 'Warning ! Conversated-array starts from 1 - not 0 or -1 !
            ' Remembers the slot being tested so the inner loop can skip comparing the slot with
            ' itself.
            Dim GrpISNozero As Short = i

            For j = 0 To UBound(PyrKalArray)
                If j <> GrpISNozero And PyrKalArray(j) <> 0 Then 'Warning ! Conversated-array starts from 1 - not 0 or -1 !
                    ' Example: groups {0, 3, 5, 3} give a match at i = 1, j = 3 and return True,
                    ' while {0, 0, 4} finds no pair because both zeros are skipped.
                    If PyrKalArray(GrpISNozero) = PyrKalArray(j) Then
                        Pyr_Kal_Omad_Has_Duplicates = True
                        Exit Function
                    End If
                End If
            Next j

EndOf_For_1st_Loop:
        Next i

        ' Reached only after every nonzero slot has been compared against all others without a
        ' match.
        Pyr_Kal_Omad_Has_Duplicates = False

    End Function


    'Αντικαθισταται απο την γρι_φφιελδ_φρομ_παραμ_νουμ 
    Public Function get_pyr_params(ByVal Klados As Short, _
                                   ByVal Mode As AUT_ASFAL_MODE, _
                                   ByRef TRP_ARITH As String, _
                              Optional ByRef Aytom_Ap_Loipwn As Boolean = False) As Boolean
        ' Reads the PYR_PARAMS row for Klados and returns, through TRP_ARITH, the column that
        ' matches Mode, together with the PRP_AYTOM_AP_LOIPWN flag. Returns False with both
        ' outputs cleared when the branch has no row.
        Dim rs As New ADODB.Recordset

        With rs
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 'FORWARD_ONLY CURSORS KANOYN NOT PAGEABLE (AFOU OMWS KAI MONOTONIKOI EINAI TAXYTEROI !)
            .PageSize = 1
            .Open("SELECT TOP 1 *                     " & _
                  "FROM   PYR_PARAMS                  " & _
                  "WHERE  PAR_KLADOS = " & Klados & " ")
        End With

        ' A client-side cursor makes RecordCount exact here, so fewer than one means the branch
        ' has no parameter row.
        If rs.RecordCount < 1 Then
            TRP_ARITH = ""
            Aytom_Ap_Loipwn = False
            get_pyr_params = False
        Else
            ' Each Mode value maps to its own column, for example EKDOSH_MODE to AUT_ARITH and
            ' ANANEWSH_MODE to ANA_AUT_ARITH. A Mode outside these six branches leaves TRP_ARITH
            ' exactly as the caller passed it, yet the function still returns True.
            If Mode = AUT_ASFAL_MODE.EKDOSH_MODE Then
                TRP_ARITH = CStr(rs.Fields("AUT_ARITH").Value)
            ElseIf Mode = AUT_ASFAL_MODE.PROSTH_PRAXEΙS Then
                TRP_ARITH = CStr(rs.Fields("PRP_AUT_ARITH").Value)
            ElseIf Mode = AUT_ASFAL_MODE.ANANEWSH_MODE Then
                TRP_ARITH = CStr(rs.Fields("ANA_AUT_ARITH").Value)
            ElseIf Mode = AUT_ASFAL_MODE.ANALAM_EKDOSH_MODE Then
                TRP_ARITH = CStr(rs.Fields("ANALAM_AUT_ARITH").Value)
            ElseIf Mode = AUT_ASFAL_MODE.ANALAM_PROSTH_PRAXEΙS Then
                TRP_ARITH = CStr(rs.Fields("ANALAM_PRP_AUT_ARITH").Value)
            ElseIf Mode = AUT_ASFAL_MODE.EKXOR_PROSTH_PRAXEΙS Then
                TRP_ARITH = CStr(rs.Fields("EKXOR_PRP_AUT_ARITH").Value)
            End If
            ' The flag is read the same way for every Mode, after the number column has been
            ' chosen.
            Aytom_Ap_Loipwn = CBool(rs.Fields("PRP_AYTOM_AP_LOIPWN").Value)
            get_pyr_params = True
        End If

        ' Closed once after both branches, since neither one exits early.
        rs.Close()

    End Function


    ''' <summary>
    ''' Returns the YPOL_EPI_ON_KATH flag from the EKPTOS_EPIVAR row keyed by epiv_code and Klados,
    ''' or False when no such row exists.
    ''' </summary>
    Public Function Ypol_Epi_On_Kath(ByVal epiv_code As Short, ByVal Klados As Short) As Boolean

        Dim rs As New ADODB.Recordset

        With rs
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 'FORWARD_ONLY CURSORS KANOYN NOT PAGEABLE (AFOU OMWS KAI MONOTONIKOI EINAI TAXYTEROI !)
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM EKPTOS_EPIVAR " & _
                  "          WHERE  EKP_EPI_KEY      = " & epiv_code & " AND " & _
                  "   EKP_EPI_KLAD_KEY = " & Klados & "    ")
            ' On an empty result EOF is already True right after Open, so no RecordCount check is
            ' needed.
            If .EOF Then
                Ypol_Epi_On_Kath = False
                .Close() : Exit Function
            Else
                Ypol_Epi_On_Kath = CBool(.Fields("YPOL_EPI_ON_KATH").Value)
                .Close()
            End If
        End With

    End Function

    'CHECKS IF YPOLOGISMOS IS AFTER ALL EPIBVAR AND BEFORE AXEΙS,EFAM κλπ
    Public Function Ypol_Ekp_On_Kath(ByVal ekp_code As Short, ByVal Klados As Short) As Boolean

        ' Reads the same EKPTOS_EPIVAR row as Ypol_Epi_On_Kath, keyed by code and branch, but
        ' returns the YPOL_EKP_ON_KATH column. It returns False when the row is missing.
        Dim rs As New ADODB.Recordset

        With rs
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 'FORWARD_ONLY CURSORS KANOYN NOT PAGEABLE (AFOU OMWS KAI MONOTONIKOI EINAI TAXYTEROI !)
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM EKPTOS_EPIVAR" & _
                  "          WHERE  EKP_EPI_KEY      = " & ekp_code & " AND " & _
                  "   EKP_EPI_KLAD_KEY = " & Klados & "   ")
            ' A missing row and a stored False give the same result, so callers cannot tell the
            ' two apart.
            If .EOF Then
                Ypol_Ekp_On_Kath = False
                .Close() : Exit Function
            Else
                Ypol_Ekp_On_Kath = CBool(.Fields("YPOL_EKP_ON_KATH").Value)
                .Close()
            End If
        End With

    End Function


    ''' <summary>
    ''' A third read of the EKPTOS_EPIVAR row for ekp_code and Klados, returning
    ''' YPOL_EKP_AFTER_ALL_EPI, or False when the row is missing.
    ''' </summary>
    Public Function Ypol_Ekp_After_AllEpi(ByVal ekp_code As Short, ByVal Klados As Short) As Boolean

        Dim rs As New ADODB.Recordset

        With rs
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 'FORWARD_ONLY CURSORS KANOYN NOT PAGEABLE (AFOU OMWS KAI MONOTONIKOI EINAI TAXYTEROI !)
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM EKPTOS_EPIVAR" & _
                  "          WHERE  EKP_EPI_KEY      = " & ekp_code & " AND " & _
                  "   EKP_EPI_KLAD_KEY = " & Klados & "   ")
            ' No Exit Function is needed here because both branches end by closing the recordset
            ' and nothing follows.
            If .EOF Then
                Ypol_Ekp_After_AllEpi = False
                .Close()
            Else
                Ypol_Ekp_After_AllEpi = CBool(.Fields("YPOL_EKP_AFTER_ALL_EPI").Value)
                .Close()
            End If
        End With

    End Function


    ''' <summary>
    ''' Returns the PYRSPA_NOETH flag of the PYRPAKETAA row for Paketo within KLADOS, or False when
    ''' that package is not defined for the branch.
    ''' </summary>
    Public Function Paketo_No_Eth_Palaio(ByVal KLADOS As Short, ByVal Paketo As Short) As Boolean

        Dim rs As New ADODB.Recordset

        With rs
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 'FORWARD_ONLY CURSORS KANOYN NOT PAGEABLE (AFOU OMWS KAI MONOTONIKOI EINAI TAXYTEROI !)
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PYRPAKETAA " & _
                  "            WHERE  PYRSPA_PAKET     = " & Paketo & "   AND " & _
                  "   PYRSPA_KLADOS    = " & KLADOS & "   ")
            If .EOF Then
                Paketo_No_Eth_Palaio = False
                .Close() : Exit Function
            Else
                Paketo_No_Eth_Palaio = CBool(.Fields("PYRSPA_NOETH").Value)
                .Close()
            End If
        End With
    End Function


    'Παίρνει γραμ.200
    Public Function FindSymbasiKindynou(ByVal KathgoriaKind As Short, ByRef KatSymbas As Short) As Boolean

        ' Looks up the PYRCATKIN row for KathgoriaKind and returns its KIN_SYMBAS value through
        ' KatSymbas. Only a nonzero value gives True.
        Dim rs As New ADODB.Recordset

        With rs
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 'FORWARD_ONLY CURSORS KANOYN NOT PAGEABLE (AFOU OMWS KAI MONOTONIKOI EINAI TAXYTEROI !)
            .PageSize = 1
            .Open("SELECT TOP 1 * FROM PYRCATKIN                 " & _
                  "WHERE  KIN_CODE     = " & KathgoriaKind & "   ")
            ' On a missing row, and on a zero KIN_SYMBAS, KatSymbas is left untouched, so callers
            ' should read it only after a True result.
            If .EOF Then
                FindSymbasiKindynou = False
                .Close() : Exit Function
            End If
            If .Fields("KIN_SYMBAS").Value = 0 Then     'AMA EINAI ΚΕΝΟ τότε είναι σύμβαση Κινδύνου 0+
                FindSymbasiKindynou = False
                .Close() : Exit Function
            End If
            FindSymbasiKindynou = True
            ' The field is read a second time for the assignment; this is the same value that just
            ' passed the nonzero test.
            KatSymbas = CShort(.Fields("KIN_SYMBAS").Value)
            .Close()
        End With

    End Function


    ''' <summary>
    ''' Checks whether policy number ARITH_ASFAL exists, searching first the master table and then
    ''' the history table for the branch. The first table that holds it is returned through
    ''' TableName, and the result is True. On a miss the result is False and TableName stays
    ''' unchanged.
    ''' </summary>
    Public Function ArithAsfalExists(ByVal Klados As Short, ByVal ARITH_ASFAL As Long, ByRef TableName As String) As Boolean

        Dim rs As New ADODB.Recordset

        With rs
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 'FORWARD_ONLY CURSORS KANOYN NOT PAGEABLE (AFOU OMWS KAI MONOTONIKOI EINAI TAXYTEROI !)
            .PageSize = 1
            ' Branch 19 uses the CARMASTER and CARHIST tables, matched on number alone. Every
            ' other branch uses PYRMASTER and PYRHIST, which also filter on PYR_MAS_KLAD.
            If Klados = 19 Then
                .Open("SELECT TOP 1 CAR_MAS_NUMBER FROM CARMASTER      " & _
                      "WHERE  CAR_MAS_NUMBER     = " & ARITH_ASFAL & " ")
                If Not .EOF Then
                    TableName = "CARMASTER" : ArithAsfalExists = True
                    .Close()
                    Exit Function
                Else
                    ' The recordset must be closed before Open can run the history query on the
                    ' same object, because ADO refuses to open an already open recordset.
                    .Close()
                    .Open("SELECT TOP 1 CAR_MAS_NUMBER FROM CARHIST        " & _
                          "WHERE  CAR_MAS_NUMBER     = " & ARITH_ASFAL & " ")
                    If Not .EOF Then
                        TableName = "CARHIST" : ArithAsfalExists = True
                        .Close()
                        Exit Function
                    End If
                    ArithAsfalExists = False
                    .Close() : Exit Function
                End If
            Else
                ' Here the number only counts as existing within the same branch, so equal numbers
                ' under other branches are not matches.
                .Open("SELECT TOP 1 PYR_MAS_NUMBER FROM PYRMASTER      " & _
                      "WHERE  PYR_MAS_NUMBER     = " & ARITH_ASFAL & " AND " & _
                      "   PYR_MAS_KLAD       = " & Klados & " ")
                If Not .EOF Then
                    TableName = "PYRMASTER" : ArithAsfalExists = True
                    .Close()
                    Exit Function
                Else
                    .Close()
                    .Open("SELECT TOP 1 PYR_MAS_NUMBER FROM PYRHIST        " & _
                          "WHERE  PYR_MAS_NUMBER     = " & ARITH_ASFAL & " AND " & _
                          "   PYR_MAS_KLAD       = " & Klados & " ")
                    If Not .EOF Then
                        TableName = "PYRHIST" : ArithAsfalExists = True
                        .Close()
                        Exit Function
                    End If
                    ArithAsfalExists = False
                    .Close() : Exit Function
                End If
            End If
        End With

    End Function


    ''' <summary>
    ''' Looks in CARAITHSH for a record with the registration ARITH_KYKL and returns its
    ''' CAR_MAS_NUMBER and CAR_MAS_PR_PRAXI values. When CURRENT_ARITH_ASFAL is nonzero, that record
    ''' itself is excluded, so a saved record does not match its own registration.
    ''' </summary>
    Public Function ArithKyklExistsAithsh(ByVal ARITH_KYKL As String, ByVal CURRENT_ARITH_ASFAL As Long, _
                                           ByRef tmpARITHASFAL As Long, ByRef tmpPRPRAXI As Long) As Boolean

        Dim rs As New ADODB.Recordset

        With rs
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 'FORWARD_ONLY CURSORS KANOYN NOT PAGEABLE (AFOU OMWS KAI MONOTONIKOI EINAI TAXYTEROI !)
            .PageSize = 1
            ' A CURRENT_ARITH_ASFAL of 0 means no record to exclude, and every CARAITHSH row with
            ' this registration is searched.
            If CURRENT_ARITH_ASFAL = 0 Then
                ' The registration is passed through MAZEMA_STRING and its single quotes are
                ' doubled, so a quote ends up inside the SQL string literal instead of ending it.
                .Open("SELECT TOP 1 CAR_MAS_NUMBER,CAR_MAS_PR_PRAXI FROM CARAITHSH         " & _
                      "WHERE  CAR_MAS_ARITH_KYKL     = '" & Replace(MAZEMA_STRING(ARITH_KYKL), "'", "''") & "' ")
            Else
                .Open("SELECT TOP 1 CAR_MAS_NUMBER,CAR_MAS_PR_PRAXI FROM CARAITHSH         " & _
                      "WHERE  CAR_MAS_ARITH_KYKL     = '" & Replace(MAZEMA_STRING(ARITH_KYKL), "'", "''") & "' AND " & _
                      "   CAR_MAS_NUMBER         <> " & CURRENT_ARITH_ASFAL & "        ")
            End If
            ' On a miss both outputs are reset to 0, so the caller never sees numbers from an
            ' earlier call.
            If .EOF Then
                tmpARITHASFAL = 0
                tmpPRPRAXI = 0
                ArithKyklExistsAithsh = False
                .Close() : Exit Function
            Else
                ' The field values are converted implicitly to Long on assignment.
                tmpARITHASFAL = .Fields("CAR_MAS_NUMBER").Value
                tmpPRPRAXI = .Fields("CAR_MAS_PR_PRAXI").Value
                ArithKyklExistsAithsh = True
                .Close()
            End If
        End With

    End Function


    ''' <summary>
    ''' Same search as ArithKyklExistsAithsh, but only CARAITHSH rows whose CAR_MAS_HM_EKD falls on
    ''' or after HmEkd minus Meres days count as matches.
    ''' </summary>
    Public Function ArithKyklExistsAithshWithMeres(ByVal ARITH_KYKL As String, ByVal CURRENT_ARITH_ASFAL As Long, _
                                                    ByVal Meres As Short, ByVal HmEkd As String, _
                                                   ByRef tmpARITHASFAL As Long, ByRef tmpPRPRAXI As Long) As Boolean

        Dim rs As New ADODB.Recordset

        With rs
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 'FORWARD_ONLY CURSORS KANOYN NOT PAGEABLE (AFOU OMWS KAI MONOTONIKOI EINAI TAXYTEROI !)
            .PageSize = 1
            If CURRENT_ARITH_ASFAL = 0 Then
                ' The window start is computed by the database function dbo.DATE_ADD, called with
                ' 'DD', the negated day count and the quoted HmEkd. For example, Meres = 30 builds
                ' "dbo.DATE_ADD('DD' ,-30,'<HmEkd>')". HmEkd must therefore be text that this
                ' function accepts as a date.
                .Open("SELECT TOP 1 CAR_MAS_NUMBER,CAR_MAS_PR_PRAXI FROM CARAITHSH             " & _
                      "WHERE  CAR_MAS_ARITH_KYKL     = '" & Replace(MAZEMA_STRING(ARITH_KYKL), "'", "''") & "' AND " & _
                      "   CAR_MAS_HM_EKD        >= dbo.DATE_ADD('DD' ,-" & Meres.ToString.Trim & ",'" & Replace(HmEkd, "'", "''") & "') ")
            Else
                .Open("SELECT TOP 1 CAR_MAS_NUMBER,CAR_MAS_PR_PRAXI FROM CARAITHSH         " & _
                      "WHERE  CAR_MAS_ARITH_KYKL     = '" & Replace(MAZEMA_STRING(ARITH_KYKL), "'", "''") & "' AND " & _
                      "   CAR_MAS_NUMBER         <> " & CURRENT_ARITH_ASFAL & "        AND " & _
                      "   CAR_MAS_HM_EKD        >= dbo.DATE_ADD('DD' ,-" & Meres.ToString.Trim & ",'" & Replace(HmEkd, "'", "''") & "') ")
            End If
            ' No registration match inside the day window gives False with both outputs set to 0,
            ' the same result as no match at all.
            If .EOF Then
                tmpARITHASFAL = 0
                tmpPRPRAXI = 0
                ArithKyklExistsAithshWithMeres = False
                .Close() : Exit Function
            Else
                tmpARITHASFAL = .Fields("CAR_MAS_NUMBER").Value
                tmpPRPRAXI = .Fields("CAR_MAS_PR_PRAXI").Value
                ArithKyklExistsAithshWithMeres = True
                .Close()
            End If
        End With

    End Function

End Module
