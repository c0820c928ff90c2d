' Looks up single rows by an integer key in three tables (KALYPSEIS, PAKETAA, XRHSEIS) through the
' shared connection connSERVER, using ADODB recordsets. Each function opens a client-side,
' forward-only, read-only recordset, checks EOF to tell a match from a miss, and closes it. The
' two detail lookups hand column values back through optional ByRef parameters and return True for
' a found row and False for a miss. On a miss they reset most outputs to empty strings, zeros or
' False, so stale caller values are not mistaken for data. connSERVER must be open before any of
' these functions is called.
Imports System.Data.SqlClient
Imports CALRARIA.TABLES_STATIC_DEFINITION


Partial Module DECODE_EKDOSH

    ''' <summary>
    ''' Reads the KALYPSEIS row whose SKA_KALYPS equals Kal_Kalyps and copies its columns into the
    ''' ByRef outputs. Because every output is optional, callers can pass by name only the values
    ''' they need. KAL_OROI and KAL_EKP_PAKET are written only in the not-found branch, so after a
    ''' successful lookup they still hold whatever the caller passed in.
    ''' </summary>
    Public Function Find_Kalypsh_Details(ByVal Kal_Kalyps As Int16, _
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
                                         Optional ByRef KAL_YSAE As Int16 = 0, _
                                         Optional ByRef KAL_TYPOS As Int16 = 0, _
                                         Optional ByRef KAL_OROI As String = "", _
                                         Optional ByRef KAL_BOMAL As Boolean = False, _
                                         Optional ByRef KAL_MEDIKEO As Boolean = False, _
                                         Optional ByRef KAL_DIKEO As Decimal = 0, _
                                         Optional ByRef KAL_FKE As Decimal = 0, _
                                         Optional ByRef KAL_TEOAY As Decimal = 0, _
                                         Optional ByRef KAL_EPIKU As Decimal = 0, _
                                         Optional ByRef KAL_PERIG_BIG As String = "", _
                                         Optional ByRef KAL_ADASM As Boolean = False, _
                                         Optional ByRef KAL_EKP_PAKET As Boolean = False, _
                                         Optional ByRef KAL_NEOHL As Boolean = False, _
                                         Optional ByRef KAL_NEODH As Boolean = False, _
                                         Optional ByRef KAL_OMAD As Int16 = 0, _
                                         Optional ByRef KAL_NOTIMOL As Boolean = False, _
                                         Optional ByRef KAL_LOG_KLAD As Int16 = 0, _
                                         Optional ByRef KAL_YP_ETOS As Boolean = False, _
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
                                         Optional ByRef KAL_ADRAN As Boolean = False, _
                                         Optional ByRef KAL_DED_MIN_KEF As Long = 0, _
                                         Optional ByRef KAL_DED_POS As Decimal = 0, _
                                         Optional ByRef KAL_KEFPOS As Decimal = 0, _
                                         Optional ByRef KAL_YP_VIN As Boolean = False, _
                                         Optional ByRef KAL_EPASF As Int16 = 0) As Boolean
        Dim adoREC As New ADODB.Recordset
        With adoREC
            ' A client-side cursor fetches the result into local memory when Open runs, so reading
            ' the fields afterwards does not go back to the server per field.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            ' The row is only read, never updated.
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            ' The query runs on the shared connection, so that connection must already be open or
            ' Open raises an error.
            .ActiveConnection = connSERVER
            ' A cache and page size of 1 match the single row that TOP 1 can return.
            .CacheSize = 1
            .PageSize = 1
            ' The Int16 key is concatenated as text, so it can only produce digits with an
            ' optional minus sign; for example, key 12 gives "WHERE SKA_KALYPS = 12". Without
            ' ORDER BY, if several rows share a key, SQL Server picks any one of them.
            .Open("SELECT TOP 1 * FROM KALYPSEIS " & _
            "        WHERE SKA_KALYPS = " & Kal_Kalyps & " ")

            ' On a freshly opened recordset, EOF means the query matched no row.
            If .EOF Then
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
                KAL_OROI = ""
                KAL_BOMAL = False
                KAL_MEDIKEO = False
                KAL_DIKEO = 0
                KAL_FKE = 0
                KAL_TEOAY = 0
                KAL_EPIKU = 0
                KAL_PERIG_BIG = ""
                KAL_ADASM = False
                KAL_EKP_PAKET = False
                KAL_NEOHL = False
                KAL_NEODH = False
                KAL_OMAD = 0
                KAL_NOTIMOL = False
                KAL_LOG_KLAD = 0
                KAL_YP_ETOS = False
                ANANE_MINKEF = False
                ANANE_MAXKEF = False
                ANANE_MINAPAL = False
                ANANE_MAXAPAL = False
                ANANE_MINASF = False
                ANANE_MAXASF = False
                ANANE_MINEKP = False
                ANANE_MAXEKP = False
                ANANE_MINEPI = False
                ANANE_MAXEPI = False
                KAL_ADRAN = False

                ' These deduction and position outputs are reset together with the flags above, so
                ' a miss leaves nothing from an earlier lookup.
                KAL_DED_MIN_KEF = 0
                KAL_DED_POS = 0
                KAL_KEFPOS = 0
                KAL_YP_VIN = False

                KAL_EPASF = 0

                ' False tells the caller that every output above now holds its empty default
                ' rather than data.
                Find_Kalypsh_Details = False
                .Close()
            Else
                ' Each Value is assigned with an implicit conversion to the parameter's type.
                ' Every column read here must therefore be non-null, because a DBNull Value cannot
                ' convert to String, a number or Boolean and raises an InvalidCastException.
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
                ' Int16 outputs such as KAL_YSAE and KAL_TYPOS overflow if the stored number falls
                ' outside -32768 to 32767.
                KAL_YSAE = .Fields("SKA_YSAE").Value
                KAL_TYPOS = .Fields("SKA_TYPOS").Value
                KAL_BOMAL = .Fields("SKA_BOMAL").Value
                KAL_MEDIKEO = .Fields("SKA_MEDIKEO").Value
                KAL_DIKEO = .Fields("SKA_DIKEO").Value
                KAL_FKE = .Fields("SKA_FKE").Value
                KAL_TEOAY = .Fields("SKA_TEOAY").Value
                KAL_EPIKU = .Fields("SKA_EPIKU").Value
                KAL_PERIG_BIG = .Fields("SKA_PERIG_BIG").Value
                KAL_ADASM = .Fields("SKA_ADASM").Value
                KAL_NEOHL = .Fields("SKA_NEOHL").Value
                KAL_NEODH = .Fields("SKA_NEODH").Value
                KAL_OMAD = .Fields("SKA_OMAD").Value
                KAL_NOTIMOL = .Fields("SKA_NOTIMOL").Value
                ' Column names do not always mirror the parameter names. Here SKA_LOGKLA feeds
                ' KAL_LOG_KLAD, and further down SKA_ANANE_DED_MIN_KEF and SKA_ANANE_DED_POS feed
                ' KAL_DED_MIN_KEF and KAL_DED_POS.
                KAL_LOG_KLAD = .Fields("SKA_LOGKLA").Value
                KAL_YP_ETOS = .Fields("SKA_YP_ETOS").Value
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
                KAL_ADRAN = .Fields("SKA_ADRAN").Value
                KAL_DED_MIN_KEF = .Fields("SKA_ANANE_DED_MIN_KEF").Value
                KAL_DED_POS = .Fields("SKA_ANANE_DED_POS").Value
                KAL_KEFPOS = .Fields("SKA_KEFPOS").Value
                KAL_YP_VIN = .Fields("SKA_YP_VIN").Value

                KAL_EPASF = .Fields("SKA_EPASF").Value

                ' True means a row was found and every output except KAL_OROI and KAL_EKP_PAKET
                ' was overwritten from it.
                Find_Kalypsh_Details = True
                .Close()
            End If

        End With
    End Function

    ''' <summary>
    ''' Returns the SPA_ADRAN flag of the PAKETAA row whose SPA_PAKET equals Paket_Code. A missing
    ''' package and a package stored with False both give False, so callers cannot tell the two
    ''' cases apart from the result alone.
    ''' </summary>
    Public Function Car_Paketo_IsAdran(ByVal Paket_Code As Int16) As Boolean
        Dim adoREC As New ADODB.Recordset
        With adoREC
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly

            .LockType = ADODB.LockTypeEnum.adLockReadOnly


            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Only SPA_ADRAN is selected because nothing else is read. The Int16 code is
            ' concatenated as plain digits, for example "SPA_PAKET = 7".
            .Open("SELECT TOP 1 SPA_ADRAN FROM PAKETAA " & _
                  "      WHERE  SPA_PAKET  =  " & Paket_Code & "  ")

            If .EOF Then
                ' No matching package gives False, the same value as a stored False flag.
                Car_Paketo_IsAdran = False
                .Close()
            Else
                ' The column value converts implicitly to Boolean. A DBNull here raises an
                ' InvalidCastException instead of giving False.
                Car_Paketo_IsAdran = .Fields("SPA_ADRAN").Value
                .Close()
                ' The recordset variable is set to Nothing only in the found branch. In the
                ' missing branch it is left to go out of scope when the function returns.
                adoREC = Nothing
            End If
        End With
    End Function


    ''' <summary>
    ''' Reads the XRHSEIS row whose XRH_KEY equals Xrh_Key into the ByRef outputs. It follows the
    ''' same pattern as Find_Kalypsh_Details: on a miss every output is reset and the function
    ''' returns False, and on a match every output is filled and it returns True.
    ''' </summary>
    Public Function Find_Xrhsh_Details(ByVal Xrh_Key As Int16, _
                                         Optional ByRef Xrh_Perig As String = "", _
                                         Optional ByRef Xrh_Codisa As Int16 = 0, _
                                         Optional ByRef Xrh_Anal As String = "", _
                                         Optional ByRef Xrh_Basxrh As Int16 = 0, _
                                         Optional ByRef Xrh_Asteft As String = "", _
                                         Optional ByRef Xrh_Trotim As String = "", _
                                         Optional ByRef Xrh_Adasm As Decimal = 0, _
                                         Optional ByRef Xrh_AdasmA As Int16 = 0, _
                                         Optional ByRef Xrh_AdasmP As Int16 = 0, _
                                         Optional ByRef Xrh_YpoxrMont As Boolean = False) As Boolean
        Dim adoREC As New ADODB.Recordset
        With adoREC
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' The Int16 key is concatenated into the SQL text, and TOP 1 limits the result to at
            ' most one row even if keys repeat.
            .Open("SELECT TOP 1 * FROM XRHSEIS " & _
            "     WHERE XRH_KEY = " & Xrh_Key & "  ")

            ' Every one of the ten outputs is reset here, so after a False result none of them
            ' keeps a value from an earlier call.
            If .EOF Then
                Xrh_Perig = ""
                Xrh_Codisa = 0
                Xrh_Anal = ""
                Xrh_Basxrh = 0
                Xrh_Asteft = ""
                Xrh_Trotim = ""
                Xrh_Adasm = 0
                Xrh_AdasmA = 0
                Xrh_AdasmP = 0
                Xrh_YpoxrMont = False
                Find_Xrhsh_Details = False
                .Close()
            Else
                ' ADO matches field names without regard to case, so "Xrh_Perig" finds a column
                ' stored as XRH_PERIG. As in the other lookups, a null column raises a conversion
                ' error.
                Xrh_Perig = .Fields("Xrh_Perig").Value
                Xrh_Codisa = .Fields("Xrh_Codisa").Value
                Xrh_Anal = .Fields("Xrh_Anal").Value
                Xrh_Basxrh = .Fields("Xrh_Basxrh").Value
                Xrh_Asteft = .Fields("Xrh_Asteft").Value
                Xrh_Trotim = .Fields("Xrh_Trotim").Value
                Xrh_Adasm = .Fields("Xrh_Adasm").Value
                ' The column names carry an underscore (Xrh_Adasm_A, Xrh_Adasm_P) that the
                ' parameter names drop. Both values go into Int16 outputs and must fit that range.
                Xrh_AdasmA = .Fields("Xrh_Adasm_A").Value
                Xrh_AdasmP = .Fields("Xrh_Adasm_P").Value
                ' The flag column converts to Boolean, so it must hold a non-null value for the
                ' lookup to succeed.
                Xrh_YpoxrMont = .Fields("XRH_YPOXR_MONT").Value
                ' True is returned only after all ten outputs have been filled from the found row.
                Find_Xrhsh_Details = True
                .Close()
            End If

        End With
    End Function

End Module
