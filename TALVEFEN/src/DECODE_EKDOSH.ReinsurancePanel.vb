' Copies panel entries for one policy transaction into the table whose name is TableName with "K"
' appended, in two passes. The first pass selects the PYRSYMBAS panel for the category KatSymbas
' that is in force at the year and month taken from a date string, and inserts one row per
' PYRSYMBAS_PANEL entry whose kind has a non-zero amount. The second pass inserts one row per
' matching row of the caller's rsPROAIR recordset. CalculatePosostaAntasfalistwn is called right
' after each row is stored, with that row's kind, broker and CIF, so the row must exist before the
' call. The year and month found in the first pass are also written into the second pass's rows.
Option Strict Off
Option Explicit On

Imports ADODB
Partial Module DECODE_EKDOSH


    ''' <summary>
    ''' The SYMV_ and MAST_ arguments come in pairs, one pair per amount kind, and each row written
    ''' passes all of them unchanged to CalculatePosostaAntasfalistwn. RS_TEAPAE and rsPROAIR belong
    ''' to the caller, and this routine changes their Filter and cursor position. HmForUY, or
    ''' HmEnarks when it replaces it, must begin with four year digits and two month digits.
    ''' </summary>
    Public Sub SaveAntasfPanel(ByVal TableName As String, _
                               ByVal HmForUY As String, _
                               ByVal Klados As Short, _
                               ByVal AsfNumber As Long, _
                               ByVal ArxAsfal As Long, _
                               ByVal PrPraxi As Long, _
                               ByVal Dieyth As Short, _
                               ByVal SysOmad As Short, _
                               ByVal KatSymbas As Integer, _
                               ByVal FreeFlag As Short, _
                               ByVal SYMV_SYMBAS_KEFAL As Decimal, _
                               ByVal SYMV_SYMBAS_QSHA_POSO As Decimal, _
                               ByVal SYMV_SYMBAS_SURP_POSO As Decimal, _
                               ByVal SYMV_SYMBAS_PESW_POSO As Decimal, _
                               ByVal SYMV_SYMBAS_PEKS_POSO As Decimal, _
                               ByVal SYMV_SYMBAS_IDIA_POSO As Decimal, _
                               ByVal SYMV_SYMBAS_EKX1_POSO As Decimal, _
                               ByVal SYMV_SYMBAS_EKX2_POSO As Decimal, _
                               ByVal SYMV_SYMBAS_EKX3_POSO As Decimal, _
                               ByVal MAST_SYMBAS_KEFAL As Decimal, _
                               ByVal MAST_SYMBAS_QSHA_POSO As Decimal, _
                               ByVal MAST_SYMBAS_SURP_POSO As Decimal, _
                               ByVal MAST_SYMBAS_PESW_POSO As Decimal, _
                               ByVal MAST_SYMBAS_PEKS_POSO As Decimal, _
                               ByVal MAST_SYMBAS_IDIA_POSO As Decimal, _
                               ByVal MAST_SYMBAS_EKX1_POSO As Decimal, _
                               ByVal MAST_SYMBAS_EKX2_POSO As Decimal, _
                               ByVal MAST_SYMBAS_EKX3_POSO As Decimal, _
                               ByVal UserId As Short, _
                               ByVal KathAsf As Decimal, _
                               ByVal HmEnarks As String, _
                               ByVal HmLhks As String, _
                               ByVal AsfYsae As Short, _
                               ByVal rsPROAIR As ADODB.Recordset, _
                               ByVal PosoProair As Decimal, _
                               ByVal RS_TEAPAE As Recordset)

        Dim rs As New ADODB.Recordset
        Dim rs1 As New ADODB.Recordset
        Dim sPerigr As String
        Dim Teapae As Short
        Dim TableNameI As String
        Dim EidosAsf As String
        Dim ETOS_UPar As Short
        Dim MHNAS_UPar As Short

        sPerigr = ""
        Teapae = 0

        TableNameI = TableName & "I"
        TableName = TableName & "K"

        If KatSymbas <> 0 Then

            EidosAsf = ""
            If Math.Abs(SYMV_SYMBAS_QSHA_POSO) + Math.Abs(MAST_SYMBAS_QSHA_POSO) <> 0 Then
                EidosAsf = EidosAsf + "1,"

            End If
            If Math.Abs(SYMV_SYMBAS_SURP_POSO) + Math.Abs(MAST_SYMBAS_SURP_POSO) <> 0 Then
                EidosAsf = EidosAsf + "2,"

            End If

            If Math.Abs(SYMV_SYMBAS_PESW_POSO) + Math.Abs(MAST_SYMBAS_PESW_POSO) <> 0 Then
                EidosAsf = EidosAsf + "6,"

            End If
            If Math.Abs(SYMV_SYMBAS_PEKS_POSO) + Math.Abs(MAST_SYMBAS_PEKS_POSO) <> 0 Then
                EidosAsf = EidosAsf + "7,"

            End If

            If Math.Abs(SYMV_SYMBAS_IDIA_POSO) + Math.Abs(MAST_SYMBAS_IDIA_POSO) <> 0 Then
                EidosAsf = EidosAsf + "8,"

            End If

            If Math.Abs(SYMV_SYMBAS_EKX1_POSO) + Math.Abs(MAST_SYMBAS_EKX1_POSO) <> 0 Then
                EidosAsf = EidosAsf + "3,"

            End If

            If Math.Abs(SYMV_SYMBAS_EKX2_POSO) + Math.Abs(MAST_SYMBAS_EKX2_POSO) <> 0 Then
                EidosAsf = EidosAsf + "4,"

            End If

            If Math.Abs(SYMV_SYMBAS_EKX3_POSO) + Math.Abs(MAST_SYMBAS_EKX3_POSO) <> 0 Then
                EidosAsf = EidosAsf + "5,"

            End If

            If EidosAsf.Trim.EndsWith(",") Then
                EidosAsf = Mid(EidosAsf, 1, Len(EidosAsf.Trim) - 1).Trim
            End If

        End If

        ' Only when AsfYsae is 5048 or 5019 is the caller's HmForUY kept. In every other case the
        ' start date HmEnarks gives the year and month used to pick the panel.
        If AsfYsae <> 5048 And AsfYsae <> 5019 Then
            HmForUY = HmEnarks
        End If

        Dim UY As Short
        Dim UM As Short
        ' For a date string "20230415", Mid gives "2023" and "04", so UY=2023 and UM=4. With
        ' Option Strict Off, the Decimal from CDec is narrowed to Short without a cast.
        UY = CDec(Mid(HmForUY, 1, 4))
        UM = CDec(Mid(HmForUY, 5, 2))

        Dim HM_ENARKSHS As Short
        Dim HM_LHKSHS As Short
        ' HM_ENARKSHS and HM_LHKSHS, as they stand after this call, are sent unchanged to every
        ' CalculatePosostaAntasfalistwn call below.
        Call FindMeresEtMer(HmEnarks, HmLhks, HM_ENARKSHS, HM_LHKSHS)

        '--------------------------------------------------------------------
        rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rs.CursorType = ADODB.CursorTypeEnum.adOpenDynamic
        rs.LockType = ADODB.LockTypeEnum.adLockOptimistic
        ' Both recordsets use client cursors with optimistic locking on connSERVER. rs is used
        ' only to insert rows through AddNew and Update, and rs1 reads panel data.
        rs.ActiveConnection = connSERVER
        rs.CacheSize = 1
        rs.PageSize = 1
        rs1.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rs1.CursorType = ADODB.CursorTypeEnum.adOpenDynamic
        rs1.LockType = ADODB.LockTypeEnum.adLockOptimistic
        rs1.ActiveConnection = connSERVER
        rs1.CacheSize = 1
        rs1.PageSize = 1
        '--------------------------------------------------------------------


        '----------------------------------------------------------------------------

        If KatSymbas <> 0 AndAlso EidosAsf.Trim <> "" Then
            ' The TOP 1 query only gives rs the target table's columns so that AddNew can append
            ' rows. The row it returns is never changed.
            rs.Open("SELECT TOP 1 *" & _
                "                                  FROM   " & TableName & "  ")


            ' These stay 0 unless a panel is found. A 0 here later makes the rsPROAIR rows store 0
            ' as their year and month.
            ETOS_UPar = 0
            MHNAS_UPar = 0
            '------------------------------------------------------------------------
            'ΕΔΩ ΒΡΙΣΚΩ ΣΕ ΠΟΙΟ PANEL ΑΝΤΑΣΦΑΛΙΣΤΩΝ(ΕΤΟΣ & ΜΗΝΑΣ) ΑΝΗΚΕΙ ΤΟ ΤΑΔΕ ΠΡΟΣΩΠΟ
            rs1.Open("SELECT TOP 1 PYRSYMBAS.SYMBAS_ETOS          ," & _
                     "                                 PYRSYMBAS.SYMBAS_MHNAS" & _
                     "                              FROM   PYRSYMBAS" & _
                     "                                                 WHERE  PYRSYMBAS.SYMBAS_ETOS   = " & UY & _
                     "  AND    PYRSYMBAS.SYMBAS_MHNAS <= " & UM & _
                     "  AND    PYRSYMBAS.SYMBAS_KATHG  = " & KatSymbas & _
                     "  ORDER BY PYRSYMBAS.SYMBAS_ETOS DESC, PYRSYMBAS.SYMBAS_MHNAS DESC ")
            '----------------------------------------------------
            'ΑΝΥΠΑΡΚΤΟ PANEL
            If rs1.EOF Then
                ' No panel starts in the same year at or before month UM. The code therefore falls
                ' back to the latest panel of any earlier year for this category. For example,
                ' with UY=2023 and UM=2, and panels only at 2023/06 and 2022/09, the code picks
                ' 2022/09.
                rs1.Close()
                rs1.Open("SELECT TOP 1 PYRSYMBAS.SYMBAS_ETOS          ," & _
                         "                                 PYRSYMBAS.SYMBAS_MHNAS" & _
                         "                              FROM   PYRSYMBAS" & _
                         "                                                 WHERE  PYRSYMBAS.SYMBAS_ETOS   < " & UY & _
                         "  AND    PYRSYMBAS.SYMBAS_KATHG  = " & KatSymbas & _
                         "  ORDER BY PYRSYMBAS.SYMBAS_ETOS DESC, PYRSYMBAS.SYMBAS_MHNAS DESC ")
            End If

            If rs1.EOF Then
                MessageBox.Show("[1]-ΑΝΥΠΑΡΚΤΟ PANEL ΑΝΤΑΣΦΑΛΙΣΤΩΝ ΓΙΑ ΕΤΟΣ " & UY.ToString.Trim & vbCrLf & " - ΜΗΝΑ " & UM.ToString.Trim & vbCrLf & " - ΚΑΤΗΓΟΡΙΑ " & KatSymbas.ToString.Trim & vbCrLf & "  ή ΘΑ ΔΟΘΕΙ 100% ΠΡΟΑΙΡ.ΑΝΤΑΣΦΑΛΕΙΑ ", "ΛΑΘΟΣ ΣΤΟ PANEL ΑΝΤΑΣΦΑΛΙΣΤΩΝ!", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                rs1.Close()
            Else
                ' The chosen panel's year and month, not the policy's, decide which
                ' PYRSYMBAS_PANEL rows are copied.
                ETOS_UPar = rs1("SYMBAS_ETOS").Value
                MHNAS_UPar = rs1("SYMBAS_MHNAS").Value
                rs1.Close()


                '-------------------------------------------------------------
                'ΕΔΩ ΕΜΦΑΝΙΖΩ ΟΛΑ ΤΑ ΕΙΔΗ ΤΩΝ ΣΥΜΒΑΣΕΩΝ ΑΝΤΑΣΦΑΛΙΣΤΩΝ ΚΑΙ ΤΙΣ ΚΑΤΗΓΟΡΙΕΣ  (ΠΧ ΚΑΤ.ΟΧΗΜΑΤΩΝ 1,2,3..)
                rs1.Open("SELECT PYRSYMBAS.SYMBAS_PERIGR              ," & _
                         "                           PYRSYMBAS_PANEL.SYMBAS_ETOS          ," & _
                         "                           PYRSYMBAS_PANEL.SYMBAS_MHNAS         ," & _
                         "                           PYRSYMBAS_PANEL.SYMBAS_KATHG         ," & _
                         "                           PYRSYMBAS_PANEL.SYMBAS_EIDOS         ," & _
                         "                           PYRSYMBAS_PANEL.SYMBAS_BROKER        ," & _
                         "                           PYRSYMBAS_PANEL.SYMBAS_ANTASF        ," & _
                         "                           PYRSYMBAS_PANEL.SYMBAS_KEF_PERC      ," & _
                         "                           PYRSYMBAS_PANEL.SYMBAS_ANTASF_EIDOS  ," & _
                         "                           PYRSYMBAS_PANEL.SYMBAS_ANTASF_PERC   ," & _
                         "                           PYRSYMBAS_PANEL.SYMBAS_ANTASF_PROM   ," & _
                         "                           PYRSYMBAS_PANEL.SYMBAS_IDIA          ," & _
                         "                           PYRSYMBAS_PANEL.SYMBAS_TIMOLOGIO" & _
                         "                          FROM   PYRSYMBAS,PYRSYMBAS_PANEL" & _
                         "                                 WHERE  PYRSYMBAS.SYMBAS_ETOS   = PYRSYMBAS_PANEL.SYMBAS_ETOS" & _
                         "     AND    PYRSYMBAS.SYMBAS_MHNAS  = PYRSYMBAS_PANEL.SYMBAS_MHNAS" & _
                         "    AND    PYRSYMBAS.SYMBAS_KATHG  = PYRSYMBAS_PANEL.SYMBAS_KATHG" & _
                         "    AND    PYRSYMBAS.SYMBAS_ETOS   = " & ETOS_UPar & _
                         "  AND    PYRSYMBAS.SYMBAS_MHNAS  = " & MHNAS_UPar & _
                         "  AND    PYRSYMBAS.SYMBAS_KATHG  = " & KatSymbas & _
                         "  AND    PYRSYMBAS_PANEL.SYMBAS_EIDOS IN (" & EidosAsf & _
                         ")      ORDER BY PYRSYMBAS.SYMBAS_ETOS DESC, PYRSYMBAS.SYMBAS_MHNAS DESC ")


                'ΑΝΥΠΑΡΚΤΟ PANEL
                If rs1.EOF Then
                    ' The panel exists, but none of its entries has a kind listed in EidosAsf.
                    ' Both recordsets are closed, sPerigr stays empty, and the code goes on to the
                    ' rsPROAIR pass.
                    MessageBox.Show("[2]-ΑΝΥΠΑΡΚΤΟ PANEL ΑΝΤΑΣΦΑΛΙΣΤΩΝ ΓΙΑ ΕΤΟΣ " & UY.ToString.Trim & vbCrLf & " - ΜΗΝΑ " & UM.ToString.Trim & vbCrLf & " - ΚΑΤΗΓΟΡΙΑ " & KatSymbas.ToString.Trim & vbCrLf & "  ή ΘΑ ΔΟΘΕΙ 100% ΠΡΟΑΙΡ.ΑΝΤΑΣΦΑΛΕΙΑ ", "ΛΑΘΟΣ ΣΤΟ PANEL ΑΝΤΑΣΦΑΛΙΣΤΩΝ!", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    rs1.Close()

                    rs.Close()
                Else
                    ' The description comes from the first row only. It is reused later for every
                    ' rsPROAIR row, so it must be read before rs1 is looped and closed.
                    sPerigr = rs1("SYMBAS_PERIGR").Value

                    ' The default is 2, and at most one Klados test can match. For AsfYsae 5019,
                    ' Klados 18 or 16 gives 1, 15 gives 0 and 21 keeps 2. In all other cases, 16
                    ' or 11 gives 1, and 15 or 21 gives 0.
                    Teapae = 2
                    If AsfYsae = 5019 Then
                        If Klados = 18 Then Teapae = 1
                        If Klados = 21 Then Teapae = 2
                        If Klados = 16 Then Teapae = 1
                        If Klados = 15 Then Teapae = 0
                    Else
                        If Klados = 16 Then Teapae = 1
                        If Klados = 15 Then Teapae = 0
                        If Klados = 21 Then Teapae = 0
                        If Klados = 11 Then Teapae = 1
                    End If

                    ' Only when the first panel row is of kind 1 or 2 may RS_TEAPAE override the
                    ' value above. The lookup matches that row's kind, reinsurer and broker, and
                    ' the value it finds is written to every row in the loop. If RS_TEAPAE is
                    ' already at EOF, nothing is looked up. Its Filter is cleared both before and
                    ' after, so the caller gets it back unfiltered.
                    If rs1("SYMBAS_EIDOS").Value = 1 Or rs1("SYMBAS_EIDOS").Value = 2 Then
                        If RS_TEAPAE.EOF = False Then
                            RS_TEAPAE.Filter = ""
                            RS_TEAPAE.Filter = "    PYR_MASK_DIEYTH    =  " & Dieyth & " " & _
                                                   "AND PYR_MASK_KAT_SYMBAS   =  " & KatSymbas & " " & _
                                                   "AND PYR_MASK_SYS_OMAD     =  " & SysOmad & " " & _
                                                   "AND PYR_MASK_ANTASF_EIDOS =  " & rs1("SYMBAS_EIDOS").Value & " " & _
                                                   "AND PYR_MASK_ANTASF_CIF   =  " & rs1("SYMBAS_ANTASF").Value & " " & _
                                                   "AND PYR_MASK_BROKER_CIF   =  " & rs1("SYMBAS_BROKER").Value & " "
                            If RS_TEAPAE.EOF = False Then
                                Teapae = RS_TEAPAE("PYR_MASK_TEAPAE").Value
                            End If
                            RS_TEAPAE.Filter = ""
                        End If
                    End If


                    ' Each panel entry of a selected kind becomes one new row. PROAIR_PERC is
                    ' fixed at 0 here, and the rsPROAIR pass stores its own value instead.
                    Do While Not rs1.EOF
                        rs.AddNew()
                        ' Only the "PYRHISTK" table gets the ARX_ASFAL column set.
                        If TableName = "PYRHISTK" Then
                            rs("PYR_MASK_ARX_ASFAL").Value = ArxAsfal
                        End If
                        rs("PYR_MASK_KLAD").Value = Klados
                        rs("PYR_MASK_NUMBER").Value = AsfNumber
                        rs("PYR_MASK_PR_PRAXI").Value = PrPraxi
                        rs("PYR_MASK_DIEYTH").Value = Dieyth
                        rs("PYR_MASK_SYS_OMAD").Value = SysOmad
                        rs("PYR_MASK_KAT_SYMBAS").Value = KatSymbas
                        rs("PYR_MASK_SYMBAS_EIDOS").Value = rs1("SYMBAS_EIDOS").Value
                        rs("PYR_MASK_BROKER_CIF").Value = rs1("SYMBAS_BROKER").Value
                        rs("PYR_MASK_ANTASF_CIF").Value = rs1("SYMBAS_ANTASF").Value
                        rs("PYR_MASK_ANTASF_PROAIR_PERC").Value = 0
                        rs("PYR_MASK_KEF_PERC").Value = rs1("SYMBAS_KEF_PERC").Value
                        rs("PYR_MASK_ANTASF_EIDOS").Value = rs1("SYMBAS_ANTASF_EIDOS").Value
                        rs("PYR_MASK_ANTASF_PERC").Value = rs1("SYMBAS_ANTASF_PERC").Value
                        rs("PYR_MASK_TIMOL").Value = rs1("SYMBAS_TIMOLOGIO").Value
                        rs("PYR_MASK_TEAPAE").Value = Teapae
                        rs("PYR_MASK_ANTASF_PROM").Value = rs1("SYMBAS_ANTASF_PROM").Value
                        rs("PYR_MASK_SYMBAS_PERIGR").Value = rs1("SYMBAS_PERIGR").Value
                        rs("PYR_MASK_IDIA").Value = rs1("SYMBAS_IDIA").Value
                        ' The row stores the panel's year and month. If that year is 0, the
                        ' policy's own UY and UM are stored instead.
                        rs("PYR_MASK_UY").Value = ETOS_UPar
                        rs("PYR_MASK_UM").Value = MHNAS_UPar
                        If ETOS_UPar = 0 Then
                            rs("PYR_MASK_UY").Value = UY
                            rs("PYR_MASK_UM").Value = UM
                        End If
                        ' Panel rows always carry "00000000" in HM_PPW. rsPROAIR rows copy this
                        ' value from their source instead.
                        rs("PYR_MASK_HM_PPW").Value = "00000000"
                        rs.Update()

                        ' The row is saved before this call. The call gets 0 in place of ArxAsfal,
                        ' and passes the kind, broker and CIF as Short and Integer values.
                        Call CalculatePosostaAntasfalistwn(TableName, Klados, AsfNumber, 0, PrPraxi, _
                                Dieyth, SysOmad, KatSymbas, CShort(rs1("SYMBAS_EIDOS").Value), _
                                CInt(rs1("SYMBAS_BROKER").Value), CInt(rs1("SYMBAS_ANTASF").Value), _
                                FreeFlag, _
                                SYMV_SYMBAS_KEFAL, SYMV_SYMBAS_QSHA_POSO, SYMV_SYMBAS_SURP_POSO, _
                                SYMV_SYMBAS_PESW_POSO, SYMV_SYMBAS_PEKS_POSO, SYMV_SYMBAS_IDIA_POSO, _
                                SYMV_SYMBAS_EKX1_POSO, SYMV_SYMBAS_EKX2_POSO, SYMV_SYMBAS_EKX3_POSO, _
                                MAST_SYMBAS_KEFAL, MAST_SYMBAS_QSHA_POSO, MAST_SYMBAS_SURP_POSO, _
                                MAST_SYMBAS_PESW_POSO, MAST_SYMBAS_PEKS_POSO, MAST_SYMBAS_IDIA_POSO, _
                                MAST_SYMBAS_EKX1_POSO, MAST_SYMBAS_EKX2_POSO, MAST_SYMBAS_EKX3_POSO, _
                                UserId, KathAsf, AsfYsae, PosoProair, HM_ENARKSHS, HM_LHKSHS, rs1("SYMBAS_TIMOLOGIO").Value)

                        rs1.MoveNext()
                    Loop

                    rs1.Close()
                    rs1 = Nothing

                    rs.Close()
                End If
            End If
            '----------------------------------------------------
        End If
        '----------------------------------------------------------------------------

        If sPerigr.Trim = "" Then
            ' This fallback becomes the description of every rsPROAIR row when no panel row was
            ' read.
            sPerigr = "ΑΝΕΥ ΣΥΜΒΑΤΙΚΩΝ"
        End If

        ' If both SYMV PESW and PEKS amounts are zero, the rsPROAIR pass is skipped, whatever the
        ' MAST amounts are.
        If SYMV_SYMBAS_PESW_POSO = 0 And SYMV_SYMBAS_PEKS_POSO = 0 Then
            If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
            Exit Sub
        End If


        ' The code clears any earlier filter and looks at the whole rsPROAIR set. If it is empty
        ' there is nothing to copy.
        With rsPROAIR
            .Filter = ""
            If .RecordCount > 0 Then
                .MoveFirst()
            End If
            If .EOF Then
                Exit Sub
            End If
        End With

        With rs
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .Open("SELECT TOP 1 *" & _
                "                                  FROM   " & TableName & "  ")
        End With
        ' The filter is widened step by step until some rows match: first Dieyth, KatSymbas and
        ' SysOmad, then Dieyth and SysOmad, then Dieyth alone. Before each new filter the old one
        ' is cleared and the cursor goes back to the first row.
        With rsPROAIR

            .Filter = ""
            .Filter = "    PYR_MASK_DIEYTH      = " & Dieyth & " AND PYR_MASK_KAT_SYMBAS  = " & KatSymbas & " AND PYR_MASK_SYS_OMAD    = " & SysOmad & " "
            If .EOF Then
                .Filter = ""
                If .RecordCount > 0 Then
                    .MoveFirst()
                End If
                .Filter = "    PYR_MASK_DIEYTH      = " & Dieyth & " AND PYR_MASK_SYS_OMAD    = " & SysOmad & " "
                If .EOF Then
                    .Filter = ""
                    If .RecordCount > 0 Then
                        .MoveFirst()
                    End If
                    .Filter = "    PYR_MASK_DIEYTH      = " & Dieyth & " "

                    If .EOF Then
                        .Filter = ""
                        If .RecordCount > 0 Then
                            .MoveFirst()
                        End If

                        Dim SysOmad_RECORD As Short
                        Dim KatSymbas_RECORD As Integer
                        Dim Dieyth_RECORD As Short
                        SysOmad_RECORD = 0
                        KatSymbas_RECORD = 0
                        Dieyth_RECORD = 0

                        SysOmad_RECORD = .Fields("PYR_MASK_SYS_OMAD").Value
                        KatSymbas_RECORD = .Fields("PYR_MASK_KAT_SYMBAS").Value
                        Dieyth_RECORD = .Fields("PYR_MASK_DIEYTH").Value

                        .Filter = "    PYR_MASK_DIEYTH      = " & Dieyth_RECORD & " AND PYR_MASK_KAT_SYMBAS  = " & KatSymbas_RECORD & " AND PYR_MASK_SYS_OMAD    = " & SysOmad_RECORD & " "

                        If .EOF Then
                            .Filter = ""
                            If .RecordCount > 0 Then
                                .MoveFirst()
                            End If
                            .Filter = "    PYR_MASK_DIEYTH      = " & Dieyth_RECORD & " AND PYR_MASK_SYS_OMAD    = " & SysOmad_RECORD & " "

                            If .EOF Then
                                .Filter = ""
                                If .RecordCount > 0 Then
                                    .MoveFirst()
                                End If
                                .Filter = "    PYR_MASK_DIEYTH      = " & Dieyth_RECORD & " "
                                ' If even the borrowed Dieyth matches nothing, rs is closed and no
                                ' rsPROAIR rows are written.
                                If .EOF Then
                                    rs.Close()
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If


            ' Each row that passes the current filter becomes one new target row. The rows still
            ' carry the caller's Dieyth, SysOmad and KatSymbas even when borrowed keys chose them.
            ' When the loop ends, rsPROAIR is left at EOF with its last filter still applied.
            Do While Not .EOF
                rs.AddNew()
                If TableName = "PYRHISTK" Then
                    rs("PYR_MASK_ARX_ASFAL").Value = ArxAsfal
                End If
                rs("PYR_MASK_KLAD").Value = Klados
                rs("PYR_MASK_NUMBER").Value = AsfNumber
                rs("PYR_MASK_PR_PRAXI").Value = PrPraxi
                rs("PYR_MASK_DIEYTH").Value = Dieyth
                rs("PYR_MASK_SYS_OMAD").Value = SysOmad
                rs("PYR_MASK_KAT_SYMBAS").Value = KatSymbas
                rs("PYR_MASK_SYMBAS_EIDOS").Value = .Fields("SYMBAS_EIDOS").Value
                rs("PYR_MASK_BROKER_CIF").Value = .Fields("SYMBAS_BROKER").Value
                rs("PYR_MASK_ANTASF_CIF").Value = .Fields("SYMBAS_ANTASF").Value
                ' Unlike the panel pass, the kind, percentages, TEAPAE and HM_PPW all come from
                ' the rsPROAIR row. The description is the one shared sPerigr.
                rs("PYR_MASK_ANTASF_PROAIR_PERC").Value = .Fields("ANTASF_PROAIR_PERC").Value
                rs("PYR_MASK_KEF_PERC").Value = .Fields("SYMBAS_KEF_PERC").Value
                rs("PYR_MASK_ANTASF_EIDOS").Value = .Fields("SYMBAS_ANTASF_EIDOS").Value
                rs("PYR_MASK_ANTASF_PERC").Value = .Fields("SYMBAS_ANTASF_PERC").Value
                rs("PYR_MASK_TEAPAE").Value = .Fields("PYR_MASK_TEAPAE").Value
                rs("PYR_MASK_ANTASF_PROM").Value = .Fields("SYMBAS_ANTASF_PROM").Value
                rs("PYR_MASK_SYMBAS_PERIGR").Value = sPerigr
                rs("PYR_MASK_IDIA").Value = .Fields("SYMBAS_IDIA").Value
                If ETOS_UPar = 0 Then
                    rs("PYR_MASK_UY").Value = 0
                Else
                    rs("PYR_MASK_UY").Value = ETOS_UPar
                End If
                If MHNAS_UPar = 0 Then
                    rs("PYR_MASK_UM").Value = 0
                Else
                    rs("PYR_MASK_UM").Value = MHNAS_UPar
                End If
                rs("PYR_MASK_HM_PPW").Value = .Fields("PYR_MASK_HM_PPW").Value

                rs.Update()

                ' The call is made per row after Update, with the same arguments as in the panel
                ' pass, taken from the rsPROAIR row.
                Call CalculatePosostaAntasfalistwn(TableName, Klados, AsfNumber, 0, PrPraxi, _
                        Dieyth, SysOmad, KatSymbas, CShort(.Fields("SYMBAS_EIDOS").Value), _
                        CInt(.Fields("SYMBAS_BROKER").Value), CInt(.Fields("SYMBAS_ANTASF").Value), FreeFlag, _
                        SYMV_SYMBAS_KEFAL, SYMV_SYMBAS_QSHA_POSO, SYMV_SYMBAS_SURP_POSO, _
                        SYMV_SYMBAS_PESW_POSO, SYMV_SYMBAS_PEKS_POSO, SYMV_SYMBAS_IDIA_POSO, _
                        SYMV_SYMBAS_EKX1_POSO, SYMV_SYMBAS_EKX2_POSO, SYMV_SYMBAS_EKX3_POSO, _
                        MAST_SYMBAS_KEFAL, MAST_SYMBAS_QSHA_POSO, MAST_SYMBAS_SURP_POSO, _
                        MAST_SYMBAS_PESW_POSO, MAST_SYMBAS_PEKS_POSO, MAST_SYMBAS_IDIA_POSO, _
                        MAST_SYMBAS_EKX1_POSO, MAST_SYMBAS_EKX2_POSO, MAST_SYMBAS_EKX3_POSO, _
                        UserId, KathAsf, AsfYsae, PosoProair, HM_ENARKSHS, HM_LHKSHS, .Fields("SYMBAS_TIMOLOGIO").Value)

                .MoveNext()
            Loop
        End With

        ' This point is reached only after the rsPROAIR loop. Every earlier exit closes rs itself
        ' or leaves it as it was.
        rs.Close()
        rs = Nothing
    End Sub



End Module
