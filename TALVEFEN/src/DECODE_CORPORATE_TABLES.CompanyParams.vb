' Reads lookup rows and company-wide settings through the shared connection connSERVER and hands
' the values back through ByRef arguments. Every function uses the same pattern: it opens a
' client-side, forward-only, read-only ADO recordset on a TOP 1 SELECT and checks RecordCount. If
' a row came back, it copies named fields into the outputs and returns True; otherwise it resets
' every output to zero, empty or False and returns False. Two functions look up a row by key; the
' other six read columns of PARAMETAIR. Apart from connSERVER, which must be open before any call,
' they share no state; each closes and releases its own recordset, so they can be called in any
' order.
Partial Module DECODE_CORPORATE_TABLES
	''' <summary>
	''' Looks up the PRP_AITIES row for the pair (KLADOS, AITIA). PERIGR is the only required
	''' output, so a caller can ask for just the text. On a miss every output is overwritten, which
	''' means variables left over from an earlier lookup never keep stale values.
	''' </summary>
	Public Function get_prp_aitia(ByVal KLADOS As Short, ByVal AITIA As Short, ByRef PERIGR As String, Optional ByRef AITYSAE As Short = 0, Optional ByRef PEL_OLD_DATA_DIORTH As Boolean = False, Optional ByRef PEL_OLD_DATA_METAV As Boolean = False) As Boolean
		
        Dim RecPrpAitia As New ADODB.Recordset
        With RecPrpAitia
            ' A client-side cursor makes ADO fetch the result into local memory during Open. That
            ' is what lets the RecordCount check below report the real row count rather than -1.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            ' Cache and page sizes are set for the single row that TOP 1 can return.
            .CacheSize = 1
            .PageSize = 1
            ' The keys are concatenated as numbers. For KLADOS = 3 and AITIA = 12 the condition
            ' reads PRP_AIT_KLAD_KEY= 3 AND PRP_AIT_KEY = 12, with the extra spaces ignored by
            ' SQL.
            .Open("SELECT " & _
                  "  TOP 1 PRP_AIT_ONOM       ," & _
                  "PRP_AIT_YSAE," & _
                  "                PRP_EKTYP_OLD_DATA," & _
                  "                              PRP_EKTYP_OLD_DATA_METAV " & _
                  "        " & _
                  " FROM     PRP_AITIES                              " & _
                  " WHERE    PRP_AIT_KLAD_KEY= " & KLADOS & "       AND      PRP_AIT_KEY     = " & AITIA & "       ")
            ' Because of TOP 1 the count can only be 0 or 1, so this branch is the not-found case.
            If .RecordCount < 1 Then
                PERIGR = ""
                AITYSAE = 0
                PEL_OLD_DATA_DIORTH = False
                PEL_OLD_DATA_METAV = False
                get_prp_aitia = False
            Else
                ' Fields are read by name, so the order of the SELECT list does not matter. The
                ' non-string fields are assigned from the Object Value through implicit conversion
                ' to Short and Boolean.
                PERIGR = CStr(.Fields("PRP_AIT_ONOM").Value)
                AITYSAE = .Fields("PRP_AIT_YSAE").Value
                PEL_OLD_DATA_DIORTH = .Fields("PRP_EKTYP_OLD_DATA").Value
                PEL_OLD_DATA_METAV = .Fields("PRP_EKTYP_OLD_DATA_METAV").Value
                get_prp_aitia = True
            End If
            ' Closing before dropping the reference frees the recordset's resources now, instead
            ' of whenever the COM object is finally released.
            .Close()
        End With
        RecPrpAitia = Nothing

	End Function

    ''' <summary>
    ''' Finds the ZHMIES row whose number is arithmos_zhmias for klados_key. The Boolean result
    ''' alone tells whether that number exists for that key, so all three outputs are optional.
    ''' </summary>
    Public Function get_arithmo_zhmias(ByVal arithmos_zhmias As Integer, ByVal klados_key As Short, Optional ByRef SAP As Boolean = False, Optional ByRef Xrhsh As Short = 0, Optional ByRef Ypokat As Short = 0) As Boolean

        Dim RecZhmies As New ADODB.Recordset
        With RecZhmies
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' For arithmos_zhmias = 1500 and klados_key = 2 the condition becomes ZHM_ARITH_ZHMIAS
            ' = 1500 AND ZHM_KLAD_KEY = 2.
            .Open("SELECT   TOP 1 ZHM_SAP,ZHM_XRHSH,ZHM_YPOKAT           FROM     ZHMIES                                       WHERE    ZHM_ARITH_ZHMIAS  = " & arithmos_zhmias & "  AND      ZHM_KLAD_KEY      = " & klados_key & "  ")

            If .RecordCount < 1 Then
                ' Assigning the function name does not return, so the outputs below are still
                ' reset before the function ends.
                get_arithmo_zhmias = False
                SAP = False
                Xrhsh = 0
                Ypokat = 0
            Else
                get_arithmo_zhmias = True
                ' CBool turns a numeric column into a flag: 0 gives False and any other number,
                ' such as 1 or -1, gives True.
                SAP = CBool(.Fields("ZHM_SAP").Value)
                Xrhsh = .Fields("ZHM_XRHSH").Value
                Ypokat = .Fields("ZHM_YPOKAT").Value
            End If
            .Close()
        End With
        RecZhmies = Nothing
    End Function

    ''' <summary>
    ''' Reads one PARAMETAIR row into a long list of outputs. Only epon is required, so callers pass
    ''' just the settings they need. Adding a setting takes four matching edits: a parameter, a
    ''' column in the SELECT, a reset line in the not-found branch and a copy line in the found
    ''' branch.
    ''' </summary>
    Public Function get_param_etair(ByRef epon As String, Optional ByRef EtPrKin As Short = 0, Optional ByRef EtOdos As String = "", Optional ByRef EtOdari As String = "", Optional ByRef EtPolis As String = "", Optional ByRef EtTaxko As Integer = 0, Optional ByRef MinPrXr As Short = 0, Optional ByRef EtPrXr As Short = 0, Optional ByRef MinTrXr As Short = 0, Optional ByRef EtTrXr As Short = 0, Optional ByRef EtAfm As String = "", Optional ByRef EtCodoy As Integer = 0, Optional ByRef ArTelTamKinPrXr As Decimal = 0, Optional ByRef ArTelSymKinPrXr As Decimal = 0, Optional ByRef ArTelTamKinTrXr As Decimal = 0, Optional ByRef ArTelSymKinTrXr As Decimal = 0, Optional ByRef MinKlPrXr As Short = 0, Optional ByRef PosoApograf As Decimal = 0, Optional ByRef EtThlef As String = "", Optional ByRef AytomCarYsae As Boolean = False, Optional ByRef HmEnarksOver As String = "", Optional ByRef EtPraABath As Short = 0, Optional ByRef EtPraBBath As Short = 0, Optional ByRef EtPraZBath As Short = 0, Optional ByRef PraKalAnane As Boolean = False, Optional ByRef PromDikeo As Boolean = False, Optional ByRef WServer As String = "", Optional ByRef WDatabase As String = "", Optional ByRef WUserId As String = "", Optional ByRef WPwd As String = "", Optional ByRef WServerAit As String = "", Optional ByRef WDatabaseAit As String = "", Optional ByRef WUserIdAit As String = "", Optional ByRef WPwdAit As String = "", Optional ByRef EtEispr As Boolean = False, Optional ByRef MaxDeiarkAsfEt As Short = 0, Optional ByRef EtAntasf As Boolean = False, Optional ByRef EtPeriox As String = "", Optional ByRef EmailAddr As String = "", Optional ByRef EmailHost As String = "", Optional ByRef EmailUsr As String = "", Optional ByRef EmailPwd As String = "") As Boolean

        Dim RecPAR As New ADODB.Recordset
        With RecPAR
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' There is no WHERE clause, so the values come from the first PARAMETAIR row the
            ' server returns. The padding spaces inside the string pieces are layout only.
            .Open("SELECT " & _
                  " TOP 1 PRME_EPON," & _
                  "PRME_ET_PRKIN," & _
                  "                                       PRME_ODOS," & _
                  "PRME_ODARI," & _
                  "PRME_POLIS," & _
                  "PRME_TAXKO," & _
                  "                    PRME_ET_PROHG_XRHSHS," & _
                  "PRME_ET_TREX_XRHSHS," & _
                  "                      PRME_MH_PROHG_XRHSHS," & _
                  "PRME_MH_TREX_XRHSHS," & _
                  "                      PRME_AFM , PRME_CODOY," & _
                  "                                         PRME_PR_AR_TEL_TAM_KIN," & _
                  "PRME_PR_AR_TEL_SYM_KIN," & _
                  "                 PRME_TR_AR_TEL_TAM_KIN," & _
                  "PRME_TR_AR_TEL_SYM_KIN," & _
                  "                 PRME_MIN_KL_PR_XRHSHS ," & _
                  "PRME_POSO_APOGRAFIS," & _
                  "                    PRME_THLEF," & _
                  "PRME_CAR_AYTOM_YSAE," & _
                  "                                PRME_HM_ENARKS_OVERPRA," & _
                  "                                        PRME_OVERPRA_ABATH    ," & _
                  "                                        PRME_OVERPRA_BBATH    ," & _
                  "                                        PRME_OVERPRA_ZBATH    ," & _
                  "                                        PRME_PRA_KAL_ANANE    ," & _
                  "                                        PRME_PROM_DIKEO       ," & _
                  "                                        PRME_WEB_SERVER       ," & _
                  "                                        PRME_WEB_DATABASE     ," & _
                  "                                        PRME_WEB_USERID       ," & _
                  "                                        PRME_WEB_PWD          ," & _
                  "                                        PRME_WEB_SERVER_AIT   ," & _
                  "                                        PRME_WEB_DATABASE_AIT ," & _
                  "                                        PRME_WEB_USERID_AIT   ," & _
                  "                                        PRME_WEB_PWD_AIT      ," & _
                  "                                        PRME_EISPR            ," & _
                  "                                        PRME_MAX_DIARKETH_CAR_ASF," & _
                  "                                     PRME_ANTASF,PRME_PERIOX," & _
                  "                                       PRME_EMAIL_ACC,PRME_EMAIL_HOST," & _
                  "                                PRME_EMAIL_USERNAME,PRME_EMAIL_PWD               " & _
                  "FROM    PARAMETAIR                                             ")
            ' Every output is reset so that a False result leaves no value from an earlier call in
            ' the caller's variables.
            If .RecordCount < 1 Then
                epon = ""
                EtPrKin = 0
                EtOdos = ""
                EtOdari = ""
                EtPolis = ""
                EtTaxko = 0
                MinPrXr = 0
                EtPrXr = 0
                MinTrXr = 0
                EtTrXr = 0
                ' CStr(0) yields "0", so on a miss EtAfm comes back as "0" while the other text
                ' outputs come back as "". A test for an empty EtAfm therefore does not reveal a
                ' missing row; check the return value instead.
                EtAfm = CStr(0)
                EtCodoy = 0
                ArTelTamKinPrXr = 0
                ArTelSymKinPrXr = 0
                ArTelTamKinTrXr = 0
                ArTelSymKinTrXr = 0
                MinKlPrXr = 0
                PosoApograf = 0
                EtThlef = ""
                AytomCarYsae = False
                HmEnarksOver = ""
                EtPraABath = 0
                EtPraBBath = 0
                EtPraZBath = 0
                PraKalAnane = False
                PromDikeo = False
                WServer = ""
                WDatabase = ""
                WUserId = ""
                WPwd = ""
                WServerAit = ""
                WDatabaseAit = ""
                WUserIdAit = ""
                WPwdAit = ""
                EtEispr = False
                EtAntasf = False
                MaxDeiarkAsfEt = 0
                EtPeriox = ""
                EmailAddr = ""
                EmailHost = ""
                EmailUsr = ""
                EmailPwd = ""
                get_param_etair = False
            Else
                epon = CStr(.Fields("PRME_EPON").Value)
                ' Converting into a Short target throws if the stored number is outside -32768 to
                ' 32767; it is not truncated.
                EtPrKin = .Fields("PRME_ET_PRKIN").Value
                EtOdos = CStr(.Fields("PRME_ODOS").Value)
                EtOdari = CStr(.Fields("PRME_ODARI").Value)
                EtPolis = CStr(.Fields("PRME_POLIS").Value)
                EtTaxko = .Fields("PRME_TAXKO").Value
                ' MinPrXr takes the MH column and EtPrXr the ET column, the reverse of the order
                ' in the SELECT list. This is harmless because fields are looked up by name.
                MinPrXr = .Fields("PRME_MH_PROHG_XRHSHS").Value
                EtPrXr = .Fields("PRME_ET_PROHG_XRHSHS").Value
                MinTrXr = .Fields("PRME_MH_TREX_XRHSHS").Value
                EtTrXr = .Fields("PRME_ET_TREX_XRHSHS").Value
                EtAfm = CStr(.Fields("PRME_AFM").Value)
                EtCodoy = .Fields("PRME_CODOY").Value
                ' These four amounts go into Decimal outputs, so their fractional digits are kept.
                ArTelTamKinPrXr = .Fields("PRME_PR_AR_TEL_TAM_KIN").Value
                ArTelSymKinPrXr = .Fields("PRME_PR_AR_TEL_SYM_KIN").Value
                ArTelTamKinTrXr = .Fields("PRME_TR_AR_TEL_TAM_KIN").Value
                ArTelSymKinTrXr = .Fields("PRME_TR_AR_TEL_SYM_KIN").Value
                MinKlPrXr = .Fields("PRME_MIN_KL_PR_XRHSHS").Value
                PosoApograf = .Fields("PRME_POSO_APOGRAFIS").Value
                EtThlef = CStr(.Fields("PRME_THLEF").Value)
                AytomCarYsae = .Fields("PRME_CAR_AYTOM_YSAE").Value
                HmEnarksOver = CStr(.Fields("PRME_HM_ENARKS_OVERPRA").Value)

                EtPraABath = .Fields("PRME_OVERPRA_ABATH").Value
                EtPraBBath = .Fields("PRME_OVERPRA_BBATH").Value
                EtPraZBath = .Fields("PRME_OVERPRA_ZBATH").Value
                PraKalAnane = .Fields("PRME_PRA_KAL_ANANE").Value
                PromDikeo = .Fields("PRME_PROM_DIKEO").Value
                ' The web connection settings come in two parallel sets, the plain one and the
                ' _AIT one, each copied as text through CStr.
                WServer = CStr(.Fields("PRME_WEB_SERVER").Value)
                WDatabase = CStr(.Fields("PRME_WEB_DATABASE").Value)
                WUserId = CStr(.Fields("PRME_WEB_USERID").Value)
                WPwd = CStr(.Fields("PRME_WEB_PWD").Value)
                WServerAit = CStr(.Fields("PRME_WEB_SERVER_AIT").Value)
                WDatabaseAit = CStr(.Fields("PRME_WEB_DATABASE_AIT").Value)
                WUserIdAit = CStr(.Fields("PRME_WEB_USERID_AIT").Value)
                WPwdAit = CStr(.Fields("PRME_WEB_PWD_AIT").Value)
                EtEispr = .Fields("PRME_EISPR").Value
                ' The output name and the column name are spelled differently; the column is
                ' PRME_MAX_DIARKETH_CAR_ASF.
                MaxDeiarkAsfEt = .Fields("PRME_MAX_DIARKETH_CAR_ASF").Value
                EtAntasf = .Fields("PRME_ANTASF").Value
                EtPeriox = CStr(.Fields("PRME_PERIOX").Value)
                EmailAddr = CStr(.Fields("PRME_EMAIL_ACC").Value)
                EmailHost = CStr(.Fields("PRME_EMAIL_HOST").Value)
                EmailUsr = CStr(.Fields("PRME_EMAIL_USERNAME").Value)
                EmailPwd = CStr(.Fields("PRME_EMAIL_PWD").Value)


                ' True here only means the row was found; it does not mean each field held a
                ' meaningful value.
                get_param_etair = True
            End If
            .Close()
        End With
        RecPAR = Nothing
    End Function
    ''' <summary>
    ''' Reads a single column so that a caller needing only this value does not go through
    ''' get_param_etair. A returned 0 can mean either a missing row or a stored 0, so use the
    ''' Boolean result to tell them apart.
    ''' </summary>
    Public Function get_param_etos_KEPYO(ByRef Etos_KEPYO As Short) As Boolean

        Dim RecPAR As New ADODB.Recordset
        With RecPAR
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Like every PARAMETAIR read in this module, the query has no filter or ordering and
            ' takes the first row returned.
            .Open("SELECT  TOP 1 PRME_ET_KEPYO  FROM    PARAMETAIR           ")
            If .RecordCount < 1 Then
                Etos_KEPYO = 0
                get_param_etos_KEPYO = False
            Else
                Etos_KEPYO = .Fields("PRME_ET_KEPYO").Value


                get_param_etos_KEPYO = True
            End If
            .Close()
        End With
        RecPAR = Nothing

    End Function

    ''' <summary>
    ''' Returns the PRME_DIAS_AA and PRME_DIAS_CODE pair from the same PARAMETAIR row. Both outputs
    ''' are required and are filled or zeroed together.
    ''' </summary>
    Public Function get_param_dias(ByRef Dias_AA As Short, ByRef Dias_Code As Short) As Boolean

        Dim RecPAR As New ADODB.Recordset
        With RecPAR
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Both columns come from one SELECT, so the pair always comes from the same row.
            .Open("SELECT  TOP 1 PRME_DIAS_AA,PRME_DIAS_CODE    FROM    PARAMETAIR                           ")
            If .RecordCount < 1 Then
                Dias_AA = 0
                Dias_Code = 0
                get_param_dias = False
            Else
                Dias_AA = .Fields("PRME_DIAS_AA").Value
                Dias_Code = .Fields("PRME_DIAS_CODE").Value


                get_param_dias = True
            End If
            .Close()
        End With
        RecPAR = Nothing

    End Function

    ''' <summary>
    ''' Has the same structure as get_param_dias but reads the PRME_ETHNIKI_AA and PRME_ETHNIKI_CODE
    ''' pair. On a miss both outputs are set to 0 and the result is False.
    ''' </summary>
    Public Function get_param_ethniki(ByRef Ethniki_AA As Short, ByRef Ethniki_Code As Short) As Boolean

        Dim RecPAR As New ADODB.Recordset
        With RecPAR
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT  TOP 1 PRME_ETHNIKI_AA,PRME_ETHNIKI_CODE  FROM    PARAMETAIR                               ")
            If .RecordCount < 1 Then
                Ethniki_AA = 0
                Ethniki_Code = 0
                get_param_ethniki = False
            Else
                ' Both values are converted into Short outputs, so a stored value outside the
                ' Short range throws here.
                Ethniki_AA = .Fields("PRME_ETHNIKI_AA").Value
                Ethniki_Code = .Fields("PRME_ETHNIKI_CODE").Value


                get_param_ethniki = True
            End If
            .Close()
        End With
        RecPAR = Nothing

    End Function

    ''' <summary>
    ''' Has the same structure as get_param_dias for the PRME_MEDNET_AA and PRME_MEDNET_CODE pair.
    ''' The two outputs are always filled or zeroed together.
    ''' </summary>
    Public Function get_param_mednet(ByRef Mednet_AA As Short, ByRef Mednet_Code As Short) As Boolean

        Dim RecPAR As New ADODB.Recordset
        With RecPAR
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT  TOP 1 PRME_MEDNET_AA,PRME_MEDNET_CODE    FROM    PARAMETAIR                               ")
            If .RecordCount < 1 Then
                Mednet_AA = 0
                Mednet_Code = 0
                get_param_mednet = False
            Else
                ' As in the other pair readers, a True result with both outputs at 0 means the row
                ' stores zeros, not that it is missing.
                Mednet_AA = .Fields("PRME_MEDNET_AA").Value
                Mednet_Code = .Fields("PRME_MEDNET_CODE").Value


                get_param_mednet = True
            End If
            .Close()
        End With
        RecPAR = Nothing

    End Function

    ''' <summary>
    ''' Reads only PRME_VIO_AA from PARAMETAIR. It follows the same found/not-found contract as
    ''' get_param_etos_KEPYO, with 0 and False on a miss.
    ''' </summary>
    Public Function get_param_vio(ByRef Vio_AA As Short) As Boolean

        Dim RecPAR As New ADODB.Recordset
        With RecPAR
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT  TOP 1 PRME_VIO_AA FROM    PARAMETAIR        ")
            If .RecordCount < 1 Then
                Vio_AA = 0
                get_param_vio = False
            Else
                ' The value is converted implicitly from the field's Object Value into the Short
                ' output.
                Vio_AA = .Fields("PRME_VIO_AA").Value

                get_param_vio = True
            End If
            .Close()
        End With
        ' The recordset is created fresh on each call, so every call queries the server again;
        ' nothing is cached between calls.
        RecPAR = Nothing

    End Function

End Module
