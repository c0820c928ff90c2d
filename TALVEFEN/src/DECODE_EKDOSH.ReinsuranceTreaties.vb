' Looks up one row of the PYRSYMBAS table for a category and hands its amounts, percentages and
' description back through ByRef parameters, and copies PYRMASTERK rows into PYREKDOSHK under a
' new number and PrPraxi. The two lookup functions share the same output mapping and differ only
' in which row they pick. Find_Specific_Kat_Symbas takes the newest row for the category.
' Find_Kat_Symbas takes the newest row dated no later than a given year and month. All three
' routines open their recordsets on the shared connSERVER connection, which must already be open
' before any of them is called.
Option Strict Off
Option Explicit On

Imports ADODB
Imports CALRARIA.PRE_MODULE
Imports TALVEFEN.TALVEFEN_MODULE

Partial Module DECODE_EKDOSH

    ''' <summary>
    ''' Returns True and fills the outputs from the newest PYRSYMBAS row for Kathg, whatever its
    ''' period, because ETOS and MHNAS are not used in the query. Returns False with every output
    ''' reset when the category has no rows. Each output is Optional ByRef, so a caller can pass
    ''' only the values it wants and leave the rest out.
    ''' </summary>
    Friend Function Find_Specific_Kat_Symbas(ByVal ETOS As Short, ByVal MHNAS As Short, ByVal Kathg As Integer, Optional ByRef SymbPerigr As String = "", _
    Optional ByRef SymbTOTAL As Decimal = Nothing, Optional ByRef SymbQSHA As Decimal = Nothing, Optional ByRef SymbSURP As Decimal = Nothing, Optional ByRef SymbPESW As Decimal = Nothing, Optional ByRef SymbPEKS As Decimal = Nothing, _
    Optional ByRef SymbIDIA As Decimal = Nothing, Optional ByRef SymbEKX1 As Decimal = Nothing, Optional ByRef SymbEKX2 As Decimal = Nothing, Optional ByRef SymbEKX3 As Decimal = Nothing, Optional ByRef SymbQSHAPer As Decimal = Nothing, _
    Optional ByRef SymbSURPPer As Decimal = Nothing, Optional ByRef SymbPESWPer As Decimal = Nothing, Optional ByRef SymbPEKSPer As Decimal = Nothing, Optional ByRef SymbIDIAPer As Decimal = Nothing, Optional ByRef SymbEKX1Per As Decimal = Nothing, _
    Optional ByRef SymbEKX2Per As Decimal = Nothing, Optional ByRef SymbEKX3Per As Decimal = Nothing, Optional ByRef SymbPerOrio As Decimal = Nothing) As Boolean

        ' The recordset is client-side, forward-only, read-only and caches one row, because only
        ' the first row of the result is ever read.
        Dim rs As New Recordset
        With rs
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With


        ' Kathg is joined into the SQL as a number. Sorting by year and then by month, both
        ' descending, makes TOP 1 the latest period. For example, with rows for 2022/12 and
        ' 2023/3, the 2023/3 row is returned.
        rs.Open("SELECT TOP 1 * FROM PYRSYMBAS                WHERE SYMBAS_KATHG   = " & Kathg & _
            "         ORDER BY SYMBAS_ETOS DESC, SYMBAS_MHNAS DESC ")


        ' Without a matching row, every output is set to zero or an empty string, so a caller that
        ' reuses its variables is not left with values from an earlier category.
        If rs.EOF Then
            SymbPerigr = ""
            SymbTOTAL = 0
            SymbQSHA = 0
            SymbSURP = 0
            SymbPESW = 0
            SymbPEKS = 0
            SymbIDIA = 0
            SymbEKX1 = 0
            SymbEKX2 = 0
            SymbEKX3 = 0
            SymbQSHAPer = 0
            SymbPESWPer = 0
            SymbIDIAPer = 0
            SymbEKX2Per = 0
            SymbSURPPer = 0
            SymbPEKSPer = 0
            SymbEKX1Per = 0
            SymbEKX3Per = 0
            SymbPerOrio = 0

            Find_Specific_Kat_Symbas = False
            rs.Close()
        Else
            ' SymbPerigr is assigned the raw field value, which Option Strict Off converts
            ' implicitly. Every other column goes through CDec, so a Null in any of them raises an
            ' exception instead of returning a value.
            SymbPerigr = rs.Fields("SYMBAS_PERIGR").Value
            SymbTOTAL = CDec(rs.Fields("SYMBAS_POSO_TOTAL").Value)
            SymbQSHA = CDec(rs.Fields("SYMBAS_QSHA_POSO").Value)
            SymbSURP = CDec(rs.Fields("SYMBAS_SURP_POSO").Value)
            SymbPESW = CDec(rs.Fields("SYMBAS_PESW_POSO").Value)
            SymbPEKS = CDec(rs.Fields("SYMBAS_PEKS_POSO").Value)
            SymbIDIA = CDec(rs.Fields("SYMBAS_IDIA_POSO").Value)
            SymbEKX1 = CDec(rs.Fields("SYMBAS_EKX1_POSO").Value)
            SymbEKX2 = CDec(rs.Fields("SYMBAS_EKX2_POSO").Value)
            SymbEKX3 = CDec(rs.Fields("SYMBAS_EKX3_POSO").Value)
            SymbQSHAPer = CDec(rs.Fields("SYMBAS_QSHA_PER").Value)
            SymbSURPPer = CDec(rs.Fields("SYMBAS_SURP_PER").Value)
            SymbPESWPer = CDec(rs.Fields("SYMBAS_PESW_PER").Value)
            SymbPEKSPer = CDec(rs.Fields("SYMBAS_PEKS_PER").Value)
            SymbIDIAPer = CDec(rs.Fields("SYMBAS_IDIA_PER").Value)
            SymbEKX1Per = CDec(rs.Fields("SYMBAS_EKX1_PER").Value)
            SymbEKX2Per = CDec(rs.Fields("SYMBAS_EKX2_PER").Value)
            SymbEKX3Per = CDec(rs.Fields("SYMBAS_EKX3_PER").Value)
            SymbPerOrio = CDec(rs.Fields("SYMBAS_PER_ORIO").Value)

            Find_Specific_Kat_Symbas = True
            rs.Close()
            rs = Nothing

        End If
    End Function
    ''' <summary>
    ''' Works like Find_Specific_Kat_Symbas, but ETOS and MHNAS limit the search to rows whose
    ''' period is the same as or earlier than that year and month. The result is the entry in force
    ''' for that period. Returns True on a match and False, with all outputs reset, otherwise.
    ''' </summary>
    Friend Function Find_Kat_Symbas(ByVal ETOS As Short, ByVal MHNAS As Short, ByVal Kathg As Integer, Optional ByRef SymbPerigr As String = "", _
    Optional ByRef SymbTOTAL As Decimal = Nothing, Optional ByRef SymbQSHA As Decimal = Nothing, Optional ByRef SymbSURP As Decimal = Nothing, Optional ByRef SymbPESW As Decimal = Nothing, Optional ByRef SymbPEKS As Decimal = Nothing, _
    Optional ByRef SymbIDIA As Decimal = Nothing, Optional ByRef SymbEKX1 As Decimal = Nothing, Optional ByRef SymbEKX2 As Decimal = Nothing, Optional ByRef SymbEKX3 As Decimal = Nothing, Optional ByRef SymbQSHAPer As Decimal = Nothing, _
    Optional ByRef SymbSURPPer As Decimal = Nothing, Optional ByRef SymbPESWPer As Decimal = Nothing, Optional ByRef SymbPEKSPer As Decimal = Nothing, Optional ByRef SymbIDIAPer As Decimal = Nothing, Optional ByRef SymbEKX1Per As Decimal = Nothing, _
    Optional ByRef SymbEKX2Per As Decimal = Nothing, Optional ByRef SymbEKX3Per As Decimal = Nothing, Optional ByRef SymbPerOrio As Decimal = Nothing) As Boolean

        Dim rs As New Recordset
        With rs
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With


        ' Year and month are folded into a single month count, so the comparison works across year
        ' boundaries. For example, ETOS 2024 and MHNAS 3 give 2024*12+3 = 24291. A row for 2023/12
        ' gives 24288 and qualifies, while a row for 2024/4 gives 24292 and is excluded. Among the
        ' qualifying rows, the descending sort picks the latest one.
        rs.Open("SELECT TOP 1 * FROM PYRSYMBAS                                                         WHERE ((SYMBAS_ETOS * 12) + SYMBAS_MHNAS) <= ((" & ETOS & " * 12) +  " & MHNAS & " )  AND   SYMBAS_KATHG   = " & Kathg & _
            "                                                  ORDER BY SYMBAS_ETOS DESC, SYMBAS_MHNAS DESC                                          ")


        If rs.EOF Then
            ' ΔΕΝ ΕΧΕΙ ΣΥΜΒΑΣΗ - ΠΑΕΙ ΣΤΗΝ ΑΜΕΣΑ ΜΙΚΡΟΤΕΡΗ ΣΤΟ ΠΑΡΕΛΘΟΝ
            SymbPerigr = ""
            SymbTOTAL = 0
            SymbQSHA = 0
            SymbSURP = 0
            SymbPESW = 0
            SymbPEKS = 0
            SymbIDIA = 0
            SymbEKX1 = 0
            SymbEKX2 = 0
            SymbEKX3 = 0
            SymbQSHAPer = 0
            SymbPESWPer = 0
            SymbIDIAPer = 0
            SymbEKX2Per = 0
            SymbSURPPer = 0
            SymbPEKSPer = 0
            SymbEKX1Per = 0
            SymbEKX3Per = 0
            SymbPerOrio = 0

            Find_Kat_Symbas = False
            rs.Close()
        Else
            ' The column-to-output mapping is the same as in Find_Specific_Kat_Symbas. A change to
            ' one function's columns should be made in both.
            SymbPerigr = rs.Fields("SYMBAS_PERIGR").Value
            SymbTOTAL = CDec(rs.Fields("SYMBAS_POSO_TOTAL").Value)
            SymbQSHA = CDec(rs.Fields("SYMBAS_QSHA_POSO").Value)
            SymbSURP = CDec(rs.Fields("SYMBAS_SURP_POSO").Value)
            SymbPESW = CDec(rs.Fields("SYMBAS_PESW_POSO").Value)
            SymbPEKS = CDec(rs.Fields("SYMBAS_PEKS_POSO").Value)
            SymbIDIA = CDec(rs.Fields("SYMBAS_IDIA_POSO").Value)
            SymbEKX1 = CDec(rs.Fields("SYMBAS_EKX1_POSO").Value)
            SymbEKX2 = CDec(rs.Fields("SYMBAS_EKX2_POSO").Value)
            SymbEKX3 = CDec(rs.Fields("SYMBAS_EKX3_POSO").Value)
            SymbQSHAPer = CDec(rs.Fields("SYMBAS_QSHA_PER").Value)
            SymbSURPPer = CDec(rs.Fields("SYMBAS_SURP_PER").Value)
            SymbPESWPer = CDec(rs.Fields("SYMBAS_PESW_PER").Value)
            SymbPEKSPer = CDec(rs.Fields("SYMBAS_PEKS_PER").Value)
            SymbIDIAPer = CDec(rs.Fields("SYMBAS_IDIA_PER").Value)
            SymbEKX1Per = CDec(rs.Fields("SYMBAS_EKX1_PER").Value)
            SymbEKX2Per = CDec(rs.Fields("SYMBAS_EKX2_PER").Value)
            SymbEKX3Per = CDec(rs.Fields("SYMBAS_EKX3_PER").Value)
            SymbPerOrio = CDec(rs.Fields("SYMBAS_PER_ORIO").Value)
            Find_Kat_Symbas = True
            rs.Close()
            rs = Nothing

        End If
    End Function

    ''' <summary>
    ''' Copies the rows of PYRMASTERK that match Klados and ArxAsfal into PYREKDOSHK, giving them
    ''' AsfNumber and PrPraxi as their number and PrPraxi. Nothing is copied if PYREKDOSHK already
    ''' holds any row for that Klados, AsfNumber and PrPraxi.
    ''' </summary>
    Friend Sub SaveAntasfPanelFromMaster(ByVal Klados As Short, ByVal ArxAsfal As Long, ByVal AsfNumber As Long, ByVal PrPraxi As Long, ByVal UserId As Short)

        Dim rs As New Recordset
        With rs
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With
        ' This existence probe on the target key makes repeated calls for the same Klados,
        ' AsfNumber and PrPraxi leave PYREKDOSHK unchanged instead of inserting the master rows
        ' again.
        rs.Open("SELECT TOP 1 *" & _
                "                                 FROM   PYREKDOSHK " & _
                "                             WHERE  PYR_MASK_KLAD      = " & Klados & _
                "  AND    PYR_MASK_NUMBER    = " & AsfNumber & _
                "  AND    PYR_MASK_PR_PRAXI  = " & PrPraxi & "  ")
        If Not rs.EOF Then
            rs.Close()
            Exit Sub
        End If
        ' The recordset is closed before reuse because ADO will not open a recordset that is
        ' already open.
        rs.Close()

        ' A single INSERT ... SELECT copies every master row that matches, however many there are.
        ' All columns are taken as stored except number and PrPraxi, which are written in as
        ' literal values. If no master row matches, nothing is inserted and no error is raised.
        ' The statement returns no rows to read.
        rs.Open("INSERT INTO PYREKDOSHK " & _
                 "                 (           PYR_MASK_KLAD             ," & _
                "             PYR_MASK_NUMBER           ," & _
                "             PYR_MASK_PR_PRAXI         ," & _
                "             PYR_MASK_DIEYTH           ," & _
                "             PYR_MASK_SYS_OMAD         ," & _
                "             PYR_MASK_KAT_SYMBAS       ," & _
                "             PYR_MASK_SYMBAS_EIDOS     ," & _
                "             PYR_MASK_BROKER_CIF       ," & _
                "             PYR_MASK_ANTASF_CIF       ," & _
                "             PYR_MASK_KEF_PERC         ," & _
                "             PYR_MASK_ANTASF_EIDOS     ," & _
                "             PYR_MASK_ANTASF_PERC      ," & _
                "             PYR_MASK_TEAPAE           ," & _
                "             PYR_MASK_ANTASF_PROM      ," & _
                "             PYR_MASK_SYMBAS_PERIGR    ," & _
                "             PYR_MASK_USERID           ," & _
                "             PYR_MASK_IDIA             ," & _
                "             PYR_MASK_UY               ," & _
                "             PYR_MASK_UM               ," & _
                "             PYR_MASK_ANTASF_TOTAL_PERC) " & _
                "     SELECT PYR_MASK_KLAD             , " & AsfNumber.ToString.Trim & " AS PYR_MASK_NUMBER   , " & PrPraxi.ToString.Trim & " AS PYR_MASK_PR_PRAXI " & _
                ",             PYR_MASK_DIEYTH          ,             PYR_MASK_SYS_OMAD        ,             PYR_MASK_KAT_SYMBAS      ,             PYR_MASK_SYMBAS_EIDOS    ,             PYR_MASK_BROKER_CIF      ,             PYR_MASK_ANTASF_CIF      ,             PYR_MASK_KEF_PERC        ,             PYR_MASK_ANTASF_EIDOS    ,             PYR_MASK_ANTASF_PERC     ,             PYR_MASK_TEAPAE          ,             PYR_MASK_ANTASF_PROM     ,             PYR_MASK_SYMBAS_PERIGR   ,             PYR_MASK_USERID          ,             PYR_MASK_IDIA            ,             PYR_MASK_UY              ,             PYR_MASK_UM              ,             PYR_MASK_ANTASF_TOTAL_PERC " & _
                "    FROM    PYRMASTERK " & _
                "                                  WHERE   PYR_MASK_KLAD       = " & Klados & _
                "      AND     PYR_MASK_ARX_ASFAL  = " & ArxAsfal & _
                "  ")

        rs = Nothing
    End Sub

End Module
