Imports ADODB
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic

Partial Module DECODE_EKDOSH


    Public Sub SaveAntasfPanelPrPr(ByVal TableName As String, ByVal HmForUY As String, ByVal Klados As Short, ByVal AsfNumber As Long, ByVal ArxAsfal As Long, ByVal PrPraxi As Long, ByVal UserId As Short, ByVal HmEnarks As String, ByVal HmLhks As String, ByVal FreeFlag As Short, ByVal PalaioSymv As Boolean, ByVal AsfYsae As Short, Optional ByVal IsAkyrwsh As Boolean = False)


        Dim rs1 As New ADODB.Recordset
        Dim rs3 As New ADODB.Recordset

        'Για το SYMBOULAIO
        Dim rs4 As New ADODB.Recordset
        'Για το PANEL
        Dim rs5 As New ADODB.Recordset

        Dim FromPyrHisto As String
        Dim TableNameD As String
        Dim TableNameI As String

        FromPyrHisto = TableName & "K"
        'Ξεχωριστά το D για να μπορεί να τσεκάρει ότι υπάρχει σύμβαση
        TableNameD = TableName & "D"
        TableNameI = TableName & "I"

        ' By default the first panel lookup reads PYRMASTERK, filtered only by branch and
        ' ArxAsfal, so it is shared by every policy with those two values.
        Dim TableMaster As String
        TableMaster = "PYRMASTERK"


        Dim PanelKatSymbas As Integer
        'Για να κoιτάξει αν υπάρχει το συγκεκριμένο είδος ασφαλίσματος στο D
        Dim Whereis As String
        ' Whereis is placed directly before further AND clauses in the first three panel queries,
        ' so it must keep its trailing space.
        Whereis = "WHERE " & " " & "PYR_MASK_KLAD        = " & Klados & "  " & "AND    PYR_MASK_ARX_ASFAL   = " & ArxAsfal & "  "

        'Επειδή μέχρι τον Ιούνιο δεν πάει πίσω τον ΜΑΣΤΕΡ απο το  κριτήριο  που το μεταφέρει από το γράμμα ΔΙΕΥΘΥΝΣΗ στα αρχεία (Ι,Κ,D) άρα θα κολλήσει μετά την UY για πάντα το Master ???
        'Άμα η UY<=τον Ιουνίο πρέπει  να περάσει το Master 


        'Αυτό το κάνει γιατί στο παρελθόν  δεν κοιτούσε το κριτήριο rs4.Fields("PYR_MASI_SYS_OMAD(1-4)") = rs5.Fields("SYS_OMAD")
        'Δεν το έβαζε αρχικά για να μην έχει το ρίσκο να στείλει απαντητικό αρχείο σε λάθος CODE21?για τα ασφαλίσματα

        'The UY must be < of 6/1/2011 in order to take the Old MASTER for (Computer insurance)   κοιτάει πάντα το παλιο ΔΙΕΥΘΥΝΣΗ του ΜΑΣΤΕΡ και μέσο-ΕΚΔ για να καταλάβει το ΔΙΕΥΘΥΝΣΗ των ΑΣΦΑΛΙΣΜΑΤΩΝ 

        'Αν ισχύει ότι θα σταλεί Απαντητικό Αρχείο  με διαφορετικο όμιλο Master επεξεργάζομαι την ΜΑΣΤΕΡ εντολή αλλιώς επεξεργάζομαι την αντίστοιχη εντολή στα αντίστοιχα ΙΕΚΟ

        Dim MasterDieythFromI As String
        Dim MasterDieythFromK As String
        Dim MasterDieythFromD As String

        MasterDieythFromK = "  dbo.GET_PYR_MASTER_DIEYTH(PYR_MASK_KLAD," & ArxAsfal & ",PYR_MASK_DIEYTH) "
        MasterDieythFromI = "  dbo.GET_PYR_MASTER_DIEYTH(PYR_MASI_KLAD," & ArxAsfal & ",PYR_MASI_DIEYTH) "
        MasterDieythFromD = "  dbo.GET_PYR_MASTER_DIEYTH(PYR_MASD_KLAD," & ArxAsfal & ",PYR_MASD_DIEYTH) "
        ' For FreeFlag 3 or 4, the first panel lookup reads this policy's own PYRHISTK rows with
        ' transaction number 0 instead of PYRMASTERK. The address mapping then uses the
        ' history-based function keyed by policy number.
        If FreeFlag = 3 Or FreeFlag = 4 Then
            'Στην περίπτωση αποστολής Απαντητικού Αρχείου -Μαζικής-
            TableMaster = "PYRHISTK"
            Whereis = "WHERE " & " " & "PYR_MASK_KLAD        = " & Klados & "          AND    PYR_MASK_ARX_ASFAL   = " & ArxAsfal & "          AND    PYR_MASK_NUMBER      = " & AsfNumber & "          AND    PYR_MASK_PR_PRAXI    = 0                          "
            MasterDieythFromK = " dbo.GET_PYR_HIST_DIEYTH(PYR_MASK_KLAD,PYR_MASK_NUMBER,PYR_MASK_DIEYTH) "
            MasterDieythFromI = " dbo.GET_PYR_HIST_DIEYTH(PYR_MASI_KLAD,PYR_MASI_NUMBER,PYR_MASI_DIEYTH) "
            MasterDieythFromD = " dbo.GET_PYR_HIST_DIEYTH(PYR_MASD_KLAD,PYR_MASD_NUMBER,PYR_MASD_DIEYTH) "
        End If

        'Εδώ στέλνω Υπογραφή ημερομηνία  ΕΝΑΡΞΗΣ για να πάρει την σύμβαση
        'Επειδή ενημερώνεται η ΑΣΦΑΛΕΙΑ με Ημερομηνία Ενέργειας εντός ΜΕΡΟΥΣ και ΧΡΟΝΟΥ, σαν ΕΝΑΡΞΗ της ασφαλιστικής περιόδου


        HmForUY = Date_Add_With_Month(HmForUY, -12)

        ' The date that selects the contract period keeps the 12-month subtraction above only when
        ' AsfYsae is 5048 or 5019. For any other value it is replaced by the start date HmEnarks,
        ' so the subtraction has no effect.
        If AsfYsae <> 5048 And AsfYsae <> 5019 Then HmForUY = HmEnarks

        'Δεν είναι MASTER απο τον current ΜΕΣΟ ΕΚΔΟΣΗΣ αφαίρεσα τους 12 μήνες


        Dim UyForSymbolEnarkshs As Short
        Dim MMForSymbolEnarkshs As Short

        Dim Meres As Short
        Dim EtMer As Short


        ' The date string is read by position as year then month: "20230315" gives year 2023 and
        ' month 3. A string whose first six characters are not digits makes CDec throw here.
        UyForSymbolEnarkshs = Convert.ToInt16(CDec(VB.Mid(HmForUY, 1, 4)))
        MMForSymbolEnarkshs = Convert.ToInt16(CDec(VB.Mid(HmForUY, 5, 2)))


        ' Meres and EtMer are derived from the start and end dates and are only passed on,
        ' unchanged, to CalculatePosostaAntasfalistwn for every panel line.
        Call FindMeresEtMer(HmEnarks, HmLhks, Meres, EtMer)

        ' Every recordset uses a client-side keyset cursor with optimistic locking on connSERVER,
        ' which is what lets rs1 accept AddNew and Update later on.
        rs1.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rs1.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
        rs1.LockType = ADODB.LockTypeEnum.adLockOptimistic
        rs1.ActiveConnection = connSERVER
        rs1.CacheSize = 1 : rs1.PageSize = 1

        rs1.Open("DELETE FROM " & FromPyrHisto & " WHERE " & " " & "PYR_MASK_KLAD     = " & Klados & "   AND    PYR_MASK_NUMBER   = " & AsfNumber & "   AND    PYR_MASK_PR_PRAXI = " & PrPraxi & "   ")

        rs4.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rs4.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
        rs4.LockType = ADODB.LockTypeEnum.adLockOptimistic
        rs4.ActiveConnection = connSERVER
        rs4.CacheSize = 1 : rs4.PageSize = 1

        rs5.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rs5.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
        rs5.LockType = ADODB.LockTypeEnum.adLockOptimistic
        rs5.ActiveConnection = connSERVER
        rs5.CacheSize = 1 : rs5.PageSize = 1

        rs3.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rs3.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
        rs3.LockType = ADODB.LockTypeEnum.adLockOptimistic
        rs3.ActiveConnection = connSERVER
        rs3.CacheSize = 1 : rs3.PageSize = 1

        rs4.Open("SELECT  *, " & MasterDieythFromI & " AS MASTER_DIEYTH FROM                           " & TableNameI & "  WHERE   PYR_MASI_KLAD        = " & Klados & "  AND     PYR_MASI_NUMBER      = " & AsfNumber & "  AND     PYR_MASI_PR_PRAXI    = " & PrPraxi & "  ")

        If rs4.EOF Then
            MessageBox.Show("ΑΝΥΠΑΡΚΤΗ ΣΥΝΟΠΤΙΚΗ ΚΑΤΑΝΟΜΗ ! ", "ΔΗΜΙΟΥΡΓΙΑ ΚΑΤΑΝΟΜΗΣ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            rs4.Close()
            Exit Sub
        End If
        If rs4.RecordCount > 0 Then rs4.MoveFirst()

        'Περίπτωση IΑΤΡΙΚΟΥ ΥΔΟΣΤ/ΚΟΥ- ΄Ενα έκθεμα στον ΙΚΟ και (42-37) στον Ιο 
        '΄Υπάρχουν δυο εκθέματα στον ΙΚΟ και (42-37) στον Ιο 
        'Υπ΄αυτές τις 2 ΠΕΡΙΠΤΩΣΕΙΣ ενημερώνω 2 ΠΑΝΕΛ για τα ΙΑΤΡΙΚΑ
        Do While rs4.EOF = False

            Dim SYMBAS_KEFAL As Decimal
            Dim SYMBAS_QSHA_POSO As Decimal
            Dim SYMBAS_SURP_POSO As Decimal
            Dim SYMBAS_PESW_POSO As Decimal
            Dim SYMBAS_PEKS_POSO As Decimal
            Dim SYMBAS_IDIA_POSO As Decimal
            Dim SYMBAS_EKX1_POSO As Decimal
            Dim SYMBAS_EKX2_POSO As Decimal
            Dim SYMBAS_EKX3_POSO As Decimal

            Dim MAST_KEFAL As Decimal
            Dim MAST_QSHA_POSO As Decimal
            Dim MAST_SURP_POSO As Decimal
            Dim MAST_PESW_POSO As Decimal
            Dim MAST_PEKS_POSO As Decimal
            Dim MAST_IDIA_POSO As Decimal
            Dim MAST_EKX1_POSO As Decimal
            Dim MAST_EKX2_POSO As Decimal
            Dim MAST_EKX3_POSO As Decimal


            Dim PanelSymbEidos As String

            ' Each pair of contract (SYMBAS) and master (MAST) amounts covers the same kind. These
            ' Decimal assignments need non-NULL columns.
            SYMBAS_KEFAL = rs4.Fields("PYR_MASI_SYMBAS_KEFAL").Value
            SYMBAS_QSHA_POSO = rs4.Fields("PYR_MASI_SYMBAS_QSHA_POSO").Value
            SYMBAS_SURP_POSO = rs4.Fields("PYR_MASI_SYMBAS_SURP_POSO").Value
            SYMBAS_PESW_POSO = rs4.Fields("PYR_MASI_SYMBAS_PESW_POSO").Value
            SYMBAS_PEKS_POSO = rs4.Fields("PYR_MASI_SYMBAS_PEKS_POSO").Value
            SYMBAS_IDIA_POSO = rs4.Fields("PYR_MASI_SYMBAS_IDIA_POSO").Value
            SYMBAS_EKX1_POSO = rs4.Fields("PYR_MASI_SYMBAS_EKX1_POSO").Value
            SYMBAS_EKX2_POSO = rs4.Fields("PYR_MASI_SYMBAS_EKX2_POSO").Value
            SYMBAS_EKX3_POSO = rs4.Fields("PYR_MASI_SYMBAS_EKX3_POSO").Value

            MAST_KEFAL = rs4.Fields("PYR_MASI_MAST_KEFAL").Value
            MAST_QSHA_POSO = rs4.Fields("PYR_MASI_MAST_QSHA_POSO").Value
            MAST_SURP_POSO = rs4.Fields("PYR_MASI_MAST_SURP_POSO").Value
            MAST_PESW_POSO = rs4.Fields("PYR_MASI_MAST_PESW_POSO").Value
            MAST_PEKS_POSO = rs4.Fields("PYR_MASI_MAST_PEKS_POSO").Value
            MAST_IDIA_POSO = rs4.Fields("PYR_MASI_MAST_IDIA_POSO").Value
            MAST_EKX1_POSO = rs4.Fields("PYR_MASI_MAST_EKX1_POSO").Value
            MAST_EKX2_POSO = rs4.Fields("PYR_MASI_MAST_EKX2_POSO").Value
            MAST_EKX3_POSO = rs4.Fields("PYR_MASI_MAST_EKX3_POSO").Value

            PanelKatSymbas = rs4.Fields("PYR_MASI_KAT_SYMBAS").Value

            ' PanelSymbEidos becomes a comma list of coverage kind codes for the SQL IN clauses. A
            ' code is added when either the contract or the master amount of that kind is nonzero,
            ' in the fixed order 1,2,6,7,8,3,4,5. For example, a nonzero master SURP and a nonzero
            ' contract EKX2 give "2,4,".
            PanelSymbEidos = ""
            If Math.Abs(SYMBAS_QSHA_POSO) + Math.Abs(MAST_QSHA_POSO) <> 0 Then
                PanelSymbEidos = PanelSymbEidos + "1" & ","
            End If
            If Math.Abs(SYMBAS_SURP_POSO) + Math.Abs(MAST_SURP_POSO) <> 0 Then
                PanelSymbEidos = PanelSymbEidos + "2" & ","
            End If
            If Math.Abs(SYMBAS_PESW_POSO) + Math.Abs(MAST_PESW_POSO) <> 0 Then
                PanelSymbEidos = PanelSymbEidos + "6" & ","
            End If
            If Math.Abs(SYMBAS_PEKS_POSO) + Math.Abs(MAST_PEKS_POSO) <> 0 Then
                PanelSymbEidos = PanelSymbEidos + "7" & ","
            End If
            If Math.Abs(SYMBAS_IDIA_POSO) + Math.Abs(MAST_IDIA_POSO) <> 0 Then
                PanelSymbEidos = PanelSymbEidos + "8" & ","
            End If
            If Math.Abs(SYMBAS_EKX1_POSO) + Math.Abs(MAST_EKX1_POSO) <> 0 Then
                PanelSymbEidos = PanelSymbEidos + "3" & ","
            End If
            If Math.Abs(SYMBAS_EKX2_POSO) + Math.Abs(MAST_EKX2_POSO) <> 0 Then
                PanelSymbEidos = PanelSymbEidos + "4" & ","
            End If
            If Math.Abs(SYMBAS_EKX3_POSO) + Math.Abs(MAST_EKX3_POSO) <> 0 Then
                PanelSymbEidos = PanelSymbEidos + "5" & ","
            End If
            'Ανάγνωση εγγραφής Με Κριτήριο σύμβαση και  ΠΕΡΙΓΡΑΦΗ MASTER Διεύθυνση και ΟΜΑΔΑ ΣΥΣΧΕΤΙΣΜΩΝ
            If PanelSymbEidos = "" Then
                ' When no amount is nonzero the list becomes "0", so IN (0) stays valid SQL and
                ' only kind 0 panel rows can match.
                PanelSymbEidos = 0
            Else
                ' Removes the single trailing comma, so "2,4," becomes "2,4".
                If Mid(PanelSymbEidos.Trim, Len(PanelSymbEidos.Trim), 1).Trim = "," Then
                    PanelSymbEidos = Mid(PanelSymbEidos, 1, Len(PanelSymbEidos.Trim) - 1).Trim
                End If
            End If

            rs3.Open("SELECT ISNULL(SUM(PYR_MASD_KATH_ASF),0) AS KATH_ASF        FROM " & TableNameD & "  " & "WHERE  PYR_MASD_KLAD        = " & Klados & "  " & "AND    PYR_MASD_NUMBER      = " & AsfNumber & "  " & "AND    PYR_MASD_PR_PRAXI    = " & PrPraxi & "  " & "AND    PYR_MASD_SYS_OMAD    = " & rs4.Fields("PYR_MASI_SYS_OMAD").Value & "  " & IIf(PalaioSymv, "AND    " & MasterDieythFromD & " = " & rs4.Fields("MASTER_DIEYTH").Value & " ", "AND    PYR_MASD_DIEYTH = " & rs4.Fields("PYR_MASI_DIEYTH").Value & " "))

            If rs3.EOF Then
                MessageBox.Show("ΑΝΥΠΑΡΚΤA ΚΑΘΑΡΑ ΑΣΦΑΛΙΣΤΡΑ (TABLE D) ΓΙΑ ΤΗΝ MASTER ΔΙΕΥΘΥΝΣΗ " & rs4.Fields("PYR_MASI_DIEYTH").Value & "ΟΜΑΔΑ ΣΥΣ. " & rs4.Fields("PYR_MASI_SYS_OMAD").Value & " ! ", "ΔΗΜΙΟΥΡΓΙΑ ΚΑΤΑΝΟΜΗΣ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                rs3.Close()
                rs4.Close()
                If rs1.State = ADODB.ObjectStateEnum.adStateOpen Then rs1.Close()
                Exit Sub
            End If

            Dim KathikAntApothSum1 As Decimal
            KathikAntApothSum1 = rs3.Fields("KATH_ASF").Value

            If KathikAntApothSum1 = 0 Then
                'Δεν υπάρχει το συγκεκριμένο είδος ασφαλίσματος στο D

            End If
            rs3.Close()

            rs5.Open("SELECT PYR_MASK_SYMBAS_PERIGR AS SYMBAS_PERIGR              ,        PYR_MASK_UY            AS SYMBAS_ETOS                ,        PYR_MASK_UM            AS SYMBAS_MHNAS               ,        PYR_MASK_KAT_SYMBAS    AS SYMBAS_KATHG               ,        PYR_MASK_SYMBAS_EIDOS  AS SYMBAS_EIDOS               ,        PYR_MASK_BROKER_CIF    AS SYMBAS_BROKER              ,        PYR_MASK_ANTASF_CIF    AS SYMBAS_ANTASF              ,        PYR_MASK_ANTASF_PROAIR_PERC AS SYMBAS_PROAIR_PERC    ,        PYR_MASK_KEF_PERC      AS SYMBAS_KEF_PERC            ,        PYR_MASK_ANTASF_EIDOS  AS SYMBAS_ANTASF_EIDOS        ,        PYR_MASK_ANTASF_PERC   AS SYMBAS_ANTASF_PERC         ,        PYR_MASK_ANTASF_PROM   AS SYMBAS_ANTASF_PROM         ,        PYR_MASK_IDIA          AS SYMBAS_IDIA                ,        PYR_MASK_TIMOL         AS SYMBAS_TIMOLOGIO                    FROM " & TableMaster & "                            " & Whereis & "AND    PYR_MASK_SYS_OMAD    = " & rs4.Fields("PYR_MASI_SYS_OMAD").Value & "  " & "AND    PYR_MASK_SYMBAS_EIDOS IN (" & PanelSymbEidos & ")     " & "AND    PYR_MASK_DIEYTH = " & rs4.Fields("PYR_MASI_DIEYTH").Value & " ")

            If rs5.EOF = False Then
                If rs5.Fields("SYMBAS_KATHG").Value = PanelKatSymbas Then GoTo To_PanelYparxei
            End If
            rs5.Close()
            ' Second attempt: this policy's own PYRHISTK rows with transaction number 0, using the
            ' same group, kinds and address filters.
            rs5.Open("SELECT PYR_MASK_SYMBAS_PERIGR AS SYMBAS_PERIGR              ,        PYR_MASK_UY            AS SYMBAS_ETOS                ,        PYR_MASK_UM            AS SYMBAS_MHNAS               ,        PYR_MASK_KAT_SYMBAS    AS SYMBAS_KATHG               ,        PYR_MASK_SYMBAS_EIDOS  AS SYMBAS_EIDOS               ,        PYR_MASK_BROKER_CIF    AS SYMBAS_BROKER              ,        PYR_MASK_ANTASF_CIF    AS SYMBAS_ANTASF              ,        PYR_MASK_ANTASF_PROAIR_PERC AS SYMBAS_PROAIR_PERC    ,        PYR_MASK_KEF_PERC      AS SYMBAS_KEF_PERC            ,        PYR_MASK_ANTASF_EIDOS  AS SYMBAS_ANTASF_EIDOS        ,        PYR_MASK_ANTASF_PERC   AS SYMBAS_ANTASF_PERC         ,        PYR_MASK_ANTASF_PROM   AS SYMBAS_ANTASF_PROM         ,        PYR_MASK_IDIA          AS SYMBAS_IDIA                ,        PYR_MASK_TIMOL         AS SYMBAS_TIMOLOGIO                    FROM PYRHISTK                                          " & Whereis & "AND    PYR_MASK_NUMBER      = " & AsfNumber & "               " & "AND   PYR_MASK_PR_PRAXI     = 0                               " & "AND    PYR_MASK_SYS_OMAD    = " & rs4.Fields("PYR_MASI_SYS_OMAD").Value & "  " & "AND    PYR_MASK_SYMBAS_EIDOS IN (" & PanelSymbEidos & ")     " & "AND    PYR_MASK_DIEYTH = " & rs4.Fields("PYR_MASI_DIEYTH").Value & " ")

            If rs5.EOF = False Then
                If rs5.Fields("SYMBAS_KATHG").Value = PanelKatSymbas Then GoTo To_PanelYparxei
            End If
            rs5.Close()
            ' Third attempt: the policy's history rows for any transaction and any address.
            ' DISTINCT merges copies that repeat across transactions.
            rs5.Open("SELECT DISTINCT PYR_MASK_SYMBAS_PERIGR AS SYMBAS_PERIGR     ,        PYR_MASK_UY            AS SYMBAS_ETOS                ,        PYR_MASK_UM            AS SYMBAS_MHNAS               ,        PYR_MASK_KAT_SYMBAS    AS SYMBAS_KATHG               ,        PYR_MASK_SYMBAS_EIDOS  AS SYMBAS_EIDOS               ,        PYR_MASK_BROKER_CIF    AS SYMBAS_BROKER              ,        PYR_MASK_ANTASF_CIF    AS SYMBAS_ANTASF              ,        PYR_MASK_ANTASF_PROAIR_PERC AS SYMBAS_PROAIR_PERC    ,        PYR_MASK_KEF_PERC      AS SYMBAS_KEF_PERC            ,        PYR_MASK_ANTASF_EIDOS  AS SYMBAS_ANTASF_EIDOS        ,        PYR_MASK_ANTASF_PERC   AS SYMBAS_ANTASF_PERC         ,        PYR_MASK_ANTASF_PROM   AS SYMBAS_ANTASF_PROM         ,        PYR_MASK_IDIA          AS SYMBAS_IDIA                ,        PYR_MASK_TIMOL         AS SYMBAS_TIMOLOGIO                    FROM PYRHISTK                                          " & Whereis & "AND    PYR_MASK_NUMBER      = " & AsfNumber & "               " & "AND    PYR_MASK_SYS_OMAD    = " & rs4.Fields("PYR_MASI_SYS_OMAD").Value & "  " & "AND    PYR_MASK_SYMBAS_EIDOS IN (" & PanelSymbEidos & ")     ")

            If rs5.EOF = False Then
                If rs5.Fields("SYMBAS_KATHG").Value = PanelKatSymbas Then GoTo To_PanelYparxei
            End If
            rs5.Close()


            ' No stored panel matched, so a contract period is looked up instead. It takes the
            ' latest PYRSYMBAS period of the category in the policy year whose month is not after
            ' the policy month; for year 2023 and month 3, a 2023/1 period qualifies but 2023/6
            ' does not.
            rs5.Open("SELECT TOP 1 PYRSYMBAS.SYMBAS_ETOS          ,                                 PYRSYMBAS.SYMBAS_MHNAS                              FROM   PYRSYMBAS                                                 WHERE  PYRSYMBAS.SYMBAS_ETOS   = " & UyForSymbolEnarkshs & "  AND    PYRSYMBAS.SYMBAS_MHNAS <= " & MMForSymbolEnarkshs & "  AND    PYRSYMBAS.SYMBAS_KATHG  = " & PanelKatSymbas & "  ORDER BY PYRSYMBAS.SYMBAS_ETOS DESC, PYRSYMBAS.SYMBAS_MHNAS DESC ")

            If rs5.EOF Then
                'Πεδίο για ενημέρωση λάθος στην κατηγορία σύμβασης που δήλωσε το Ον και βρέθηκε σε άλλο UY

                rs5.Close()
                ' Fallback: the latest period of the category in any earlier year.
                rs5.Open("SELECT TOP 1 PYRSYMBAS.SYMBAS_ETOS          ,                                 PYRSYMBAS.SYMBAS_MHNAS                              FROM   PYRSYMBAS                                                 WHERE  PYRSYMBAS.SYMBAS_ETOS   < " & UyForSymbolEnarkshs & "  AND    PYRSYMBAS.SYMBAS_KATHG  = " & PanelKatSymbas & "  ORDER BY PYRSYMBAS.SYMBAS_ETOS DESC, PYRSYMBAS.SYMBAS_MHNAS DESC ")


            End If

            If rs5.EOF Then
                'Πεδίο για ενημέρωση λάθος στην κατηγορία σύμβασης

                rs5.Close()
                ' Last fallback ignores the year and takes the category's latest period of all.
                ' The user is asked to confirm because that period may lie in a different year
                ' from the policy.
                rs5.Open("SELECT TOP 1 PYRSYMBAS.SYMBAS_ETOS          ,                                 PYRSYMBAS.SYMBAS_MHNAS                              FROM   PYRSYMBAS                                                 WHERE  PYRSYMBAS.SYMBAS_KATHG  = " & PanelKatSymbas & "  ORDER BY PYRSYMBAS.SYMBAS_ETOS DESC, PYRSYMBAS.SYMBAS_MHNAS DESC ")

                Dim SumbaseisL As DialogResult

                ' Answering Yes goes on with the period found by the query above, if it found one.
                SumbaseisL = MessageBox.Show("Η Κατηγορία Σύμβασης βρέθηκε σε διαφορετικό UY από αυτό του συμβολαίου. Θέλετε να προχωρήσετε? ", "ΠΡΟΕΙΔΟΠΟΙΗΣΗ ΓΙΑ ΤΟ UY ΤΗΣ ΣΥΜΒΑΣΗΣ!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)

                If SumbaseisL = DialogResult.No Or rs5.EOF Then

                    MessageBox.Show("[1]-ΑΝΥΠΑΡΚΤΟ PANEL ΑΝΤΑΣΦΑΛΙΣΤΩΝ" & " ΓΙΑ ΕΤΟΣ " & UyForSymbolEnarkshs.ToString.Trim & vbCrLf & " - ΜΗΝΑ " & MMForSymbolEnarkshs.ToString.Trim & vbCrLf & " - ΚΑΤΗΓΟΡΙΑ " & PanelKatSymbas.ToString.Trim & vbCrLf & "  ή ΘΑ ΔΟΘΕΙ 100% ΠΡΟΑΙΡ.ΑΝΤΑΣΦΑΛΕΙΑ ", "ΛΑΘΟΣ ΣΤΟ PANEL ΑΝΤΑΣΦΑΛΙΣΤΩΝ!", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    rs5.Close()
                    rs4.Close()
                    If rs1.State = ADODB.ObjectStateEnum.adStateOpen Then rs1.Close()
                    Exit Sub
                End If

            End If

            Dim UySymbas As Short
            Dim UmSymbas As Short

            ' The year and month come from whichever of the three period queries returned a row.
            UySymbas = rs5.Fields("SYMBAS_ETOS").Value
            UmSymbas = rs5.Fields("SYMBAS_MHNAS").Value
            rs5.Close()

            'Ανάγνωση του PANEL με βάση την κατηγορία σύμβασης
            rs5.Open("SELECT PYRSYMBAS.SYMBAS_PERIGR              ,                           PYRSYMBAS_PANEL.SYMBAS_ETOS          ,                           PYRSYMBAS_PANEL.SYMBAS_MHNAS         ,                           PYRSYMBAS_PANEL.SYMBAS_KATHG         ,                           PYRSYMBAS_PANEL.SYMBAS_EIDOS         ,                           PYRSYMBAS_PANEL.SYMBAS_BROKER        ,                           PYRSYMBAS_PANEL.SYMBAS_ANTASF        ,                           0             AS  SYMBAS_PROAIR_PERC ,                           PYRSYMBAS_PANEL.SYMBAS_KEF_PERC      ,                           PYRSYMBAS_PANEL.SYMBAS_ANTASF_EIDOS  ,                           PYRSYMBAS_PANEL.SYMBAS_ANTASF_PERC   ,                           PYRSYMBAS_PANEL.SYMBAS_ANTASF_PROM   ,                           PYRSYMBAS_PANEL.SYMBAS_IDIA          ,                           PYRSYMBAS_PANEL.SYMBAS_TIMOLOGIO                          FROM   PYRSYMBAS,PYRSYMBAS_PANEL                                 WHERE  PYRSYMBAS.SYMBAS_ETOS   = PYRSYMBAS_PANEL.SYMBAS_ETOS " & "    AND    PYRSYMBAS.SYMBAS_MHNAS  = PYRSYMBAS_PANEL.SYMBAS_MHNAS " & "   AND    PYRSYMBAS.SYMBAS_KATHG  = PYRSYMBAS_PANEL.SYMBAS_KATHG " & "   AND    PYRSYMBAS.SYMBAS_ETOS   = " & UySymbas & "  AND    PYRSYMBAS.SYMBAS_MHNAS  = " & UmSymbas & "  AND    PYRSYMBAS.SYMBAS_KATHG  = " & PanelKatSymbas & "  AND    PYRSYMBAS_PANEL.SYMBAS_EIDOS IN (" & PanelSymbEidos & ")      ORDER BY PYRSYMBAS.SYMBAS_ETOS DESC, PYRSYMBAS.SYMBAS_MHNAS DESC ")

            ' The panel query joins PYRSYMBAS to PYRSYMBAS_PANEL on year, month and category,
            ' limited to the found period, the category and the coverage kinds. On this path
            ' SYMBAS_PROAIR_PERC is always 0, while the stored-panel paths carry the stored
            ' percentage. An empty result ends the routine.
            If rs5.EOF = True Then
                MessageBox.Show("[2]-ΑΝΥΠΑΡΚΤΟ PANEL ΑΝΤΑΣΦΑΛΙΣΤΩΝ " & " (TABLE D) ΓΙΑ ΤΗΝ MASTER ΔΙΕΥΘΥΝΣΗ " & rs4.Fields("PYR_MASI_DIEYTH").Value & "ΟΜΑΔΑ ΣΥΣ. " & rs4.Fields("PYR_MASI_SYS_OMAD").Value & " ! ", "ΛΑΘΟΣ ΣΤΟ PANEL ΑΝΤΑΣΦΑΛΙΣΤΩΝ!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                rs5.Close()
                rs4.Close()
                If rs1.State = ADODB.ObjectStateEnum.adStateOpen Then rs1.Close()
                Exit Sub
            End If

To_PanelYparxei:

            ' Both the stored-panel path and the contract path arrive here with rs5 holding panel
            ' lines under the same column aliases, which the loop below reads by name.
            If rs5.RecordCount > 0 Then rs5.MoveFirst()

            If rs1.State = ADODB.ObjectStateEnum.adStateOpen Then rs1.Close()
            ' rs1 is reopened on one row of the K table only to get an updatable recordset for
            ' AddNew; the row it reads is never used.
            rs1.Open("SELECT TOP 1 *             FROM   " & FromPyrHisto & "  ")

            Do While rs5.EOF = False
                Dim Diythp As Short
                Dim SysOmadep As Short

                rs1.AddNew()
                'Εδώ το rs4 PYR_MASI_DIEYTH -KEFALAIO Ή MASTER ΔΙΕΥΘΥΝΣΗ- θα δώσει την τιμή στον πίνακα ΡYΓΗ ΑΝΤΑΣΦΑΛΙΣΗ
                Diythp = rs4.Fields("PYR_MASI_DIEYTH").Value

                SysOmadep = rs4.Fields("PYR_MASI_SYS_OMAD").Value
                PanelKatSymbas = rs4.Fields("PYR_MASI_KAT_SYMBAS").Value
                ' ARX_ASFAL is written only when the output table is PYRHISTK.
                If FromPyrHisto = "PYRHISTK" Then rs1.Fields("PYR_MASK_ARX_ASFAL").Value = ArxAsfal
                rs1.Fields("PYR_MASK_KLAD").Value = Klados
                rs1.Fields("PYR_MASK_NUMBER").Value = AsfNumber
                rs1.Fields("PYR_MASK_PR_PRAXI").Value = PrPraxi

                rs1.Fields("PYR_MASK_DIEYTH").Value = Diythp

                rs1.Fields("PYR_MASK_SYS_OMAD").Value = SysOmadep
                rs1.Fields("PYR_MASK_KAT_SYMBAS").Value = PanelKatSymbas
                rs1.Fields("PYR_MASK_SYMBAS_EIDOS").Value = rs5.Fields("SYMBAS_EIDOS").Value
                rs1.Fields("PYR_MASK_BROKER_CIF").Value = rs5.Fields("SYMBAS_BROKER").Value
                rs1.Fields("PYR_MASK_ANTASF_CIF").Value = rs5.Fields("SYMBAS_ANTASF").Value
                'Ποσοστό (%) ΚΕΦΑΛΑΙΟΥ
                rs1.Fields("PYR_MASK_KEF_PERC").Value = rs5.Fields("SYMBAS_KEF_PERC").Value
                'Ποσοστό (%) ΠΡΟΑΙΡΕΤΙΚΗΣ ΑΝΤΑΣΦΑΛΙΣΗΣ
                rs1.Fields("PYR_MASK_ANTASF_PROAIR_PERC").Value = rs5.Fields("SYMBAS_PROAIR_PERC").Value

                rs1.Fields("PYR_MASK_ANTASF_EIDOS").Value = rs5.Fields("SYMBAS_ANTASF_EIDOS").Value
                rs1.Fields("PYR_MASK_ANTASF_PERC").Value = rs5.Fields("SYMBAS_ANTASF_PERC").Value

                rs1.Fields("PYR_MASK_TIMOL").Value = rs5.Fields("SYMBAS_TIMOLOGIO").Value

                'Αποθήκευση ΤΕΑΠΕ

                rs1.Fields("PYR_MASK_TEAPAE").Value = 2

                ' TEAPAE starts at 2 and is then overridden by branch, using different mappings
                ' depending on whether the connection string contains "5019". For example, branch
                ' 21 keeps 2 when "5019" is present and gets 0 otherwise, branch 18 gets 1 only
                ' when it is present, and branch 11 gets 1 only when it is absent.
                If InStr(UCase(connSERVER.ConnectionString), "5019") > 0 Then

                    If Klados = 18 Then rs1.Fields("PYR_MASK_TEAPAE").Value = 1
                    If Klados = 21 Then rs1.Fields("PYR_MASK_TEAPAE").Value = 2

                    If Klados = 16 Then rs1.Fields("PYR_MASK_TEAPAE").Value = 1
                    If Klados = 15 Then rs1.Fields("PYR_MASK_TEAPAE").Value = 0

                Else
                    If Klados = 16 Then rs1.Fields("PYR_MASK_TEAPAE").Value = 1
                    If Klados = 15 Then rs1.Fields("PYR_MASK_TEAPAE").Value = 0


                    If Klados = 21 Then rs1.Fields("PYR_MASK_TEAPAE").Value = 0

                    If Klados = 11 Then rs1.Fields("PYR_MASK_TEAPAE").Value = 1

                End If


                rs1.Fields("PYR_MASK_ANTASF_PROM").Value = rs5.Fields("SYMBAS_ANTASF_PROM").Value
                'Αποθήκευση περιγραφής ΚΑΤΗΓΟΡΙΑΣ πχ ΚΟΜΜΩΤΕΣ κτλ.

                rs1.Fields("PYR_MASK_SYMBAS_PERIGR").Value = rs5.Fields("SYMBAS_PERIGR").Value

                rs1.Fields("PYR_MASK_IDIA").Value = rs5.Fields("SYMBAS_IDIA").Value
                ' UY and UM record the period of the panel line: the stored row's own values, or
                ' the PYRSYMBAS period found above.
                rs1.Fields("PYR_MASK_UY").Value = rs5.Fields("SYMBAS_ETOS").Value
                rs1.Fields("PYR_MASK_UM").Value = rs5.Fields("SYMBAS_MHNAS").Value


                rs1.Fields("PYR_MASK_HM_PPW").Value = "00000000"
                ' The row is saved before CalculatePosostaAntasfalistwn runs. That call receives
                ' the same keys, kind, broker and reinsurer as this row, plus both amount sets,
                ' the D sum, the day counts and the invoice field.
                rs1.Update()

                CalculatePosostaAntasfalistwn(FromPyrHisto, Klados, AsfNumber, ArxAsfal, PrPraxi, Diythp, SysOmadep, PanelKatSymbas, rs5.Fields("SYMBAS_EIDOS").Value, rs5.Fields("SYMBAS_BROKER").Value, rs5.Fields("SYMBAS_ANTASF").Value, FreeFlag, SYMBAS_KEFAL, SYMBAS_QSHA_POSO, SYMBAS_SURP_POSO, SYMBAS_PESW_POSO, SYMBAS_PEKS_POSO, SYMBAS_IDIA_POSO, SYMBAS_EKX1_POSO, SYMBAS_EKX2_POSO, SYMBAS_EKX3_POSO, MAST_KEFAL, MAST_QSHA_POSO, MAST_SURP_POSO, MAST_PESW_POSO, MAST_PEKS_POSO, MAST_IDIA_POSO, MAST_EKX1_POSO, MAST_EKX2_POSO, MAST_EKX3_POSO, UserId, KathikAntApothSum1, AsfYsae, 0D, Meres, EtMer, rs5.Fields("SYMBAS_TIMOLOGIO").Value)

                ' Advancing rs5 moves to the next panel line, which gets its own output row and
                ' its own calculation call.
                rs5.MoveNext()
            Loop
            rs5.Close()

            rs4.MoveNext()
        Loop
        ' On normal completion rs4 and rs1 are closed here; each error exit above closes them
        ' itself before leaving.
        rs4.Close()
        If rs1.State = ADODB.ObjectStateEnum.adStateOpen Then rs1.Close()

    End Sub
End Module
