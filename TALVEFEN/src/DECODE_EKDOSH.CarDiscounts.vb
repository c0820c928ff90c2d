' Each function runs one read-only lookup against the shared connection connSERVER and gives back
' the first matching row's value. A client-side, forward-only, read-only recordset is opened, the
' SQL text is built by joining the arguments into the string, and the recordset is closed after
' reading. The three Pososto lookups return True or False and write the value through a ByRef
' argument. The CARMASTER lookups return the column value directly, or 0 when no row matches. The
' package lookup and the history check follow the same open-read-close pattern.
Option Strict Off
Option Explicit On

Imports ADODB
Partial Module DECODE_EKDOSH

    '20/10/13
    Public Function get_ilikia_oxhm_ekpt_epiv_20131020(ByVal Ilikia As Short, _
                                                       ByVal XrhCode As Short, _
                                                       ByVal EkptosEpivFlag As Short, _
                                                       ByRef Pososto As Decimal) As Boolean

        '20/10/13

        Dim rsC As New Recordset

        ' Only flag values 1 and 2 reach the query. Any other value, such as 0 or 3, returns False
        ' at once with no database call, and Pososto keeps whatever the caller passed in.
        If (EkptosEpivFlag <> 1) And (EkptosEpivFlag <> 2) Then
            get_ilikia_oxhm_ekpt_epiv_20131020 = False
            Exit Function
        End If

        With rsC
            ' This cursor setup is repeated in every function. Only the first row is ever read, so
            ' a cache and page size of 1 are enough.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' The Short arguments are joined as plain digits with no quotes. For example, Ilikia
            ' 5, XrhCode 2 and flag 1 give "ILIKIA_ETH = 5 AND ILIKIA_XRH = 2 AND ILIKIA_EKP_EPI =
            ' 1".
            .Open("SELECT TOP 1 ILIKIA_POSOSTO " & _
                  "FROM   ILIKIA_OXHM_AUT_EKPEPI_20131020 " & _
                  "WHERE  ILIKIA_ETH     = " & Ilikia & " " & _
                  "AND    ILIKIA_XRH     = " & XrhCode & " " & _
                  "AND    ILIKIA_EKP_EPI = " & EkptosEpivFlag & " " _
                  )
            ' False is set before the row check, so an empty result reports False. Pososto is not
            ' reset in that case.
            get_ilikia_oxhm_ekpt_epiv_20131020 = False

            If Not .EOF Then
                ' With Option Strict Off, the field's Object value is converted to Decimal
                ' implicitly here.
                Pososto = .Fields("ILIKIA_POSOSTO").Value
                get_ilikia_oxhm_ekpt_epiv_20131020 = True
            End If
            .Close()
        End With

    End Function


    ''' <summary>
    ''' This is the same lookup pattern as the function above. It reads ZHMIES_OXHM_AUT_EKPEPI,
    ''' keyed by Ilikia, PlithosZhm and the flag, and shares the same 1-or-2 flag rule.
    ''' </summary>
    Public Function get_zhmies_oxhm_ekpt_epiv(ByVal Ilikia As Short, _
                                              ByVal PlithosZhm As Short, _
                                              ByVal EkptosEpivFlag As Short, _
                                              ByRef Pososto As Decimal) As Boolean

        Dim rsC As New Recordset

        If (EkptosEpivFlag <> 1) And (EkptosEpivFlag <> 2) Then
            get_zhmies_oxhm_ekpt_epiv = False
            Exit Function
        End If

        With rsC
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 ZHM_POSOSTO " & _
                  "FROM   ZHMIES_OXHM_AUT_EKPEPI " & _
                  "WHERE  ZHM_ILIKIA_ETH = " & Ilikia & " " & _
                  "AND    ZHM_PLITHOS    = " & PlithosZhm & " " & _
                  "AND    ZHM_EKP_EPI    = " & EkptosEpivFlag & " " _
                  )
            ' When no row matches, the result is False and Pososto is left as the caller passed
            ' it.
            get_zhmies_oxhm_ekpt_epiv = False

            If Not .EOF Then
                Pososto = .Fields("ZHM_POSOSTO").Value
                get_zhmies_oxhm_ekpt_epiv = True
            End If
            .Close()
        End With

    End Function

    '20/10/13
    Public Function get_zhmies_oxhm_ekpt_epiv_20131020(ByVal Ilikia As Short, _
                                              ByVal PlithosZhm As Short, _
                                              ByVal EkptosEpivFlag As Short, _
                                              ByRef Pososto As Decimal) As Boolean

        Dim rsC As New Recordset

        ' As in the other Pososto lookups, any flag other than 1 or 2 returns False before the
        ' query runs.
        If (EkptosEpivFlag <> 1) And (EkptosEpivFlag <> 2) Then
            get_zhmies_oxhm_ekpt_epiv_20131020 = False
            Exit Function
        End If

        With rsC
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' This query differs from the one in get_zhmies_oxhm_ekpt_epiv only in the table name,
            ' ZHMIES_OXHM_AUT_EKPEPI_20131020. The columns and WHERE terms are identical.
            .Open("SELECT TOP 1 ZHM_POSOSTO " & _
                  "FROM   ZHMIES_OXHM_AUT_EKPEPI_20131020 " & _
                  "WHERE  ZHM_ILIKIA_ETH = " & Ilikia & " " & _
                  "AND    ZHM_PLITHOS    = " & PlithosZhm & " " & _
                  "AND    ZHM_EKP_EPI    = " & EkptosEpivFlag & " " _
                  )
            get_zhmies_oxhm_ekpt_epiv_20131020 = False

            If Not .EOF Then
                Pososto = .Fields("ZHM_POSOSTO").Value
                get_zhmies_oxhm_ekpt_epiv_20131020 = True
            End If
            .Close()
        End With

    End Function


    ''' <summary>
    ''' The result is the CAR_MAS_CAR_SYN value of the CARMASTER row whose CAR_MAS_ARX_ASFAL equals
    ''' ArxAsfal.
    ''' </summary>
    Public Function get_master_car_syntel(ByVal ArxAsfal As Long) As Decimal

        Dim rsC As New Recordset

        With rsC
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 CAR_MAS_CAR_SYN " & _
                  "FROM   CARMASTER " & _
                  "WHERE  CAR_MAS_ARX_ASFAL     = " & ArxAsfal & " " _
                  )
            ' A missing row and a stored value of 0 both give 0, so callers cannot tell them apart
            ' from the result alone.
            get_master_car_syntel = 0

            If Not .EOF Then
                get_master_car_syntel = .Fields("CAR_MAS_CAR_SYN").Value
            End If
            .Close()
        End With

    End Function

    ''' <summary>
    ''' This uses the same CARMASTER match as get_master_car_syntel but returns CAR_MAS_CAR_KEY.
    ''' When no row matches, it returns 0.
    ''' </summary>
    Public Function get_master_car_key(ByVal ArxAsfal As Long) As Long

        Dim rsC As New Recordset

        With rsC
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 CAR_MAS_CAR_KEY " & _
                  "FROM   CARMASTER " & _
                  "WHERE  CAR_MAS_ARX_ASFAL     = " & ArxAsfal & " " _
                  )
            get_master_car_key = 0

            If Not .EOF Then
                get_master_car_key = .Fields("CAR_MAS_CAR_KEY").Value
            End If
            .Close()
        End With

    End Function


    ''' <summary>
    ''' The function finds a PYRPAKETAA row for the given package code and Klados whose PYRSPA_DIKEO
    ''' is above zero.
    ''' </summary>
    Public Function get_bas_dikeo_paketou(ByVal Klados As Short, _
                                          ByVal Code_Paketo As Long, _
                                          ByRef BasDikeo As Decimal) As Boolean

        Dim rsC As New Recordset

        With rsC
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Rows with PYRSPA_DIKEO of 0 or below are excluded by the WHERE clause, so a True
            ' result always comes with a positive BasDikeo.
            .Open("SELECT TOP 1 * FROM PYRPAKETAA " & _
                  "WHERE    PYRSPA_PAKET  = " & Code_Paketo & " " & _
                  "AND      PYRSPA_KLADOS = " & Klados & " " & _
                  "AND      PYRSPA_DIKEO > 0 " & _
                  "ORDER    BY PYRSPA_PAKET ASC " _
                  )
            ' BasDikeo is cleared before the row check, unlike the Pososto lookups. On False the
            ' caller therefore always sees 0.
            get_bas_dikeo_paketou = False : BasDikeo = 0

            If Not .EOF Then
                get_bas_dikeo_paketou = True
                BasDikeo = .Fields("PYRSPA_DIKEO").Value
            End If
            .Close()
        End With

    End Function

    ''' <summary>
    ''' The function returns True when a history row exists for this Asfal whose PR_PRAXI is above
    ''' zero and whose PRP_AITYSAE is 1, with HmSearched falling inside the row's ENARKS to LHKS
    ''' range.
    ''' </summary>
    Public Function AsfalHasPrPrax_Akyr(ByVal Klados As Short, ByVal Asfal As Long, ByVal HmSearched As String) As Boolean

        Dim rsC As New Recordset

        With rsC
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            ' Klados 19 reads CARHIST, which is filtered by number only. Every other Klados reads
            ' PYRHIST, which is filtered by both PYR_MAS_KLAD and number.
            If Klados = 19 Then

                ' HmSearched is placed inside single quotes, with each embedded quote doubled so
                ' that it stays one literal. The two comparisons include both range ends, so a
                ' value equal to ENARKS or LHKS still matches.
                .Open("SELECT TOP 1  CAR_MAS_PR_PRAXI " & _
                      "FROM   CARHIST " & _
                      "WHERE  CAR_MAS_NUMBER        = " & Asfal & " " & _
                      "AND    CAR_MAS_PR_PRAXI      > 0 " & _
                      "AND    CAR_MAS_PRP_AITYSAE   = 1 " & _
                      "AND    '" & Replace(HmSearched, "'", "''") & _
                      "' >=  CAR_MAS_HM_ENARKS " & _
                      "AND    '" & Replace(HmSearched, "'", "''") & _
                      "' <=  CAR_MAS_HM_LHKS   "
                      )
            Else

                ' The same range test is applied to the PYR_MAS_HM_ENARKS and PYR_MAS_HM_LHKS
                ' columns, with PYR_MAS_KLAD as an added filter.
                .Open("SELECT TOP 1  PYR_MAS_PR_PRAXI " & _
                      "FROM   PYRHIST " & _
                      "WHERE  PYR_MAS_KLAD          = " & Klados & " " & _
                      "AND    PYR_MAS_NUMBER        = " & Asfal & " " & _
                      "AND    PYR_MAS_PR_PRAXI      > 0 " & _
                      "AND    PYR_MAS_PRP_AITYSAE   = 1 " & _
                      "AND    '" & Replace(HmSearched, "'", "''") & _
                      "' >=  PYR_MAS_HM_ENARKS " & _
                      "AND    '" & Replace(HmSearched, "'", "''") & _
                      "' <=  PYR_MAS_HM_LHKS   "
                      )
            End If

            ' Only whether a row exists matters here. The selected PR_PRAXI value is never read.
            AsfalHasPrPrax_Akyr = False

            If Not .EOF Then
                AsfalHasPrPrax_Akyr = True
            End If
            .Close()
        End With

    End Function


End Module
