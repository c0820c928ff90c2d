
''' <summary>
''' The health quotes, opened as PROTNET opens them (EVVAVIO_CLASS.Show_Form, MDI child, insurer 1163):
''' KinEidos 0 the quote for up to five insured, KinEidos 1 the quote on the covers list. The message
''' boxes that a job shows are closed (the five birth dates are checked again when the form closes).
''' </summary>
Public Class EVVAVIO_Tests

    ''' <summary>
    ''' Returns the newest MDI child as a plain Form. Callers assign it to frm_YGEIASYNTOMH_NEW for
    ''' KinEidos 0 or to frm_PYRSYNTOMH_NEW for KinEidos 1, and the conversion throws if the type
    ''' differs.
    ''' </summary>
    Private Function Quote(ByVal db As TestDb, Optional ByVal KinEidos As Short = 0) As Form
        Call New EVVAVIO.EVVAVIO_CLASS().Show_Form(db.connSERVER, db.connPROTAS, db.MdiParent, 1163, PROTNET.PROTNET_SHELL.Lic_Params(Of CALRARIA.CALVOVAN3_CLASS.LIC_PARAMS)(), KinEidos, True)
        Return db.MdiParent.MdiChildren.Last
    End Function

    ''' <summary>
    ''' Plan is an index into cmbNOSOKOM1_YGEIA, not a plan code as in the panel tests. Birth dates
    ''' are written dd/MM/yyyy.
    ''' </summary>
    Private Sub Insured(ByVal p As CYDALIO.frm_YGEIA_ASF, ByVal Name As String, ByVal Birth As String, ByVal Plan As Integer)
        p.txt_ASF_EPONOM1.MyText = Name
        p.txt_PYR_ASF_HM_AGOR1_YGEIA.MyText = Birth
        p.cmbNOSOKOM1_YGEIA.SelectedIndex = Plan
    End Sub

    <Fact>
    Public Sub Pricing_all_insured_shows_the_totals_per_payment_period()
        Using dialogs As New OnDialog(Sub(f) f.Close()), db As New TestDb
            Dim q As EVVAVIO.frm_YGEIASYNTOMH_NEW = Quote(db)
            Insured(q.Frm_YGEIA_ASF1, "ΠΑΠΑΔΟΠΟΥΛΟΣ", "01/01/1987", 1)
            Insured(q.Frm_YGEIA_ASF2, "ΠΑΠΑΔΟΠΟΥΛΟΥ", "01/01/1990", 2)

            q.cmdArrangeKalypseis.PerformClick()

            ' The yearly total is the sum of both panels. The half-yearly and monthly totals are
            ' that sum divided by 2 and by 12, rounded to cents; for example, 1000.00 gives 500.00
            ' and 83.33.
            Dim eths As Decimal = CDec(q.Frm_YGEIA_ASF1.lbl_PYR_ASF_OXHM_OLIKA.Text) + CDec(q.Frm_YGEIA_ASF2.lbl_PYR_ASF_OXHM_OLIKA.Text)
            Assert.True(CDec(q.Frm_YGEIA_ASF2.lbl_PYR_ASF_OXHM_OLIKA.Text) > 0)
            Assert.Equal(eths, CDec(q.lbl_PYR_ASF_OLIKA_ETHS.Text))
            Assert.Equal(Math.Round(eths / 2, 2), CDec(q.lbl_PYR_ASF_OLIKA_EKSAM.Text))
            Assert.Equal(Math.Round(eths / 12, 2), CDec(q.lbl_PYR_ASF_OLIKA_MHN.Text))
        End Using
    End Sub

    <Fact>
    Public Sub The_start_date_sets_the_end_date_and_the_insured_are_priced_on_it()
        Using dialogs As New OnDialog(Sub(f) f.Close()), db As New TestDb
            Dim q As EVVAVIO.frm_YGEIASYNTOMH_NEW = Quote(db)
            q.txt_PYR_ASF_HM_ENARKS.MyText = "01/03/2030"
            ' Validation fills the end date one year after the start. Pricing then passes the
            ' start to the panel as yyyyMMdd.
            q.ValidateChildren()
            Assert.Equal("01/03/2031", q.txt_PYR_ASF_HM_LHKS.MyText)

            Insured(q.Frm_YGEIA_ASF1, "ΠΑΠΑΔΟΠΟΥΛΟΣ", "01/01/1987", 1)
            q.cmdArrangeKalypseis.PerformClick()
            Assert.Equal("20300301", q.Frm_YGEIA_ASF1.UsrHmEnarks)
        End Using
    End Sub

    <Fact>
    Public Sub A_client_is_saved_and_loaded_by_code()
        Using dialogs As New OnDialog(Sub(f) f.Close()), db As New TestDb
            Dim q As EVVAVIO.frm_YGEIASYNTOMH_NEW = Quote(db)
            q.cmdFULLPROTASH.Invoke()
            q.txt_PEL_CIF.MyText = "77"
            q.txt_PEL_EPON.MyText = "Νικολάου"
            q.txt_PEL_ONOM.MyText = "Ελένη"
            ' The saved PEL_KEYON is the surname followed by the first name, upper-cased, without
            ' accents and with no separator.
            q.cmdSAVEPEL.PerformClick()
            Assert.Equal("ΝΙΚΟΛΑΟΥΕΛΕΝΗ", CStr(db.Scalar(db.connPROTAS, "SELECT PEL_KEYON FROM PELCIF WHERE PEL_CIF = 77")))

            ' Validating a typed code loads that client from PELCIF into the name fields.
            q.txt_PEL_CIF.MyText = "1"
            q.ValidateChildren()
            Assert.Equal("ΠΑΠΑΔΟΠΟΥΛΟΣ", q.txt_PEL_EPON.MyText)
        End Using
    End Sub

    <Fact>
    Public Sub The_offer_is_saved_and_previewed_with_the_chosen_plans()
        Dim shown As New List(Of String)
        Using dialogs As New OnDialog(
            Sub(f)
                ' Any other form is closed. The print form is printed, the visible headers among
                ' the four named sections and whether the viewer got a document are recorded, and
                ' then it is closed.
                Dim pf = TryCast(f, EVVAVIO.frm_PRINT_PROTASH_BRIVELIA_NEW)
                If pf Is Nothing Then
                    f.Close()
                    Exit Sub
                End If
                ' The program's folder, where the build puts the report definition (the runner's exe is elsewhere).
                EVVAVIO.PROT_COMMON.My_License_Dir = AppDomain.CurrentDomain.BaseDirectory & "/"
                pf.cmdPrint.Invoke()
                For Each s As String In {"SectAsf1_Header", "SectAsf2_Header", "SectPer102_Header", "SectPer107_Header"}
                    If pf.C1BriveliaReport.Sections(s).Visible Then shown.Add(s)
                Next
                If pf.C1crviewer.Document IsNot Nothing Then shown.Add("Document")
                pf.Close()
                pf.Close()
            End Sub), db As New TestDb
            Dim q As EVVAVIO.frm_YGEIASYNTOMH_NEW = Quote(db)
            Insured(q.Frm_YGEIA_ASF1, "ΠΑΠΑΔΟΠΟΥΛΟΣ", "01/01/1987", 1)

            q.cmdPRINT.Invoke()

            ' With one insured on plan index 1, only the first insured's header and
            ' SectPer102_Header show. The offer's yearly total and surname are written to
            ' YGEIA_REP_MAS on print.
            Assert.Equal({"SectAsf1_Header", "SectPer102_Header", "Document"}, shown.ToArray)
            Assert.Equal(CDec(q.lbl_PYR_ASF_OLIKA_ETHS.Text), CDec(db.Scalar(db.connSERVER, "SELECT PYR_MAS_TOTAL_ETHS FROM YGEIA_REP_MAS")))
            Assert.Equal("ΠΑΠΑΔΟΠΟΥΛΟΣ", CStr(db.Scalar(db.connSERVER, "SELECT PEL_EPON FROM YGEIA_REP_MAS")))
        End Using
    End Sub

    <Fact>
    Public Sub The_covers_quote_takes_the_package_the_agent_and_a_discount()
        Using dialogs As New OnDialog(Sub(f) f.Close()), db As New TestDb
            Dim q As EVVAVIO.frm_PYRSYNTOMH_NEW = Quote(db, 1)
            ' The agent's name is filled in on open. Package index 1 ticks exactly covers 76 and
            ' 94, in that order.
            Assert.Equal("ΠΑΠΑΔΟΠΟΥΛΟΣ ΓΕΩΡΓΙΟΣ", q.lblPraOnom.Text)
            q.chk_PYR_ASF_PAKETO.Checked = True
            q.cmb_PYR_ASF_PAKETO.SelectedIndex = 1
            Assert.Equal({"76", "94"}, q.lvw_PYR_ASF_KALYPS.CheckedItems.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray)

            q.txt_PYR_ASF_HM_AGOR.MyText = "15/03/1980"
            q.cmdArrangeKalypseis.PerformClick()
            Dim total As Decimal = CDec(q.lbl_PYR_ASF_OXHM_OLIKA.Text)
            Assert.True(total > 0)

            q.lvw_PYR_ASF_EKPTOS.Items(0).Checked = True
            q.cmdArrangeKalypseis.PerformClick()
            ' The first discount takes 10% off the total; for example, 500.00 becomes 450.00.
            Assert.Equal(Math.Round(total * 0.9D, 2), CDec(q.lbl_PYR_ASF_OXHM_OLIKA.Text))

            ' Discount 7 is of discount 3's group, so the two are not priced together.
            q.lvw_PYR_ASF_EKPTOS.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "7").Checked = True
            q.cmdArrangeKalypseis.PerformClick()
            ' An empty label, not zero, marks the refused combination.
            Assert.Equal("", q.lbl_PYR_ASF_OXHM_OLIKA.Text)
        End Using
    End Sub

    <Fact>
    Public Sub An_occupation_longer_than_its_list_width_is_listed_whole()
        Using dialogs As New OnDialog(Sub(f) f.Close()), db As New TestDb
            ' A 160-character name with code 6 becomes item 5 of the occupations list: the name
            ' uncut, followed by the code padded to four characters.
            Dim Name As New String("Α"c, 160)
            db.connSERVER.Execute("INSERT INTO EPAGE VALUES (6, '" & Name & "', 'ΩΩ', 1)")
            Dim q As EVVAVIO.frm_PYRSYNTOMH_NEW = Quote(db, 1)
            Assert.Equal(Name & "6   ", CStr(q.cmb_PYR_ASF_KATHG_KIN.Items(5)))
        End Using
    End Sub

    <Fact>
    Public Sub A_cover_ticked_by_hand_takes_the_capital_entered_and_can_change_it()
        Using dialogs As New OnDialog(Sub(f) f.Close()), db As New TestDb
            Dim q As EVVAVIO.frm_PYRSYNTOMH_NEW = Quote(db, 1)
            ' The capital typed (leaving the field copies it into the hidden txt_PYR_ASF_KEFAL).
            q.txt_PYR_ASF_COMM_VALUE.MyValue = 80000 : q.txt_PYR_ASF_KEFAL.MyValue = 80000
            q.lvw_PYR_ASF_KALYPS.Focus()
            ' Cover looks the item up on each call, so it still finds cover 92 if the list has
            ' been rebuilt. SubItems(4) holds that cover's capital.
            Dim Cover = Function() q.lvw_PYR_ASF_KALYPS.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "92")
            Cover().Checked = True
            Assert.Equal(80000D, CDec(Cover().SubItems(4).Text))

            ' The new capital reaches the ticked cover through cmdC1AsfKef with the cover
            ' selected, taking it from 80000 to 120000.
            q.txt_PYR_ASF_COMM_VALUE.MyValue = 120000 : q.txt_PYR_ASF_KEFAL.MyValue = 120000
            Cover().Selected = True
            q.cmdC1AsfKef.Invoke()
            Assert.Equal(120000D, CDec(Cover().SubItems(4).Text))
        End Using
    End Sub
End Class
