' Part of a user control that takes database connections and settings, fills its lists and combos,
' styles itself, works out an end date from a start date, adjusts rows in a discount list, and
' appends rows to a report table. Set_Params must run before LoadScreen and SaveReportData,
' because it sets My_ASFYSAE and binds rsREPORTDATA to the server connection. The start and end
' dates are set through UsrHmEnarks and UsrHmLhks and read back by Calculate_HM_LHKSHS. Rows in
' lvw_PYR_ASF_EKPTOS are found by the numeric code in their first column.
Imports CALRARIA.CALVOVAN3_CLASS

Partial Public Class frm_YGEIA_ASF
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Returns an end date as yyyymmdd and sets meres and et_mer as a count and its per-year
    ''' divisor. A nonzero Duration adds that many months to p_hmenarks; zero takes p_hmlhks as the
    ''' end date. Both dates must be 8-digit yyyymmdd strings, or CDec on the Mid$ pieces throws.
    ''' </summary>
    Private Function Calculate_HM_LHKSHS(Optional ByRef Duration As Short = Nothing, Optional ByRef meres As Short = Nothing, Optional ByRef et_mer As Short = Nothing) As String
        Dim hm_lhksh_tel1 As String
        Dim mhnas As Decimal
        Dim Days_In_Month As Integer
        Dim hmera As Short
        Dim hm_wrim As Decimal
        Dim hm_trexousa, telflhks As Decimal
        Dim Total_eth As Short

        ' A Short used as a condition is True for any nonzero value.
        If Duration Then
            hm_lhksh_tel1 = ""

            ' Turns the start date into a month count: year*12+month. For example, 20230315 gives
            ' 2023*12+3 = 24279.
            hm_trexousa = CDec(Mid$(p_hmenarks, 1, 4)) : hm_trexousa = hm_trexousa * 12 : hm_trexousa = hm_trexousa + CDec(Mid$(p_hmenarks, 5, 2))
            ' Adding 12 months gives 24291, and 24291/12 = 2024.25, so the target is year 2024.
            ' Total_eth is a Short, which is enough for years up to about 2730.
            hm_trexousa = hm_trexousa + Duration : Total_eth = CShort(hm_trexousa) : hm_wrim = hm_trexousa / 12
            ' An exact multiple of 12 means December of the year before. For example, 20231115
            ' plus 1 month gives 24288/12 = 2024, which must become 2023 and month 12.
            If Total_eth Mod 12 = 0 Then
                hm_wrim = hm_wrim - 1
                mhnas = 12
            Else
                ' The month is the remainder: 24291 - 2024*12 = 3.
                mhnas = CDec(NUMERIC_FUNCTIONS.STRZERO(Str$(Int(hm_wrim)), 4))
                mhnas = mhnas * 12 : mhnas = Total_eth - mhnas
            End If


            ' Days in the target month. Leap years use only the divisible-by-4 test.
            If mhnas = 2 Then
                hmera = CShort(IIf(Int(hm_wrim) Mod 4 = 0, 29, 28))
            Else
                hmera = CShort(IIf(mhnas = 4 Or mhnas = 6 Or mhnas = 9 Or mhnas = 11, 30, 31))
            End If

            Days_In_Month = Date.DaysInMonth(CInt(CDec(Trim$(Mid$(p_hmenarks, 1, 4)))), CInt(CDec(Trim$(Mid$(p_hmenarks, 5, 2)))))
            ' If the start falls on the last day of its month, the end falls on the last day of
            ' the target month. For example, 20230131 plus 1 month gives 20230228.
            If Days_In_Month = CDec(Trim$(Mid$(p_hmenarks, 7, 2))) Then
                Select Case mhnas
                    Case 1, 3, 5, 7, 8, 10, 12
                        hmera = 31
                    Case 4, 6, 9, 11
                        hmera = 30
                    Case 2
                        hmera = CShort(IIf(Int(hm_wrim) Mod 4 = 0, 29, 28))
                End Select
            ElseIf hmera > CDec(Trim$(Mid$(p_hmenarks, 7, 2))) Then
                hmera = CShort(CDec(Trim$(Mid$(p_hmenarks, 7, 2))))
            End If

            hm_lhksh_tel1 = NUMERIC_FUNCTIONS.STRZERO(Str$(Int(hm_wrim)), 4) & NUMERIC_FUNCTIONS.STRZERO(Str$(mhnas), 2) & NUMERIC_FUNCTIONS.STRZERO(hmera, 2)
            ' When the end day equals the start day, meres is a whole number of months with et_mer
            ' 12. A clamped day, such as 31 becoming 28, falls to the Date_Diff branch, with
            ' et_mer set by the start year's divisible-by-4 test.
            If CDec(Mid$(hm_lhksh_tel1, 7, 2)) = CDec(Mid$(p_hmenarks, 7, 2)) Then
                telflhks = CDec(Mid$(p_hmenarks, 1, 4)) : telflhks = telflhks * 12 : telflhks = telflhks + CDec(Mid$(p_hmenarks, 5, 2))
                ' meres holds year*12 briefly. That fits in a Short for the same range of years as
                ' Total_eth.
                meres = CShort(CDec(Mid$(hm_lhksh_tel1, 1, 4))) : meres = meres * 12
                meres = meres + CDec(Mid$(hm_lhksh_tel1, 5, 2)) : meres = CShort(meres - telflhks) : et_mer = 12
            Else
                Total_eth = CShort(CDec(Mid$(p_hmenarks, 1, 4)))
                If Total_eth Mod 4 = 0 Then et_mer = 366 Else et_mer = 365
                meres = CShort(DATE_FUNCTIONS.Date_Diff(p_hmenarks, hm_lhksh_tel1))
            End If
        Else
            ' With no duration, the stored end date is used as given, and the same
            ' month-or-Date_Diff split is applied to it.
            hm_lhksh_tel1 = p_hmlhks
            If CDec(Mid$(hm_lhksh_tel1, 7, 2)) = CDec(Mid$(p_hmenarks, 7, 2)) Then
                telflhks = CDec(Mid$(p_hmenarks, 1, 4)) : telflhks = telflhks * 12 : telflhks = telflhks + CDec(Mid$(p_hmenarks, 5, 2))
                meres = CShort(CDec(Mid$(hm_lhksh_tel1, 1, 4))) : meres = meres * 12
                meres = meres + CDec(Mid$(hm_lhksh_tel1, 5, 2)) : meres = CShort(meres - telflhks) : et_mer = 12
            Else
                Total_eth = CShort(CDec(Mid$(p_hmenarks, 1, 4)))
                If Total_eth Mod 4 = 0 Then et_mer = 366 Else et_mer = 365
                meres = CShort(DATE_FUNCTIONS.Date_Diff(p_hmenarks, hm_lhksh_tel1))
            End If
        End If

        Return hm_lhksh_tel1
    End Function

    ''' <summary>
    ''' Recolours both discount and surcharge lists, but only when My_ASFYSAE is 1163. Any exception
    ''' from LoadColors is swallowed, so a failure leaves the lists as they were.
    ''' </summary>
    Private Sub AytomEkptosEpivar(ByVal ControlName As String)
        Try
            If My_ASFYSAE = 1163 Then
                LoadColors(lvw_PYR_ASF_EKPTOS) : LoadColors(lvw_PYR_ASF_EPIVAR)
            End If
        Catch
        End Try

    End Sub

    Private Sub AddEkptwseisYpallBRIVELIA()
        Dim j As Short

        ' Needs a selected item in cmb_CAR_ASF_PRA_CIF. A SelectedIndex of -1 makes Items.Item
        ' throw, and so does a non-numeric entry under CDec.
        If CDec(Trim$(cmb_CAR_ASF_PRA_CIF.Items.Item(cmb_CAR_ASF_PRA_CIF.SelectedIndex))) = CodePraPAOK Then
            For j = 0 To lvw_PYR_ASF_EKPTOS.Items.Count - 1
                If CDec(lvw_PYR_ASF_EKPTOS.Items(j).SubItems(0).Text) = 900 Then
                    ' Unchecking first means a row that is already checked still goes through a
                    ' real change to checked.
                    lvw_PYR_ASF_EKPTOS.Items(j).Checked = False : lvw_PYR_ASF_EKPTOS.Items(j).Checked = True
                    ' Every row with code 900 gets the fixed value 10 in column 2 and 0 in column
                    ' 3, not just the first one.
                    lvw_PYR_ASF_EKPTOS.Items(j).SubItems(2).Text = NUMERIC_FUNCTIONS.number_format(10, 2, 7, 1)
                    lvw_PYR_ASF_EKPTOS.Items(j).SubItems(3).Text = NUMERIC_FUNCTIONS.number_format(0, 0, 10, 1)
                End If
            Next
        End If
    End Sub

    Private Sub FixKarfwtesEkpEpiBrivelia()
        Dim Epo As Boolean, Alb As Boolean, Nosokom As Boolean, EidEkptoshs As String
        Dim Karf_Racio As Decimal, j As Short
        Dim ypoloipo_meik As Decimal

        ypoloipo_meik = 0
        ' Only the first row with code 13 is unchecked. Exit For stops the search there.
        For j = 0 To lvw_PYR_ASF_EKPTOS.Items.Count - 1
            If CDec(lvw_PYR_ASF_EKPTOS.Items(j).SubItems(0).Text) = 13 Then
                lvw_PYR_ASF_EKPTOS.Items(j).Checked = False : Exit For
            End If
        Next
        ' The parenthesised arguments are passed as expression copies, so the call cannot change
        ' them. ypoloipo_meik starts at 0 and is written into the row afterwards, whatever the
        ' call leaves in it.
        Call Find_EkptEpiv_Details((13), (YGIAKLADOS), Epo, Alb, Nosokom, EidEkptoshs, (""), (0), (0), ypoloipo_meik, Karf_Racio, (False))
        For j = 0 To lvw_PYR_ASF_EKPTOS.Items.Count - 1
            If CDec(lvw_PYR_ASF_EKPTOS.Items(j).SubItems(0).Text) = 13 Then
                ' Re-checks the code-13 row with the same uncheck-then-check step, then writes
                ' ypoloipo_meik, zero, and an empty last column.
                lvw_PYR_ASF_EKPTOS.Items(j).Checked = False : lvw_PYR_ASF_EKPTOS.Items(j).Checked = True
                lvw_PYR_ASF_EKPTOS.Items(j).SubItems(2).Text = NUMERIC_FUNCTIONS.number_format(ypoloipo_meik, 2, 7, 1)
                lvw_PYR_ASF_EKPTOS.Items(j).SubItems(3).Text = NUMERIC_FUNCTIONS.number_format((0), 2, 10, 1)
                lvw_PYR_ASF_EKPTOS.Items(j).SubItems(4).Text = "" : Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Reads CL and ArrangedVS, so it is called after LoadVisualStyle, which is passed those same
    ''' variables.
    ''' </summary>
    Public Sub LoadVisualEffect()
        cmdArrangeKalypseis.VisualStyle = ArrangedVS

        Me.tabMASTER.VisualStyle = ArrangedVS
        Me.tab_PYR_ASF_EKP_EPI.VisualStyle = ArrangedVS
        Me.frmDIARKEIA1_YGEIA.ForeColor = CL
        Me.frmKATSYMBAS1_YGEIA.ForeColor = CL
        Me.frmNOSOKOM1_YGEIA.ForeColor = CL
        Me.frm_EKPTOS.ForeColor = CL
        Me.frm_EPIVAR.ForeColor = CL
        Me.frmSTOIXEIAASFAL.ForeColor = CL
        Me.frmSYNERGA.ForeColor = CL
        Me.lblKATH.ForeColor = CL
        Me.lbl_PYR_ASF_OXHM_KATHARA.ForeColor = CL
        Me.lbl_PYR_ASF_OXHM_OLIKA.ForeColor = CL

        ' The background colour is read after the tab's VisualStyle is assigned, so the frames
        ' take whatever the tab reports under the style just set.
        Me.BackColor = tabMASTER.TabAreaBackColor
        frmDIARKEIA1_YGEIA.BackColor = tabMASTER.TabAreaBackColor
        frmKATSYMBAS1_YGEIA.BackColor = tabMASTER.TabAreaBackColor
        frmNOSOKOM1_YGEIA.BackColor = tabMASTER.TabAreaBackColor
        frm_EKPTOS.BackColor = tabMASTER.TabAreaBackColor
        frm_EPIVAR.BackColor = tabMASTER.TabAreaBackColor
        frmSTOIXEIAASFAL.BackColor = tabMASTER.TabAreaBackColor
        frmSYNERGA.BackColor = tabMASTER.TabAreaBackColor
    End Sub

    ''' <summary>
    ''' Appends one row to YGEIA_REP_ASFALIZOMENOI, only when Typos is 0. The recordset is opened
    ''' and closed within each call, so it must be closed on entry.
    ''' </summary>
    Private Sub SaveReportData(ByVal AsfCode As Short, ByVal Typos As Short, Optional ByVal AsfMessage As String = "")
        Dim ProsfID, ProtID As Integer
        ProsfID = 0 : ProtID = 0

        If Typos = 0 Then
            With rsREPORTDATA
                .Open("SELECT TOP 1 * FROM  YGEIA_REP_ASFALIZOMENOI  ")
                .AddNew()
                .Fields("PROSF_ID").Value = ProsfID
                .Fields("PROT_ID").Value = ProtID
                .Fields("ASF_CODE").Value = AsfCode
                .Fields("ASF_EPONOM").Value = txt_ASF_EPONOM1.MyText
                .Fields("ASF_HM_GENN").Value = txt_PYR_ASF_HM_AGOR1_YGEIA.MyText
                ' Index 0 of the category combo is stored as an empty description. Any other
                ' choice is cut to 100 characters.
                If cmb_PYR_ASF_KATHG_KIN1_YGEIA.SelectedIndex = 0 Then
                    .Fields("ASF_EPAGE_PERIGR").Value = ""
                Else
                    .Fields("ASF_EPAGE_PERIGR").Value = Mid$(cmb_PYR_ASF_KATHG_KIN1_YGEIA.Text, 1, 100)
                End If

                ' A non-numeric total is reset to "0" on the visible label as well, before it is
                ' saved.
                If Not IsNumeric(lbl_PYR_ASF_OXHM_OLIKA.Text) Then lbl_PYR_ASF_OXHM_OLIKA.Text = "0"
                .Fields("ASF_OLIKA_ETHS").Value = CDec(lbl_PYR_ASF_OXHM_OLIKA.Text)
                .Fields("ASF_MESSAGE").Value = AsfMessage.Trim()
                .Update()
                .Close()
            End With
        End If
    End Sub

    Public Property UsrDiarkeia() As Short
        Get
            Return p_diarkeia
        End Get
        Set(ByVal Value As Short)
            p_diarkeia = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be an 8-digit yyyymmdd string, because Calculate_HM_LHKSHS reads fixed character
    ''' positions from it.
    ''' </summary>
    Public Property UsrHmEnarks() As String
        Get
            Return p_hmenarks
        End Get
        Set(ByVal Value As String)
            p_hmenarks = Value
        End Set
    End Property

    ''' <summary>
    ''' Used as the end date, in the same yyyymmdd form, when Calculate_HM_LHKSHS gets no duration.
    ''' </summary>
    Public Property UsrHmLhks() As String
        Get
            Return p_hmlhks
        End Get
        Set(ByVal Value As String)
            p_hmlhks = Value
        End Set
    End Property

    Public Property UsrDikeo() As Decimal
        Get
            Return p_dikeo
        End Get
        Set(ByVal Value As Decimal)
            p_dikeo = Value
        End Set
    End Property

    Public Property UsrPlanCodeAPA() As Short
        Get
            Return p_plan_code_APA
        End Get
        Set(ByVal Value As Short)
            p_plan_code_APA = Value
        End Set
    End Property

    Public Property UsrKefalAPA() As Decimal
        Get
            Return p_kefal_APA
        End Get
        Set(ByVal Value As Decimal)
            p_kefal_APA = Value
        End Set
    End Property

    Public Sub Set_Params(ByRef connDB As ADODB.Connection, ByRef connPR As ADODB.Connection, _
                         ByVal frmParent As System.Windows.Forms.Form, ByVal ASFYSAE As Short, _
                         ByVal LicParams As LIC_PARAMS, ByVal KinEidos As Short, _
                         Optional ByRef IsMdiChild As Boolean = False, Optional ByRef parClipboard As String = "", Optional ByVal UsrVisStyl As Int32 = 0)
        My_ASFYSAE = ASFYSAE

        connSERVER = connDB : CYDALIO.connPROTAS = connPR : CYDALIO.SelectedVisualStyle = UsrVisStyl

        LicParameters = LicParams

        ' Binds the shared report recordset as client-side, keyset, optimistic on the server
        ' connection. Passing the DELETE text to Open runs it against that connection, so both
        ' report tables are empty before any SaveReportData call.
        With rsREPORTDATA
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = CYDALIO.connSERVER
            .CacheSize = 1 : .PageSize = 1
            .Open("DELETE  * FROM  YGEIA_REP_ASFALIZOMENOI  ")
            .Open("DELETE  * FROM  YGEIA_REP_ASF_KALYPSEIS  ")
        End With
    End Sub

    Public Sub LoadScreen(ByVal AsfAA As Short)
        Todays_Date = NUMERIC_FUNCTIONS.STRZERO(Year(Date.Now), 4) & NUMERIC_FUNCTIONS.STRZERO(Month(Date.Now), 2) & _
             NUMERIC_FUNCTIONS.STRZERO(Date.Now.Day, 2)
        ' Strips the product name plus four characters for ".exe" from the executable path. For
        ' example, C:\X\Prog.exe with product Prog gives C:\X\. This holds only when the file name
        ' equals the product name.
        My_License_Dir = Trim$(Mid$(Application.ExecutablePath, 1, Len(Application.ExecutablePath) - Len(Application.ProductName) - 4))

        cmb_PYR_ASF_PLASTO1_YGEIA.SelectedIndex = 0
        cmb_PYR_ASF_PIOTKATAS.SelectedIndex = 0

        Call Load_KatKin()
        Call Load_KatEpik()
        Call Load_EidKatas()

        Call Load_Ekptoseis()
        Call Load_Epivarinseis()

        Call Load_Praktores()
        Call Load_Nosokom(AsfAA)
        Call Load_EksoNosokom()
        Call Load_Sovares()

        Call Load_Proswpiko()
        Call Load_ApolEis()

        ' The discount and surcharge lists are filled before this test. Only when both are empty
        ' is the tab removed, and then both frames are hidden.
        If lvw_PYR_ASF_EKPTOS.Items.Count = 0 And lvw_PYR_ASF_EPIVAR.Items.Count = 0 Then
            Me.tabMASTER.TabPages.Remove(tab_PYR_ASF_EKP_EPI)
            If lvw_PYR_ASF_EKPTOS.Items.Count = 0 Then frm_EKPTOS.Visible = False
            If lvw_PYR_ASF_EPIVAR.Items.Count = 0 Then frm_EPIVAR.Visible = False
        End If
        If My_ASFYSAE = 1163 Then AytomEkptosEpivar("DIARK")

        LoadVisualStyle(Me, SelectedVisualStyle, CL, ArrangedVS, ArrangedVSGrid)
        LoadVisualEffect()

    End Sub

End Class
