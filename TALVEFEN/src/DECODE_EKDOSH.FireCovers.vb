' Looks up reference data for codes held in database tables, using the shared connSERVER
' connection. Each function follows the same path: it builds a SELECT by concatenating its key
' arguments into the SQL text, opens a client-side, forward-only, read-only ADODB recordset,
' copies one row into ByRef outputs or its return value, and closes the recordset. The only state
' the functions share is connSERVER, so it has to be usable before any of them is called. Most of
' them report whether a row was found through a Boolean result, and they fill their outputs with
' empty strings, zeros or False when no row is found. Option Strict Off lets field values, which
' arrive as Object, be assigned straight into Short, Decimal and Boolean outputs without explicit
' conversion.
Option Strict Off
Option Explicit On

Imports ADODB
Partial Module DECODE_EKDOSH

    ''' <summary>
    ''' Fetches the four KIN_OROS columns of the PYRCATKIN row whose KIN_CODE equals KatKin and
    ''' hands them back through Oros1 to Oros4. The result is set to True at the start and is never
    ''' changed, so a missing code shows only as all four outputs being 0.
    ''' </summary>
    Public Function get_genorous_from_katkin(ByVal KatKin As Decimal, _
                                  ByRef Oros1 As Short, _
                                  ByRef Oros2 As Short, _
                                  ByRef Oros3 As Short, _
                                  ByRef Oros4 As Short) As Boolean
        Dim sSQL As String
        Dim rsXeir As ADODB.Recordset = New ADODB.Recordset
        get_genorous_from_katkin = True
        With rsXeir

            ' A client-side cursor is what makes the RecordCount test below dependable: ADO
            ' fetches the result to the client and knows its size, whereas a cursor that cannot
            ' count reports -1, which the < 1 test would read as no row.
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 'vrisko kathe grami
            .PageSize = 1 'vrisko kathe grami
            ' KatKin is written unquoted as a numeric literal, so a code of 105 gives WHERE
            ' KIN_CODE = 105.
            sSQL = "SELECT   TOP 1 KIN_OROS1 " & _
                    " ,KIN_OROS2 " & _
                    " ,KIN_OROS3 " & _
                    " ,KIN_OROS4 " & _
                    "   FROM     PYRCATKIN   WHERE    KIN_CODE      = " & KatKin & "     "
            ' No On Error handler is set in this function, so a failure in Open or in reading a
            ' field propagates to the caller.
            .Open(sSQL)
            ' With no matching row, all four outputs are reset to 0, so values left in the
            ' caller's variables from an earlier call do not come through.
            If .RecordCount < 1 Then
                Oros1 = 0 : Oros2 = 0 : Oros3 = 0 : Oros4 = 0
            Else
                ' Each Value arrives as Object and is narrowed to Short by the implicit conversion
                ' that Option Strict Off allows.
                Oros1 = .Fields("KIN_OROS1").Value
                Oros2 = .Fields("KIN_OROS2").Value
                Oros3 = .Fields("KIN_OROS3").Value
                Oros4 = .Fields("KIN_OROS4").Value
            End If
            .Close()
        End With
        
        ' Closing the recordset does not close connSERVER, which stays available for the next
        ' lookup.
        rsXeir = Nothing
    End Function
    ''' <summary>
    ''' Reads one PYRKALYPS row, matching Kal_Kalyps against SKA_KALYPS and Klados against
    ''' SKA_KLADOS, and spreads its columns over the ByRef outputs. Every output is Optional, so a
    ''' caller passes only the ones it needs, and the rest are written into throwaway defaults. The
    ''' result is True when a row was found and False otherwise.
    ''' </summary>
    Public Function Find_PyrKalypsh_Details(ByVal Klados As Short, _
                                            ByVal Kal_Kalyps As Short, _
                                            Optional ByRef KAL_PERIG As String = "", _
                                            Optional ByRef KAL_MEKEF As String = "", _
                                            Optional ByRef KAL_MINKEF As Long = 0, _
                                            Optional ByRef KAL_MAXKEF As Long = 0, _
                                            Optional ByRef KAL_AUTKEF As Long = 0, _
                                            Optional ByRef KAL_MEAPAL As String = "", _
                                            Optional ByRef KAL_MINAPAL As Decimal = 0, _
                                            Optional ByRef KAL_MAXAPAL As Decimal = 0, _
                                            Optional ByRef KAL_AUTAPAL As Decimal = 0, _
                                            Optional ByRef KAL_MEASF As String = "", _
                                            Optional ByRef KAL_MINASF As Decimal = 0, _
                                            Optional ByRef KAL_MAXASF As Decimal = 0, _
                                            Optional ByRef KAL_AUTASF As Decimal = 0, _
                                            Optional ByRef KAL_MEKPT As String = "", _
                                            Optional ByRef KAL_MINEKP As Decimal = 0, _
                                            Optional ByRef KAL_MAXEKP As Decimal = 0, _
                                            Optional ByRef KAL_AUTEKP As Decimal = 0, _
                                            Optional ByRef KAL_MEEPIVAR As String = "", _
                                            Optional ByRef KAL_MINEPI As Decimal = 0, _
                                            Optional ByRef KAL_MAXEPI As Decimal = 0, _
                                            Optional ByRef KAL_AUTEPI As Decimal = 0, _
                                            Optional ByRef KAL_YSAE As Short = 0, _
                                            Optional ByRef KAL_TYPOS As Short = 0, _
                                            Optional ByRef KAL_OROS As Short = 0, _
                                            Optional ByRef KAL_SEISMOS As Boolean = False, _
                                            Optional ByRef KAL_MEDIKEO As Boolean = False, _
                                            Optional ByRef KAL_DIKEO As Decimal = 0, _
                                            Optional ByRef KAL_FKE As Decimal = 0, _
                                            Optional ByRef KAL_KTIRPER As String = "", _
                                            Optional ByRef KAL_PERIG_BIG As String = "", _
                                            Optional ByRef KAL_EKP_PAKET As Boolean = False, _
                                            Optional ByRef KAL_OMAD As Short = 0, _
                                            Optional ByRef KAL_MONAS As Integer = 0, _
                                            Optional ByRef KAL_NOTIMOL As Boolean = False, _
                                            Optional ByRef KAL_SYS_OMAD As Short = 0, _
                                            Optional ByRef KAL_ADRAN As Boolean = False, _
                                            Optional ByRef KAL_XARTO As Decimal = 0, _
                                            Optional ByRef KAL_TIMACC As Short = 0, _
                                            Optional ByRef KAL_LOGKLA As Short = 0, _
                                            Optional ByRef KAL_INC_KEF As Boolean = False, _
                                            Optional ByRef KAL_KEF_AST As Boolean = False, _
                                            Optional ByRef KAL_AST_EYTH As Boolean = False, _
                                            Optional ByRef KAL_KEFPOS As Decimal = 0, _
                                            Optional ByRef KAL_ASTER As Boolean = False, _
                                            Optional ByRef ANANE_MINKEF As Boolean = False, _
                                            Optional ByRef ANANE_MAXKEF As Boolean = False, _
                                            Optional ByRef ANANE_MINAPAL As Boolean = False, _
                                            Optional ByRef ANANE_MAXAPAL As Boolean = False, _
                                            Optional ByRef ANANE_MINASF As Boolean = False, _
                                            Optional ByRef ANANE_MAXASF As Boolean = False, _
                                            Optional ByRef ANANE_MINEKP As Boolean = False, _
                                            Optional ByRef ANANE_MAXEKP As Boolean = False, _
                                            Optional ByRef ANANE_MINEPI As Boolean = False, _
                                            Optional ByRef ANANE_MAXEPI As Boolean = False, _
                                            Optional ByRef KAL_ETHS_ASFAL As Boolean = False _
                                            ) As Boolean
        Dim sSQL As String
        Dim rsXeir As ADODB.Recordset = New ADODB.Recordset

        With rsXeir
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 'vrisko kathe grami
            .PageSize = 1 'vrisko kathe grami
            ' Both keys are Short values written unquoted; for Kal_Kalyps = 4 and Klados = 2 the
            ' filter reads SKA_KALYPS = 4 AND SKA_KLADOS = 2. If several rows match, TOP 1 with no
            ' ORDER BY leaves the choice of row to the server.
            sSQL = "SELECT TOP 1 * FROM PYRKALYPS " & _
                    "        WHERE SKA_KALYPS = " & Kal_Kalyps & " AND   SKA_KLADOS = " & Klados & " "
            .Open(sSQL)
            ' This lookup tests EOF rather than RecordCount; a freshly opened empty recordset is
            ' at EOF, so an empty result takes this branch either way.
            If .EOF = True Then
                ' Every output is cleared, not only those the caller passed, so each reference
                ' argument ends in a known empty state.
                KAL_PERIG = ""
                KAL_MEKEF = ""
                KAL_MINKEF = 0
                KAL_MAXKEF = 0
                KAL_AUTKEF = 0
                KAL_MEAPAL = ""
                KAL_MINAPAL = 0
                KAL_MAXAPAL = 0
                KAL_AUTAPAL = 0
                KAL_MEASF = ""
                KAL_MINASF = 0
                KAL_MAXASF = 0
                KAL_AUTASF = 0
                KAL_MEKPT = ""
                KAL_MINEKP = 0
                KAL_MAXEKP = 0
                KAL_AUTEKP = 0
                KAL_MEEPIVAR = ""
                KAL_MINEPI = 0
                KAL_MAXEPI = 0
                KAL_AUTEPI = 0
                KAL_YSAE = 0
                KAL_TYPOS = 0
                KAL_OROS = 0
                KAL_SEISMOS = False
                KAL_MEDIKEO = False
                KAL_DIKEO = 0
                KAL_FKE = 0
                KAL_KTIRPER = ""
                KAL_PERIG_BIG = ""
                KAL_EKP_PAKET = False
                KAL_OMAD = 0
                KAL_MONAS = 0
                ' Some Boolean outputs here receive 0 rather than False; under Option Strict Off,
                ' 0 converts to False, so they end up the same as the flags cleared with False.
                KAL_NOTIMOL = 0
                KAL_SYS_OMAD = 0
                KAL_ADRAN = 0
                KAL_XARTO = 0
                KAL_TIMACC = 0
                KAL_LOGKLA = 0
                KAL_INC_KEF = False
                KAL_KEF_AST = False
                KAL_AST_EYTH = False
                KAL_KEFPOS = 0
                KAL_ASTER = False
                ANANE_MINKEF = 0
                ANANE_MAXKEF = 0
                ANANE_MINAPAL = 0
                ANANE_MAXAPAL = 0
                ANANE_MINASF = 0
                ANANE_MAXASF = 0
                ANANE_MINEKP = 0
                ANANE_MAXEKP = 0
                ANANE_MINEPI = 0
                ANANE_MAXEPI = 0
                KAL_ETHS_ASFAL = 0
                Find_PyrKalypsh_Details = False
                .Close()
            Else
                ' Column names do not always mirror output names: KAL_MEKPT comes from SKA_MEEKPT,
                ' KAL_TIMACC from SKA_ACCESS_TIMOL, KAL_KEF_AST from SKA_KEF_ASTEYTH, KAL_AST_EYTH
                ' from SKA_ASTEYTH_PYR and KAL_ETHS_ASFAL from SKA_TIM_ETHSASFAL. When a column
                ' changes, it must be found here by its SKA_ name.
                KAL_PERIG = .Fields("SKA_PERIG").Value
                KAL_MEKEF = .Fields("SKA_MEKEFAL").Value
                KAL_MINKEF = .Fields("SKA_MINKEF").Value
                KAL_MAXKEF = .Fields("SKA_MAXKEF").Value
                KAL_AUTKEF = .Fields("SKA_AUTKEF").Value
                KAL_MEAPAL = .Fields("SKA_MEAPAL").Value
                KAL_MINAPAL = .Fields("SKA_MINAPAL").Value
                KAL_MAXAPAL = .Fields("SKA_MAXAPAL").Value
                KAL_AUTAPAL = .Fields("SKA_AUTAPAL").Value
                KAL_MEASF = .Fields("SKA_MEASF").Value
                KAL_MINASF = .Fields("SKA_MINASF").Value
                KAL_MAXASF = .Fields("SKA_MAXASF").Value
                KAL_AUTASF = .Fields("SKA_AUTASF").Value
                KAL_MEKPT = .Fields("SKA_MEEKPT").Value
                KAL_MINEKP = .Fields("SKA_MINEKP").Value
                KAL_MAXEKP = .Fields("SKA_MAXEKP").Value
                KAL_AUTEKP = .Fields("SKA_AUTEKP").Value
                KAL_MEEPIVAR = .Fields("SKA_MEEPIVAR").Value
                KAL_MINEPI = .Fields("SKA_MINEPI").Value
                KAL_MAXEPI = .Fields("SKA_MAXEPI").Value
                KAL_AUTEPI = .Fields("SKA_AUTEPI").Value
                KAL_YSAE = .Fields("SKA_YSAE").Value
                KAL_TYPOS = .Fields("SKA_TYPOS").Value
                KAL_OROS = .Fields("SKA_OROS").Value
                KAL_SEISMOS = .Fields("SKA_SEISMOS").Value
                KAL_MEDIKEO = .Fields("SKA_MEDIKEO").Value
                KAL_DIKEO = .Fields("SKA_DIKEO").Value
                KAL_FKE = .Fields("SKA_FKE").Value
                KAL_KTIRPER = .Fields("SKA_KTIRPER").Value
                KAL_PERIG_BIG = .Fields("SKA_PERIG_BIG").Value
                KAL_EKP_PAKET = .Fields("SKA_EKP_PAKET").Value
                KAL_OMAD = .Fields("SKA_OMAD").Value
                KAL_MONAS = .Fields("SKA_MONAS").Value
                KAL_NOTIMOL = .Fields("SKA_NOTIMOL").Value
                KAL_SYS_OMAD = .Fields("SKA_SYS_OMAD").Value
                KAL_ADRAN = .Fields("SKA_ADRAN").Value
                KAL_XARTO = .Fields("SKA_XARTO").Value
                KAL_TIMACC = .Fields("SKA_ACCESS_TIMOL").Value
                KAL_LOGKLA = .Fields("SKA_LOGKLA").Value
                KAL_INC_KEF = .Fields("SKA_INC_KEF").Value
                KAL_KEF_AST = .Fields("SKA_KEF_ASTEYTH").Value
                KAL_AST_EYTH = .Fields("SKA_ASTEYTH_PYR").Value
                KAL_KEFPOS = .Fields("SKA_KEFPOS").Value
                KAL_ASTER = .Fields("SKA_ASTER").Value
                ANANE_MINKEF = .Fields("SKA_ANANE_MINKEF").Value
                ANANE_MAXKEF = .Fields("SKA_ANANE_MAXKEF").Value
                ANANE_MINAPAL = .Fields("SKA_ANANE_MINAPAL").Value
                ANANE_MAXAPAL = .Fields("SKA_ANANE_MAXAPAL").Value
                ANANE_MINASF = .Fields("SKA_ANANE_MINASF").Value
                ANANE_MAXASF = .Fields("SKA_ANANE_MAXASF").Value
                ANANE_MINEKP = .Fields("SKA_ANANE_MINEKP").Value
                ANANE_MAXEKP = .Fields("SKA_ANANE_MAXEKP").Value
                ANANE_MINEPI = .Fields("SKA_ANANE_MINEPI").Value
                ANANE_MAXEPI = .Fields("SKA_ANANE_MAXEPI").Value
                KAL_ETHS_ASFAL = .Fields("SKA_TIM_ETHSASFAL").Value
                ' Each branch closes the recordset itself, which is why no Close follows End If.
                Find_PyrKalypsh_Details = True
                .Close()
            End If

        End With
    End Function
    ''' <summary>
    ''' Looks up the PERIGR text of the PYRKALOMAD row whose CODE equals Omad_Code. It returns that
    ''' text through Omad_Perigr with True, or an empty string with False when no row matches.
    ''' </summary>
    Public Function get_pyr_kal_omad(ByVal Omad_Code As Short, _
                                    ByRef Omad_Perigr As String) As Boolean
        Dim sSQL As String
        Dim rsXeir As ADODB.Recordset = New ADODB.Recordset

        With rsXeir
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 'vrisko kathe grami
            .PageSize = 1 'vrisko kathe grami
            ' The ORDER BY does not decide which row TOP 1 picks, because every row passing the
            ' equality filter has the same CODE.
            sSQL = "SELECT   TOP 1 PERIGR " & _
                    "             FROM     PYRKALOMAD   " & _
                    "             WHERE    CODE  = " & Omad_Code & _
                    " ORDER BY CODE  ASC  " & _
                    "                   "
            .Open(sSQL)
            ' RecordCount is reliable here because of the client-side cursor set above; a count of
            ' 0 sends control to the empty-result branch.
            If .RecordCount < 1 Then
                Omad_Perigr = ""
                get_pyr_kal_omad = False
            Else
                Omad_Perigr = .Fields("PERIGR").Value
                get_pyr_kal_omad = True
            End If
            .Close()
        End With

        rsXeir = Nothing
    End Function
    ''' <summary>
    ''' Has the same shape as get_pyr_kal_omad, but it queries OMAD_EKTYP, matching OME_CODE and
    ''' returning OME_PERIGR, with False and an empty string when the code is absent.
    ''' </summary>
    Public Function get_pyr_kal_omad_ektyp(ByVal Omad_Code As Short, _
                                            ByRef Omad_Perigr As String) As Boolean
        Dim sSQL As String
        Dim rsXeir As ADODB.Recordset = New ADODB.Recordset

        With rsXeir
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 'vrisko kathe grami
            .PageSize = 1 'vrisko kathe grami
            sSQL = "SELECT   TOP 1 OME_PERIGR " & _
                    "             FROM     OMAD_EKTYP   " & _
                    "             WHERE    OME_CODE  = " & Omad_Code & _
                    " ORDER BY OME_CODE  ASC  " & _
                    "        "
            .Open(sSQL)
            If .RecordCount < 1 Then
                Omad_Perigr = ""
                get_pyr_kal_omad_ektyp = False
            Else
                Omad_Perigr = .Fields("OME_PERIGR").Value
                get_pyr_kal_omad_ektyp = True
            End If
            .Close()
        End With

        rsXeir = Nothing
    End Function
    ''' <summary>
    ''' Asks the database function dbo.GET_PYR_HM_ENARKS_FIRST_DOSH for a value computed from the
    ''' six arguments and returns it as a string. There is no Boolean flag: when the function yields
    ''' NULL, the caller receives the string 00000000, so that is the value to test for.
    ''' </summary>
    Public Function get_pyr_hm_enarks_first_dosi(ByVal Klados As Short, _
                                                ByVal Typos As Short, _
                                                ByVal Number As Long, _
                                                 ByVal Ananeo As Long, _
                                                 ByVal ArithDos As Short, _
                                                 ByVal HmEnarks As String) As String

        Dim sSQL As String
        Dim rsRec As ADODB.Recordset = New ADODB.Recordset
        With rsRec
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1 'vrisko kathe grami
            .PageSize = 1 'vrisko kathe grami
            ' Each numeric argument passes through CDec before concatenation, so Short and Long
            ' values are written as plain numeric literals; Klados 3 and Number 1500 appear as 3
            ' and 1500. HmEnarks is the one string argument: Replace doubles every single quote,
            ' so a value such as AB'C is sent as 'AB''C' and stays one literal. ISNULL turns a
            ' NULL result into the eight-character string 00000000.
            sSQL = "SELECT   (ISNULL((dbo.GET_PYR_HM_ENARKS_FIRST_DOSH(" & CDec(Klados) & "," & CDec(Typos) & "," & CDec(Number) & "," & CDec(Ananeo) & ",  " & _
                         "         " & CDec(ArithDos) & ",'" & Replace(HmEnarks, "'", "''") & "'  )  ),'00000000'))     " & _
                         "          AS ETHS_HM_ENARKS                  " & _
                         "                 "
            ' The query has no FROM clause and selects a single expression, so it returns exactly
            ' one row, and the field is read without an EOF check.
            .Open(sSQL)
            ' The column is aliased ETHS_HM_ENARKS in the SELECT, so this name must match that
            ' alias if either is changed.
            get_pyr_hm_enarks_first_dosi = .Fields("ETHS_HM_ENARKS").Value
            .Close()
        End With

        rsRec = Nothing
    End Function
End Module
