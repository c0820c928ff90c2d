Option Strict Off
Option Explicit On

Imports ADODB
Partial Module DECODE_CORPORATE_TABLES

    ' TALVEFEN : KALYPS ARXIKOPOIHSEIS
    ' FUNCTION : Kal_Exists_in_ZHMPROV
    '----------------------------------------------------------------------------------------------------------------	
    Function Kal_Exists_in_ZHMPROV(ByVal Klados_Key As Short, ByVal Arith_Zhmias As Integer, ByVal Kal_Code As Short) As Boolean
        '----------------------------------------------------------------------------------------------------------------
        Dim recSet1 As ADODB.Recordset = New ADODB.Recordset

        ' Checks whether ZHMPROV holds any row with the given Klados_Key, Arith_Zhmias and
        ' Kal_Code. The path key is not part of this test, so a row under any path counts. TOP 1
        ' caps the result at one row, so RecordCount here is always 0 or 1.
        With recSet1
            ' The client-side static cursor gives RecordCount a real row count. The "< 1" tests in
            ' every function here rely on that count.
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenStatic
            .LockType = LockTypeEnum.adLockReadOnly
            ' connSERVER is shared by every function in this module. Each function opens its own
            ' Recordset on it and, on the normal path, closes that Recordset before returning, so
            ' no recordset stays open between calls.
            .ActiveConnection = connSERVER
            ' Only the first row of any result is ever read here, so the fetch cache and page size
            ' are set to one row. The same settings recur in each function below.
            .CacheSize = 1
            .PageSize = 1
            ' The three keys are numeric parameters. They are spliced into the SQL text without
            ' quotes and compared for exact equality.
            .Open("SELECT TOP 1 *                                          " + _
                  "FROM   ZHMPROV                                          " + _
                  "WHERE  ZPROV_KLAD_KEY     = " & Klados_Key & "        " + _
                  "AND    ZPROV_ARITH_ZHMIAS = " & Arith_Zhmias & "        " + _
                  "AND    ZPROV_COD_PROV     = " & Kal_Code & "        ")

            ' Any match gives True. The row's column values are not inspected.
            If .RecordCount < 1 Then
                Kal_Exists_in_ZHMPROV = False
            Else
                Kal_Exists_in_ZHMPROV = True
            End If

            .Close()
        End With

    End Function
    ' TALVEFEN : KALYPS ARXIKOPOHSEIS : APOZHMIOSH BOHTOU XORHGOU
    ' FUNCTION : Kal_Apoz_Is_Overpay
    '----------------------------------------------------------------------------------------------------------------  
    Function Kal_Apoz_Is_Overpay(ByVal Klados_Key As Short, ByVal Arith_Zhmias As Integer, _
                                 ByVal Path_Code As Short, ByVal Kal_Code As Short, _
                                 ByVal Poso_Apoz As Decimal, ByVal Poso_Apoz_Entered As Decimal) As Boolean

        '----------------------------------------------------------------------------------------------------------------

        Dim RECkal As ADODB.Recordset = New ADODB.Recordset
        Dim RECtot As ADODB.Recordset = New ADODB.Recordset
        Dim Date_now_str, Mhnas_now_str, Etos_now_str As String
        ' Poso_kalymmenou receives SYN_POSO_KALYPS and Poso_plhr receives SYN_POSO_PLHR from the
        ' single row read below. Both start at 0 and are only used when a row is found.
        Dim Poso_kalymmenou As Decimal
        Dim Poso_plhr As Decimal
        ' get_server_date is expected to return an eight-character yyyyMMdd string. Characters 1-4
        ' are taken as the year and 5-6 as the month. CDec in the query throws if either part is
        ' not numeric.
        Date_now_str = get_server_date() 'syntaksi imerameras : "19990113"
        ' Mid is 1-based. If characters 5-6 of the server string are "07", Mhnas_now_str is "07",
        ' and CDec later writes it into the SQL text as 7.
        Mhnas_now_str = Mid(Date_now_str, 5, 2)
        ' If the server string has fewer than six characters, Mid returns a shorter or empty
        ' piece. CDec of an empty string throws before the query is sent.
        Etos_now_str = Mid(Date_now_str, 1, 4)

        With RECkal
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenStatic
            .LockType = LockTypeEnum.adLockReadOnly
            ' RECkal uses the same read-only client-side static cursor as the other lookups, so
            ' RecordCount below is an actual count of the joined rows.
            .ActiveConnection = connSERVER
            ' SYN_POSO_KALYPS adds five ZPROV amount columns and treats each NULL as 0. For
            ' example, POSO_PROV 800, EKSODA 150 and TOKOI 50, with the other two NULL, give 1000.
            ' SYN_POSO_PLHR comes from dbo.GET_ZHM_OLIK_KALYPS_PLIR_PATH_KAL for the same keys and
            ' the current month and year, and also defaults to 0.
            .CacheSize = 1
            ' The period test keeps only rows whose ZPROV_ETOS*12+ZPROV_MHNAS equals what
            ' dbo.GET_ZHM_LAST_KALYPS_PROV returns for the same keys and Date_now_str; for
            ' example, year 2000 month 3 encodes as 24003. The amount test drops rows where all
            ' seven listed columns are 0. POSO_EPANEIS and POSO_ANTASF count in that test but are
            ' not part of SYN_POSO_KALYPS.
            .PageSize = 1
            ' The WHERE filters on ZPROV_ columns drop the rows that the RIGHT OUTER JOINs would
            ' add with NULL ZHMPROV values, so only rows that have a ZHMPROV match come back.
            .Open("SELECT (ISNULL(ZPROV_POSO_PROV,0)    + " _
              & "                                                                                                                                                                 ISNULL(ZPROV_EKSODA,0)       + " _
              & "                                                                                                                                                                 ISNULL(ZPROV_AMIV_TRITWN,0)  + " _
              & "                                                                                                                                                                 ISNULL(ZPROV_TOKOI,0)        + " _
              & "                                                                                                                                                                 ISNULL(ZPROV_DIKAS_DAPANH,0) ) AS SYN_POSO_KALYPS , " _
              & "                                                                                                                                            ISNULL(dbo.GET_ZHM_OLIK_KALYPS_PLIR_PATH_KAL(ZHMIES.ZHM_KLAD_KEY,ZHMIES.ZHM_ARITH_ZHMIAS,ZHMIESB.ZHMB_PATH_KEY,ZPROV_COD_PROV," & CDec(Mhnas_now_str) & "," & CDec(Etos_now_str) & "),0)  AS SYN_POSO_PLHR" _
              & " FROM   ZHMPROV RIGHT OUTER JOIN ZHMIESB                                                                                                                                                               " _
              & "  ON  ZHMPROV.ZPROV_KLAD_KEY     = ZHMIESB.ZHMB_KLAD_KEY                                                                                                                                         " _
              & "  AND ZHMPROV.ZPROV_ARITH_ZHMIAS = ZHMIESB.ZHMB_ARITH_ZHMIAS                                                                                                                                     " _
              & "  AND ZHMPROV.ZPROV_PATH_KEY     = ZHMIESB.ZHMB_PATH_KEY                                                                                                                                         " _
              & " RIGHT OUTER JOIN ZHMIES                                                                                                                                                                        " _
              & "  ON  ZHMIESB.ZHMB_KLAD_KEY      = ZHMIES.ZHM_KLAD_KEY                                                                                                                                           " _
              & "  AND ZHMIESB.ZHMB_ARITH_ZHMIAS  = ZHMIES.ZHM_ARITH_ZHMIAS                                                                                                                                " _
              & " WHERE  ZPROV_KLAD_KEY                 = " & Klados_Key & "        " _
              & " AND    ZPROV_ARITH_ZHMIAS             = " & Arith_Zhmias & "        " _
              & " AND    ZPROV_PATH_KEY                 = " & Path_Code & "        " _
              & " AND    ZPROV_COD_PROV                 = " & Kal_Code & "        " _
              & " AND    ISNULL(dbo.GET_ZHM_LAST_KALYPS_PROV('1',ZHMIES.ZHM_KLAD_KEY,ZHMIES.ZHM_ARITH_ZHMIAS,ZHMIESB.ZHMB_PATH_KEY,ZPROV_COD_PROV,'" & Date_now_str & "'),0) = " _
                    & "ISNULL(((ZPROV_ETOS*12)+ ZPROV_MHNAS),0)  " _
            & " AND (    ZPROV_POSO_PROV    <> 0 " _
                          & " OR ZPROV_POSO_EPANEIS <> 0 " _
                          & " OR ZPROV_POSO_ANTASF  <> 0 " _
                          & " OR ZPROV_AMIV_TRITWN  <> 0 " _
                          & " OR ZPROV_DIKAS_DAPANH <> 0 " _
                          & " OR ZPROV_EKSODA       <> 0 " _
                          & " OR ZPROV_TOKOI        <> 0  ) " _
                & " ")

            ' An empty result also arises when ZPROV rows exist for these keys but the period test
            ' or the amount test removes all of them.
            If .RecordCount < 1 Then
                Kal_Apoz_Is_Overpay = False
            Else
                ' The query has no TOP 1 and no ORDER BY, so if several rows match, which one is
                ' read here is not fixed by the query.
                Poso_kalymmenou = CType(.Fields("SYN_POSO_KALYPS").Value, Decimal)
                ' Every term of SYN_POSO_KALYPS and the whole SYN_POSO_PLHR expression are wrapped
                ' in ISNULL, so these conversions receive numbers rather than DBNull.
                Poso_plhr = CType(.Fields("SYN_POSO_PLHR").Value, Decimal)
                ' True only when the covered total is at least the amount already paid plus both
                ' new amounts; False when that sum is larger, and also when no row matched.
                ' Example: covered 1000, paid 600, Poso_Apoz 300, Poso_Apoz_Entered 100 gives 1000
                ' < 1000 = false, so the result is True; one more unit entered makes it False.
                If (Poso_kalymmenou < (Poso_plhr + Poso_Apoz + Poso_Apoz_Entered)) Then
                    Kal_Apoz_Is_Overpay = False
                Else
                    Kal_Apoz_Is_Overpay = True
                End If

            End If

            .Close()
        End With

    End Function
    ' TALVEFEN : Bohtos xorigou anodontos se_epikinwnia 
    ' FUNCTION : Get_Genkatkinb_Poso_Apoz
    ' ----------------------------------------------------------------------------------
    Function Get_Genkatkinb_Poso_Apoz(ByVal Klados_Key As Short, ByVal Arith_Zhmias As Integer, _
                                        ByVal Path_Code As Short, ByVal Kal_Code As Short, _
                                        ByVal HM_KIN As String, ByVal PAR_CODE As Decimal, _
                                        ByVal PAR_SEIRA As String, ByVal PAR_ARITH As Short) As Decimal

        ' ----------------------------------------------------------------------------------

        Dim oRs As New ADODB.Recordset
        ' Poso_apoz holds the net sum to return. It stays 0 unless the query row is read.
        Dim Poso_apoz As Decimal

        With oRs
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenStatic
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            ' SUM_APOZ is a net amount: GNL_FOROS and GNL_TOKOSHMO are subtracted and the other
            ' nine columns are added. For example, POSO_APOZHM 500, EKSODA 20 and FOROS 50, with
            ' the rest 0, give 470.
            .CacheSize = 1
            ' Rows count only when GENKATKINB.GNL_PAR_CODE is 100 or 101 and the GENKATKIN row
            ' joined on all four document keys has GNL_ANTILOG = 1. If the PAR_CODE passed in is
            ' neither 100 nor 101, the exclusion test never removes a row. HM_KIN and PAR_SEIRA
            ' are quoted with any single quote doubled, so a quote inside them stays part of the
            ' compared text.
            .PageSize = 1
            ' The grouped OR of inequalities is the negation of "all four keys equal". Only the
            ' document identified by HM_KIN, PAR_CODE, PAR_SEIRA and PAR_ARITH is left out of the
            ' sum, and every other matching row is counted.
            .Open("SELECT ISNULL(( SUM(GNL_POSO_APOZHM)  + " _
                & "                                       SUM(GNL_AMIV_TRITWN)  + " _
                & "                                       SUM(GNL_DIKAS_DAPANH) + " _
                & "                                       SUM(GNL_EKSODA)       + " _
                & "                                       SUM(GNL_TOKOI)        - " _
                & "                                       SUM(GNL_FOROS)        - " _
                & "                                       SUM(GNL_TOKOSHMO)     + " _
                & "                                       SUM(GNL_XARTOK)       + " _
                & "                                       SUM(GNL_PROM_FPA)     + " _
                & "                                       SUM(GNL_TSAY)         + " _
                & "                                       SUM(GNL_PROM_KATHARO)),0)     AS SUM_APOZ  " _
                & " FROM   GENKATKIN INNER JOIN GENKATKINB " _
                & "                        ON     GENKATKIN.GNL_HM_KIN      = GENKATKINB.GNL_HM_KIN " _
                & "                        AND    GENKATKIN.GNL_PAR_CODE    = GENKATKINB.GNL_PAR_CODE " _
                & "                        AND    GENKATKIN.GNL_PAR_SEIRA   = GENKATKINB.GNL_PAR_SEIRA " _
                & "                        AND    GENKATKIN.GNL_PAR_ARITH   = GENKATKINB.GNL_PAR_ARITH " _
                & " WHERE  GENKATKINB.GNL_KLADOS       =  " & Klados_Key & " " _
                & "    AND    GENKATKINB.GNL_ARITH_ZHMIAS =  " & Arith_Zhmias & " " _
                & "    AND    GENKATKINB.GNL_PATH_CIF     =  " & Path_Code & " " _
                & "    AND    GENKATKINB.GNL_COD_KAL      =  " & Kal_Code & " " _
            & "    AND    GENKATKINB.GNL_PAR_CODE IN (100,101)" _
                   & "                     AND (  GENKATKINB.GNL_HM_KIN      <> '" & Replace(HM_KIN, "'", "''") & "' " _
                              & "      OR GENKATKINB.GNL_PAR_CODE    <>  " & PAR_CODE & " " _
                             & "       OR GENKATKINB.GNL_PAR_SEIRA   <> '" & Replace(PAR_SEIRA, "'", "''") & "' " _
                              & "      OR GENKATKINB.GNL_PAR_ARITH   <>  " & PAR_ARITH & " " _
                            & " )  AND    GENKATKIN.GNL_ANTILOG       =  1   " _
                & "                     ")

            ' An aggregate without GROUP BY always returns one row. When nothing matches, the
            ' total is NULL and ISNULL turns it into 0. The same happens if any single SUM is
            ' NULL.
            If .RecordCount < 1 Then
                Poso_apoz = 0
            Else
                Poso_apoz = CType(.Fields("SUM_APOZ").Value, Decimal)
            End If

            .Close()
        End With

        ' Callers get 0 both when no other document matches and when the matched amounts net to
        ' zero. The return value alone does not tell these cases apart.
        Get_Genkatkinb_Poso_Apoz = Poso_apoz

    End Function
    ' TALVEFEN
    '
    ' TALVEFEN - method 1
    ' FUNCTION  : get_taxko
    '--------------------------------------------------------------------------
    Function get_taxko(ByVal tak_taxko As Integer, ByRef tak_periox As String, _
                       Optional ByRef CodNom As Short = Nothing, Optional ByRef CodZone As Short = Nothing, _
                       Optional ByRef CodEdra As Short = Nothing) As Boolean
        '--------------------------------------------------------------------------
        Dim rec As ADODB.Recordset

        ' Callers may omit CodNom, CodZone and CodEdra. VB then passes temporaries set to 0, which
        ' is what Nothing means for Short, and the writes below reach nothing the caller sees.
        ' tak_periox must always be passed.
        rec = New ADODB.Recordset
        With rec
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenStatic
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' The ORDER BY is on the same column that the WHERE fixes to one value, so it does not
            ' choose between duplicate TAK_TAXKO rows. TOP 1 simply keeps at most one of them.
            .Open("SELECT   TOP 1 *                       " + _
                      "FROM     TAXKO                         " + _
                      "WHERE    TAK_TAXKO = " & tak_taxko & " " + _
                      "ORDER BY TAK_TAXKO  ASC                ")
            ' When nothing is found, every output is reset to its empty value. A caller cannot
            ' tell "not found" from a stored 0 or "" except by the return value.
            If .RecordCount < 1 Then
                tak_periox = ""
                CodNom = 0
                CodZone = 0
                CodEdra = 0
                get_taxko = False
            Else
                ' A NULL in any of these columns makes the conversion throw instead of returning
                ' False.
                tak_periox = CStr(.Fields("TAK_PERIOX").Value)
                ' TAK_CODNOM, TAK_ZONES and TAK_EDRA are read as Short. A stored value outside
                ' -32768 to 32767 makes the conversion throw, just as a NULL does.
                CodNom = CType(.Fields("TAK_CODNOM").Value, Short)
                CodZone = CType(.Fields("TAK_ZONES").Value, Short)
                CodEdra = CType(.Fields("TAK_EDRA").Value, Short)
                get_taxko = True
            End If
            .Close()
        End With

    End Function
    ' TALVEFEN
    '
    ' TALVEFEN - method 1
    ' FUNCTION  : get_ypokatasthma_perigr
    '--------------------------------------------------------------------------
    Function get_ypokatasthma_perigr(ByVal code_ypokat As Integer, ByRef perigr As String, _
                                     Optional ByRef online As Boolean = Nothing, _
                                     Optional ByRef BelongsTo As Integer = Nothing) As Boolean
        '--------------------------------------------------------------------------
        Dim rec As ADODB.Recordset

        ' online and BelongsTo are optional outputs that default to False and 0. A caller that
        ' only needs PERIGR can pass just the code and the string.
        rec = New ADODB.Recordset
        With rec
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenStatic
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Only the three columns that are returned are selected. ORDER BY CODE, with CODE
            ' fixed by the WHERE, has the same non-effect as in get_taxko.
            .Open("SELECT   TOP 1 PERIGR  , ONLINE ,BELONGSTO " + _
                      "FROM     YPOKAT                            " + _
                      "WHERE    CODE  = " & code_ypokat & "       " + _
                      "ORDER BY CODE     ASC                      ")
            If .RecordCount < 1 Then
                perigr = ""
                online = False
                BelongsTo = 0
                get_ypokatasthma_perigr = False
            Else
                ' CStr rejects DBNull too, so a NULL PERIGR on the found row also throws rather
                ' than giving an empty string. ONLINE follows VB's Boolean conversion rules: any
                ' non-zero number, such as 1 or -1, becomes True, and 0 becomes False.
                perigr = CStr(.Fields("PERIGR").Value)
                ' ONLINE and BELONGSTO must be non-NULL on the found row, or the conversions
                ' throw.
                online = CType(.Fields("ONLINE").Value, Boolean)
                BelongsTo = CType(.Fields("BELONGSTO").Value, Integer)
                get_ypokatasthma_perigr = True
            End If
            .Close()
        End With

    End Function
    ' TALVEFEN
    '
    ' TALVEFEN - method 1
    ' FUNCTION  : get_ysae_onom
    '--------------------------------------------------------------------------
    Function get_ysae_onom(ByVal ety_key As Integer, ByRef ety_onom As String) As Boolean
        '--------------------------------------------------------------------------
        Dim rec As ADODB.Recordset

        ' Reads one name by ETY_KEY. The YSAE lookups that follow use the same pattern and differ
        ' only in the columns they select and the outputs they fill.
        rec = New ADODB.Recordset
        With rec
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenStatic
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 ETY_ONOM             " + _
                      "FROM     YSAE                       " + _
                      "WHERE    ETY_KEY = " & ety_key & " " + _
                      "ORDER BY ETY_KEY  ASC               ")
            ' A missing key leaves ety_onom empty and returns False. A found key whose stored name
            ' is empty returns True with the same empty string, so callers must test the return
            ' value.
            If .RecordCount < 1 Then
                ety_onom = ""
                get_ysae_onom = False
            Else
                ' A NULL ETY_ONOM throws here instead of producing False.
                ety_onom = CStr(.Fields("ETY_ONOM").Value)
                get_ysae_onom = True
            End If
            .Close()
        End With

    End Function
    ' TALVEFEN
    '
    ' TALVEFEN - method 1
    ' FUNCTION  : get_ysae_sap
    '--------------------------------------------------------------------------
    Function get_ysae_sap(ByVal ety_key As Integer, Optional ByRef ety_onom As String = "",
                          Optional ByRef ety_exei_sap As Boolean = Nothing, _
                          Optional ByRef ety_ypey_sap As String = "", _
                          Optional ByRef ety_thlef1 As String = "") As Boolean
        '--------------------------------------------------------------------------
        Dim rec As ADODB.Recordset

        ' Every output is optional, so a call with only ety_key works as an existence test on
        ' YSAE. Such a call still reads and converts all four columns, so a NULL in any of them
        ' still throws.
        rec = New ADODB.Recordset
        With rec
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenStatic
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' One row supplies all four outputs. ETY_SAP fills the Boolean ety_exei_sap under VB's
            ' numeric-to-Boolean rules, and the other three columns fill the strings.
            .Open("SELECT   TOP 1 ETY_ONOM  ,ETY_SAP, " + _
                      "                       ETY_YPESAP,ETY_THLEF1 " + _
                      "FROM     YSAE                              " + _
                      "WHERE    ETY_KEY = " & ety_key & "        " + _
                      "ORDER BY ETY_KEY  ASC                     ")
            ' On a missing key, each optional output is reset before False is returned. Values a
            ' caller passed in are therefore not preserved.
            If .RecordCount < 1 Then
                ety_onom = ""
                ety_exei_sap = False
                ety_ypey_sap = ""
                ety_thlef1 = ""
                get_ysae_sap = False
            Else
                ety_onom = CStr(.Fields("ETY_ONOM").Value)
                ' Every selected column must be non-NULL on the found row. CStr and CType do not
                ' accept DBNull.
                ety_exei_sap = CType(.Fields("ETY_SAP").Value, Boolean)
                ety_ypey_sap = CStr(.Fields("ETY_YPESAP").Value)
                ety_thlef1 = CStr(.Fields("ETY_THLEF1").Value)
                get_ysae_sap = True
            End If
            .Close()
        End With

    End Function


    ''' <summary>
    ''' Same lookup as get_ysae_sap but returns ETY_YPEAYT in ety_ypey_car. A NULL in any of the
    ''' returned columns throws.
    ''' </summary>
    Function get_ysae_car(ByVal ety_key As Integer, Optional ByRef ety_onom As String = "", _
                          Optional ByRef ety_ypey_car As String = "", _
                          Optional ByRef ety_thlef1 As String = "") As Boolean
        '--------------------------------------------------------------------------
        Dim rec As ADODB.Recordset

        ' Follows the same open, test and close sequence as get_ysae_sap. On a missing key, all
        ' three string outputs are reset to empty before False is returned.
        rec = New ADODB.Recordset
        With rec
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenStatic
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 ETY_ONOM  ,ETY_SAP, " + _
                      "                       ETY_YPEAYT,ETY_THLEF1 " + _
                      "FROM     YSAE                              " + _
                      "WHERE    ETY_KEY = " & ety_key & "        " + _
                      "ORDER BY ETY_KEY  ASC                     ")
            If .RecordCount < 1 Then
                ety_onom = ""
                ety_ypey_car = ""
                ety_thlef1 = ""
                get_ysae_car = False
            Else
                ety_onom = CStr(.Fields("ETY_ONOM").Value)
                ' ety_ypey_car is filled from ETY_YPEAYT. ety_onom and ety_thlef1 are filled
                ' exactly as in get_ysae_sap.
                ety_ypey_car = CStr(.Fields("ETY_YPEAYT").Value)
                ety_thlef1 = CStr(.Fields("ETY_THLEF1").Value)
                get_ysae_car = True
            End If
            .Close()
        End With

    End Function
    ' TALVEFEN
    ' FUNCTION  : get_eidkatas
    '--------------------------------------------------------------------------
    Function get_eidkatas(ByVal EID_KATAS As Short, ByRef PERIGR As String) As Boolean
        '--------------------------------------------------------------------------
        Dim rec As ADODB.Recordset

        ' EIDKATAS is matched on CODE, and only rows with ADRAN = 0 qualify. get_piotkatas applies
        ' the same two conditions to PIOTKATAS.
        rec = New ADODB.Recordset
        With rec
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenStatic
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 PERIGR             " + _
                      "FROM     EIDKATAS                 " + _
                      "WHERE    CODE= " & EID_KATAS & " " + _
                      "AND      ADRAN = 0                " + _
                      "ORDER BY CODE  ASC                ")
            ' A code whose rows all have a non-zero ADRAN returns False exactly like a code that
            ' does not exist.
            If .RecordCount < 1 Then
                PERIGR = ""
                get_eidkatas = False
            Else
                ' PERIGR must be non-NULL on the matched row, or CStr throws.
                PERIGR = CStr(.Fields("PERIGR").Value)
                get_eidkatas = True
            End If
            .Close()
        End With

    End Function
    ' --------------------------------------------------------------------------
    ' FUNCTION : get_piotkatas
    '--------------------------------------------------------------------------
    Function get_piotkatas(ByVal PIOT_KATAS As Short, ByRef PERIGR As String) As Boolean

        '--------------------------------------------------------------------------
        Dim rec As ADODB.Recordset

        ' Same structure as get_eidkatas but reads PIOTKATAS. The Short code is written into the
        ' SQL unquoted.
        rec = New ADODB.Recordset
        With rec
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenStatic
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 PERIGR              " + _
                      "FROM     PIOTKATAS                 " + _
                      "WHERE    CODE= " & PIOT_KATAS & " " + _
                      "AND      ADRAN = 0                 " + _
                      "ORDER BY CODE  ASC                 ")
            ' As in get_eidkatas, a missing code and a code present only with an ADRAN other than
            ' 0 both give an empty PERIGR and False.
            If .RecordCount < 1 Then
                PERIGR = ""
                get_piotkatas = False
            Else
                ' A NULL PERIGR on the matched row throws here rather than producing an empty
                ' string.
                PERIGR = CStr(.Fields("PERIGR").Value)
                get_piotkatas = True
            End If
            .Close()
        End With
    End Function
    ' TALVEFEN
    '
    ' CALRARIA
    '
    ' CALRARIA - method 1
    ' FUNCTION  : Find_BohthXor_Details
    '--------------------------------------------------------------------------
    Function Find_BohthXor_Details(ByVal BohthXor As Short, ByRef Perigr As String, ByRef Syntel As Decimal) As Boolean
        '--------------------------------------------------------------------------
        Dim rec As ADODB.Recordset

        ' Both outputs are required ByRef arguments, so each call overwrites the caller's Perigr
        ' and Syntel whether or not the code is found.
        rec = New ADODB.Recordset
        With rec
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenStatic
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER

            .CacheSize = 1
            .PageSize = 1
            ' There is no ORDER BY, so if several rows share this code with ADRAN = 0, which one
            ' is read is not fixed.
            .Open("SELECT   TOP 1 *                         " + _
                      "FROM     AKBOHTXOR                       " + _
                      "WHERE    AKBOHT_XOR  = " & BohthXor & " " + _
                      "AND      AKBOHT_ADRAN = 0                ")
            If .RecordCount < 1 Then
                Perigr = ""
                ' Nothing assigned to a Decimal is 0, so a missing code gives Syntel 0 along with
                ' the False return.
                Syntel = Nothing
                Find_BohthXor_Details = False
            Else
                ' AKBOHT_PERIGR and AKBOHT_SYNTEL must both be non-NULL on the matched row. CStr
                ' and the Decimal conversion throw on DBNull.
                Perigr = CStr(.Fields("AKBOHT_PERIGR").Value)
                Syntel = CType(.Fields("AKBOHT_SYNTEL").Value, Decimal)
                Find_BohthXor_Details = True
            End If
            .Close()
        End With

    End Function
    ' TALVEFEN
    '
    ' ZENDEVIK
    '
    ' ZENDEVIK 
    ' FUNCTION  : get_epage_epikin
    '--------------------------------------------------------------------------
    Function get_epage_epikin(ByVal kin_code As Short, ByRef PERIGR As String) As Boolean
        '--------------------------------------------------------------------------
        Dim rec As ADODB.Recordset

        ' Looks up EPKATEPIK by CODE alone. Unlike get_eidkatas and get_piotkatas there is no
        ' ADRAN condition, so any row with the code counts.
        rec = New ADODB.Recordset
        With rec
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenStatic
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' There is no TOP 1 or filter beyond CODE, so with duplicate codes only the first row
            ' returned is used.
            .Open("SELECT   TOP 1 PERIGR             " + _
                      "FROM     EPKATEPIK                " + _
                      "WHERE    CODE = " & kin_code & " ")
            ' A missing code gives an empty PERIGR and False. The caller's previous PERIGR value
            ' is not kept.
            If .RecordCount < 1 Then
                PERIGR = ""
                get_epage_epikin = False
            Else
                ' A NULL PERIGR throws in CStr, so a False return means only that no row has this
                ' code.
                PERIGR = CStr(.Fields("PERIGR").Value)
                get_epage_epikin = True
            End If
            .Close()
        End With

    End Function

End Module
