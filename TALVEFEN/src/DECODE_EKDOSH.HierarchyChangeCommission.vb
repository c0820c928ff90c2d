' Works out six per-level percentage values for one coverage from a key, its previous chain of six
' codes and its previous level, and also reads package renewal settings and a coverage's OROS
' value. Find_Prakt_KalPromi_Allagi_Dentrou first looks for the newest matching history row. If it
' finds one, it returns that row's six stored percentages unchanged. Only when no row is found
' does it build the values from the special percentages or the base budget percentages passed in.
' Paketo_Params_Anane and Find_Kalyps_Oro_Apo_Master are separate single-row lookups that return
' False with zeroed outputs when nothing matches. All three open a client-side, forward-only,
' read-only recordset on the shared connSERVER connection.
Option Strict Off
Option Explicit On

Imports ADODB

Partial Module DECODE_EKDOSH

    ''' <summary>
    ''' Fills KalPososta with six values, indexes 0 to 5. OldPraCifDentro must hold at least six
    ''' entries because all six go into the query. When no history row matches and OldPraLevel is
    ''' not 0, EidPososta or PrPraxBasProm must hold six entries, and OldPraLevel must be 1 to 6
    ''' because OldPraLevel - 1 indexes the array.
    ''' </summary>
    Public Sub Find_Prakt_KalPromi_Allagi_Dentrou(ByVal ProexwnKlados As Short, _
                                                  ByVal PraCif As Integer, _
                                                  ByVal OldPraCifDentro() As Integer, _
                                                  ByVal OldPraLevel As Short, _
                                                  ByVal Kalypsh As Short, _
                                                  ByVal Paketo As Short, _
                                                  ByVal EidPososta() As Decimal, _
                                                  ByVal ApplyPromhAsfal As Boolean, _
                                                  ByVal DikeoAsfal As Decimal, _
                                                  ByVal PraBasDikeoAsfal As Decimal, _
                                                  ByVal PrPraxBasProm() As Decimal, _
                                                  ByRef KalPososta() As Decimal, _
                                                  Optional ByVal SeismosEidiki As Decimal = 0)
        Dim rsCOMMON As New Recordset
        Dim i As Short
        ' Difference between the new and base amounts, added to one slot of the base budget values
        ' when neither a history row nor the special percentages apply.
        Dim DikeoAsfalDiafora As Decimal

        ' ReDim without Preserve replaces the caller's array with six zeros, so any slot not set
        ' below stays 0.
        ReDim KalPososta(5)

        'Find the Difference between new and old DikeoAsfal
        DikeoAsfalDiafora = DikeoAsfal - PraBasDikeoAsfal
        ' A zero new amount means no adjustment. DikeoAsfal 120 and PraBasDikeoAsfal 100 give a
        ' difference of 20, but DikeoAsfal 0 and PraBasDikeoAsfal 100 give 0 rather than -100.
        If DikeoAsfal = 0 Then
            DikeoAsfalDiafora = 0
        End If


        'Επιστρεφει καταληλο στρωμα(οχι τα κινητα στρωματα)
        '------------------------------------------------------

        With rsCOMMON
            ' The client-side cursor makes RecordCount a real count for the empty checks below; a
            ' cache and page size of 1 suit reading a single TOP 1 row.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            ' Klados 19 searches the CARHIST/CARHISTC history tables and every other klados
            ' searches PYRHIST/PYRHISTD; the ElseIf is always true when reached, so exactly one
            ' branch runs.
            If ProexwnKlados = 19 Then

                ' When a package is given, the first search also requires the same package key; if
                ' that finds nothing, control falls through to the same query without the package
                ' filter.
                If Paketo <> 0 Then

                    ' Newest row by CAR_MAS_NUMBER with PR_PRAXI 0, the same key, the same six old
                    ' chain codes and old level, APPLY_EID_PROM 0, and a KALPROM-flagged detail
                    ' row for this coverage.
                    .Open("SELECT TOP 1                                                                    CARHIST.CAR_MAS_NUMBER,                                                  CARHISTC.CAR_MASC_KALYPS,                                                CARHISTC.CAR_MASC_PROMH_1,                                               CARHISTC.CAR_MASC_PROMH_2,                                               CARHISTC.CAR_MASC_PROMH_3,                                               CARHISTC.CAR_MASC_PROMH_4,                                               CARHISTC.CAR_MASC_PROMH_5,                                               CARHISTC.CAR_MASC_PROMH_6,                                               CARHISTC.CAR_MASC_KALPROM                                         FROM   CARHIST,CARHISTC                                                  WHERE  CARHIST.CAR_MAS_ARX_ASFAL        = CARHISTC.CAR_MASC_ARX_ASFAL    AND    CARHIST.CAR_MAS_NUMBER           = CARHISTC.CAR_MASC_NUMBER       AND    CARHIST.CAR_MAS_PR_PRAXI         = CARHISTC.CAR_MASC_PR_PRAXI     AND    CARHIST.CAR_MAS_PR_PRAXI         = 0                              AND    CARHIST.CAR_MAS_PRA_CIF          = " & PraCif & "                 AND    CARHIST.CAR_MAS_PRA_CIF1         = " & OldPraCifDentro(0) & "     AND    CARHIST.CAR_MAS_PRA_CIF2         = " & OldPraCifDentro(1) & "     AND    CARHIST.CAR_MAS_PRA_CIF3         = " & OldPraCifDentro(2) & "     AND    CARHIST.CAR_MAS_PRA_CIF4         = " & OldPraCifDentro(3) & "     AND    CARHIST.CAR_MAS_PRA_CIF5         = " & OldPraCifDentro(4) & "     AND    CARHIST.CAR_MAS_PRA_CIF6         = " & OldPraCifDentro(5) & "     AND    CARHIST.CAR_MAS_PRA_LEVEL        = " & OldPraLevel & "            AND    CARHIST.CAR_MAS_APPLY_EID_PROM   = 0                              AND    CARHIST.CAR_MAS_PAKET_KEY        = " & Paketo & "                 AND    CARHISTC.CAR_MASC_KALYPS         = " & Kalypsh & "                AND    CARHISTC.CAR_MASC_KALPROM        = 1                              ORDER BY CAR_MAS_NUMBER DESC                                             ")

                    If .RecordCount = 0 Then
                        ' Closing here lets the same recordset be reopened for the fallback query.
                        .Close()
                    Else
                        ' A stored history row wins outright: its six PROMH columns are returned
                        ' as they are, and none of the calculation below runs.
                        KalPososta(0) = .Fields("CAR_MASC_PROMH_1").Value
                        KalPososta(1) = .Fields("CAR_MASC_PROMH_2").Value
                        KalPososta(2) = .Fields("CAR_MASC_PROMH_3").Value
                        KalPososta(3) = .Fields("CAR_MASC_PROMH_4").Value
                        KalPososta(4) = .Fields("CAR_MASC_PROMH_5").Value
                        KalPososta(5) = .Fields("CAR_MASC_PROMH_6").Value
                        .Close()
                        Exit Sub
                    End If
                End If

                ' Fallback for klados 19 with the same conditions minus the package key, so it
                ' also runs when Paketo is 0.
                .Open("SELECT TOP 1                                                                    CARHIST.CAR_MAS_NUMBER,                                                  CARHISTC.CAR_MASC_KALYPS,                                                CARHISTC.CAR_MASC_PROMH_1,                                               CARHISTC.CAR_MASC_PROMH_2,                                               CARHISTC.CAR_MASC_PROMH_3,                                               CARHISTC.CAR_MASC_PROMH_4,                                               CARHISTC.CAR_MASC_PROMH_5,                                               CARHISTC.CAR_MASC_PROMH_6,                                               CARHISTC.CAR_MASC_KALPROM                                         FROM   CARHIST,CARHISTC                                                  WHERE  CARHIST.CAR_MAS_ARX_ASFAL        = CARHISTC.CAR_MASC_ARX_ASFAL    AND    CARHIST.CAR_MAS_NUMBER           = CARHISTC.CAR_MASC_NUMBER       AND    CARHIST.CAR_MAS_PR_PRAXI         = CARHISTC.CAR_MASC_PR_PRAXI     AND    CARHIST.CAR_MAS_PR_PRAXI         = 0                              AND    CARHIST.CAR_MAS_PRA_CIF          = " & PraCif & "                 AND    CARHIST.CAR_MAS_PRA_CIF1         = " & OldPraCifDentro(0) & "     AND    CARHIST.CAR_MAS_PRA_CIF2         = " & OldPraCifDentro(1) & "     AND    CARHIST.CAR_MAS_PRA_CIF3         = " & OldPraCifDentro(2) & "     AND    CARHIST.CAR_MAS_PRA_CIF4         = " & OldPraCifDentro(3) & "     AND    CARHIST.CAR_MAS_PRA_CIF5         = " & OldPraCifDentro(4) & "     AND    CARHIST.CAR_MAS_PRA_CIF6         = " & OldPraCifDentro(5) & "     AND    CARHIST.CAR_MAS_PRA_LEVEL        = " & OldPraLevel & "            AND    CARHIST.CAR_MAS_APPLY_EID_PROM   = 0                              AND    CARHISTC.CAR_MASC_KALYPS         = " & Kalypsh & "                AND    CARHISTC.CAR_MASC_KALPROM        = 1                              ORDER BY CAR_MAS_NUMBER DESC                                             ")

                If .RecordCount = 0 Then
                    .Close()
                Else
                    KalPososta(0) = .Fields("CAR_MASC_PROMH_1").Value
                    KalPososta(1) = .Fields("CAR_MASC_PROMH_2").Value
                    KalPososta(2) = .Fields("CAR_MASC_PROMH_3").Value
                    KalPososta(3) = .Fields("CAR_MASC_PROMH_4").Value
                    KalPososta(4) = .Fields("CAR_MASC_PROMH_5").Value
                    KalPososta(5) = .Fields("CAR_MASC_PROMH_6").Value
                    .Close()
                    Exit Sub
                End If

            ElseIf ProexwnKlados <> 19 Then

                ' Same search on the PYR history tables, with an extra join and filter on klados;
                ' this side has no package-specific attempt.
                .Open("SELECT TOP 1                                                                    PYRHIST.PYR_MAS_NUMBER,                                                  PYRHISTD.PYR_MASD_KALYPS,                                                PYRHISTD.PYR_MASD_PROMH_1,                                               PYRHISTD.PYR_MASD_PROMH_2,                                               PYRHISTD.PYR_MASD_PROMH_3,                                               PYRHISTD.PYR_MASD_PROMH_4,                                               PYRHISTD.PYR_MASD_PROMH_5,                                               PYRHISTD.PYR_MASD_PROMH_6,                                               PYRHISTD.PYR_MASD_KALPROM                                         FROM   PYRHIST,PYRHISTD                                                  WHERE  PYRHIST.PYR_MAS_KLAD             = PYRHISTD.PYR_MASD_KLAD         AND    PYRHIST.PYR_MAS_ARX_ASFAL        = PYRHISTD.PYR_MASD_ARX_ASFAL    AND    PYRHIST.PYR_MAS_NUMBER           = PYRHISTD.PYR_MASD_NUMBER       AND    PYRHIST.PYR_MAS_PR_PRAXI         = PYRHISTD.PYR_MASD_PR_PRAXI     AND    PYRHIST.PYR_MAS_PR_PRAXI         = 0                              AND    PYRHIST.PYR_MAS_KLAD             = " & ProexwnKlados & "     AND    PYRHIST.PYR_MAS_PRA_CIF          = " & PraCif & "     AND    PYRHIST.PYR_MAS_PRA_CIF1         = " & OldPraCifDentro(0) & "     AND    PYRHIST.PYR_MAS_PRA_CIF2         = " & OldPraCifDentro(1) & "     AND    PYRHIST.PYR_MAS_PRA_CIF3         = " & OldPraCifDentro(2) & "     AND    PYRHIST.PYR_MAS_PRA_CIF4         = " & OldPraCifDentro(3) & "     AND    PYRHIST.PYR_MAS_PRA_CIF5         = " & OldPraCifDentro(4) & "     AND    PYRHIST.PYR_MAS_PRA_CIF6         = " & OldPraCifDentro(5) & "     AND    PYRHIST.PYR_MAS_PRA_LEVEL        = " & OldPraLevel & "            AND    PYRHIST.PYR_MAS_APPLY_EID_PROM   = 0                              AND    PYRHISTD.PYR_MASD_KALYPS         = " & Kalypsh & "                AND    PYRHISTD.PYR_MASD_KALPROM        = 1                              ORDER BY PYR_MAS_NUMBER DESC                                             ")

                If .RecordCount = 0 Then
                    .Close()
                Else
                    ' As with klados 19, a found row ends the method with the stored percentages.
                    KalPososta(0) = .Fields("PYR_MASD_PROMH_1").Value
                    KalPososta(1) = .Fields("PYR_MASD_PROMH_2").Value
                    KalPososta(2) = .Fields("PYR_MASD_PROMH_3").Value
                    KalPososta(3) = .Fields("PYR_MASD_PROMH_4").Value
                    KalPososta(4) = .Fields("PYR_MASD_PROMH_5").Value
                    KalPososta(5) = .Fields("PYR_MASD_PROMH_6").Value
                    .Close()
                    Exit Sub
                End If
            End If
        End With

        ' Reached only when no history row matched. At level 0 only the first slot gets a value
        ' and the other five end as 0.
        If OldPraLevel = 0 Then

            ' ApplyPromhAsfal selects the special value EidPososta(0); otherwise the base budget
            ' value plus the difference is used, e.g. PrPraxBasProm(0) 50 with a difference of 20
            ' gives 70.
            If ApplyPromhAsfal Then

                KalPososta(0) = EidPososta(0)
                KalPososta(1) = 0
                KalPososta(2) = 0
                KalPososta(3) = 0
                KalPososta(4) = 0
                KalPososta(5) = 0

                Dim bApplySeismos As Boolean

                ' For klados 17 and 18 only, the coverage details decide whether SeismosEidiki
                ' replaces the first slot; besides bApplySeismos, the call receives only empty
                ' strings, zeros and False.
                If ProexwnKlados = 17 Or ProexwnKlados = 18 Then

                    Find_PyrKalypsh_Details(ProexwnKlados, Kalypsh, _
                                            "", "", 0, 0, 0, "", _
                                            0, 0, 0, "", 0, 0, 0, "", 0, _
                                            0, 0, "", 0, 0, 0, 0, 0, 0, _
                                            bApplySeismos, False, 0, 0, "", "", _
                                            False, 0, 0, False, 0, _
                                            False, 0, 0, 0, _
                                            False, False, False, 0, _
                                            False, False, False, False, _
                                            False, False, False, False, _
                                            False, False, False, False)

                    ' SeismosEidiki defaults to 0, so a caller that omits it gets 0 in this slot
                    ' when the flag is set.
                    If bApplySeismos Then KalPososta(0) = SeismosEidiki


                 End If
            Else
                'KalPososta 1
                ' Πάντα από το βασικό προυπολογισμό > υπνόστρωμα
                KalPososta(0) = PrPraxBasProm(0) + DikeoAsfalDiafora '20130614
                KalPososta(1) = 0
                KalPososta(2) = 0
                KalPososta(3) = 0
                KalPososta(4) = 0
                KalPososta(5) = 0
            End If
            Exit Sub
        End If

        ' A non-zero level selects slot OldPraLevel - 1, so level 3 maps to KalPososta(2).
        If OldPraLevel <> 0 Then

            If ApplyPromhAsfal Then

                ' All six special percentages are taken as they are, with no difference added.
                For i = 0 To 5
                    KalPososta(i) = EidPososta(i)
                Next i

                Dim bApplySeismos As Boolean

                If ProexwnKlados = 17 Or ProexwnKlados = 18 Then

                    Find_PyrKalypsh_Details(ProexwnKlados, Kalypsh, _
                                           "", "", 0, 0, 0, "", _
                                           0, 0, 0, "", 0, 0, 0, "", 0, _
                                           0, 0, "", 0, 0, 0, 0, 0, 0, _
                                           bApplySeismos, False, 0, 0, "", "", _
                                           False, 0, 0, False, 0, _
                                           False, 0, 0, 0, _
                                           False, False, False, 0, _
                                           False, False, False, False, _
                                           False, False, False, False, _
                                           False, False, False, False)

                    ' With the flag set, only the old level's slot keeps a value, SeismosEidiki;
                    ' level 2 gives 0, SeismosEidiki, 0, 0, 0, 0.
                    If bApplySeismos Then
                        KalPososta(0) = 0
                        KalPososta(1) = 0
                        KalPososta(2) = 0
                        KalPososta(3) = 0
                        KalPososta(4) = 0
                        KalPososta(5) = 0
                        KalPososta(OldPraLevel - 1) = SeismosEidiki
                    End If
                    ' Klados 17 and 18 leave here whether or not the flag is set; other klados
                    ' reach the end of the method with the special percentages.
                    Exit Sub

                End If
            Else
                'KalPososta 2
                For i = 0 To 5                     'Παίρνω όλους τους ανανεωμένους διαθεσεις και ασφαλτος
                    ' All six base budget values are copied, then only the old level's slot gets
                    ' the difference added; level 2, PrPraxBasProm(1) 40 and a difference of 20
                    ' give KalPososta(1) 60, with the other slots unchanged.
                    KalPososta(i) = PrPraxBasProm(i)
                Next i

                ' Αυτό είιναι κατέβασμα με βαση το βασικό προυπολογισμό οπότε δεν χρεια 
                ' να βρω το παλιο εμοιουμενο ή να το εμφανίσω-
                KalPososta(OldPraLevel - 1) = PrPraxBasProm(OldPraLevel - 1) + DikeoAsfalDiafora '20130614
            End If
        End If

    End Sub

    'Φερει τα στοιχεια του πακετου που σχετιζονται με την αναναεση 
    Public Function Paketo_Params_Anane(ByVal KLADOS As Short, _
                                        ByVal Paketo As Short, _
                                        ByRef IncPososto As Decimal, _
                                        ByRef AFFECT_ASTEYTH As Boolean, _
                                        ByRef ASTEYTH_SYNT As Decimal, _
                                        ByRef ASTEYTH_MAXKEF As Decimal) As Boolean

        ' Returns, by reference, an increase percentage, a flag, a factor and a maximum for one
        ' package and klados. With no matching row every output is reset to 0 or False and the
        ' function returns False, so the outputs never keep the caller's earlier values.
        Dim rsCommon As New Recordset
        
        With rsCommon
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' TOP 1 has no ORDER BY, so if several rows share package and klados, the database
            ' decides which one is read.
            .Open("SELECT TOP 1 PYRSPA_ANANE_INC_POS,PYRSPA_ANANE_ASTEYTH,                      PYRSPA_ANANE_ASTEYTH_SYNT,PYRSPA_ANANE_ASTEYTH_MAX FROM PYRPAKETAA                                                 WHERE  PYRSPA_PAKET     = " & Paketo & _
                                     "                        AND    PYRSPA_KLADOS    = " & KLADOS & _
                                     "                        ")
            If .EOF Then
                IncPososto = 0
                AFFECT_ASTEYTH = False
                ASTEYTH_SYNT = 0
                ASTEYTH_MAXKEF = 0
                Paketo_Params_Anane = False
                .Close()
              

                Exit Function
            End If

            ' Under Option Strict Off each column value is converted implicitly to the type of its
            ' output, including the Boolean flag.
            IncPososto = .Fields("PYRSPA_ANANE_INC_POS").Value
            AFFECT_ASTEYTH = .Fields("PYRSPA_ANANE_ASTEYTH").Value
            ASTEYTH_SYNT = .Fields("PYRSPA_ANANE_ASTEYTH_SYNT").Value
            ASTEYTH_MAXKEF = .Fields("PYRSPA_ANANE_ASTEYTH_MAX").Value
            Paketo_Params_Anane = True

            .Close()
          
           
        End With
    End Function

    ''' <summary>
    ''' Looks up the OROS value of one coverage in PYRMASTERD by klados, ARX_ASFAL and coverage,
    ''' returning it through Oros with True; with no row, Oros is 0 and the result is False.
    ''' </summary>
    Public Function Find_Kalyps_Oro_Apo_Master(ByVal Klados As Short, _
                                               ByVal ARX_ASFAL As Long, _
                                               ByVal Kalyps As Short, _
                                               ByRef Oros As Short) As Boolean

        Dim rsCommon As New Recordset

        'Επιστρέφει το Όρος απο PYRMASTERD

        With rsCommon
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1

            .Open("SELECT TOP 1 PYR_MASD_OROS                     FROM   PYRMASTERD                              WHERE  PYR_MASD_KLAD      = " & Klados & _
                  "  AND    PYR_MASD_ARX_ASFAL = " & ARX_ASFAL & _
                  "  AND    PYR_MASD_KALYPS    = " & Kalyps & _
                  "  ")

            If .EOF Then
                Oros = 0
                Find_Kalyps_Oro_Apo_Master = False
                .Close()
                Exit Function
            End If

            ' CShort converts the column value, so a value outside the Short range raises an
            ' overflow error rather than being truncated.
            Oros = CShort(.Fields("PYR_MASD_OROS").Value)

            .Close()
            rsCommon = Nothing
            Find_Kalyps_Oro_Apo_Master = True

        End With
    End Function

End Module
