' Fills the form's PEL text boxes from one PELCIF row, and keeps preset rows of the
' lvw_PYR_ASF_EPIVAR and lvw_PYR_ASF_EKPTOS list views in step with other inputs. Each list row is
' found by the numeric code in its first column. AytomEkptosEpivar takes the name of the control
' that changed, first unchecks the rows that control governs, and then rechecks one row with a
' fixed value when the control's current value qualifies. The chklst_BRIVELIA_ADDKALYPS handler
' follows the same uncheck-then-recheck pattern for its first two entries, reading and writing the
' same list views directly.
Imports ADODB
Partial Public Class frm_PYRSYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the row whose PEL_CIF matches the number typed in txt_PEL_CIF and copies twelve of
    ''' its columns into the matching text boxes; when no row matches, every box keeps its current
    ''' text.
    ''' </summary>
    Private Sub load_PEL_details()
        Dim content_table As New ADODB.Recordset
        With content_table
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connPROTAS
            .CacheSize = 1
            .PageSize = 1
            ' The typed value passes through Trim, CDec and CStr before it is concatenated into
            ' the query, so " 0042 " is sent as 42; non-numeric text makes CDec throw, and this
            ' method has no handler for it.
            .Open("SELECT TOP 1 * FROM PELCIF                               WHERE  PEL_CIF  = " & CStr(CDec(Trim(txt_PEL_CIF.MyText))) & " ")
            If Not .EOF Then
                ' Writing PEL_CIF back replaces the typed text with the key as stored in the
                ' table.
                txt_PEL_CIF.MyText = .Fields("PEL_CIF").Value
                txt_PEL_EPON.MyText = .Fields("PEL_EPON").Value
                txt_PEL_ONOM.MyText = .Fields("PEL_ONOM").Value
                txt_PEL_ODOS.MyText = .Fields("PEL_ODOS").Value
                txt_PEL_ODARI.MyText = .Fields("PEL_ODARI").Value
                txt_PEL_POLIS.MyText = .Fields("PEL_POLIS").Value
                txt_PEL_PERIOX.MyText = .Fields("PEL_PERIOX").Value
                txt_PEL_TAXKO.MyText = .Fields("PEL_TAXKO").Value
                txt_PEL_AFM.MyText = .Fields("PEL_AFM").Value
                txt_PEL_ADT.MyText = .Fields("PEL_ADT").Value
                txt_PEL_DOY_ONOM.MyText = .Fields("PEL_DOY_ONOM").Value
                txt_PEL_THLEF.MyText = .Fields("PEL_THLEF").Value
            Else
                ' The recordset is closed on both branches, here before the early return and below
                ' after the fields are copied.
                .Close()
                Exit Sub
            End If
            .Close()
        End With
    End Sub

    ''' <summary>
    ''' ControlName selects which block runs and is compared after trimming, so the caller passes
    ''' the Name of the changed control. Any exception, such as a combo with SelectedIndex -1 or a
    ''' non-numeric code cell, ends up in the empty Catch, and the lists stay in whatever state they
    ''' had reached.
    ''' </summary>
    Private Sub AytomEkptosEpivar(ByVal ControlName As String)
        Try
            Dim i As Short, j As Short, k As Short
            Dim tsoy As Decimal

            ' Row 12 of EPIVAR and row 13 of EKPTOS are cleared first, and then at most one of
            ' them is rechecked by year: 1975 checks EPIVAR row 12 with 10, 2005 checks EKPTOS row
            ' 13 with 10, and 1995 or 1950 leaves both unchecked.
            If ControlName.Trim = txt_PYR_ASF_ETOS_KATAS.Name Then
                For i = 0 To lvw_PYR_ASF_EPIVAR.Items.Count - 1
                    ' Rows are matched by converting column 0 to Decimal, so "12" and "12.00" both
                    ' match, and Exit For means only the first row carrying the code is changed.
                    If CDec(lvw_PYR_ASF_EPIVAR.Items(i).SubItems(0).Text) = 12 Then
                        lvw_PYR_ASF_EPIVAR.Items(i).Checked = False
                        Exit For
                    End If
                Next
                For i = 0 To lvw_PYR_ASF_EKPTOS.Items.Count - 1
                    If CDec(lvw_PYR_ASF_EKPTOS.Items(i).SubItems(0).Text) = 13 Then
                        lvw_PYR_ASF_EKPTOS.Items(i).Checked = False
                        Exit For
                    End If
                Next

                If CDec(txt_PYR_ASF_ETOS_KATAS.MyText) >= 1960 And CDec(txt_PYR_ASF_ETOS_KATAS.MyText) <= 1989 Then
                    For i = 0 To lvw_PYR_ASF_EPIVAR.Items.Count - 1
                        If CDec(lvw_PYR_ASF_EPIVAR.Items(i).SubItems(0).Text) = 12 Then
                            lvw_PYR_ASF_EPIVAR.Items(i).Checked = False
                            ' Unchecking just before checking makes the True assignment a real
                            ' state change, even when the row was already checked.
                            lvw_PYR_ASF_EPIVAR.Items(i).Checked = True
                            ' Column 2 gets the fixed value, column 3 gets a formatted zero and
                            ' column 4 is emptied, the same three-column update that every
                            ' automatic row in this file receives.
                            lvw_PYR_ASF_EPIVAR.Items(i).SubItems(2).Text = NUMERIC_FUNCTIONS.number_format(CDec(10), 2, 7, 1)
                            lvw_PYR_ASF_EPIVAR.Items(i).SubItems(3).Text = NUMERIC_FUNCTIONS.number_format(CDec(0), 0, 10, 1)
                            lvw_PYR_ASF_EPIVAR.Items(i).SubItems(4).Text = ""
                            Exit For
                        End If
                    Next
                End If
                If CDec(txt_PYR_ASF_ETOS_KATAS.MyText) >= 2000 Then
                    For i = 0 To lvw_PYR_ASF_EKPTOS.Items.Count - 1
                        If CDec(lvw_PYR_ASF_EKPTOS.Items(i).SubItems(0).Text) = 13 Then
                            lvw_PYR_ASF_EKPTOS.Items(i).Checked = False
                            lvw_PYR_ASF_EKPTOS.Items(i).Checked = True
                            lvw_PYR_ASF_EKPTOS.Items(i).SubItems(2).Text = NUMERIC_FUNCTIONS.number_format(CDec(10), 2, 7, 1)
                            lvw_PYR_ASF_EKPTOS.Items(i).SubItems(3).Text = NUMERIC_FUNCTIONS.number_format(CDec(0), 0, 10, 1)
                            lvw_PYR_ASF_EKPTOS.Items(i).SubItems(4).Text = ""
                            Exit For
                        End If
                    Next
                End If
            End If
            If ControlName.Trim = cmb_PYR_ASF_PIOTKATAS.Name Then
                For i = 0 To lvw_PYR_ASF_EPIVAR.Items.Count - 1
                    If CDec(lvw_PYR_ASF_EPIVAR.Items(i).SubItems(0).Text) = 6 Then
                        lvw_PYR_ASF_EPIVAR.Items(i).Checked = False
                        Exit For
                    End If
                Next
                ' Characters 151 to 153 of the selected item (Mid is 1-based) hold a code; codes
                ' 6, 10, 12 or 13 recheck EPIVAR row 6 with 30, and any other code leaves it
                ' unchecked.
                If CDec(Trim(Mid(cmb_PYR_ASF_PIOTKATAS.Items(cmb_PYR_ASF_PIOTKATAS.SelectedIndex), 151, 3))) = 6 Or _
                   CDec(Trim(Mid(cmb_PYR_ASF_PIOTKATAS.Items(cmb_PYR_ASF_PIOTKATAS.SelectedIndex), 151, 3))) = 10 Or _
                   CDec(Trim(Mid(cmb_PYR_ASF_PIOTKATAS.Items(cmb_PYR_ASF_PIOTKATAS.SelectedIndex), 151, 3))) = 12 Or _
                   CDec(Trim(Mid(cmb_PYR_ASF_PIOTKATAS.Items(cmb_PYR_ASF_PIOTKATAS.SelectedIndex), 151, 3))) = 13 Then
                    For i = 0 To lvw_PYR_ASF_EPIVAR.Items.Count - 1
                        If CDec(lvw_PYR_ASF_EPIVAR.Items(i).SubItems(0).Text) = 6 Then
                            lvw_PYR_ASF_EPIVAR.Items(i).Checked = False
                            lvw_PYR_ASF_EPIVAR.Items(i).Checked = True
                            lvw_PYR_ASF_EPIVAR.Items(i).SubItems(2).Text = NUMERIC_FUNCTIONS.number_format(CDec(30), 2, 7, 1)
                            lvw_PYR_ASF_EPIVAR.Items(i).SubItems(3).Text = NUMERIC_FUNCTIONS.number_format(CDec(0), 0, 10, 1)
                            lvw_PYR_ASF_EPIVAR.Items(i).SubItems(4).Text = ""
                            Exit For
                        End If
                    Next
                End If
            End If
            'EIDOS Katastashs
            If ControlName.Trim = cmb_PYR_ASF_EIDKATAS.Name Then
                ' j comes from characters 151 to 154 of the cmb_PYR_ASF_KATHG_KIN selection, not
                ' of the changed combo, so that combo must also have an item selected.
                j = CShort(CDec(Trim(Mid(cmb_PYR_ASF_KATHG_KIN.Items(cmb_PYR_ASF_KATHG_KIN.SelectedIndex), 151, 4))))
                k = 0
                Call get_pyr_kin_eidos(j, k)
                ' Row 5 is touched only when k is still 0 after get_pyr_kin_eidos; otherwise row 5
                ' keeps its earlier state and is not even cleared.
                If k = 0 Then
                    For i = 0 To lvw_PYR_ASF_EPIVAR.Items.Count - 1
                        If CDec(lvw_PYR_ASF_EPIVAR.Items(i).SubItems(0).Text) = 5 Then
                            lvw_PYR_ASF_EPIVAR.Items(i).Checked = False
                            Exit For
                        End If
                    Next
                    ' A selected code of 1 or 3 rechecks row 5 with 20; code 2 leaves it cleared.
                    If CDec(Trim(Mid(cmb_PYR_ASF_EIDKATAS.Items(cmb_PYR_ASF_EIDKATAS.SelectedIndex), 151, 3))) = 1 Or _
                       CDec(Trim(Mid(cmb_PYR_ASF_EIDKATAS.Items(cmb_PYR_ASF_EIDKATAS.SelectedIndex), 151, 3))) = 3 Then
                        For i = 0 To lvw_PYR_ASF_EPIVAR.Items.Count - 1
                            If CDec(lvw_PYR_ASF_EPIVAR.Items(i).SubItems(0).Text) = 5 Then
                                lvw_PYR_ASF_EPIVAR.Items(i).Checked = False
                                lvw_PYR_ASF_EPIVAR.Items(i).Checked = True
                                lvw_PYR_ASF_EPIVAR.Items(i).SubItems(2).Text = NUMERIC_FUNCTIONS.number_format(CDec(20), 2, 7, 1)
                                lvw_PYR_ASF_EPIVAR.Items(i).SubItems(3).Text = NUMERIC_FUNCTIONS.number_format(CDec(0), 0, 10, 1)
                                lvw_PYR_ASF_EPIVAR.Items(i).SubItems(4).Text = ""
                                Exit For
                            End If
                        Next
                    End If
                End If
            End If
            If ControlName.Trim = cmb_PYR_ASF_DIARK.Name Then
                tsoy = 0
                For i = 0 To lvw_PYR_ASF_EPIVAR.Items.Count - 1
                    If CDec(lvw_PYR_ASF_EPIVAR.Items(i).SubItems(0).Text) = 8 Then
                        lvw_PYR_ASF_EPIVAR.Items(i).Checked = False
                        Exit For
                    End If
                Next
                '1 - 2 - 3 - 4 - 6
                If Mid(cmb_PYR_ASF_DIARK.Text.Trim, 1, 2) = "01" Then tsoy = 10
                If Mid(cmb_PYR_ASF_DIARK.Text.Trim, 1, 2) = "02" Then tsoy = 10
                If Mid(cmb_PYR_ASF_DIARK.Text.Trim, 1, 2) = "03" Then tsoy = 7.5
                If Mid(cmb_PYR_ASF_DIARK.Text.Trim, 1, 2) = "04" Then tsoy = 7.5
                If Mid(cmb_PYR_ASF_DIARK.Text.Trim, 1, 2) = "06" Then tsoy = 5
                ' Returning here skips the LoadColors step at the end, so row 8 stays unchecked
                ' and the colours are not refreshed for this case.
                If tsoy = 0 Then Exit Sub
                For i = 0 To lvw_PYR_ASF_EPIVAR.Items.Count - 1
                    If CDec(lvw_PYR_ASF_EPIVAR.Items(i).SubItems(0).Text) = 8 Then
                        lvw_PYR_ASF_EPIVAR.Items(i).Checked = False
                        lvw_PYR_ASF_EPIVAR.Items(i).Checked = True
                        lvw_PYR_ASF_EPIVAR.Items(i).SubItems(2).Text = NUMERIC_FUNCTIONS.number_format(tsoy, 2, 7, 1)
                        lvw_PYR_ASF_EPIVAR.Items(i).SubItems(3).Text = NUMERIC_FUNCTIONS.number_format(CDec(0), 0, 10, 1)
                        lvw_PYR_ASF_EPIVAR.Items(i).SubItems(4).Text = ""
                        Exit For
                    End If
                Next
            End If

            ' Only when My_ASFYSAE equals 1163 are both lists passed to LoadColors, after every
            ' row for this call has been set.
            If My_ASFYSAE = 1163 Then
                Call LoadColors(lvw_PYR_ASF_EKPTOS)
                Call LoadColors(lvw_PYR_ASF_EPIVAR)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the entry's state changes, so the handler reads e.NewValue rather
    ''' than the check list's current state. Entry 0 drives EPIVAR row 1 and entry 1 drives row 2,
    ''' each set to 10 when checked and left unchecked when cleared.
    ''' </summary>
    Private Sub chklst_BRIVELIA_ADDKALYPS_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles chklst_BRIVELIA_ADDKALYPS.ItemCheck
        Dim i As Short
        If e.Index = 0 Then
            ' OIK. Eterodikias  - EPI EPAGGELMATIKH XORIGHSH
            For i = 0 To lvw_PYR_ASF_EPIVAR.Items.Count - 1
                If CDec(lvw_PYR_ASF_EPIVAR.Items(i).SubItems(0).Text) = 1 Then
                    lvw_PYR_ASF_EPIVAR.Items(i).Checked = False
                    Exit For
                End If
            Next
            If e.NewValue = CheckState.Checked Then
                For i = 0 To lvw_PYR_ASF_EPIVAR.Items.Count - 1
                    If CDec(lvw_PYR_ASF_EPIVAR.Items(i).SubItems(0).Text) = 1 Then
                        lvw_PYR_ASF_EPIVAR.Items(i).Checked = False
                        lvw_PYR_ASF_EPIVAR.Items(i).Checked = True
                        lvw_PYR_ASF_EPIVAR.Items(i).SubItems(2).Text = NUMERIC_FUNCTIONS.number_format(CDec(10), 2, 7, 1)
                        lvw_PYR_ASF_EPIVAR.Items(i).SubItems(3).Text = NUMERIC_FUNCTIONS.number_format(CDec(0), 0, 10, 1)
                        lvw_PYR_ASF_EPIVAR.Items(i).SubItems(4).Text = ""
                        Exit For
                    End If
                Next

            End If
        End If

        ' This is a separate If rather than ElseIf, which is harmless because e.Index holds one
        ' value per event.
        If e.Index = 1 Then
            ' ADIKHMA EKSAIRESIS APO VAREIS (LVW_PYR_ASF_EPIVAR)
            For i = 0 To lvw_PYR_ASF_EPIVAR.Items.Count - 1
                If CDec(lvw_PYR_ASF_EPIVAR.Items(i).SubItems(0).Text) = 2 Then
                    lvw_PYR_ASF_EPIVAR.Items(i).Checked = False
                    Exit For
                End If
            Next
            If e.NewValue = CheckState.Checked Then
                For i = 0 To lvw_PYR_ASF_EPIVAR.Items.Count - 1
                    If CDec(lvw_PYR_ASF_EPIVAR.Items(i).SubItems(0).Text) = 2 Then
                        lvw_PYR_ASF_EPIVAR.Items(i).Checked = False
                        lvw_PYR_ASF_EPIVAR.Items(i).Checked = True
                        lvw_PYR_ASF_EPIVAR.Items(i).SubItems(2).Text = NUMERIC_FUNCTIONS.number_format(CDec(10), 2, 7, 1)
                        lvw_PYR_ASF_EPIVAR.Items(i).SubItems(3).Text = NUMERIC_FUNCTIONS.number_format(CDec(0), 0, 10, 1)
                        lvw_PYR_ASF_EPIVAR.Items(i).SubItems(4).Text = ""
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

End Class
