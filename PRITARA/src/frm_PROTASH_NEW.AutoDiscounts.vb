Imports ADODB

Partial Public Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form

    '##########################################################################################################################################
    Private Structure DUPLICATE_KALYPSEIS
        Dim Kal_Key As Short
        Dim Kal_Position As Short
        Dim Kal_Count As Short
        Dim Kal_Checked As Boolean
    End Structure
    '##########################################################################################################################################
    Structure Kal_Rec
        Dim Kal_Code As Short
        Dim Kal_Perigr As String
        Dim Kal_Timol As String
        Dim Kal_Kefal As String
        Dim Kal_Apal As String
        Dim Kal_Asf As String
        Dim Kal_Ekpt As String
        Dim Kal_Epiv As String
        Dim Kal_Kath As String
        Dim Kal_Paket As String
        Dim Kal_Tag As String
    End Structure
    '##########################################################################################################################################
    Private Sub FixEpiOriwBRIVELIA(ByRef Pososto As Decimal)
        ' Sets the ByRef Pososto from the chosen period and the start date. The checked radio
        ' button gives 3, 6 or 12 months, and the first six characters of the CTOS form of the
        ' start date are then matched against a fixed list. Any prefix or period not listed yields
        ' 0. Example: 12 months with the prefix 201010 gives 10.
        Dim NetMonths As Short
        Dim Ncap As Short
        Dim Mytext As String
        Dim Esp As Short
        Dim ExampleNcap As Short
        Dim ExampleID As String = ""
        Dim ExampleASF As Short = 0
        Dim ExampleEKO As String = ""
        Dim ExampleONO As String = ""
        Dim ExampleNO2 As String = ""
        Dim ExampleFIXED As Decimal = 0
        Dim ExampleDrugs As Short = 0
        Dim Example6Digit As Short = 0
        Dim ExampleAllDrugs As Boolean = False

        NetMonths = 0
        ' Takes the 10 characters at positions 101 to 110 of the selected item's text, trims them
        ' and converts them through Decimal to Short. A blank or non-numeric field, or no
        ' selection (SelectedIndex -1), raises an exception here.
        Ncap = CType(CDec(Trim(Mid(CType(Me.cmb_CAR_ASF_XRH_KEY.Items(Me.cmb_CAR_ASF_XRH_KEY.SelectedIndex), String), 101, 10))), Short)
        Esp = Ncap
        Call Find_Xrhsh_Details(Esp, ExampleID, ExampleASF, ExampleEKO, ExampleNcap, ExampleONO, ExampleNO2, ExampleFIXED, ExampleDrugs, Example6Digit, ExampleAllDrugs)
        NetMonths = 0
        ' These checks are sequential, not exclusive, so the last checked button tested wins. With
        ' none checked, NetMonths stays 0 and Case Else clears Pososto.
        If rdb_CAR_ASF_TRIM.Checked = True Then NetMonths = 3
        If rdb_CAR_ASF_EKSAM.Checked = True Then NetMonths = 6
        If rdb_CAR_ASF_ETHS.Checked = True Then NetMonths = 12
        Select Case NetMonths
            Case 12
                ' Mid keeps the first six characters of the converted start date, and Trim drops
                ' any padding if the result is shorter.
                Mytext = Mid(DATE_FUNCTIONS.CTOS(Me.txt_CAR_ASF_HM_ENARKS.MyText.Trim), 1, 6).Trim
                ' For 12 months the rate rises by one for each later prefix in the list, from 8 up
                ' to 12.
                If Mytext = "201008" Then
                    Pososto = 8
                ElseIf Mytext = "201009" Then
                    Pososto = 9
                ElseIf Mytext = "201010" Then
                    Pososto = 10
                ElseIf Mytext = "201011" Then
                    Pososto = 11
                ElseIf Mytext = "201012" Then
                    Pososto = 12
                Else
                    Pososto = 0
                End If
            Case 6
                Mytext = Mid(DATE_FUNCTIONS.CTOS(Me.txt_CAR_ASF_HM_ENARKS.MyText.Trim), 1, 6).Trim
                ' The 6-month case follows the same ladder over the same prefixes, but with rates
                ' 1 to 5.
                If Mytext = "201008" Then
                    Pososto = 1
                ElseIf Mytext = "201009" Then
                    Pososto = 2
                ElseIf Mytext = "201010" Then
                    Pososto = 3
                ElseIf Mytext = "201011" Then
                    Pososto = 4
                ElseIf Mytext = "201012" Then
                    Pososto = 5
                Else
                    Pososto = 0
                End If
            Case 4
                Mytext = Mid(DATE_FUNCTIONS.CTOS(Me.txt_CAR_ASF_HM_ENARKS.MyText.Trim), 1, 6).Trim
                ' The 4-, 3- and 2-month cases start their ladder at later prefixes, each
                ' beginning at 1.
                If Mytext = "201010" Then
                    Pososto = 1
                ElseIf Mytext = "201011" Then
                    Pososto = 2
                ElseIf Mytext = "201012" Then
                    Pososto = 3
                Else
                    Pososto = 0
                End If
            Case 3
                Mytext = Mid(DATE_FUNCTIONS.CTOS(Me.txt_CAR_ASF_HM_ENARKS.MyText.Trim), 1, 6).Trim
                If Mytext = "201011" Then
                    Pososto = 1
                ElseIf Mytext = "201012" Then
                    Pososto = 2
                Else
                    Pososto = 0
                End If
            Case 2
                Mytext = Mid(DATE_FUNCTIONS.CTOS(Me.txt_CAR_ASF_HM_ENARKS.MyText.Trim), 1, 6).Trim
                If Mytext = "201012" Then
                    Pososto = 1
                Else
                    Pososto = 0
                End If
            ' Any other period, including 0 when no button is checked, clears the rate.
            Case Else
                Pososto = 0
        End Select
    End Sub
    '#############################################################################################################################################################################################
    Private Sub AytomEkptosEpivar(ByVal ControlName As String)
        ' Recomputes one automatic row in the discount or surcharge lists, chosen by ControlName:
        ' DIARK, KAUS, ILIKIAOXHM or IDIOT. Each branch first unchecks its target row, then
        ' rechecks it and writes subitems 2 and 3 only when its rule applies, so a stale value is
        ' removed even when no new one is set. Any other name changes nothing.
        Dim NetMonths As Short
        Dim i As Short
        Dim Esp As Short
        Dim amount As Decimal
        Dim amount2 As Decimal
        Dim Ncap As Short
        NetMonths = 0

        ' Same period mapping as in FixEpiOriwBRIVELIA. No checked button leaves NetMonths at 0.
        If rdb_CAR_ASF_TRIM.Checked = True Then NetMonths = 3
        If rdb_CAR_ASF_EKSAM.Checked = True Then NetMonths = 6
        If rdb_CAR_ASF_ETHS.Checked = True Then NetMonths = 12
        '######################
        If ControlName.Trim = "DIARK" Then
            amount = 0
            amount2 = 0
            ' Rows are matched by converting subitem 0 to Decimal, so a non-numeric code in any
            ' row scanned before the match raises an exception. Exit For stops at the first row
            ' with the code, and later rows with the same code are left untouched.
            For i = 0 To Me.lvw_CAR_ASF_EPIVAR.Items.Count - 1
                If CDec(Me.lvw_CAR_ASF_EPIVAR.Items.Item(i).SubItems(0).Text) = 61 Then
                    Me.lvw_CAR_ASF_EPIVAR.Items.Item(i).Checked = False
                    Exit For
                End If
            Next
            For i = 0 To Me.lvw_CAR_ASF_EPIVAR.Items.Count - 1
                If CDec(Me.lvw_CAR_ASF_EPIVAR.Items.Item(i).SubItems(0).Text) = 74 Then
                    Me.lvw_CAR_ASF_EPIVAR.Items.Item(i).Checked = False
                    Exit For
                End If
            Next

            For i = 0 To Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1
                If CDec(Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).SubItems(0).Text) = 91 Then
                    Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).Checked = False
                    Exit For
                End If
            Next
            '-----------------------
            If Me.chk_CAR_ASF_PAKET.Checked Then Esp = CType(CDec(Trim(Mid(CType(Me.cmb_CAR_ASF_PAKET_KEY.Items(Me.cmb_CAR_ASF_PAKET_KEY.SelectedIndex), String), 76, 5))), Short)

            Dim ApplyEpivar As Boolean = True
            ' When the package lookup returns True its branch is empty, so amount and amount2 keep
            ' whatever values they hold after the call. Otherwise a fixed percentage is chosen by
            ' period: 1 or 2 months give 10, 3 or 4 give 7.5, and 6 gives 5. Any other period,
            ' including 12, sets no surcharge. Example: 3 months with no package match puts 7.5 on
            ' row 61 and leaves amount2 at 0 for row 74.
            If FindPaketEkptEpivDiark(NetMonths, Esp, amount, amount2) = True Then
            ElseIf NetMonths = 1 Then
                amount = 10
            ElseIf NetMonths = 2 Then
                amount = 10
            ElseIf NetMonths = 3 Then
                amount = 7.5
            ElseIf NetMonths = 4 Then
                amount = 7.5
            ElseIf NetMonths = 6 Then
                amount = 5
            Else : ApplyEpivar = False
            End If
            If ApplyEpivar Then
                For i = 0 To Me.lvw_CAR_ASF_EPIVAR.Items.Count - 1
                    If CDec(Me.lvw_CAR_ASF_EPIVAR.Items.Item(i).SubItems(0).Text) = 61 Then
                        Me.lvw_CAR_ASF_EPIVAR.Items.Item(i).Checked = False
                        ' Unchecking before checking makes Checked change even when the row was
                        ' already ticked, so any handler for the check event sees a fresh change.
                        Me.lvw_CAR_ASF_EPIVAR.Items.Item(i).Checked = True
                        ' Row 61 carries the value in subitem 2 with 0 in subitem 3. Row 74 below
                        ' does the reverse, carrying amount2 in subitem 3.
                        Me.lvw_CAR_ASF_EPIVAR.Items.Item(i).SubItems(2).Text = number_format(amount, 2, 7, 1)
                        Me.lvw_CAR_ASF_EPIVAR.Items.Item(i).SubItems(3).Text = number_format(0, 0, 10, 1)
                        Exit For
                    End If
                Next
                For i = 0 To Me.lvw_CAR_ASF_EPIVAR.Items.Count - 1
                    If CDec(Me.lvw_CAR_ASF_EPIVAR.Items.Item(i).SubItems(0).Text) = 74 Then
                        Me.lvw_CAR_ASF_EPIVAR.Items.Item(i).Checked = False
                        Me.lvw_CAR_ASF_EPIVAR.Items.Item(i).Checked = True
                        Me.lvw_CAR_ASF_EPIVAR.Items.Item(i).SubItems(2).Text = number_format(0, 2, 7, 1)
                        Me.lvw_CAR_ASF_EPIVAR.Items.Item(i).SubItems(3).Text = number_format(amount2, 0, 10, 1)
                        Exit For
                    End If
                Next
            End If

            ' Row 91 gets a flat 10 only for a 12-month period. For every other period it stays
            ' unchecked from the reset above.
            If NetMonths = 12 Then

                For i = 0 To Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1
                    If CDec(Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).SubItems(0).Text) = 91 Then
                        Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).Checked = False
                        Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).Checked = True
                        Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).SubItems(2).Text = number_format(10, 2, 7, 1)
                        Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).SubItems(3).Text = number_format(0, 2, 10, 1)
                        Exit For
                    End If
                Next
            End If

        End If
        '############################################################################################################################################################################3
        If ControlName.Trim = "KAUS" Then
            amount = 0
            ' The code for this lookup comes from positions 41 to 50 of the selected item in the
            ' fuel combo, and Ncap from positions 101 to 110, as in FixEpiOriwBRIVELIA.
            Esp = CType(CDec(Trim(Mid(CType(Me.cmb_CAR_ASF_KAUSIMA.Items(Me.cmb_CAR_ASF_KAUSIMA.SelectedIndex), String), 41, 10))), Short)
            Ncap = CType(CDec(Trim(Mid(CType(Me.cmb_CAR_ASF_XRH_KEY.Items(Me.cmb_CAR_ASF_XRH_KEY.SelectedIndex), String), 101, 10))), Short)
            For i = 0 To Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1
                If CDec(Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).SubItems(0).Text) = 75 Then
                    Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).Checked = False
                    Exit For
                End If
            Next
            '--------
            If get_kausimo_ekpt(Esp, Ncap, amount) = True Then
                For i = 0 To Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1
                    If CDec(Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).SubItems(0).Text) = 75 Then
                        Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).Checked = False
                        Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).Checked = True
                        Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).SubItems(2).Text = number_format(amount, 2, 7, 1)
                        Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).SubItems(3).Text = number_format(0, 0, 10, 1)
                        Exit For
                    End If
                Next
            End If
        End If
        '############################################################################################################################################################################3
        If ControlName.Trim = "ILIKIAOXHM" Then
            Dim myilikia As Short
            amount = 0
            amount2 = 0
            myilikia = 0
            Ncap = CType(CDec(Trim(Mid(CType(Me.cmb_CAR_ASF_XRH_KEY.Items(Me.cmb_CAR_ASF_XRH_KEY.SelectedIndex), String), 101, 10))), Short)
            For i = 0 To Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1
                If CDec(Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).SubItems(0).Text) = 84 Then
                    Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).Checked = False
                    Exit For
                End If
            Next

            '--------
            If (Me.txt_CAR_ASF_PROTO_ETOS.MyText.Trim = "" Or Me.txt_CAR_ASF_PROTO_ETOS.MyText.Trim = "0") Then Exit Sub
            ' The age is the first four characters of the CTOS start date minus the first-year
            ' field. Example: 2010 and 2004 give 6. The same year gives 0, which is raised to 1 so
            ' it still finds a bracket. A later first year gives a negative age, which exits and
            ' leaves the row cleared.
            myilikia = CDec(Mid(CTOS(Me.txt_CAR_ASF_HM_ENARKS.MyText), 1, 4)) - CDec(Me.txt_CAR_ASF_PROTO_ETOS.MyText.Trim)
            If myilikia = 0 Then myilikia = 1
            If myilikia < 0 Then Exit Sub
            ' When the lookup finds no amount for this age and Ncap, the row stays unchecked.
            If get_ilikia_oxhm_ekpt_epiv(myilikia, Ncap, 1, amount) = False Then Exit Sub
            For i = 0 To Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1
                If CDec(Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).SubItems(0).Text) = 84 Then
                    Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).Checked = False
                    Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).Checked = True
                    Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).SubItems(2).Text = number_format(amount, 2, 7, 1)
                    Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).SubItems(3).Text = number_format(0, 0, 10, 1)
                    Exit For
                End If
            Next

        End If
        '############################################################################################################################################################################3
        If ControlName.Trim = "IDIOT" Then
            Dim Idiot As Decimal
            Idiot = 0
            Idiot = 3
            For i = 0 To Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1
                If CDec(Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).SubItems(0).Text) = 83 Then
                    Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).Checked = False
                    Exit For
                End If
            Next
            '--------
            If Me.cmb_CAR_ASF_IDIOT.SelectedIndex > 0 Then
                For i = 0 To Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1
                    If CDec(Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).SubItems(0).Text) = 83 Then
                        Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).Checked = False
                        Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).Checked = True
                        Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).SubItems(2).Text = number_format(Idiot, 2, 7, 1)
                        Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).SubItems(3).Text = number_format(0, 0, 10, 1)
                        Exit For
                    End If
                Next
            End If

        End If

    End Sub

    Private Sub FixKalypseisWidth()
        Try
        Catch ex As Exception
        End Try
        ' Widens column 1 to 210 and hides column 3 by setting its width to 0. The list must have
        ' at least four columns, or the indexer throws.
        Me.lvw_CAR_ASF_KALYPS.Columns.Item(1).Width = 210
        Me.lvw_CAR_ASF_KALYPS.Columns.Item(3).Width = 0
    End Sub

    Private Sub AddEkptwseisNcapEspBRIVELIA(Ncap As Short, Esp As Short)
        Dim i As Short

        ' In one pass, both rows are unchecked first. Row 65 is then checked with 2 only when Ncap
        ' is 5, and row 66 with 5 only when Esp is 1. Unlike the Exit For loops above, every row
        ' carrying either code is updated.
        For i = 0 To Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1
            If CDec(Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).SubItems(0).Text) = 65 Then
                Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).Checked = False
                If Ncap = 5 Then
                    Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).Checked = True
                    Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).SubItems(2).Text = number_format(2, 2, 7, 1)
                    Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).SubItems(3).Text = number_format(0, 0, 10, 1)
                End If
            End If
            If CDec(Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).SubItems(0).Text) = 66 Then
                Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).Checked = False
                If Esp = 1 Then
                    Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).Checked = True
                    Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).SubItems(2).Text = number_format(5, 2, 7, 1)
                    Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).SubItems(3).Text = number_format(0, 0, 10, 1)
                End If
            End If
        Next
    End Sub
    '#############################################################################################################################################################################################
    Private Sub AddEkptwseisYpallBRIVELIA()
        Dim i As Short

        ' Row 900 is set to 10 only when the selected item of the CIF combo, trimmed and converted
        ' to Decimal, equals CodePraCYLATRA. Otherwise existing rows are left as they are, not
        ' cleared, and every row with code 900 is updated because the loop has no Exit For.
        If CDec(Trim(CType(Me.cmb_CAR_ASF_PRA_CIF.Items(Me.cmb_CAR_ASF_PRA_CIF.SelectedIndex), String))) = CodePraCYLATRA Then
            For i = 0 To Me.lvw_CAR_ASF_EKPTOS.Items.Count - 1
                If CDec(Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).SubItems(0).Text) = 900 Then
                    Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).Checked = False
                    Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).Checked = True
                    Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).SubItems(2).Text = number_format(10, 2, 7, 1)
                    Me.lvw_CAR_ASF_EKPTOS.Items.Item(i).SubItems(3).Text = number_format(0, 0, 10, 1)
                End If
            Next
        End If
    End Sub
    '###################################################################################################################################################################
    Private Function FindNcapEspWithGroupIDPROT(ByVal GroupID As Long, Optional ByRef NCAP As Short = 0, Optional ByRef ESP As Short = 0) As Boolean


        ' Reads NCAP_ALL and ESP from the first CARKEY row for GroupID into the ByRef arguments
        ' and returns True. When no row matches, it returns False and sets both to 0.
        Dim SQL_STR As String
        Dim rs As Recordset
        Dim mFlagfound As Boolean

        rs = New ADODB.Recordset
        With rs
            ' A client-side, forward-only, read-only cursor is enough to read a single row, and it
            ' runs on the shared connSERVER connection.
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
            ' GroupID is a Long, so concatenating it puts only digits into the SQL text. TOP 1
            ' without ORDER BY means that when several rows match, which one is returned is not
            ' fixed.
            SQL_STR = "SELECT TOP 1 " _
            & " NCAP_ALL     AS NCAP,              " _
            & " ESP          AS ESP  " _
            & " FROM   CARKEY                      " _
            & " WHERE  GROUP_ID = " & GroupID & "   "
            .Open(SQL_STR)
        End With
        mFlagfound = False
        ' Both outputs are reset before the EOF check, so a miss never leaves the caller's earlier
        ' values in place.
        NCAP = 0
        ESP = 0
        If Not rs.EOF Then
            ' CType to Short throws on a NULL column or on a value beyond the Short range.
            NCAP = CType(rs.Fields("NCAP").Value, Short)
            ESP = CType(rs.Fields("ESP").Value, Short)
            mFlagfound = True
        End If
        ' Closing and releasing the recordset frees its cursor, while connSERVER itself stays open
        ' for other queries.
        rs.Close()
        rs = Nothing
        Return (mFlagfound)
    End Function
    '##########################################################################################################################################
End Class
