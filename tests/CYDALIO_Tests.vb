
''' <summary>
''' The rules of one insured's health panel (CYDALIO.frm_YGEIA_ASF), set up as 010's quote sets it up
''' (Set_Params, LoadScreen, the quote's dates) on a form in PROTNET's MDI window, insurer 1163; the
''' message boxes that a job shows (the birth-date check also runs when the form closes) are closed.
''' </summary>
Public Class CYDALIO_Tests

    ''' <summary>
    ''' The panel sits inside a plain host form that is made an MDI child, and it is shown before
    ''' Set_Params and LoadScreen run. It then gets a 12-month term from 20270101 to 20280101
    ''' (yyyyMMdd) and a surname before any test prices it.
    ''' </summary>
    Private Function Panel(ByVal db As TestDb) As CYDALIO.frm_YGEIA_ASF
        Dim host As New Form With {.MdiParent = db.MdiParent}
        Dim p As New CYDALIO.frm_YGEIA_ASF
        host.Controls.Add(p)
        host.Show()
        p.Set_Params(db.connSERVER, db.connPROTAS, host, 1163, PROTNET.PROTNET_SHELL.Lic_Params(Of CALRARIA.CALVOVAN3_CLASS.LIC_PARAMS)(), 0, False, "", 0)
        p.LoadScreen(1)
        p.UsrDiarkeia = 12 : p.UsrHmEnarks = "20270101" : p.UsrHmLhks = "20280101"
        p.txt_ASF_EPONOM1.MyText = "ΠΑΠΑΔΟΠΟΥΛΟΣ"
        Return p
    End Function

    ''' <summary>
    ''' Plan codes sit in characters 151 to 153 of each item's text (Mid is 1-based) and are trimmed
    ''' and read by CInt. Item 0 is skipped, a later match overrides an earlier one, and no match
    ''' leaves the selection unchanged. For example, an item with " 15" in that slot is picked by
    ''' PickPlan(p, 15).
    ''' </summary>
    Private Sub PickPlan(ByVal p As CYDALIO.frm_YGEIA_ASF, ByVal PlanCode As Integer)
        For i As Integer = 1 To p.cmbNOSOKOM1_YGEIA.Items.Count - 1
            If CInt(Mid(CStr(p.cmbNOSOKOM1_YGEIA.Items(i)), 151, 3).Trim) = PlanCode Then p.cmbNOSOKOM1_YGEIA.SelectedIndex = i
        Next
    End Sub

    <Fact>
    Public Sub A_hospital_plan_is_priced_from_its_rows_and_saved_for_the_report()
        Using dialogs As New OnDialog(Sub(f) f.Close()), db As New TestDb
            Dim p = Panel(db)
            p.txt_PYR_ASF_HM_AGOR1_YGEIA.MyText = "01/01/1987"
            PickPlan(p, 15)

            ' A priced plan writes its cover row and the insured's yearly total for ASF_CODE 1.
            ' Plan code 15 is stored as PLAN_KALYPS 76 with capital 50000.
            Assert.True(p.Timologisi_OK(1, True))

            Dim total As Decimal = CDec(p.lbl_PYR_ASF_OXHM_OLIKA.Text)
            Assert.True(total > 0)
            Assert.Equal(76L, CLng(db.Scalar(db.connSERVER, "SELECT PLAN_KALYPS FROM YGEIA_REP_ASF_KALYPSEIS WHERE ASF_CODE = 1 AND PLAN_TYPE = 1")))
            Assert.Equal(50000D, CDec(db.Scalar(db.connSERVER, "SELECT PLAN_KEFAL FROM YGEIA_REP_ASF_KALYPSEIS WHERE ASF_CODE = 1")))
            Assert.Equal(total, CDec(db.Scalar(db.connSERVER, "SELECT PLAN_OLIKA FROM YGEIA_REP_ASF_KALYPSEIS WHERE ASF_CODE = 1")))
            Assert.Equal(total, CDec(db.Scalar(db.connSERVER, "SELECT ASF_OLIKA_ETHS FROM YGEIA_REP_ASFALIZOMENOI WHERE ASF_CODE = 1")))
        End Using
    End Sub

    <Fact>
    Public Sub The_upper_age_limit_depends_on_the_hospital_plan()
        Dim boxes As New List(Of String)
        Using dialogs As New OnDialog(Sub(f)
                                          boxes.Add(f.Text)
                                          f.Close()
                                      End Sub), db As New TestDb
            Dim p = Panel(db)
            ' Born in 1957 with a start in 2027, the insured is 70. Plan 18 refuses that age with
            ' one box and saves no cover rows, while plan 15 accepts it.
            p.txt_PYR_ASF_HM_AGOR1_YGEIA.MyText = "01/01/1957"

            PickPlan(p, 18)
            Assert.False(p.Timologisi_OK(1, True))
            Assert.Equal({"ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ"}, boxes.ToArray)
            Assert.Equal(0L, CLng(db.Scalar(db.connSERVER, "SELECT COUNT(*) FROM YGEIA_REP_ASF_KALYPSEIS")))

            PickPlan(p, 15)
            Assert.True(p.Timologisi_OK(1, False))
        End Using
    End Sub

    <Fact>
    Public Sub The_decreasing_capital_gets_a_yearly_schedule()
        Using dialogs As New OnDialog(Sub(f) f.Close()), db As New TestDb
            Dim p = Panel(db)
            p.txt_PYR_ASF_HM_AGOR1_YGEIA.MyText = "01/01/1987"
            ' Born in 1987 with a start in 2027, the schedule runs from age 40. Index 9 of the
            ' years list gives ten yearly rows: capital 10000 with premium 23 at age 40, down to
            ' 1000 at 49.
            p.cmbKATAVKEF.SelectedIndex = 1
            p.chk_KATAVEFASTH1_YGEIA_DED.Checked = True
            p.txt_KATAVEFASTH1_YGEIA_DED_KEF.MyValue = 10000
            p.cmb_KATAV_YGEIA_DED_ETH.SelectedIndex = 9

            Assert.True(p.Timologisi_OK(1, True))

            Assert.Equal(10L, CLng(db.Scalar(db.connSERVER, "SELECT COUNT(*) FROM YGEIA_REP_KATAV_PIN_ASTH WHERE ASF_CODE = 1")))
            Assert.Equal(10000D, CDec(db.Scalar(db.connSERVER, "SELECT PLAN_KEF FROM YGEIA_REP_KATAV_PIN_ASTH WHERE PLAN_ILIKIA = 40")))
            Assert.Equal(23D, CDec(db.Scalar(db.connSERVER, "SELECT PLAN_ASFAL FROM YGEIA_REP_KATAV_PIN_ASTH WHERE PLAN_ILIKIA = 40")))
            Assert.Equal(1000D, CDec(db.Scalar(db.connSERVER, "SELECT PLAN_KEF FROM YGEIA_REP_KATAV_PIN_ASTH WHERE PLAN_ILIKIA = 49")))
        End Using
    End Sub
End Class
