' Looks up single values from database tables over the shared connection connSERVER. Each function
' runs one or two read-only SELECTs, reports through its Boolean result whether a matching row was
' found, and hands the values back through ByRef parameters. Where a function has outputs, they
' are set to 0 or an empty string when nothing matches, so callers can read them safely after a
' False result. Each query is built by concatenating the numeric arguments into the SQL text. The
' functions share no state beyond connSERVER and can be called in any order;
' get_master_pyrsymbas_omas chains two lookups, feeding values from its first row into its second
' query.
Partial Module DECODE_CORPORATE_TABLES

    Public Function get_pyrsymbas_cag(ETOS As Int32, _
                                      KATHG As Int32, _
                                      ByRef CAG As Int16) As Boolean
        Dim rs As New ADODB.Recordset
        With rs
            ' A client-side cursor is what makes RecordCount reliable below; with a server-side
            ' forward-only cursor ADO reports -1 instead of the row count.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' The server function receives KATHG first and ETOS second, the reverse of this
            ' method's parameter order, so swapping them here would silently query a different
            ' group.
            .Open("SELECT [dbo].[GET_PYRSYMBAS_COMADJ_GROUP] (" & KATHG & " ," & ETOS & ")  AS CAG ")
        End With
        ' A scalar SELECT like this returns one row even when nothing matches, so the NULL test is
        ' what actually detects a missing group; the RecordCount test only guards against an empty
        ' result.
        If rs.RecordCount < 1 OrElse IsDBNull(rs.Fields("CAG").Value) Then
            ' Assigning Nothing to an Int16 leaves 0, so callers see CAG = 0 alongside False.
            CAG = Nothing
            get_pyrsymbas_cag = False
        Else
            CAG = rs.Fields("CAG").Value

            get_pyrsymbas_cag = True
        End If
        ' The recordset is closed and its reference dropped before returning, the same cleanup
        ' each lookup in this module performs.
        rs.Close()
        rs = Nothing
        Exit Function
    End Function

    Public Function Pyrsymbas_CAG_Exists(ByVal CAG As Int16) As Boolean
        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Only the presence of a row matters; the selected column is never read, and TOP 1
            ' caps the result at one row however many rows share this CAG.
            .Open("SELECT TOP 1 SYMBAS_OM_PER  FROM PYRSYMBAS_CAG WHERE  SYMBAS_OM_COMADJ = " & CAG & " ")
        End With
        If rs.RecordCount < 1 Then
            Pyrsymbas_CAG_Exists = False
        Else
            Pyrsymbas_CAG_Exists = True
        End If
        rs.Close()
        rs = Nothing
        Exit Function
    End Function

    Public Function get_code_epik_perigr(ByVal CodeEpik As Int16, _
                                        ByRef CodeEpik_perigr As String, _
                                        Optional ByRef GroupEpik As Int16 = 0) As Boolean

        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Both outputs come from the same row: EPIK_PERIGR gives the text and EPIK_GROUP the
            ' group number.
            .Open("SELECT   TOP 1 *                          FROM     CODEPIK_EKSOFL                   WHERE    EPIK_CODE = " & CodeEpik & "     ORDER BY EPIK_CODE  ASC                   ")
        End With
        If rs.RecordCount = 0 Then
            get_code_epik_perigr = False
            CodeEpik_perigr = ""
            ' GroupEpik is optional, so callers that omit it only receive CodeEpik_perigr; it is
            ' still zeroed here when nothing matches.
            GroupEpik = 0
        Else
            get_code_epik_perigr = True
            CodeEpik_perigr = rs.Fields("EPIK_PERIGR").Value
            GroupEpik = rs.Fields("EPIK_GROUP").Value
        End If
        rs.Close()
        rs = Nothing
        Exit Function
    End Function

    Public Function get_eispraktor_perigr(ByVal CodeEispr As Int16, _
                                          ByRef CodeEispr_perigr As String) As Boolean

        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Same pattern as get_code_epik_perigr, but against EISPRAKTOR and returning only the
            ' PERIGR column.
            .Open("SELECT   TOP 1 *                  FROM     EISPRAKTOR               WHERE    CODE = " & CodeEispr & " ORDER BY CODE  ASC                ")
        End With
        If rs.RecordCount = 0 Then
            get_eispraktor_perigr = False
            CodeEispr_perigr = ""
        Else
            get_eispraktor_perigr = True
            CodeEispr_perigr = rs.Fields("PERIGR").Value
        End If
        rs.Close()
        rs = Nothing
        Exit Function
    End Function

    Public Function get_pyrmaster_katsymbas_proer(ByVal Klad As Int16, _
                                                  ByVal ArxAsfal As Double, _
                                                  ByVal Dieyth As Int16, _
                                                  ByVal SysOmad As Int16, _
                                                  ByRef KathgSymbas As Int32, _
                                                  ByRef PESW_POSO As Decimal, _
                                                  ByRef PESW_PER As Decimal, _
                                                  ByRef PEKS_POSO As Decimal, _
                                                  ByRef PEKS_PER As Decimal) As Boolean

        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' All four keys must match. CDec turns the Double ArxAsfal into a Decimal before it is
            ' concatenated into the SQL text. The row supplies PYR_MASI_KAT_SYMBAS plus the two
            ' POSO/PER pairs.
            .Open("SELECT TOP 1 PYR_MASI_KAT_SYMBAS                           ,PYR_MASI_SYMBAS_PESW_POSO                     ,PYR_MASI_SYMBAS_PESW_PER                      ,PYR_MASI_SYMBAS_PEKS_POSO                     ,PYR_MASI_SYMBAS_PEKS_PER          FROM   PYRMASTERI                              WHERE  PYR_MASI_KLAD        = " & Klad & " AND    PYR_MASI_ARX_ASFAL   = " & CDec(ArxAsfal) & " AND    PYR_MASI_DIEYTH      = " & Dieyth & " AND    PYR_MASI_SYS_OMAD    = " & SysOmad & " ")
        End With
        ' On a miss all five outputs are zeroed, so a False result never leaves values from an
        ' earlier call in the caller's variables.
        If rs.RecordCount = 0 Then
            get_pyrmaster_katsymbas_proer = False
            KathgSymbas = 0
            PESW_POSO = 0
            PESW_PER = 0
            PEKS_POSO = 0
            PEKS_PER = 0
        Else
            get_pyrmaster_katsymbas_proer = True
            KathgSymbas = rs.Fields("PYR_MASI_KAT_SYMBAS").Value
            PESW_POSO = rs.Fields("PYR_MASI_SYMBAS_PESW_POSO").Value
            PESW_PER = rs.Fields("PYR_MASI_SYMBAS_PESW_PER").Value
            PEKS_POSO = rs.Fields("PYR_MASI_SYMBAS_PEKS_POSO").Value
            PEKS_PER = rs.Fields("PYR_MASI_SYMBAS_PEKS_PER").Value
        End If
        rs.Close()
        rs = Nothing
        Exit Function
    End Function

    Public Function get_pyr_kalyps_has_aster_in_symv(ByVal Klad As Int16, _
                                                     ByVal ArxAsfal As Int64, _
                                                     ByVal Asfal As Int64, _
                                                     ByVal Dieyth As Int16, _
                                                     ByVal Kalyps As Int16, _
                                                     ByRef Ska_Aster As String) As Boolean

        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Filters PYRHISTD on the five caller keys plus a fixed PYR_MASD_PR_PRAXI = 0, so rows
            ' with any other PYR_MASD_PR_PRAXI value are never returned; each argument passes
            ' through CDec before concatenation.
            .Open("SELECT TOP 1 PYR_MASD_ASTER                          FROM   PYRHISTD                                      WHERE  PYR_MASD_KLAD        = " & CDec(Klad) & " AND    PYR_MASD_ARX_ASFAL   = " & CDec(ArxAsfal) & " AND    PYR_MASD_NUMBER      = " & CDec(Asfal) & " AND    PYR_MASD_PR_PRAXI    = 0                      AND    PYR_MASD_DIEYTH      = " & CDec(Dieyth) & " AND    PYR_MASD_KALYPS      = " & CDec(Kalyps) & " ")
        End With
        If rs.RecordCount = 0 Then
            get_pyr_kalyps_has_aster_in_symv = False
            Ska_Aster = ""
        Else
            get_pyr_kalyps_has_aster_in_symv = True
            ' The Boolean only reports that a row exists; Ska_Aster carries the stored
            ' PYR_MASD_ASTER text, so a caller looking for a particular value must inspect it
            ' separately.
            Ska_Aster = rs.Fields("PYR_MASD_ASTER").Value
        End If
        rs.Close()
        rs = Nothing
        Exit Function
    End Function

    Public Function get_master_pyrsymbas_omas(ByVal Klad As Int16, _
                                             ByVal ArxAsfal As Double, _
                                             ByRef SYMBAS_OMAD As Int16) As Boolean

        ' KAT_SYMBAS and SYS_OMAD carry values read by the first query into the second one.
        Dim KAT_SYMBAS As Int32 = 0, SYS_OMAD As Int16 = 0, rs As New ADODB.Recordset

        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Step one matches PYRMASTERI on Klad and ArxAsfal alone and takes PYR_MASI_KAT_SYMBAS
            ' and PYR_MASI_SYS_OMAD from the first row returned.
            .Open("SELECT TOP 1 PYR_MASI_KAT_SYMBAS, PYR_MASI_SYS_OMAD      FROM   PYRMASTERI                                        WHERE  PYR_MASI_KLAD        = " & Klad & "           AND    PYR_MASI_ARX_ASFAL   = " & ArxAsfal & "           ")
        End With
        If rs.RecordCount = 0 Then
            get_master_pyrsymbas_omas = False
            SYMBAS_OMAD = 0
            rs.Close()
        Else
            KAT_SYMBAS = rs.Fields("PYR_MASI_KAT_SYMBAS").Value
            SYS_OMAD = rs.Fields("PYR_MASI_SYS_OMAD").Value
            ' The same Recordset object is closed and reopened with a new query rather than
            ' recreated, so the cursor settings and connection assigned above are reused for step
            ' two.
            rs.Close()
            ' For example, a PYRMASTERI row with PYR_MASI_SYS_OMAD 3 and PYR_MASI_KAT_SYMBAS 12
            ' leads here to rows with SYMBOMAD_OS 3 and SYMBOMAD_SYMBAS 12 under the same Klad.
            ' ORDER BY ASC with TOP 1 then returns the smallest SYMBOMAD_CODE among them.
            rs.Open("SELECT TOP 1 SYMBOMAD_CODE                    FROM   PYRSYMBAS_OMAD                         WHERE  SYMBOMAD_KLAD   = " & Klad & " AND    SYMBOMAD_OS     = " & SYS_OMAD & " and    SYMBOMAD_SYMBAS = " & KAT_SYMBAS & " ORDER  BY SYMBOMAD_CODE ASC                   ")
            If rs.RecordCount = 0 Then
                ' A missing master row and a missing PYRSYMBAS_OMAD row both give False with
                ' SYMBAS_OMAD = 0, so callers cannot tell the two cases apart.
                get_master_pyrsymbas_omas = False
                SYMBAS_OMAD = 0
                rs.Close()
            Else

                SYMBAS_OMAD = rs.Fields("SYMBOMAD_CODE").Value
                rs.Close()
                rs = Nothing
                get_master_pyrsymbas_omas = True
            End If
        End If

    End Function

    Public Function get_new_pyr_symbas_for_Ananeo(ByVal KAT_ETOS As Int16, _
                                                  ByVal KAT_MHNAS As Int16, _
                                                  ByVal PREV_SYMBAS As Int32, _
                                                  ByRef NEW_SYMBAS As Int32) As Boolean

        Dim rs As New ADODB.Recordset
        ' Zeroed before querying, so NEW_SYMBAS is 0 whenever the function returns False.
        NEW_SYMBAS = 0
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Reads SYMBAS_NEW_KATHG from the row for the given SYMBAS_ETOS and SYMBAS_MHNAS whose
            ' SYMBAS_KATHG equals PREV_SYMBAS.
            .Open("SELECT TOP 1 SYMBAS_NEW_KATHG             FROM   PYRSYMBAS                          WHERE  SYMBAS_ETOS  = " & KAT_ETOS & " AND    SYMBAS_MHNAS = " & KAT_MHNAS & " AND    SYMBAS_KATHG = " & PREV_SYMBAS & " ")
        End With
        ' EOF is tested here instead of RecordCount; on a freshly opened recordset either one
        ' means no row matched.
        If rs.EOF Then
            get_new_pyr_symbas_for_Ananeo = False
        Else
            NEW_SYMBAS = rs.Fields("SYMBAS_NEW_KATHG").Value
            get_new_pyr_symbas_for_Ananeo = True
        End If
        rs.Close()
        rs = Nothing
    End Function

    Public Function get_asfaleidos_per(ByVal AsfalEidos As Int16, _
                                   ByRef AsfalEidosPerigr As String) As Boolean

        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' Plain code-to-description lookup: the PERIGR of the PYRASFEIDOS row whose CODE
            ' equals AsfalEidos.
            .Open("SELECT   TOP 1 PERIGR                         FROM     PYRASFEIDOS                          WHERE    CODE      = " & AsfalEidos & " ")
        End With
        If rs.RecordCount = 0 Then
            AsfalEidosPerigr = ""
            get_asfaleidos_per = False
        Else
            AsfalEidosPerigr = rs.Fields("PERIGR").Value
            get_asfaleidos_per = True
        End If
        rs.Close()
        rs = Nothing
        Exit Function
    End Function

    Public Function get_antipr_perigr(ByVal Antipr_Cif As Int32, _
                                      ByRef AntiprPer As String, _
                                      Optional ByRef FullNameForSymv As String = "") As Boolean

        Dim rs As New ADODB.Recordset
        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' GMA_EPON and GMA_ONOM are joined with a space on the server into PERIGR. Only rows
            ' with GMA_ANTIPR_EXWTER = 1 qualify, so a CIF present in PRAGMCIF without that flag
            ' is reported as not found.
            .Open("SELECT   TOP 1 GMA_EPON + ' ' + GMA_ONOM AS PERIGR                  ,GMA_ODOS                                             ,GMA_POLIS                                            ,GMA_XORA                                             ,GMA_THLEF                                            ,GMA_FAX                                              ,GMA_EMAIL                              FROM     PRAGMCIF                                     WHERE    GMA_CIF             = " & Antipr_Cif & "     AND      GMA_ANTIPR_EXWTER   = 1                      ")
        End With
        If rs.RecordCount = 0 Then
            AntiprPer = ""
            FullNameForSymv = ""
            get_antipr_perigr = False
        Else
            AntiprPer = rs.Fields("PERIGR").Value
            ' Fields are joined with ", " in the order PERIGR, GMA_ODOS, GMA_POLIS, GMA_XORA, then
            ' labelled Phone, Email and Fax, which differs from the SELECT order. For example,
            ' PERIGR "A B" with the other fields "o", "p", "x", "t", "e", "f" gives "A B, o, p, x,
            ' Phone:t, Email:e, Fax:f".
            FullNameForSymv = rs.Fields("PERIGR").Value & ", " & rs.Fields("GMA_ODOS").Value & _
                              ", " & rs.Fields("GMA_POLIS").Value & ", " & rs.Fields("GMA_XORA").Value & _
                              ", Phone:" & rs.Fields("GMA_THLEF").Value & ", Email:" & _
                              rs.Fields("GMA_EMAIL").Value & ", Fax:" & rs.Fields("GMA_FAX").Value

            get_antipr_perigr = True
        End If
        rs.Close()
        rs = Nothing
    End Function

End Module
