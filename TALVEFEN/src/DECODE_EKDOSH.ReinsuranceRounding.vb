' Reconciles grouped amount columns in work tables named from a caller-supplied prefix, and
' answers lookups about policy numbering and master directions. Every routine opens ADO recordsets
' on the shared connSERVER connection. Each builds a table name by appending a one-letter suffix
' (K, B or I) to EISPR_TABLE, or uses fixed CAR/PYR table names. Both K-table routines work on one
' KLAD/NUMBER/PR_PRAXI key. DeleteNotWantedPanelAntasf removes K rows whose DIEYTH has no B row.
' GradaPanelAntasfAsfalistraKefalaia puts each group's shortfall against a stored total onto one
' row of that group.
Option Strict Off
Option Explicit On
Partial Module DECODE_EKDOSH

    ''' <summary>
    ''' For one KLAD/NUMBER/PR_PRAXI key in EISPR_TABLE &amp; "K", makes each
    ''' DIEYTH/SYS_OMAD/KAT_SYMBAS group's summed ANTASF_ASFAL equal the SYMBAS_ASFAL of one chosen
    ''' row. It does this by adding the whole difference to that row, and optionally does the same
    ''' for the two KEFAL amounts. Example: three rows of 33.33 sum to 99.99. If the chosen row's
    ''' SYMBAS_ASFAL is 100.00, the difference 0.01 is added, that row becomes 33.34, and the group
    ''' then sums to 100.00. GradaKefalaia False leaves the KEFAL columns untouched.
    ''' </summary>
    Public Sub GradaPanelAntasfAsfalistraKefalaia(ByVal EISPR_TABLE As String, _
                                                      ByVal EISPR_KLAD As Short, ByVal EISPR_NUMBER As Long, ByVal EISPR_PRPRAXI As Long, _
                                                      Optional ByVal GradaKefalaia As Boolean = True)
        'ΠΡΟΣΘΕΤΩ ΑΝΤΑΣΦΑΛΙΣΤΡΑ ΚΑΙ ΚΕΦΑΛΑΙΑ
        Dim DIFF_SYNKATH, DIFF_SYNKEF, DIFF_SYNMASTKEF As Decimal
        Dim DIEYTH As Short
        Dim KAT_SYMBAS As Integer
        Dim rsANT As New ADODB.Recordset
        Dim rsKENTRO As New ADODB.Recordset
        Dim ANT_KATH As Decimal
        Dim ANT_KEF As Decimal
        Dim ANT_KEF_MAST As Decimal
        Dim SYS_OMAD As Short

        ' rsANT reads the grouped sums and rsKENTRO edits one row per group. Both use client-side
        ' keyset cursors with optimistic locking, so rsKENTRO can write back through Update.
        ' rsANT's sums are fetched before the loop starts, so edits made for one group do not
        ' change the totals already read.
        With rsANT
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With

        With rsKENTRO
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With

        'ΑΠΟΦΥΓΗ ΔΙΠΛΟΤΥΠΩΝ ΑΝΤΑΣΦΑΛΙΣΤΡΑ ΣΤΟ ΙΔΙΟ ΚΕΝΤΡΟ
        With rsANT
            ' KLAD, NUMBER and PR_PRAXI are fixed by the WHERE clause, so each result row is one
            ' DIEYTH/SYS_OMAD/KAT_SYMBAS combination with its three sums. The key values are
            ' concatenated into the SQL text from the numeric parameters.
            .Open("SELECT   PYR_MASK_KLAD      ," & _
                  "                                   PYR_MASK_NUMBER    ," & _
                  "                                   PYR_MASK_PR_PRAXI  ," & _
                  "                                   PYR_MASK_DIEYTH    ," & _
                  "                                   PYR_MASK_SYS_OMAD  ," & _
                  "                                   PYR_MASK_KAT_SYMBAS," & _
                  "                                   SUM(PYR_MASK_ANTASF_ASFAL) AS SYNKATH," & _
                  "                 SUM(PYR_MASK_ANTASF_KEFAL) AS SYNKEF ," & _
                  "                 SUM(PYR_MASK_ANTASF_MAST_KEFAL) AS SYNMASTKEF FROM " & EISPR_TABLE & _
                  "K                          WHERE    PYR_MASK_KLAD     = " & CStr(EISPR_KLAD) & _
                  "     AND      PYR_MASK_NUMBER   = " & CStr(EISPR_NUMBER) & _
                  "     AND      PYR_MASK_PR_PRAXI = " & CStr(EISPR_PRPRAXI) & _
                  "     GROUP BY PYR_MASK_KLAD       ," & _
                  "                                  PYR_MASK_NUMBER     ," & _
                  "                                  PYR_MASK_PR_PRAXI   ," & _
                  "                                  PYR_MASK_DIEYTH     ," & _
                  "                                  PYR_MASK_SYS_OMAD   ," & _
                  "                                  PYR_MASK_KAT_SYMBAS                           ")

            Do While Not .EOF

                'Βρίσκω τα στοιχεία μου
                DIEYTH = .Fields("PYR_MASK_DIEYTH").Value
                SYS_OMAD = .Fields("PYR_MASK_SYS_OMAD").Value
                KAT_SYMBAS = .Fields("PYR_MASK_KAT_SYMBAS").Value

                ANT_KATH = CDec(.Fields("SYNKATH").Value)
                ANT_KEF = CDec(.Fields("SYNKEF").Value)
                ANT_KEF_MAST = CDec(.Fields("SYNMASTKEF").Value)

                With rsKENTRO

                    ' Picks the row that will absorb the difference, trying four filters in order.
                    ' First IDIA = 1 with nonzero ANTASF_ASFAL, then IDIA = 1 with zero, then IDIA
                    ' = 0 with nonzero, then any IDIA = 0 row. The first filter that returns a row
                    ' wins, and rows with other IDIA values are never picked. TOP 1 has no ORDER
                    ' BY, so the database decides which of several matching rows is used.
                    .Open("SELECT   TOP 1 *                                      FROM " & EISPR_TABLE & _
                          "K                         WHERE    PYR_MASK_KLAD       = " & CStr(EISPR_KLAD) & "  AND      PYR_MASK_NUMBER     = " & CStr(EISPR_NUMBER) & "  AND      PYR_MASK_PR_PRAXI   = " & CStr(EISPR_PRPRAXI) & "  AND      PYR_MASK_DIEYTH     = " & CStr(DIEYTH) & "  AND      PYR_MASK_SYS_OMAD   = " & CStr(SYS_OMAD) & "  AND      PYR_MASK_KAT_SYMBAS = " & CStr(KAT_SYMBAS) & "  AND      PYR_MASK_IDIA       = 1                      AND      PYR_MASK_ANTASF_ASFAL <> 0                   ")

                    ' Each fallback closes the empty recordset before reopening it, since ADO will
                    ' not Open a Recordset that is already open.
                    If .EOF Then
                        .Close()
                        .Open("SELECT   TOP 1 *                                      FROM " & EISPR_TABLE & _
                              "K                         WHERE    PYR_MASK_KLAD       = " & CStr(EISPR_KLAD) & "  AND      PYR_MASK_NUMBER     = " & CStr(EISPR_NUMBER) & "  AND      PYR_MASK_PR_PRAXI   = " & CStr(EISPR_PRPRAXI) & "  AND      PYR_MASK_DIEYTH     = " & CStr(DIEYTH) & "  AND      PYR_MASK_SYS_OMAD   = " & CStr(SYS_OMAD) & "  AND      PYR_MASK_KAT_SYMBAS = " & CStr(KAT_SYMBAS) & "  AND      PYR_MASK_IDIA       = 1                      AND      PYR_MASK_ANTASF_ASFAL = 0                    ")
                    End If

                    If .EOF Then
                        .Close()
                        .Open("SELECT   TOP 1 *                                      FROM " & EISPR_TABLE & _
                              "K                         WHERE    PYR_MASK_KLAD       = " & CStr(EISPR_KLAD) & "  AND      PYR_MASK_NUMBER     = " & CStr(EISPR_NUMBER) & "  AND      PYR_MASK_PR_PRAXI   = " & CStr(EISPR_PRPRAXI) & "  AND      PYR_MASK_DIEYTH     = " & CStr(DIEYTH) & "  AND      PYR_MASK_SYS_OMAD   = " & CStr(SYS_OMAD) & "  AND      PYR_MASK_KAT_SYMBAS = " & CStr(KAT_SYMBAS) & "  AND      PYR_MASK_IDIA       = 0                      AND      PYR_MASK_ANTASF_ASFAL <> 0                   ")
                    End If

                    'Άντε τώρα συμβίβασου με το πρώτο κελλί που εντοπίζει το πρόγραμμα
                    If .EOF Then
                        .Close()
                        .Open("SELECT   TOP 1 *                                      FROM " & EISPR_TABLE & _
                              "K                         WHERE    PYR_MASK_KLAD       = " & CStr(EISPR_KLAD) & "  AND      PYR_MASK_NUMBER     = " & CStr(EISPR_NUMBER) & "  AND      PYR_MASK_PR_PRAXI   = " & CStr(EISPR_PRPRAXI) & "  AND      PYR_MASK_DIEYTH     = " & CStr(DIEYTH) & "  AND      PYR_MASK_SYS_OMAD   = " & CStr(SYS_OMAD) & "  AND      PYR_MASK_KAT_SYMBAS = " & CStr(KAT_SYMBAS) & "  AND      PYR_MASK_IDIA       = 0                      ")
                    End If

                    DIFF_SYNKATH = 0
                    ' The difference is the chosen row's stored SYMBAS_ASFAL minus the group's
                    ' current sum, positive when the group falls short. The full difference goes
                    ' onto this one row, so the other rows of the group keep their values.
                    DIFF_SYNKATH = .Fields("PYR_MASK_SYMBAS_ASFAL").Value - ANT_KATH
                    DIFF_SYNKEF = 0
                    DIFF_SYNKEF = .Fields("PYR_MASK_SYMBAS_KEFAL").Value - ANT_KEF
                    ' With SYMBAS_KEFAL zero the difference becomes the sum itself. The KEFAL
                    ' correction below runs only when SYMBAS_KEFAL is nonzero, so this value is
                    ' not applied here.
                    If .Fields("PYR_MASK_SYMBAS_KEFAL").Value = 0 Then DIFF_SYNKEF = ANT_KEF
                    DIFF_SYNMASTKEF = 0
                    ' This difference is measured against SYMBAS_MAST_KEFAL. It is applied only
                    ' when SYMBAS_KEFAL, not SYMBAS_MAST_KEFAL, is nonzero.
                    DIFF_SYNMASTKEF = .Fields("PYR_MASK_SYMBAS_MAST_KEFAL").Value - ANT_KEF_MAST
                    ' IDIA_LOADING_ASFAL holds only the amount added on this pass; it is
                    ' overwritten, not accumulated. It is left as it was when the group already
                    ' balances.
                    If DIFF_SYNKATH <> 0 Then
                        .Fields("PYR_MASK_ANTASF_ASFAL").Value = .Fields("PYR_MASK_ANTASF_ASFAL").Value + DIFF_SYNKATH
                        .Fields("PYR_MASK_IDIA_LOADING_ASFAL").Value = DIFF_SYNKATH
                    End If

                    'ΑΝΤΑΣΦΑΛΙΣΤΡΑ ΚΕΦΑΛΑΙΩΝ ΣΕ ΤΥΧΟΝ ΠΕΡΙΠΤΩΣΕΙΣ
                    If GradaKefalaia = True Then
                        ' A zero SYMBAS_KEFAL skips both the KEFAL and the MAST_KEFAL correction
                        ' for the group.
                        If .Fields("PYR_MASK_SYMBAS_KEFAL").Value <> 0 Then
                            If DIFF_SYNKEF <> 0 Then .Fields("PYR_MASK_ANTASF_KEFAL").Value = .Fields("PYR_MASK_ANTASF_KEFAL").Value + DIFF_SYNKEF
                            If DIFF_SYNMASTKEF <> 0 Then .Fields("PYR_MASK_ANTASF_MAST_KEFAL").Value = .Fields("PYR_MASK_ANTASF_MAST_KEFAL").Value + DIFF_SYNMASTKEF
                        End If
                    End If

                    ' Update runs even when no field changed. Closing rsKENTRO lets the next group
                    ' reopen it.
                    .Update()
                    .Close()

                End With
                .MoveNext()
            Loop

            .Close()

        End With

    End Sub

    ''' <summary>
    ''' Deletes, from EISPR_TABLE &amp; "K", the rows of one key whose DIEYTH appears in no row of
    ''' EISPR_TABLE &amp; "B" for the same key. If B has no rows for the key, every K row of that
    ''' key is removed. Under SQL NOT IN rules, a NULL DIEYTH returned by the subquery makes the
    ''' condition unknown for every row, so nothing is deleted.
    ''' </summary>
    Public Sub DeleteNotWantedPanelAntasf(ByVal EISPR_TABLE As String, _
                                                                  ByVal EISPR_KLAD As Short, ByVal EISPR_NUMBER As Long, ByVal EISPR_PRPRAXI As Long)
        '====================================================
        'ΔΙΑΓΡΑΦΕΙ ΑΝΤΑΣΦΑΛΙΣΤΡΑ ΤΩΝ ΟΠΟΙΩΝ Η ΔΙΕΥΘΥΝΣΗ ΔΕΝ ΥΠΑΡΧΕΙ ΣΤΟ Β
        '====================================================

        Dim rs As New ADODB.Recordset

        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            ' The DELETE is issued through Recordset.Open. It returns no rows, so nothing is read
            ' or closed afterwards, and the number of deleted rows is not checked.
            .Open("DELETE FROM " & EISPR_TABLE & _
                  "K                                   WHERE    PYR_MASK_KLAD     = " & CStr(EISPR_KLAD) & _
                  "                     AND      PYR_MASK_NUMBER   = " & CStr(EISPR_NUMBER) & _
                  "                     AND      PYR_MASK_PR_PRAXI = " & CStr(EISPR_PRPRAXI) & _
                  "                     AND      PYR_MASK_DIEYTH  NOT IN (                                              SELECT DISTINCT PYR_MASB_DIEYTH FROM " & EISPR_TABLE & _
                  "B          WHERE  PYR_MASB_KLAD     = " & CStr(EISPR_KLAD) & _
                  "                       AND    PYR_MASB_NUMBER   = " & CStr(EISPR_NUMBER) & _
                  "                       AND    PYR_MASB_PR_PRAXI = " & CStr(EISPR_PRPRAXI) & _
                  " )            ")

        End With

    End Sub

    ''' <summary>
    ''' Returns True when EISPR_TABLE &amp; "I" holds at least one row for the key whose
    ''' SYMBAS_PESW_POSO plus SYMBAS_PEKS_POSO is nonzero, and False otherwise. Example: 0 and 12.5
    ''' counts, while 10 and -10 sum to zero and does not. A NULL in either column gives a NULL sum,
    ''' so that row does not count.
    ''' </summary>
    Public Function CheckProiairAntasf(ByVal EISPR_TABLE As String, _
                                       ByVal EISPR_KLAD As Short, ByVal EISPR_NUMBER As Long, ByVal EISPR_PRPRAXI As Long) As Boolean
        Dim rs As New ADODB.Recordset

        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT TOP 1 PYR_MASI_SYS_OMAD                                         FROM " & EISPR_TABLE & _
                  "I                                          WHERE    PYR_MASI_KLAD     = " & CStr(EISPR_KLAD) & _
                  "                     AND      PYR_MASI_NUMBER   = " & CStr(EISPR_NUMBER) & _
                  "                     AND      PYR_MASI_PR_PRAXI = " & CStr(EISPR_PRPRAXI) & _
                  "                     AND     (PYR_MASI_SYMBAS_PESW_POSO +  PYR_MASI_SYMBAS_PEKS_POSO) <> 0  ")

            CheckProiairAntasf = False

            ' With a client-side cursor RecordCount is the real number of fetched rows, which TOP
            ' 1 limits to 0 or 1.
            If .RecordCount > 0 Then CheckProiairAntasf = True

            .Close()

        End With

    End Function


    ''' <summary>
    ''' Reports whether an existing record of the same Typos has a larger number than NEW_ARITH but
    ''' an HM_EKD earlier than HmEkd. Klados 19 searches CAREKDOSH, then CARHIST, with no branch
    ''' filter. Other values search PYREKDOSH, then PYRHIST, filtered by PYR_MAS_KLAD. Types 50, 52,
    ''' 60 and 70 compare the NUMBER column and all other types compare PR_PRAXI. When a row is
    ''' found its number goes into ARITH_EXISTS; otherwise ARITH_EXISTS keeps the caller's value.
    ''' </summary>
    Public Function BiggerAsfalPrPrWithSmallerHmEkdExists(ByVal Klados As Short, ByVal Typos As Short, ByVal NEW_ARITH As Long, ByVal HmEkd As String, ByRef ARITH_EXISTS As Long) As Boolean
        Dim rs As New ADODB.Recordset
        BiggerAsfalPrPrWithSmallerHmEkdExists = False
        ' Doubling single quotes keeps HmEkd inside its SQL string literal. The less-than test
        ' against HM_EKD is done by the server, so HmEkd must be in a form the server compares in
        ' the same order as the stored column.
        HmEkd = Replace(HmEkd, "'", "''")

        With rs
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            If Klados = 19 Then
                If Typos = 50 Or Typos = 52 Or Typos = 60 Or Typos = 70 Then

                    '1η ΦΟΡΑ ΜΕ ΥΠΑΡΧΟΝΤΑ
                    .Open("SELECT TOP 1 CAR_MAS_NUMBER   AS NUMBER              FROM   CAREKDOSH                                     WHERE  CAR_MAS_NUMBER >  " & CStr(NEW_ARITH) & _
                          "     AND    CAR_MAS_HM_EKD < '" & HmEkd & _
                          "'    AND    CAR_MAS_TYPOS  =  " & CStr(Typos) & _
                          "     AND   (CAR_MAS_NUMBER <= 9100000000 OR CAR_MAS_TYPOS NOT IN (50, 52))" & _
                          "     ")

                    ' After the fallback the recordset holds the history result, and the shared
                    ' check after the branches reads whichever query ran last.
                    If .EOF Then

                        .Close()

                        '2η ΦΟΡΑ ΜΕ ΙΣΤΟΡΙΚΟ
                        .Open("SELECT TOP 1 CAR_MAS_NUMBER   AS NUMBER            FROM   CARHIST                                     WHERE  CAR_MAS_NUMBER >  " & CStr(NEW_ARITH) & _
                              "   AND    CAR_MAS_HM_EKD < '" & HmEkd & _
                              "'  AND    CAR_MAS_TYPOS  =  " & CStr(Typos) & _
                              "   AND   (CAR_MAS_NUMBER <= 9100000000 OR CAR_MAS_TYPOS NOT IN (50, 52))" & _
                              "   ")
                    End If
                Else
                    '1η ΦΟΡΑ ΜΕ ΥΠΑΡΧΟΝΤΑ
                    .Open("SELECT TOP 1 CAR_MAS_PR_PRAXI   AS NUMBER              FROM   CAREKDOSH                                       WHERE  CAR_MAS_PR_PRAXI >  " & CStr(NEW_ARITH) & _
                          "     AND    CAR_MAS_HM_EKD   < '" & HmEkd & _
                          "'    AND    CAR_MAS_TYPOS    =  " & CStr(Typos) & _
                          "     ")

                    If .EOF Then

                        .Close()

                        '2η ΦΟΡΑ ΜΕ ΙΣΤΟΡΙΚΟ
                        .Open("SELECT TOP 1 CAR_MAS_PR_PRAXI   AS NUMBER           FROM   CARHIST                                      WHERE  CAR_MAS_PR_PRAXI >  " & CStr(NEW_ARITH) & _
                              "  AND    CAR_MAS_HM_EKD   < '" & HmEkd & _
                              "' AND    CAR_MAS_TYPOS    =  " & CStr(Typos) & _
                              "  ")
                    End If
                End If
            Else
                ' Mirrors the Klados 19 branch on the PYR tables, with each query also restricted
                ' to the given Klados.
                If Typos = 50 Or Typos = 52 Or Typos = 60 Or Typos = 70 Then

                    '1η ΦΟΡΑ ΜΕ ΥΠΑΡΧΟΝΤΑ
                    .Open("SELECT TOP 1 PYR_MAS_NUMBER   AS NUMBER              FROM   PYREKDOSH                                     WHERE  PYR_MAS_NUMBER >  " & CStr(NEW_ARITH) & _
                          "     AND    PYR_MAS_HM_EKD < '" & HmEkd & _
                          "'    AND    PYR_MAS_TYPOS  =  " & CStr(Typos) & _
                          "     AND   (PYR_MAS_NUMBER <= 9100000000 OR PYR_MAS_TYPOS NOT IN (50, 52))" & _
                          "     AND    PYR_MAS_KLAD   =  " & CStr(Klados) & _
                          "     ")

                    If .EOF Then

                        .Close()

                        '2η ΦΟΡΑ ΜΕ ΙΣΤΟΡΙΚΟ
                        .Open("SELECT TOP 1 PYR_MAS_NUMBER   AS NUMBER            FROM   PYRHIST                                     WHERE  PYR_MAS_NUMBER >  " & CStr(NEW_ARITH) & _
                              "   AND    PYR_MAS_HM_EKD < '" & HmEkd & _
                              "'  AND    PYR_MAS_TYPOS  =  " & CStr(Typos) & _
                              "   AND   (PYR_MAS_NUMBER <= 9100000000 OR PYR_MAS_TYPOS NOT IN (50, 52))" & _
                              "   AND    PYR_MAS_KLAD   =  " & CStr(Klados) & _
                              "   ")
                    End If
                Else

                    '1η ΦΟΡΑ ΜΕ ΥΠΑΡΧΟΝΤΑ
                    .Open("SELECT TOP 1 PYR_MAS_PR_PRAXI   AS NUMBER              FROM   PYREKDOSH                                       WHERE  PYR_MAS_PR_PRAXI >  " & CStr(NEW_ARITH) & _
                          "     AND    PYR_MAS_HM_EKD   < '" & HmEkd & _
                          "'    AND    PYR_MAS_TYPOS    =  " & CStr(Typos) & _
                          "     AND    PYR_MAS_KLAD     =  " & CStr(Klados) & _
                          "     ")

                    If .EOF Then

                        .Close()

                        '2η ΦΟΡΑ ΜΕ ΙΣΤΟΡΙΚΟ
                        .Open("SELECT TOP 1 PYR_MAS_PR_PRAXI   AS NUMBER           FROM   PYRHIST                                      WHERE  PYR_MAS_PR_PRAXI >  " & CStr(NEW_ARITH) & _
                              "  AND    PYR_MAS_HM_EKD   < '" & HmEkd & _
                              "' AND    PYR_MAS_TYPOS    =  " & CStr(Typos) & _
                              "  AND    PYR_MAS_KLAD     =  " & CStr(Klados) & _
                              "   ")

                    End If
                End If

            End If

            ' TOP 1 has no ORDER BY, so when several rows match, the database decides which larger
            ' number is reported. Only the fact that one exists is certain.
            If Not .EOF Then
                ARITH_EXISTS = .Fields("NUMBER").Value
                If Typos = 50 Or Typos = 52 Then
                    ' For types 50 and 52 a number above this limit does not count; the
                    ' queries above already leave such rows out.
                    If ARITH_EXISTS > 9100000000 Then
                        BiggerAsfalPrPrWithSmallerHmEkdExists = False
                    Else
                        BiggerAsfalPrPrWithSmallerHmEkdExists = True
                    End If
                Else

                    BiggerAsfalPrPrWithSmallerHmEkdExists = True

                End If
            End If

            .Close()

        End With

    End Function

    ''' <summary>
    ''' Looks up the MASTER_DIEYTH of the PYRMASTERB row that matches Klados, ArxAsfal and Dieyth.
    ''' With no row it returns False and sets Master_Dieyth to 0. Otherwise it returns True, with
    ''' ISNULL turning a NULL master into 0. So True with 0 means the row exists but has no master
    ''' value, and callers must check the return value rather than the 0 to tell the two cases
    ''' apart.
    ''' </summary>
    Public Function get_master_dieyth_from_master(ByVal Klados As Short, _
                                                  ByVal ArxAsfal As Long, ByVal Dieyth As Short, _
                                                  ByRef Master_Dieyth As Short) As Boolean
        Dim rs As New ADODB.Recordset

        With rs

            'Παίρνουμε το Master Διεύθυνση
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            ' If several rows match, TOP 1 without ORDER BY takes whichever one the database
            ' returns first.
            .Open("SELECT TOP 1 ISNULL(PYR_MASB_MASTER_DIEYTH,0) AS PYR_MASB_MASTER_DIEYTH  FROM   PYRMASTERB                                                        WHERE  PYR_MASB_KLAD        = " & CStr(Klados) & _
                  "                         AND    PYR_MASB_ARX_ASFAL   = " & CStr(ArxAsfal) & _
                  "                         AND    PYR_MASB_DIEYTH      = " & CStr(Dieyth) & "                         ")

            If .EOF Then
                Master_Dieyth = 0
                get_master_dieyth_from_master = False
            Else
                Master_Dieyth = .Fields("PYR_MASB_MASTER_DIEYTH").Value
                get_master_dieyth_from_master = True
            End If

            .Close()

        End With

    End Function


End Module
