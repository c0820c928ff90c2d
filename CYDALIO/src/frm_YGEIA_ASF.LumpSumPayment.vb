' Writes a year-by-year schedule into one of two report tables: the capital falls by an equal step
' each year, and each row's amount is that capital times a per-thousand rate looked up by age. It
' also drives a pair of overlaid frames on the control. SaveEfapaxPerKatavPinak reads rates one
' age at a time through a second recordset on connSERVER and appends rows through a client-side
' keyset recordset. Changing cmbKATAVKEF hides both frames, clears their checkboxes, shows one
' frame, refills the year list and lays the second frame over the first. Unchecking a DED checkbox
' zeroes its paired amount field.
#Region " Imports "

Imports System

#End Region

Partial Public Class frm_YGEIA_ASF
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Upper bound of the year list filled by Load_KATAV_YGEIA_DED_ETH, so the combo offers 1 to
    ''' 60.
    ''' </summary>
    Private Const MaxEthKatavolwvDed As Integer = 60

#Region " Windows Form Designer generated code "

#End Region

#Region " Functions - Subs "

    ''' <summary>
    ''' Appends one row per age from EthApo to EthEos, but only for ages that have a rate, to the
    ''' table picked by Typos. If EthEos is less than EthApo the loop never runs and no rows are
    ''' written.
    ''' </summary>
    Private Sub SaveEfapaxPerKatavPinak(ByVal AsfCode As Short, ByVal Typos As Short, ByVal Kef As Long, ByVal EthApo As Short, ByVal EthEos As Short)
        Dim PlanEth, PyrAsf As Short
        Dim CurKef, MeiwshKef As Decimal
        Dim rsPinak As New ADODB.Recordset
        Dim rsSynt As New ADODB.Recordset
        Dim KefStep As Decimal

        KefStep = 0
        PlanEth = 0
        CurKef = 0
        MeiwshKef = 0

        PyrAsf = cmb_PYR_ASF_PLASTO1_YGEIA.SelectedIndex + 1
        If PyrAsf = 1 Then
            PyrAsf = 4
        End If
        If PyrAsf = 2 Then
            PyrAsf = 5
        End If

        Dim IlikiaAsth, IlikiaMoa As Short

        With rsPinak
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With

        With rsSynt
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With

        ' Spreads Kef evenly over the N = EthEos - EthApo + 1 years, rounded to 2 decimals.
        ' Example: Kef 1000, ages 40 to 43 gives N = 4, a step of 250, and capitals 1000, 750,
        ' 500, 250. A single-year range uses a step of 1, and its one row carries the full Kef.
        If EthEos - EthApo = 0 Then
            KefStep = 1
        Else
            KefStep = NUMERIC_FUNCTIONS.My_Rounding(Kef / (EthEos - EthApo + 1), 2, True)
        End If

        ' The first year keeps the whole capital, and each later year is reduced by one more step.
        CurKef = Kef
        MeiwshKef = KefStep

        ' rsPinak is opened over the full target table only so AddNew and Update can insert
        ' through it. The keyset cursor with optimistic locking allows those writes.
        With rsPinak
            If Typos = TypeKatEfAsth Then
                .Open("SELECT  * FROM  YGEIA_REP_KATAV_PIN_ASTH  ")
                For IlikiaAsth = EthApo To EthEos
                    PlanEth = PlanEth + 1
                    ' Rate lookup for this age. Each pass closes rsSynt so it can be reopened for
                    ' the next age.
                    rsSynt.Open("SELECT TOP 1 SYNT                       FROM   YGEIA_APOM_KEF                   WHERE  KALYPSH = 479                    AND    ETH     = " & IlikiaAsth & " ")
                    ' Ages with no rate are skipped, yet PlanEth and CurKef still advance. That
                    ' leaves gaps in PLAN_ETH and keeps later capitals on schedule.
                    If rsSynt.RecordCount > 0 Then
                        .AddNew()
                        .Fields("PROSF_ID").Value = 0
                        .Fields("PROT_ID").Value = 0
                        .Fields("ASF_CODE").Value = AsfCode
                        .Fields("PLAN_ETH").Value = PlanEth
                        .Fields("PLAN_ILIKIA").Value = IlikiaAsth
                        .Fields("PLAN_RATE").Value = rsSynt.Fields("SYNT").Value
                        .Fields("PLAN_KEF").Value = NUMERIC_FUNCTIONS.My_Rounding(CurKef, 2, True)
                        ' The rate is per thousand. Example: capital 750 at a rate of 2.4 gives
                        ' 750 * 2.4 / 1000 = 1.8.
                        .Fields("PLAN_ASFAL").Value = NUMERIC_FUNCTIONS.My_Rounding(CurKef * rsSynt.Fields("SYNT").Value / 1000, 2, True)
                        .Update()
                    End If
                    rsSynt.Close()
                    CurKef = CurKef - MeiwshKef
                Next
            End If

            ' Same loop as the branch above, but it writes to the other table and uses the other
            ' coverage code in the rate query.
            If Typos = TypeKatEfMOA Then
                .Open("SELECT  * FROM  YGEIA_REP_KATAV_PIN_MOA  ")
                For IlikiaMoa = EthApo To EthEos
                    PlanEth = PlanEth + 1
                    rsSynt.Open("SELECT TOP 1 SYNT                       FROM   YGEIA_APOM_KEF                   WHERE  KALYPSH = 480                    AND    ETH     = " & IlikiaMoa & " ")
                    If rsSynt.RecordCount > 0 Then
                        .AddNew()
                        .Fields("PROSF_ID").Value = 0
                        .Fields("PROT_ID").Value = 0
                        .Fields("ASF_CODE").Value = AsfCode
                        .Fields("PLAN_ETH").Value = PlanEth
                        .Fields("PLAN_ILIKIA").Value = IlikiaMoa
                        .Fields("PLAN_RATE").Value = rsSynt.Fields("SYNT").Value
                        .Fields("PLAN_KEF").Value = NUMERIC_FUNCTIONS.My_Rounding(CurKef, 2, True)
                        .Fields("PLAN_ASFAL").Value = NUMERIC_FUNCTIONS.My_Rounding(CurKef * rsSynt.Fields("SYNT").Value / 1000, 2, True)
                        .Update()
                    End If
                    rsSynt.Close()
                    CurKef = CurKef - MeiwshKef
                Next
            End If

            .Close()
        End With
    End Sub

    ''' <summary>
    ''' Unchecking the DED checkboxes raises their CheckedChanged handlers, which zero the paired
    ''' amounts, but only when a box was checked. Index 0 shows the first frame, and any other index
    ''' shows the DED frame.
    ''' </summary>
    Private Sub cmbKATAVKEF_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbKATAVKEF.SelectedIndexChanged
        frmKATAV1_YGEIA.Visible = False
        chk_KATAVEFASTH1_YGEIA.Checked = False
        chk_KATAVEFMOA1_YGEIA.Checked = False
        frmKATAV1_YGEIA_DED.Visible = False
        chk_KATAVEFASTH1_YGEIA_DED.Checked = False
        chk_KATAVEFMOA1_YGEIA_DED.Checked = False
        If cmbKATAVKEF.SelectedIndex = 0 Then
            frmKATAV1_YGEIA.Visible = True
            frmKATAV1_YGEIA.BringToFront()
        Else
            frmKATAV1_YGEIA_DED.Visible = True
            frmKATAV1_YGEIA_DED.BringToFront()
        End If
        Load_KATAV_YGEIA_DED_ETH()
        ' Gives the DED frame the same position and size as the first frame so the two occupy the
        ' same area.
        frmKATAV1_YGEIA_DED.Location = frmKATAV1_YGEIA.Location
        frmKATAV1_YGEIA_DED.Size = frmKATAV1_YGEIA.Size
    End Sub

    Private Sub chk_KATAVEFASTH1_YGEIA_DED_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_KATAVEFASTH1_YGEIA_DED.CheckedChanged
        If Not chk_KATAVEFASTH1_YGEIA_DED.Checked Then
            txt_KATAVEFASTH1_YGEIA_DED_KEF.MyValue = 0
        End If
    End Sub

    Private Sub chk_KATAVEFMOA1_YGEIA_DED_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_KATAVEFMOA1_YGEIA_DED.CheckedChanged
        If Not chk_KATAVEFMOA1_YGEIA_DED.Checked Then
            txt_KATAVEFMOA1_YGEIA_DED_KEF.MyValue = 0
        End If
    End Sub

    ''' <summary>
    ''' The Do...Loop While body runs at least once, so "1" is always added. The first entry is then
    ''' selected.
    ''' </summary>
    Private Sub Load_KATAV_YGEIA_DED_ETH()
        cmb_KATAV_YGEIA_DED_ETH.Items.Clear()
        Dim Eth As Short = 1
        Do
            cmb_KATAV_YGEIA_DED_ETH.Items.Add(Eth.ToString.Trim)
            Eth = Eth + 1
        Loop While Eth <= MaxEthKatavolwvDed
        If cmb_KATAV_YGEIA_DED_ETH.Items.Count > 0 Then
            cmb_KATAV_YGEIA_DED_ETH.SelectedIndex = 0
        End If
    End Sub

#End Region
End Class
