' Looks up single rows through ADO on the shared connection connSERVER and hands their columns
' back through ByRef parameters: a client record from PELCIF_AITHSH, a record from PRACIF, and a
' name from SYNERGA_PRAKT, PRACIF or SYNERGA_TRAP. Each function builds its own client-side,
' forward-only, read-only recordset, opens a TOP 1 query keyed by integers concatenated into the
' SQL, and closes it before returning. In the two larger lookups the AUT_ASFAL_MODE argument
' chooses the WHERE clause, chiefly whether rows whose ADRAN column equals 1 are left out. Every
' function returns True when a row was found and False otherwise, resetting its outputs to empty,
' zero or False in that case. Option Strict Off is what lets the untyped field values be assigned
' straight to the typed ByRef parameters.
Option Strict Off
Option Explicit On

Imports ADODB

Partial Module DECODE_EKDOSH

    ''' <summary>
    ''' Fills every ByRef output from the PELCIF_AITHSH row matching the category PEL_KATHG and the
    ''' code PEL_CIF. The mode decides whether rows with PEL_ADRAN = 1 may be returned. Optional
    ''' outputs are written as well; when a caller omits one, the value lands in the local default
    ''' and is discarded.
    ''' </summary>
    Public Function get_pel_for_aithsh(ByVal PEL_CIF As Integer, ByVal PEL_KATHG As Short, ByRef PEL_EPON As String, ByRef PEL_ONOM As String, ByRef PEL_PATRON As String, ByRef PEL_ODOS As String, ByRef PEL_ARI As String, ByRef PEL_TAXKO As Integer, ByRef PEL_POLIS As String, ByRef PEL_DOY As Short, ByRef PEL_EPAGE As Short, ByRef PEL_THL As String, ByRef PEL_AFM As String, ByVal ASFAL_MODE As AUT_ASFAL_MODE, Optional ByRef PEL_HMGEN As String = "", Optional ByRef PEL_PRAKT As Integer = 0, Optional ByRef PEL_MYF As Boolean = False, Optional ByRef PEL_IN_PELCIF As Boolean = False, Optional ByRef PEL_CIF_IN_PELCIF As Integer = 0, Optional ByRef PEL_KATHG_IN_PELCIF As Integer = 0, Optional ByRef PEL_FYLO As Short = 0, Optional ByRef PEL_PERIOX As String = "", Optional ByRef PEL_ADT As String = "", Optional ByRef PEL_FAX As String = "", Optional ByRef PEL_MOBILE As String = "", Optional ByRef PEL_EMAIL As String = "", Optional ByRef PEL_SYSTINON As String = "", Optional ByRef PEL_EPIK_ODOS As String = "", Optional ByRef PEL_EPIK_ODARI As String = "", Optional ByRef PEL_EPIK_POLIS As String = "", Optional ByRef PEL_EPIK_TAXKO As Integer = 0, Optional ByRef PEL_EPIK_PERIOX As String = "", Optional ByRef PEL_EPIK_THLEF As String = "", Optional ByRef PEL_EPIK_YPEF As String = "", Optional ByRef PEL_SXOLIA As String = "", Optional ByRef PEL_IDIOS As Boolean = False, Optional ByRef PEL_OIK_KATAST As Integer = 0, Optional ByRef PEL_CODE_TEKN As Integer = 0) As Boolean

        Dim rs As ADODB.Recordset
        rs = New ADODB.Recordset

        With rs
            ' A client-side cursor fetches the result up front, so RecordCount gives the real
            ' number of rows. The empty-result test below depends on that count rather than on
            ' EOF.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With

        ' The three PROSTH_PRAXEΙS modes read the row whatever its PEL_ADRAN value. The four issue
        ' and renewal modes in the ElseIf add PEL_ADRAN <> 1.
        If ASFAL_MODE = AUT_ASFAL_MODE.PROSTH_PRAXEΙS Or ASFAL_MODE = AUT_ASFAL_MODE.ANALAM_PROSTH_PRAXEΙS Or ASFAL_MODE = AUT_ASFAL_MODE.EKXOR_PROSTH_PRAXEΙS Then
            ' The runs of spaces inside the literal are the only separators between the column
            ' list, FROM and WHERE, so trimming them would fuse keywords. For example, PEL_KATHG 3
            ' and PEL_CIF 1045 give "WHERE PEL_KATHG = 3 AND PEL_CIF = 1045".
            rs.Open("SELECT TOP 1 " & _
                    "                                     PEL_EPON ,PEL_ONOM ,PEL_PATRON ,           PEL_ODOS ,PEL_ODARI,PEL_TAXKO  ,           PEL_POLIS,PEL_CODOY,PEL_CODEPAG,           PEL_THLEF,PEL_AFM  ,PEL_HMGEN  ,           PEL_PRAKTORAS,PEL_MYF          ,           PEL_IS_IN_PELCIF,PEL_CIF_IN_PELCIF,        PEL_KATHG_IN_PELCIF ,PEL_FYLO,             PEL_PERIOX,                                PEL_ADT,                                   PEL_FAX,                                   PEL_MOBILE,                                PEL_EMAIL,                                 PEL_SYSTINON,                              PEL_EPIK_ODOS,                             PEL_EPIK_ODARI,                            PEL_EPIK_POLIS,                            PEL_EPIK_TAXKO,                            PEL_EPIK_PERIOX,                           PEL_EPIK_THLEF,                            PEL_EPIK_YPEF,                             PEL_SXOLIA,                                PEL_IDIOS,                                 PEL_OIK_KATAST,                            PEL_CODE_TEKN                       FROM   PELCIF_AITHSH                       WHERE  PEL_KATHG  = " & PEL_KATHG & "      AND    PEL_CIF    = " & PEL_CIF & "        ")
        ElseIf ASFAL_MODE = AUT_ASFAL_MODE.EKDOSH_MODE Or ASFAL_MODE = AUT_ASFAL_MODE.ANANEWSH_MODE Or ASFAL_MODE = AUT_ASFAL_MODE.ANALAM_ANANEWSH_MODE Or ASFAL_MODE = AUT_ASFAL_MODE.ANALAM_EKDOSH_MODE Then
            ' Same column list as the branch above, with PEL_ADRAN <> 1 added between the two key
            ' conditions.
            rs.Open("SELECT TOP 1                                     PEL_EPON ,PEL_ONOM ,PEL_PATRON ,          PEL_ODOS ,PEL_ODARI,PEL_TAXKO  ,          PEL_POLIS,PEL_CODOY,PEL_CODEPAG,          PEL_THLEF,PEL_AFM  ,PEL_HMGEN  ,          PEL_PRAKTORAS,PEL_MYF          ,          PEL_IS_IN_PELCIF,PEL_CIF_IN_PELCIF,        PEL_KATHG_IN_PELCIF ,PEL_FYLO,             PEL_PERIOX,                                PEL_ADT,                                   PEL_FAX,                                   PEL_MOBILE,                                PEL_EMAIL,                                 PEL_SYSTINON,                              PEL_EPIK_ODOS,                             PEL_EPIK_ODARI,                            PEL_EPIK_POLIS,                            PEL_EPIK_TAXKO,                            PEL_EPIK_PERIOX,                           PEL_EPIK_THLEF,                            PEL_EPIK_YPEF,                             PEL_SXOLIA,                                PEL_IDIOS,                                 PEL_OIK_KATAST,                            PEL_CODE_TEKN                       FROM   PELCIF_AITHSH                      WHERE  PEL_KATHG  = " & PEL_KATHG & "     AND    PEL_ADRAN  <> 1                    AND    PEL_CIF    = " & PEL_CIF & "       ")

        End If

        ' With TOP 1 the count is 0 or 1, so this branch means no matching row. Every output,
        ' optional ones included, is cleared so that the caller never keeps values from an earlier
        ' lookup.
        If rs.RecordCount < 1 Then
            PEL_EPON = ""
            PEL_ONOM = ""
            PEL_PATRON = ""
            PEL_ODOS = ""
            PEL_ARI = ""
            PEL_TAXKO = 0
            PEL_POLIS = ""
            PEL_DOY = 0
            PEL_EPAGE = 0
            PEL_THL = ""
            PEL_AFM = ""
            PEL_HMGEN = ""
            PEL_PRAKT = 0
            PEL_MYF = False
            PEL_IN_PELCIF = False
            PEL_CIF_IN_PELCIF = 0
            PEL_KATHG_IN_PELCIF = 0
            PEL_FYLO = 0
            PEL_PERIOX = ""
            PEL_ADT = ""
            PEL_FAX = ""
            PEL_MOBILE = ""
            PEL_EMAIL = ""
            PEL_SYSTINON = ""
            PEL_EPIK_ODOS = ""
            PEL_EPIK_ODARI = ""
            PEL_EPIK_POLIS = ""
            PEL_EPIK_TAXKO = 0
            PEL_EPIK_PERIOX = ""
            PEL_EPIK_THLEF = ""
            PEL_EPIK_YPEF = ""
            PEL_SXOLIA = ""
            PEL_IDIOS = False
            PEL_OIK_KATAST = 0
            PEL_CODE_TEKN = 0
            get_pel_for_aithsh = False
        Else
            ' Several outputs take a column with a different name: PEL_ODARI goes to PEL_ARI,
            ' PEL_CODOY to PEL_DOY, PEL_CODEPAG to PEL_EPAGE, PEL_THLEF to PEL_THL, PEL_PRAKTORAS
            ' to PEL_PRAKT and PEL_IS_IN_PELCIF to PEL_IN_PELCIF. The rest map by name.
            PEL_EPON = rs.Fields("PEL_EPON").Value
            PEL_ONOM = rs.Fields("PEL_ONOM").Value
            PEL_PATRON = rs.Fields("PEL_PATRON").Value
            PEL_ODOS = rs.Fields("PEL_ODOS").Value
            PEL_ARI = rs.Fields("PEL_ODARI").Value
            PEL_TAXKO = rs.Fields("PEL_TAXKO").Value
            PEL_POLIS = rs.Fields("PEL_POLIS").Value
            PEL_DOY = rs.Fields("PEL_CODOY").Value
            PEL_EPAGE = rs.Fields("PEL_CODEPAG").Value
            PEL_THL = rs.Fields("PEL_THLEF").Value
            PEL_AFM = rs.Fields("PEL_AFM").Value
            PEL_HMGEN = rs.Fields("PEL_HMGEN").Value
            PEL_PRAKT = rs.Fields("PEL_PRAKTORAS").Value
            PEL_MYF = rs.Fields("PEL_MYF").Value
            PEL_IN_PELCIF = rs.Fields("PEL_IS_IN_PELCIF").Value
            PEL_CIF_IN_PELCIF = rs.Fields("PEL_CIF_IN_PELCIF").Value
            PEL_KATHG_IN_PELCIF = rs.Fields("PEL_KATHG_IN_PELCIF").Value
            PEL_FYLO = rs.Fields("PEL_FYLO").Value
            PEL_PERIOX = rs.Fields("PEL_PERIOX").Value
            PEL_ADT = rs.Fields("PEL_ADT").Value
            PEL_FAX = rs.Fields("PEL_FAX").Value
            PEL_MOBILE = rs.Fields("PEL_MOBILE").Value
            PEL_EMAIL = rs.Fields("PEL_EMAIL").Value
            PEL_SYSTINON = rs.Fields("PEL_SYSTINON").Value
            PEL_EPIK_ODOS = rs.Fields("PEL_EPIK_ODOS").Value
            PEL_EPIK_ODARI = rs.Fields("PEL_EPIK_ODARI").Value
            PEL_EPIK_POLIS = rs.Fields("PEL_EPIK_POLIS").Value
            PEL_EPIK_TAXKO = rs.Fields("PEL_EPIK_TAXKO").Value
            PEL_EPIK_PERIOX = rs.Fields("PEL_EPIK_PERIOX").Value
            PEL_EPIK_THLEF = rs.Fields("PEL_EPIK_THLEF").Value
            PEL_EPIK_YPEF = rs.Fields("PEL_EPIK_YPEF").Value
            PEL_SXOLIA = rs.Fields("PEL_SXOLIA").Value
            PEL_IDIOS = rs.Fields("PEL_IDIOS").Value
            PEL_OIK_KATAST = rs.Fields("PEL_OIK_KATAST").Value
            PEL_CODE_TEKN = rs.Fields("PEL_CODE_TEKN").Value
            get_pel_for_aithsh = True
        End If

        ' Each call owns its recordset, so it is closed and released here before the function
        ' returns.
        rs.Close()
        rs = Nothing

    End Function

    ''' <summary>
    ''' Reads one PRACIF row for code PRA_CIF and returns its name fields, PRA_EDRA, PRA_AUTEDRA,
    ''' PRA_SGP, the PRA_TRAPEZ code, PRA_EKP, PRA_CODE_DIAXEIR and PRA_OMAS2. The mode chooses both
    ''' the PRA_KATHG set and whether PRA_ADRAN = 1 rows are left out.
    ''' </summary>
    Public Function get_prakt_for_ekdosh(ByVal PRA_CIF As Integer, ByRef PRA_EPON As String, ByRef PRA_TRAP_CODE As Short, ByRef PRA_ONOM As String, ByRef PRA_EDRA As Short, ByRef PRA_AUTEDRA As Boolean, ByRef PRA_SGP As String, ByVal ASFAL_MODE As AUT_ASFAL_MODE, Optional ByRef PRA_EKP As Decimal = 0, Optional ByRef PRA_CODE_DIAXEIR As Integer = 0, Optional ByRef PRA_OMAS2 As String = "") As Boolean

        Dim rs As ADODB.Recordset
        rs = New ADODB.Recordset

        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With

        ' The four mode tests are separate If blocks, but they check disjoint modes, so one call
        ' opens the recordset at most once. PRA_KATHG 1 or 2 is used for PROSTH_PRAXEΙS,
        ' EKDOSH_MODE and ANANEWSH_MODE.
        If ASFAL_MODE = AUT_ASFAL_MODE.PROSTH_PRAXEΙS Then
            rs.Open("SELECT TOP 1 " & _
                    "                                 PRA_EPON   ,PRA_ONOM,PRA_EDRA  ,       PRA_AUTEDRA,PRA_SGP ,PRA_TRAPEZ,       PRA_EKP    ,PRA_CODE_DIAXEIR   ,       PRA_OMAS2                       FROM   PRACIF                          WHERE  PRA_CIF  = " & PRA_CIF & "      AND   (PRA_KATHG = 1                       OR PRA_KATHG = 2)                  ")

        End If

        If ASFAL_MODE = AUT_ASFAL_MODE.ANALAM_PROSTH_PRAXEΙS Or ASFAL_MODE = AUT_ASFAL_MODE.EKXOR_PROSTH_PRAXEΙS Then
            ' The ANALAM_ and EKXOR_ variants search categories 4, 5 and 6 instead of 1 and 2, and
            ' these two modes do not filter on PRA_ADRAN.
            rs.Open("SELECT TOP 1 " & _
                    "                                 PRA_EPON   ,PRA_ONOM,PRA_EDRA  ,       PRA_AUTEDRA,PRA_SGP ,PRA_TRAPEZ,       PRA_EKP    ,PRA_CODE_DIAXEIR   ,       PRA_OMAS2                       FROM   PRACIF                          WHERE  PRA_CIF  = " & PRA_CIF & "      AND   (PRA_KATHG = 4 OR PRA_KATHG = 5      OR PRA_KATHG = 6)                  ")
        End If


        If ASFAL_MODE = AUT_ASFAL_MODE.EKDOSH_MODE Or ASFAL_MODE = AUT_ASFAL_MODE.ANANEWSH_MODE Then
            ' Issue and renewal add PRA_ADRAN <> 1. For example, EKDOSH_MODE with PRA_CIF 120
            ' matches only a row with PRA_CIF = 120, PRA_ADRAN other than 1 and PRA_KATHG 1 or 2.
            rs.Open("SELECT TOP 1 " & _
                    "                                 PRA_EPON   ,PRA_ONOM,PRA_EDRA  ,       PRA_AUTEDRA,PRA_SGP ,PRA_TRAPEZ,       PRA_EKP    ,PRA_CODE_DIAXEIR   ,       PRA_OMAS2                       FROM   PRACIF                          WHERE  PRA_CIF  = " & PRA_CIF & "      AND    PRA_ADRAN <> 1                  AND   (PRA_KATHG = 1                       OR PRA_KATHG = 2)                  ")
        End If


        If ASFAL_MODE = AUT_ASFAL_MODE.ANALAM_EKDOSH_MODE Or ASFAL_MODE = AUT_ASFAL_MODE.ANALAM_ANANEWSH_MODE Then
            ' For example, ANALAM_EKDOSH_MODE with PRA_CIF 120 requires PRA_CIF = 120, PRA_ADRAN
            ' <> 1 and PRA_KATHG 4, 5 or 6.
            rs.Open("SELECT TOP 1 " & _
                    "                                 PRA_EPON   ,PRA_ONOM,PRA_EDRA  ,       PRA_AUTEDRA,PRA_SGP ,PRA_TRAPEZ,       PRA_EKP    ,PRA_CODE_DIAXEIR   ,       PRA_OMAS2                       FROM   PRACIF                          WHERE  PRA_CIF  = " & PRA_CIF & "      AND    PRA_ADRAN <> 1                  AND   (PRA_KATHG = 4 OR PRA_KATHG = 5      OR PRA_KATHG = 6)                  ")
        End If

        ' No row found. Every output is zeroed and False is returned, as in get_pel_for_aithsh.
        If rs.RecordCount < 1 Then
            PRA_EPON = ""
            PRA_ONOM = ""
            PRA_EDRA = 0
            PRA_AUTEDRA = False
            PRA_SGP = ""
            PRA_TRAP_CODE = 0
            PRA_EKP = 0
            PRA_CODE_DIAXEIR = 0
            PRA_OMAS2 = ""
            get_prakt_for_ekdosh = False
        Else
            PRA_EPON = rs.Fields("PRA_EPON").Value
            PRA_ONOM = rs.Fields("PRA_ONOM").Value
            PRA_EDRA = rs.Fields("PRA_EDRA").Value
            PRA_AUTEDRA = rs.Fields("PRA_AUTEDRA").Value
            PRA_SGP = rs.Fields("PRA_SGP").Value
            ' The ByRef parameter PRA_TRAP_CODE receives the PRA_TRAPEZ column, so the name
            ' differs from the column.
            PRA_TRAP_CODE = rs.Fields("PRA_TRAPEZ").Value
            PRA_EKP = rs.Fields("PRA_EKP").Value
            PRA_CODE_DIAXEIR = rs.Fields("PRA_CODE_DIAXEIR").Value
            PRA_OMAS2 = rs.Fields("PRA_OMAS2").Value
            get_prakt_for_ekdosh = True
        End If

        rs.Close()
        rs = Nothing

    End Function
    ''' <summary>
    ''' Returns SYN_EPON from SYNERGA_PRAKT for the pair PRA_CIF and PRA_SYNERGA. It returns False
    ''' with an empty name when the pair has no row.
    ''' </summary>
    Public Function get_praktsynerga_epon_ekdosh(ByVal PRA_CIF As Integer, ByVal PRA_SYNERGA As Integer, ByRef SYNERGA_EPON As String) As Boolean
        Dim rs As ADODB.Recordset
        rs = New ADODB.Recordset

        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With

        ' Both keys must match. Every column is selected, but only SYN_EPON is read afterwards.
        rs.Open("SELECT   TOP 1 *                            FROM     SYNERGA_PRAKT                      WHERE    SYN_PRA_CIF  = " & PRA_CIF & "     AND      SYN_SYNERGA  = " & PRA_SYNERGA & " ")

        If rs.RecordCount < 1 Then
            SYNERGA_EPON = ""
            get_praktsynerga_epon_ekdosh = False
        Else
            SYNERGA_EPON = rs.Fields("SYN_EPON").Value
            get_praktsynerga_epon_ekdosh = True
        End If

        rs.Close()
        rs = Nothing
    End Function
    ''' <summary>
    ''' Looks up PRA_SYNERGA as a PRA_CIF in PRACIF, restricted to category 7 and to rows whose
    ''' PRA_ADRAN is not 1, and returns its PRA_EPON.
    ''' </summary>
    Public Function get_synerga_epon_ekdosh(ByVal PRA_SYNERGA As Integer, ByRef SYNERGA_EPON As String) As Boolean
        Dim rs As ADODB.Recordset
        rs = New ADODB.Recordset

        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With

        ' The table is the same one get_prakt_for_ekdosh reads, but category 7 here keeps this
        ' lookup apart from the 1, 2 and 4 to 6 categories used there.
        rs.Open("SELECT   TOP 1 *                        FROM     PRACIF                         WHERE    PRA_CIF  = " & PRA_SYNERGA & " AND      PRA_ADRAN <> 1                 AND      PRA_KATHG = 7                  ")


        If rs.RecordCount < 1 Then
            SYNERGA_EPON = ""
            get_synerga_epon_ekdosh = False
        Else
            SYNERGA_EPON = rs.Fields("PRA_EPON").Value
            get_synerga_epon_ekdosh = True
        End If

        rs.Close()
        rs = Nothing
    End Function
    ''' <summary>
    ''' Returns TRAP_EPON from SYNERGA_TRAP for the pair PRA_CIF and PRA_TRAP. It follows the same
    ''' found or not-found contract as get_praktsynerga_epon_ekdosh.
    ''' </summary>
    Public Function get_trapsynerga_epon_ekdosh(ByVal PRA_CIF As Integer, ByVal PRA_TRAP As Integer, ByRef SYNERGA_EPON As String) As Boolean
        Dim rs As ADODB.Recordset
        rs = New ADODB.Recordset

        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With

        ' PRA_TRAP is matched against TRAP_SYNERGA and PRA_CIF against TRAP_PRA_CIF. For example,
        ' 120 and 7 give "TRAP_PRA_CIF = 120 AND TRAP_SYNERGA = 7".
        rs.Open("SELECT   TOP 1 *                            FROM     SYNERGA_TRAP                       WHERE    TRAP_PRA_CIF  = " & PRA_CIF & "    AND      TRAP_SYNERGA  = " & PRA_TRAP & "   ")

        If rs.RecordCount < 1 Then
            SYNERGA_EPON = ""
            get_trapsynerga_epon_ekdosh = False
        Else
            SYNERGA_EPON = rs.Fields("TRAP_EPON").Value
            get_trapsynerga_epon_ekdosh = True
        End If

        rs.Close()
        rs = Nothing

    End Function
End Module
