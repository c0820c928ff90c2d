' Validates the second and third drivers' date fields and the third driver's occupation code, and
' maintains the lvw_CAR_ASF_KALYPS list. Each date validator treats a blank date ("00000000" from
' CTOS) as valid. When a date is accepted and chk_AUT_CALC is ticked, it calls Arrange_Kalypseis
' and then Calculate_Asf, in that order. Errors go to the shared lblStatus line, which each
' validator clears first. The list rows carry the Kalypsh code as item text, and that text is the
' key used by duplicate removal through the form-level DuplKalInList array.
' Load_KalypseisFromXrhsh refills the list from KALYPSEIS via connSERVER, and LoadVisualEffect
' only styles controls.
Option Strict Off
Option Explicit On
Imports ADODB
Partial Public Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Per-key tally built by SetDuplKal_ArrayElement; one element exists for each distinct key
    ''' found in the list view.
    ''' </summary>
    Private Structure DUPLICATE_KALYPSEIS
        Dim Kal_Key As Short
        ''' <summary>
        ''' List index of the most recent row seen with this key, overwritten on every repeat.
        ''' </summary>
        Dim Kal_Position As Short
        ''' <summary>
        ''' Number of rows carrying the key; Eliminate_Duplicate_Kalypseis lowers it by one per
        ''' removed row until it reaches 1.
        ''' </summary>
        Dim Kal_Count As Short
        Dim Kal_Checked As Boolean
    End Structure
    Public Structure Kal_Rec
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
    ''' <summary>
    ''' Checks run in order and stop at the first failure: valid calendar date, not after
    ''' Todays_Date, not before ODHG2 birth date, then the Date_Diff check. The date checks compare
    ''' CTOS strings as text; this orders chronologically because the year leads, as the year
    ''' slicing in Validate_ODHG3_HMGEN assumes.
    ''' </summary>
    Private Function Validate_ODHG2_HM_ADEIAS() As Boolean
        lblStatus.Text = ""
        ' A blank date passes without any checks, but it still triggers the recalculation so that
        ' clearing a date updates the results.
        If CTOS(txt_ODHG2_HM_ADEIAS.MyText) = "00000000" Then
            Validate_ODHG2_HM_ADEIAS = True
            If chk_AUT_CALC.Checked Then
                Call Arrange_Kalypseis()
                Call Calculate_Asf()
            End If
        ElseIf check_date(txt_ODHG2_HM_ADEIAS.MyText) = False Then
            lblStatus.Text = "Λάθος Ημερομηνία Αδείας 2ου Οδηγού!" : Validate_ODHG2_HM_ADEIAS = False : Exit Function
        ElseIf CTOS(txt_ODHG2_HM_ADEIAS.MyText) > Todays_Date Then
            lblStatus.Text = "Λάθος Σχέσης Ημερομηνία Αδείας-Σημερινής Ημερομηνίας 2ου Οδηγού!" : Validate_ODHG2_HM_ADEIAS = False : Exit Function
        ElseIf CTOS(txt_ODHG2_HM_ADEIAS.MyText) < CTOS(txt_ODHG2_HMGEN.MyText) Then
            lblStatus.Text = "Λάθος σχέση Ημερομηνία Γεννήσεως-Ημερομηνίας Αδείας 2ου Οδηγού!" : Validate_ODHG2_HM_ADEIAS = False : Exit Function
        ElseIf Date_Diff(CTOS(txt_ODHG2_HMGEN.MyText), CTOS(txt_ODHG2_HM_ADEIAS.MyText)) < 16 Then
            ' Reached only when the licence date is on or after the birth date; a Date_Diff below
            ' 16 between the two is rejected.
            lblStatus.Text = "Λάθος σχέση Ημερομηνία Γεννήσεως-Ημερομηνίας Αδείας 2ου Οδηγού!" : Validate_ODHG2_HM_ADEIAS = False : Exit Function
        Else : Validate_ODHG2_HM_ADEIAS = True
            If chk_AUT_CALC.Checked Then
                Call Arrange_Kalypseis()
                Call Calculate_Asf()
            End If
        End If
    End Function
    ''' <summary>
    ''' varClipboard is shared with the frm_TEPAGE dialog: it holds the current code on the way in,
    ''' and whatever non-blank value is left there afterwards becomes the new code.
    ''' </summary>
    Private Sub txt_ODHG3_CODEPAG_F4Pressed() Handles txt_ODHG3_CODEPAG.F4Pressed
        Dim tmp_F4 As New frm_TEPAGE

        varClipboard = Trim(txt_ODHG3_CODEPAG.MyText)
        tmp_F4.ShowDialog()
        If Not Trim(varClipboard) = "" Then
            ' CDec normalises the returned text, so "007" is stored as "7" before it is validated.
            txt_ODHG3_CODEPAG.MyText = CDec(varClipboard)
            Call validate_ODHG3_EPAGE()
        End If
        ' Reset so a later lookup dialog does not start from this stale value.
        varClipboard = ""
    End Sub
    ''' <summary>
    ''' The Boolean result is discarded; the user sees only the lblStatus message and the
    ''' description label.
    ''' </summary>
    Private Sub txt_ODHG3_CODEPAG_Validate(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_ODHG3_CODEPAG.Validating
        Call validate_ODHG3_EPAGE()
    End Sub
    ''' <summary>
    ''' Blank or "0" means no occupation and is accepted with an empty description. Any other value
    ''' is converted with CDec, so non-numeric text throws here rather than returning False. The
    ''' value is then looked up through get_epage_perigr, whose failure clears the description and
    ''' reports an unknown code.
    ''' </summary>
    Private Function validate_ODHG3_EPAGE() As Boolean
        lblStatus.Text = ""
        txt_ODHG3_CODEPAG.MyText = Trim(txt_ODHG3_CODEPAG.MyText)
        If txt_ODHG3_CODEPAG.MyText = "" Or txt_ODHG3_CODEPAG.MyText = "0" Then
            lbl_EPAGE_ODHG3_PERIGR.Text = "" : validate_ODHG3_EPAGE = True : Exit Function
        End If

        Dim tmp_Descr As String
        Dim tmp_DefVal As Short
        ' Only the description is used; the tmp_DefVal output is not read afterwards.
        If get_epage_perigr(CInt(CDec(txt_ODHG3_CODEPAG.MyText)), tmp_Descr, tmp_DefVal) Then
            lbl_EPAGE_ODHG3_PERIGR.Text = tmp_Descr : validate_ODHG3_EPAGE = True
        Else : lbl_EPAGE_ODHG3_PERIGR.Text = "" : lblStatus.Text = "Ανύπαρκτος Κωδικός Επαγγέλματος" : validate_ODHG3_EPAGE = False : Exit Function
        End If
        validate_ODHG3_EPAGE = True
    End Function
    Private Sub txt_ODHG3_HMGEN_Validate(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_ODHG3_HMGEN.Validating
        Call Validate_ODHG3_HMGEN()
    End Sub
    ''' <summary>
    ''' Age check by year only. With today's year Y, any birth year up to Y-16 passes whatever the
    ''' month and day, so someone born late in year Y-16 is accepted while still 15.
    ''' </summary>
    Private Function Validate_ODHG3_HMGEN() As Boolean
        lblStatus.Text = ""
        If CTOS(txt_ODHG3_HMGEN.MyText) = "00000000" Then
            Validate_ODHG3_HMGEN = True
            If chk_AUT_CALC.Checked Then
                Call Arrange_Kalypseis()
                Call Calculate_Asf()
            End If
        ElseIf check_date(txt_ODHG3_HMGEN.MyText) = False Then
            lblStatus.Text = "Λάθος Ημερομηνία Γέννησης 3ου Οδηγού!" : Validate_ODHG3_HMGEN = False : Exit Function
        ElseIf Val(Trim(CStr(Mid(CTOS(txt_ODHG3_HMGEN.MyText), 1, 4)))) > Val(Trim(CStr(Mid(Todays_Date, 1, 4)))) - 16 Then
            lblStatus.Text = "Ο 3ος Οδηγός πρέπει να είναι Μεγαλύτερος των 16 ετών !" : Validate_ODHG3_HMGEN = False : Exit Function
        Else : Validate_ODHG3_HMGEN = True
            If chk_AUT_CALC.Checked Then
                Call Arrange_Kalypseis()
                Call Calculate_Asf()
            End If
        End If
    End Function
    Private Sub txt_ODHG3_HM_ADEIAS_Validate(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_ODHG3_HM_ADEIAS.Validating
        Call Validate_ODHG3_HM_ADEIAS()
    End Sub
    ''' <summary>
    ''' Same rules and order as Validate_ODHG2_HM_ADEIAS, applied to the ODHG3 fields.
    ''' </summary>
    Private Function Validate_ODHG3_HM_ADEIAS() As Boolean
        lblStatus.Text = ""
        If CTOS(txt_ODHG3_HM_ADEIAS.MyText) = "00000000" Then
            Validate_ODHG3_HM_ADEIAS = True
            If chk_AUT_CALC.Checked Then
                Call Arrange_Kalypseis()
                Call Calculate_Asf()
            End If
        ElseIf check_date(txt_ODHG3_HM_ADEIAS.MyText) = False Then
            lblStatus.Text = "Λάθος Ημερομηνία Αδείας 3ου Οδηγού!" : Validate_ODHG3_HM_ADEIAS = False : Exit Function
        ElseIf CTOS(txt_ODHG3_HM_ADEIAS.MyText) > Todays_Date Then
            lblStatus.Text = "Λάθος Σχέσης Ημερομηνία Αδείας-Σημερινής Ημερομηνίας 3ου Οδηγού!" : Validate_ODHG3_HM_ADEIAS = False : Exit Function
        ElseIf CTOS(txt_ODHG3_HM_ADEIAS.MyText) < CTOS(txt_ODHG3_HMGEN.MyText) Then
            lblStatus.Text = "Λάθος σχέση Ημερομηνία Γεννήσεως-Ημερομηνίας Αδείας 3ου Οδηγού!" : Validate_ODHG3_HM_ADEIAS = False : Exit Function
        ElseIf Date_Diff(CTOS(txt_ODHG3_HMGEN.MyText), CTOS(txt_ODHG3_HM_ADEIAS.MyText)) < 16 Then
            lblStatus.Text = "Λάθος σχέση Ημερομηνία Γεννήσεως-Ημερομηνίας Αδείας 3ου Οδηγού!" : Validate_ODHG3_HM_ADEIAS = False : Exit Function
        Else : Validate_ODHG3_HM_ADEIAS = True
            If chk_AUT_CALC.Checked Then
                Call Arrange_Kalypseis()
                Call Calculate_Asf()
            End If
        End If
    End Function
    ''' <summary>
    ''' First rebuilds the tally of keys from the list view rows. Then, while any key has a count
    ''' above 1, it removes the last row carrying that key and rescans from the start. The topmost
    ''' row of each key survives. For example, keys 5,7,5,5 give key 5 a count of 3: rows 3 and then
    ''' 2 are removed, leaving 5,7.
    ''' </summary>
    Private Sub Eliminate_Duplicate_Kalypseis()
        'Called when ReArranging Kalypseis Autom.
        '             or Manual. Between the two occured modifications,
        '                       The Routine Must Be Called After 
        '           User's Modifications concerning Kalypseis'Table
        'Version 1.2001. All Versions after loaded Data
        Dim LastIx As Short
        Dim Cnt_Kal_Key As Short
        Dim Cnt_Kal_Pos As Short
        Dim Kal_Checked_Stat As Boolean
        Dim iKalDupCtr As Short

        ' Erase sets the array to Nothing, so SetDuplKal_ArrayElement starts a fresh tally instead
        ' of adding to old counts.
        Erase DuplKalInList
        For Cnt_Kal_Pos = 0 To lvw_CAR_ASF_KALYPS.Items.Count() - 1
            Cnt_Kal_Key = CDec(lvw_CAR_ASF_KALYPS.Items.Item(Cnt_Kal_Pos).Text.Trim())
            Kal_Checked_Stat = lvw_CAR_ASF_KALYPS.Items.Item(Cnt_Kal_Pos).Checked()

            Call SetDuplKal_ArrayElement(Cnt_Kal_Key, Cnt_Kal_Pos, Kal_Checked_Stat)
        Next Cnt_Kal_Pos

        iKalDupCtr = 0
        ' An empty list view leaves the array Nothing; there is nothing to remove.
        If DuplKalInList Is Nothing Then Exit Sub
        Do
            For LastIx = 0 To UBound(DuplKalInList)
                'check if at least one duplicate
                If DuplKalInList(LastIx).Kal_Count > 1 Then
                    ' Count drops by one per removal, so each pass of the Do removes one row,
                    ' and a key keeps losing rows until only one is left.
                    DuplKalInList(LastIx).Kal_Count = DuplKalInList(LastIx).Kal_Count - 1
                    ' The last row still carrying the key is located in the list as it stands
                    ' now, so earlier removals do not affect which row is removed.
                    lvw_CAR_ASF_KALYPS.Items.RemoveAt(Last_Kal_Row(DuplKalInList(LastIx).Kal_Key))
                    iKalDupCtr = iKalDupCtr + 1
                    Exit For
                End If
            Next LastIx
            ' A For loop that ends without Exit For leaves LastIx at UBound+1, meaning no key had
            ' a count above 1 on this pass.
            If LastIx = UBound(DuplKalInList) + 1 Then
                Exit Do
            End If
        Loop
    End Sub
    ''' <summary>
    ''' Scans from the bottom so that the highest index holding SkaKey is returned; -1 if no row
    ''' matches. During duplicate removal the key is always present, since its count came from the
    ''' current rows.
    ''' </summary>
    Private Function Last_Kal_Row(ByVal SkaKey As Short) As Short
        Dim Ix As Short
        For Ix = lvw_CAR_ASF_KALYPS.Items.Count() - 1 To 0 Step -1
            If CShort(CDec(lvw_CAR_ASF_KALYPS.Items.Item(Ix).Text.Trim())) = SkaKey Then Return Ix
        Next Ix
        Return -1
    End Function
    ''' <summary>
    ''' Finds the tally element for SkaKey by linear search, or appends a zeroed one (the first
    ''' element when the array is Nothing). It then increments its count and records this row's
    ''' position and checked state, so those two fields end up holding the last occurrence's values.
    ''' </summary>
    Private Sub SetDuplKal_ArrayElement(ByRef SkaKey As Short, ByRef ListPosition As Short, ByRef IsChecked As Boolean)
        Dim LastIx As Short
        Dim Ix As Short

        'Called From Procedure Eliminate_Duplicate_Kalypseis
        '                      To search for duplicate occurences if
        '            Kalypsh_Key (PinakasKalypsewn.WinBh) in arr
        '            DuplKalInList.
        'Version 1.2001. All Versions after loaded Data

        If DuplKalInList Is Nothing Then
            LastIx = 0
            ' ReDim Preserve on an array that is Nothing creates it with a single element at index
            ' 0.
            ReDim Preserve DuplKalInList(LastIx)
            DuplKalInList(LastIx).Kal_Key = 0 : DuplKalInList(LastIx).Kal_Position = 0 : DuplKalInList(LastIx).Kal_Count = 0 : DuplKalInList(LastIx).Kal_Checked = False
        Else
            For Ix = 0 To UBound(DuplKalInList)
                If DuplKalInList(Ix).Kal_Key = SkaKey Then
                    LastIx = Ix
                    GoTo NoNewArrayElement
                End If
            Next Ix
            LastIx = UBound(DuplKalInList) + 1
            ReDim Preserve DuplKalInList(LastIx)
            DuplKalInList(LastIx).Kal_Key = 0 : DuplKalInList(LastIx).Kal_Position = 0 : DuplKalInList(LastIx).Kal_Count = 0 : DuplKalInList(LastIx).Kal_Checked = False
        End If
NoNewArrayElement:
        ' Shared tail for both the found and new cases; the GoTo skips the append when the key
        ' already exists.
        DuplKalInList(LastIx).Kal_Key = SkaKey
        DuplKalInList(LastIx).Kal_Position = ListPosition
        DuplKalInList(LastIx).Kal_Count = DuplKalInList(LastIx).Kal_Count + 1
        DuplKalInList(LastIx).Kal_Checked = IsChecked
    End Sub
    Private Sub Load_KalypseisFromXrhsh()
        Dim tmpRsGEN As New ADODB.Recordset
        Dim tmpBASXRH As Short
        Dim CAR_ASF_XRH_KEY As Short
        Dim CAR_ASF_XRH_SYNT As String = ""
        Dim CAR_ASF_XRH_STATUS As Short = 0
        Dim CAR_ASF_XRH_PERIG As String = ""
        Dim CAR_ASF_XRH_HMEROR As String = ""
        Dim CAR_ASF_XRH_WRAR As String = ""
        Dim CAR_ASF_XRH_TIMOL As Decimal = 0
        Dim CAR_ASF_XRH_ARIT_OXYM As Short = 0
        Dim CAR_ASF_XRH_COUNT_KALYPS As Short = 0
        Dim CAR_ASF_XRH_VLABH As Boolean = False

        'Called When Load_frm_PRTOTASH (FrmProtash.frm) to
        '            Load All Kalypseis Values In Case
        '            That Field Pakete In (BASEIS.DBF)
        '            Is Equal To C or Equal To (" "), 
        '            because of there's no generic package
        '            and We had to load all kalypseis and
        '            then correlate them with respective
        '            values of BASXRHB. Now we have to do
        '            the opposite. To load respective Basxrhs
        '            Kalypseis
        'Version 1.2001. All Versions after loaded Data

        CAR_ASF_XRH_KEY = CShort(CDec(Trim(Mid(cmb_CAR_ASF_XRH_KEY.Items(cmb_CAR_ASF_XRH_KEY.SelectedIndex), 101, 10))))
        ' The combo item is a fixed-width string whose characters 101 to 110 hold the key.
        ' tmpBASXRH is handed to Find_Xrhsh_Details and then used as the BASXRHB key for every
        ' check below.
        Call Find_Xrhsh_Details(CAR_ASF_XRH_KEY, CAR_ASF_XRH_SYNT, _
                                           CAR_ASF_XRH_STATUS, _
                                           CAR_ASF_XRH_PERIG, _
                                           tmpBASXRH, _
                                           CAR_ASF_XRH_HMEROR, _
                                           CAR_ASF_XRH_WRAR, _
                                           CAR_ASF_XRH_TIMOL, _
                                           CAR_ASF_XRH_ARIT_OXYM, _
                                           CAR_ASF_XRH_COUNT_KALYPS, _
                                           CAR_ASF_XRH_VLABH)
        With tmpRsGEN
            .CursorLocation = CursorLocationEnum.adUseClient : .CursorType = CursorTypeEnum.adOpenForwardOnly : .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER : .CacheSize = 1 : .PageSize = 1
            ' Rows with SKA_ADRAN equal to 1 are excluded; ascending code order fixes the order
            ' rows appear in the list.
            .Open("SELECT SKA_KALYPS,SKA_PERIG FROM   KALYPSEIS " & _
                  "           WHERE  SKA_ADRAN <> 1       " & _
                  "ORDER BY SKA_KALYPS ASC     ")
        End With
        ' The list is fully replaced, so any rows or checks the user had are lost.
        lvw_CAR_ASF_KALYPS.Items.Clear()
        Do While tmpRsGEN.EOF = False
            ' One database query is run per KALYPSEIS row. Rows already present in BASXRHB for
            ' this key are skipped, and only the others are added.
            If Kalypsh_In_BasxrhB_Prot(tmpBASXRH, tmpRsGEN.Fields("SKA_KALYPS").Value) = True Then
            Else
                ' Str puts a leading space before positive numbers, hence the Trim. This item text
                ' is the key that the duplicate removal parses back.
                lvw_CAR_ASF_KALYPS.Items.Add(Trim(Str(tmpRsGEN.Fields("SKA_KALYPS").Value)))
                lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Checked = False
                lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).ForeColor = Color.Red
                lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(tmpRsGEN.Fields("SKA_PERIG").Value)
                lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")      'tmp_oxymata
                lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add(number_format(0, 2, 7, 1))      'tmp_kef
                lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).SubItems.Add("")      'tmp_apal
                ' Added rows are unchecked and red, with a zero amount formatted by number_format
                ' in the fourth column and a Tag of "1".
                lvw_CAR_ASF_KALYPS.Items(lvw_CAR_ASF_KALYPS.Items.Count - 1).Tag = "1"                  'tmp_SafetyStatus (active)
            End If
            tmpRsGEN.MoveNext()
        Loop
        tmpRsGEN.Close() : tmpRsGEN = Nothing
    End Sub
    ''' <summary>
    ''' Existence test only: the TOP 1 row's contents are ignored and just EOF is checked. Both
    ''' values are numeric and concatenated straight into the SQL.
    ''' </summary>
    Private Function Kalypsh_In_BasxrhB_Prot(ByVal tmpBASXRH As Short, ByVal Kal_Kalyps As Short) As Boolean
        Dim tmpRs As New ADODB.Recordset

        'Called From Sub Load_KalypseisFromXrhsh to check if 
        '            Kalypsh Read From Kalypseis.dbf exists in 
        '            respective package already In use (BASXRHB.DBF)
        'Version 1.2001. All Versions after loaded Data
        With tmpRs
            .CursorLocation = CursorLocationEnum.adUseClient : .CursorType = CursorTypeEnum.adOpenForwardOnly : .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER : .CacheSize = 1 : .PageSize = 1
            .Open("SELECT TOP 1 * FROM BASXRHB " & _
                  "                WHERE  BASXRHB_KEY    = " & tmpBASXRH & _
                  "  AND    BASXRHB_KALYPS = " & Kal_Kalyps & "  ")
        End With
        If tmpRs.EOF Then
            Kalypsh_In_BasxrhB_Prot = False : tmpRs.Close()
        Else
            Kalypsh_In_BasxrhB_Prot = True : tmpRs.Close()
        End If
    End Function
    ''' <summary>
    ''' Applies ArrangedVS to the tab, toolbar and command controls, and CL as the fore colour of
    ''' frames and labels.
    ''' </summary>
    Sub LoadVisualEffect()
        Me.TabMaster.VisualStyle = ArrangedVS
        Me.TabControl2.VisualStyle = ArrangedVS
        Me.IRPStandardToolBar.VisualStyle = ArrangedVS
        Me.C1CommandHolder.VisualStyle = ArrangedVS
        Me.cmdArrangeKalypseis.VisualStyle = ArrangedVS
        Me.cmdASFKEF.VisualStyle = ArrangedVS
        Me.cmdAnalytika.VisualStyle = ArrangedVS
        Me.cmdSAVEPEL.VisualStyle = ArrangedVS
        Me.cmdSAVESYMV.VisualStyle = ArrangedVS


        Me.frmDIARKEIA.ForeColor = CL
        Me.frmKALYPSEIS.ForeColor = CL
        Me.frmSTOIXEIAOXHM.ForeColor = CL
        Me.frm_EKPTOS.ForeColor = CL
        Me.frm_EPIVAR.ForeColor = CL
        Me.frm_ANAL.ForeColor = CL
        Me.frmSYNERGA.ForeColor = CL
        Me.frmPELATHS.ForeColor = CL
        Me.frmODHGOI.ForeColor = CL
        Me.lblPLHTH_KALYPS.ForeColor = CL
        Me.lbl_CAR_ASF_PLHTH_KALYPS.ForeColor = CL
        Me.lblKATHARA.ForeColor = CL
        Me.lbl_CAR_ASF_OXHM_KATHARA.ForeColor = CL
        Me.lblOLIKA.ForeColor = CL
        Me.lbl_CAR_ASF_OXHM_OLIKA.ForeColor = CL
        Me.chk_CAR_ASF_PAKET.ForeColor = CL
        Me.lblASF_KEFAL.ForeColor = CL
        Me.lblARITHPROSF.ForeColor = CL
        Me.lblHmeromhnia.ForeColor = CL


        ' Frames and caption labels take TabMaster's tab-area colour so they blend into the tab
        ' page; the three lbl_CAR_ASF value labels keep their own background.
        Me.BackColor = Me.TabMaster.TabAreaBackColor
        Me.frmDIARKEIA.BackColor = Me.TabMaster.TabAreaBackColor
        Me.frmKALYPSEIS.BackColor = Me.TabMaster.TabAreaBackColor
        Me.frmSTOIXEIAOXHM.BackColor = Me.TabMaster.TabAreaBackColor
        Me.frm_EKPTOS.BackColor = Me.TabMaster.TabAreaBackColor
        Me.frm_EPIVAR.BackColor = Me.TabMaster.TabAreaBackColor
        Me.frm_ANAL.BackColor = Me.TabMaster.TabAreaBackColor
        Me.frmSYNERGA.BackColor = Me.TabMaster.TabAreaBackColor
        Me.frmPELATHS.BackColor = Me.TabMaster.TabAreaBackColor
        Me.frmODHGOI.BackColor = Me.TabMaster.TabAreaBackColor
        Me.lblPLHTH_KALYPS.BackColor = Me.TabMaster.TabAreaBackColor
        Me.lblKATHARA.BackColor = Me.TabMaster.TabAreaBackColor
        Me.lblOLIKA.BackColor = Me.TabMaster.TabAreaBackColor
        Me.chk_CAR_ASF_PAKET.BackColor = Me.TabMaster.TabAreaBackColor
        Me.lblASF_KEFAL.BackColor = Me.TabMaster.TabAreaBackColor
        Me.lblARITHPROSF.BackColor = Me.TabMaster.TabAreaBackColor
        Me.lblHmeromhnia.BackColor = Me.TabMaster.TabAreaBackColor
    End Sub
End Class
