' Looks up reference data for the program and checks mod-11 check digits. Each lookup function
' opens its own read-only, client-side ADODB recordset on the shared connection connSERVER, so
' that connection must be open before any call. The function asks for at most one row by key and
' copies the columns into ByRef parameters. It returns True when a row exists; otherwise it blanks
' those outputs and returns False. Check_Digit stands apart from the database: it either appends a
' weighted check digit to a seven-digit number or checks the eighth digit of an eight-digit one.
' Option Strict Off allows the late-bound conversions these functions rely on, such as comparing
' the string Flag with 1 and assigning Field values straight into typed variables.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports TALVEFEN.NUMERIC_FUNCTIONS
Partial Module DECODE_CORPORATE_TABLES
    ''' <summary>
    ''' Flag "1" turns the 7-digit Logar into an 8-digit number in place. Flag "2" only checks an
    ''' existing eighth digit and leaves Logar unchanged. Any other flag returns False and does not
    ''' touch Logar. An eight-digit result still fits in an Integer, because 99999999 is below its
    ''' maximum.
    ''' </summary>
    Public Function Check_Digit(ByVal Flag As String, ByRef Logar As Integer) As Boolean
        Dim Sum1 As Integer
        Dim nums, Sum2 As String
        ' The string test runs first so that the later numeric comparisons Flag = 1 and Flag = 2
        ' only ever see "1" or "2". Those comparisons depend on the implicit conversion allowed by
        ' Option Strict Off.
        If Flag <> "1" And Flag <> "2" Then
            Check_Digit = False
        Else
            If Flag = 1 Then
                nums = STRZERO(Logar, 7, "")
                ' Each digit is weighted by a power of two, from 2 for the rightmost of the seven
                ' up to 128 for the leftmost. For example, 1234567 gives 128+128+96+64+40+24+14 =
                ' 494, and 494 Mod 11 = 10.
                Sum1 = ((2 * CDec(Mid(nums, 7, 1))) + (4 * CDec(Mid(nums, 6, 1))) + (8 * CDec(Mid(nums, 5, 1))) + (16 * CDec(Mid(nums, 4, 1))) + (32 * CDec(Mid(nums, 3, 1))) + (64 * CDec(Mid(nums, 2, 1))) + (128 * CDec(Mid(nums, 1, 1)))) Mod 11
                ' A remainder of 10 would need two characters, so it is folded to 0. This keeps
                ' the check digit a single digit. In the example, 1234567 gets check digit 0.
                If Sum1 = 10 Then Sum1 = 0
                Sum2 = Sum1.ToString
                nums = nums & Sum2
                ' The check digit is appended as text and the whole string is converted back, so
                ' 1234567 becomes 12345670 in the caller's variable.
                Logar = CDec(nums) : Check_Digit = True
            ElseIf Flag = 2 Then
                nums = STRZERO(Logar, 8, "")
                ' The weights are the same as for Flag 1 and apply only to the first seven
                ' characters; the eighth is the stored check digit. Padding to 8 means a number
                ' with fewer digits is checked as if it had leading characters.
                Sum1 = ((2 * CDec(Mid(nums, 7, 1))) + (4 * CDec(Mid(nums, 6, 1))) + (8 * CDec(Mid(nums, 5, 1))) + (16 * CDec(Mid(nums, 4, 1))) + (32 * CDec(Mid(nums, 3, 1))) + (64 * CDec(Mid(nums, 2, 1))) + (128 * CDec(Mid(nums, 1, 1)))) Mod 11
                If Sum1 = 10 Then Sum1 = 0
                ' Continuing the example, 12345670 gives 494 Mod 11 = 10, which folds to 0. That
                ' matches the last digit, so the result is True, while 12345671 would give False.
                If CDbl(Mid(nums, 8, 1)) = Sum1 Then
                    Check_Digit = True
                Else
                    Check_Digit = False
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Reads one row matching both the code and the branch code. It returns its settings through
    ''' ByRef parameters, so the caller can ask only for the optional ones it needs.
    ''' </summary>
    Public Function Find_EkptEpiv_Details(ByVal Ekpt_Epi_Code As Short, ByVal Klados_Code As Short, ByRef VAR_POSOSTO As Boolean, ByRef VAR_POSO As Boolean, ByRef YP_HM_LHKS As Boolean, ByRef WORKS_WITH As String, Optional ByRef EkptEpivOnom As String = "", Optional ByRef MinValue As Decimal = 0, Optional ByRef MaxValue As Decimal = 0, Optional ByRef Pososto As Decimal = 0, Optional ByRef Poso As Decimal = 0, Optional ByRef Aytom As Boolean = False) As Boolean
        Dim rsEpiv As New ADODB.Recordset
        With rsEpiv
            ' The client-side cursor location is what makes RecordCount a real
            ' count. A server-side forward-only cursor reports -1, and then the test for 0 would
            ' never match.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            ' Both keys are typed as Short, so the text concatenated into the WHERE clause can
            ' only be a number.
            .Open("SELECT TOP 1  * FROM EKPTOS_EPIVAR " & _
                                  "           WHERE  EKP_EPI_KEY  = " & Ekpt_Epi_Code & _
                                  "   AND    EKP_EPI_KLAD_KEY = " & Klados_Code & "  ")
            If .RecordCount = 0 Then
                ' Every output is reset when no row matches, so callers never see values left over
                ' from an earlier lookup.
                VAR_POSOSTO = False : VAR_POSO = False : YP_HM_LHKS = False : WORKS_WITH = "" : EkptEpivOnom = "" : MinValue = 0 : MaxValue = 0 : Pososto = 0 : Poso = 0 : Aytom = False
                Find_EkptEpiv_Details = False
            Else
                VAR_POSOSTO = .Fields("VARIABLE_POSOSTO").Value
                VAR_POSO = .Fields("VARIABLE_POSO").Value
                YP_HM_LHKS = .Fields("YPOXR_HM_LHKSHS").Value
                ' The percentage wins when both the percentage and the amount are positive. When
                ' neither is positive, WORKS_WITH is not assigned and keeps whatever the caller
                ' passed in.
                If .Fields("EKP_EPI_POSOSTO").Value > 0 Then
                    WORKS_WITH = "POSOSTO"
                ElseIf .Fields("EKP_EPI_POSO").Value > 0 Then
                    WORKS_WITH = "POSO"
                End If
                ' These assignments take the column values as they are, so their types must
                ' convert to the declared parameter types at run time.
                EkptEpivOnom = .Fields("EKP_EPI_ONOM").Value
                MinValue = .Fields("EKP_EPI_MIN").Value
                MaxValue = .Fields("EKP_EPI_MAX").Value
                Pososto = .Fields("EKP_EPI_POSOSTO").Value
                Poso = .Fields("EKP_EPI_POSO").Value
                Aytom = .Fields("EKP_EPI_MONO_AYTOM").Value
                Find_EkptEpiv_Details = True
            End If
            .Close()
        End With
    End Function


    ''' <summary>
    ''' Returns the description for a numeric key, or an empty string and False when no row matches.
    ''' </summary>
    Public Function get_basxrh_perig(ByVal basxrh_key As Integer, ByRef basxrh_perig As String) As Boolean
        Dim basxrh_rs As New ADODB.Recordset
        With basxrh_rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' The key equality selects at most one row through TOP 1. The ORDER BY does not change
            ' which row is chosen when keys are unique.
            .Open("SELECT   TOP 1 BASXRHA_PERIG              " & _
                  "FROM     BASXRHA                          " & _
                  "WHERE    BASXRHA_KEY = " & basxrh_key & " " & _
                  "ORDER BY BASXRHA_KEY  ASC                 ")
            ' With a client-side cursor RecordCount is an actual count, so less than 1 means no
            ' matching row.
            If .RecordCount < 1 Then
                basxrh_perig = ""
                get_basxrh_perig = False
            Else
                basxrh_perig = .Fields("BASXRHA_PERIG").Value
                get_basxrh_perig = True
            End If
            .Close()
        End With
    End Function
    Public Function get_kentro_kostous_per(ByVal code_kentro As Integer, ByRef perigr As String) As Boolean
        Dim irs As New ADODB.Recordset
        With irs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' ISNULL turns a NULL description into an empty string, so the assignment into the
            ' String parameter receives text even for rows without a description.
            .Open(" SELECT   TOP 1 ISNULL(PERIGR,'')  AS PERIGR     " & _
                    "FROM     KENTRO_KOSTOUS                         " & _
                    "WHERE    CODE   =  " & code_kentro & "          " & _
                    "ORDER BY CODE  ASC ")
            If .RecordCount < 1 Then
                perigr = ""
                get_kentro_kostous_per = False
            Else
                perigr = .Fields("PERIGR").Value
                get_kentro_kostous_per = True
            End If
            .Close()
        End With
    End Function
    Public Function get_diakon_perigr(ByVal code_diakano As Integer, ByRef perigr As String) As Boolean
        Dim irs As New ADODB.Recordset
        With irs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' The displayed name comes from the database function GET_USER_NAME applied to the
            ' user id, with ISNULL supplying an empty string when it yields NULL. A row can exist
            ' yet still return an empty name together with True.
            .Open(" SELECT   TOP 1 ISNULL(DBO.GET_USER_NAME(EPRM_USERID),'') AS DIAKAN_NAME  " & _
                    "FROM     USERSEIDPRM       " & _
                    "WHERE    EPRM_USERID   =  " & code_diakano & " " & _
                    " ORDER BY EPRM_USERID  ASC ")
            If .RecordCount < 1 Then
                perigr = ""
                get_diakon_perigr = False
            Else
                perigr = .Fields("DIAKAN_NAME").Value
                get_diakon_perigr = True
            End If
            .Close()
        End With
    End Function

    ''' <summary>
    ''' Along with the name, it returns the DOY_ADRAN flag through an optional parameter, which is
    ''' reset to False when nothing matches.
    ''' </summary>
    Public Function get_doy_onom(ByVal doy_key As Integer, ByRef doy_onom As String, Optional ByRef doy_adran As Boolean = False) As Boolean
        Dim doy_rs As New ADODB.Recordset
        With doy_rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 DOY_ONOM,DOY_ADRAN  " & _
                  "FROM     DOYS                      " & _
                  "WHERE    DOY_KEY = " & doy_key & " " & _
                  "ORDER BY DOY_KEY  ASC              ")
            If .RecordCount < 1 Then
                doy_onom = ""
                doy_adran = False
                get_doy_onom = False
            Else
                doy_onom = .Fields("DOY_ONOM").Value
                doy_adran = .Fields("DOY_ADRAN").Value
                get_doy_onom = True
            End If
            .Close()
        End With
    End Function

    ''' <summary>
    ''' Same single-row pattern against EDRA, keyed by CODE.
    ''' </summary>
    Public Function get_edra_perigr(ByVal code_edra As Integer, ByRef perigr As String) As Boolean
        Dim edr_rs As New ADODB.Recordset
        With edr_rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 PERIGR               " & _
                  "FROM     EDRA                       " & _
                  "WHERE    CODE  = " & code_edra & "  " & _
                  "ORDER BY CODE  ASC                  ")
            If .RecordCount < 1 Then
                perigr = ""
                get_edra_perigr = False
            Else
                ' PERIGR is read without ISNULL here, unlike get_kentro_kostous_per, so the column
                ' value is passed on as stored.
                perigr = .Fields("PERIGR").Value
                get_edra_perigr = True
            End If
            .Close()
        End With
    End Function
    ''' <summary>
    ''' Same single-row pattern against YGSYSSTATUS, keyed by CODE.
    ''' </summary>
    Public Function get_yg_status_perigr(ByVal code_yg_status As Integer, ByRef perigr As String) As Boolean
        Dim ygsy_rs As New ADODB.Recordset
        With ygsy_rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 PERIGR               " & _
                  "FROM     YGSYSSTATUS                " & _
                  "WHERE    CODE  = " & code_yg_status & "  " & _
                  "ORDER BY CODE  ASC                  ")
            If .RecordCount < 1 Then
                perigr = ""
                get_yg_status_perigr = False
            Else
                perigr = .Fields("PERIGR").Value
                get_yg_status_perigr = True
            End If
            .Close()
        End With
    End Function
    ''' <summary>
    ''' Same single-row pattern against EPIMELS, keyed by CODE.
    ''' </summary>
    Public Function get_epimels_perigr(ByVal code_epimel As Integer, ByRef perigr As String) As Boolean
        Dim epimel_rs As New ADODB.Recordset
        With epimel_rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 PERIGR                 " & _
                  "FROM     EPIMELS                      " & _
                  "WHERE    CODE  = " & code_epimel & "  " & _
                  "ORDER BY CODE  ASC                    ")
            If .RecordCount < 1 Then
                perigr = ""
                get_epimels_perigr = False
            Else
                perigr = .Fields("PERIGR").Value
                get_epimels_perigr = True
            End If
            .Close()
        End With
    End Function
    ''' <summary>
    ''' Same single-row pattern against EID_APAIT, keyed by CODE.
    ''' </summary>
    Public Function get_eidapait_perigr(ByVal code_eidapait As Integer, ByRef perigr As String) As Boolean
        Dim epak_rs As New ADODB.Recordset
        With epak_rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 PERIGR               " & _
                  "FROM     EID_APAIT                  " & _
                  "WHERE    CODE  = " & code_eidapait & "  " & _
                  "ORDER BY CODE  ASC                  ")
            If .RecordCount < 1 Then
                perigr = ""
                get_eidapait_perigr = False
            Else
                perigr = .Fields("PERIGR").Value
                get_eidapait_perigr = True
            End If
            .Close()
        End With
    End Function
    ''' <summary>
    ''' Same single-row pattern against CODE_EKKREMOT, keyed by CODE.
    ''' </summary>
    Public Function get_ekkremothta_perigr(ByVal code_ekkr As Integer, ByRef perigr As String) As Boolean
        Dim ekkr_rs As New ADODB.Recordset
        With ekkr_rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 PERIGR               " & _
                  "FROM     CODE_EKKREMOT              " & _
                  "WHERE    CODE  = " & code_ekkr & "  " & _
                  "ORDER BY CODE  ASC                  ")
            If .RecordCount < 1 Then
                perigr = ""
                get_ekkremothta_perigr = False
            Else
                perigr = .Fields("PERIGR").Value
                get_ekkremothta_perigr = True
            End If
            .Close()
        End With
    End Function
    ''' <summary>
    ''' Same single-row pattern against END_SYGENTRO, keyed by CODE.
    ''' </summary>
    Public Function get_end_sygentro_perigr(ByVal code_endsyg As Integer, ByRef perigr As String) As Boolean
        Dim endsyg_rs As New ADODB.Recordset
        With endsyg_rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 PERIGR                 " & _
                  "FROM     END_SYGENTRO                 " & _
                  "WHERE    CODE  = " & code_endsyg & "  " & _
                  "ORDER BY CODE  ASC                    ")
            If .RecordCount < 1 Then
                perigr = ""
                get_end_sygentro_perigr = False
            Else
                perigr = .Fields("PERIGR").Value
                get_end_sygentro_perigr = True
            End If
            .Close()
        End With
    End Function
    ''' <summary>
    ''' Besides the description, it returns the related EPAG_CODEPIK value through epkatepik, which
    ''' is set to 0 when no row matches.
    ''' </summary>
    Public Function get_epage_perigr(ByVal cod_epage As Integer, ByRef perigr As String, Optional ByRef epkatepik As Short = 0) As Boolean
        Dim epage_rs As New ADODB.Recordset
        With epage_rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 EPAG_PERIGR,EPAG_CODEPIK " & _
                  "FROM     EPAGE                          " & _
                  "WHERE    EPAG_CODE  = " & cod_epage & " " & _
                  "ORDER BY EPAG_CODE  ASC                 ")
            If .RecordCount < 1 Then
                perigr = ""
                epkatepik = 0
                get_epage_perigr = False
            Else
                perigr = .Fields("EPAG_PERIGR").Value
                ' The value goes into a Short parameter, so it must fit the Short range when it is
                ' converted.
                epkatepik = .Fields("EPAG_CODEPIK").Value
                get_epage_perigr = True
            End If
            .Close()
        End With
    End Function
    ''' <summary>
    ''' This query has no ORDER BY, so if several rows share an EPL_CODE, TOP 1 returns whichever
    ''' row the server reads first.
    ''' </summary>
    Public Function get_Menu_Epilog_Title(ByVal belongs_to As Short, ByRef title As String) As Boolean
        Dim mnl_rs As New ADODB.Recordset
        With mnl_rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT TOP 1 EPL_TITLE                     " & _
                  "FROM MENU_EPILOG                           " & _
                  "WHERE EPL_CODE = " & belongs_to & "        ")
            If .RecordCount < 1 Then
                title = ""
                get_Menu_Epilog_Title = False
            Else
                title = .Fields("EPL_TITLE").Value
                get_Menu_Epilog_Title = True
            End If
            .Close()
        End With
    End Function

    ''' <summary>
    ''' This is a reverse lookup: it finds the numeric key for a text value and returns 0 with False
    ''' when nothing matches.
    ''' </summary>
    Public Function get_odo_key(ByVal odo_odos As String, ByRef odo_key As Integer) As Boolean
        Dim odo_rs As New ADODB.Recordset
        With odo_rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            .Open("SELECT   TOP 1 ODO_KEY                   " & _
                  "FROM     ODOI                            " & _
                  "WHERE    ODO_ODOS = '" & Replace(odo_odos, "'", "''") & " ' " & _
                  "ORDER BY ODO_ODOS  ASC                   ")
            If .RecordCount < 1 Then
                ' CInt("0") simply yields 0, the value callers receive for "not found".
                odo_key = CInt("0")
                get_odo_key = False
            Else
                odo_key = .Fields("ODO_KEY").Value
                get_odo_key = True
            End If
            .Close()
        End With
    End Function

End Module
