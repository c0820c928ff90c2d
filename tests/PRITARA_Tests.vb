Imports PRITARA

''' <summary>
''' PRITARA, the car proposal variant and its lookups, opened as PROTNET opens it:
''' PRITARA_CLASS.Show_Form with PROTNET's LIC_PARAMS, as an MDI child, on databases made from db/.
''' The tests run with insurer 1000 (one with 1093, which opens the same way): without PROTOXHM.CFG
''' beside the runner, insurer 1163's form loads with no vehicle use; 1163 is opened through the
''' quick quote's prefill, which gives one.
''' Message boxes and the lookup dialogs are answered from a timer.
''' </summary>
Public Class PRITARA_Tests

    ''' <summary>
    ''' The license parameters come from PROTNET's shell, typed as PRITARA's LIC_PARAMS, the same
    ''' way PROTNET passes them.
    ''' </summary>
    Private Shared Function Lic() As PRITARA_CLASS.LIC_PARAMS
        Return PROTNET.PROTNET_SHELL.Lic_Params(Of PRITARA_CLASS.LIC_PARAMS)()
    End Function

    ''' <summary>
    ''' Show_Form adds the proposal form as an MDI child of the test database's parent. The newest
    ''' frm_PROTASH_NEW child is taken as the last of that type. ASFYSAE picks the insurer and
    ''' defaults to 1000.
    ''' </summary>
    Private Shared Function Open(ByVal db As TestDb, Optional ByVal ASFYSAE As Short = 1000) As frm_PROTASH_NEW
        Call New PRITARA_CLASS().Show_Form(db.connSERVER, db.connPROTAS, db.MdiParent, ASFYSAE, Lic(), True)
        Return db.MdiParent.MdiChildren.OfType(Of frm_PROTASH_NEW).Last
    End Function

    ''' <summary>A client born 15/01/1970, licensed 01/03/1990; an 8 hp 1242 cc FIAT PANDA of 2012, private use,
    ''' class 4, the package 1 ticked; a year from 01/01/2027.</summary>
    Private Shared Function Filled(ByVal db As TestDb, Optional ByVal ASFYSAE As Short = 1000) As frm_PROTASH_NEW
        Dim f As frm_PROTASH_NEW = Open(db, ASFYSAE)
        f.txt_PEL_EPON.MyText = "ΠΑΠΑΔΟΠΟΥΛΟΣ" : f.txt_PEL_ONOM.MyText = "ΓΙΑΝΝΗΣ"
        f.txt_PEL_HMGEN.MyText = "15/01/1970" : f.txt_PEL_HM_ADEIAS.MyText = "01/03/1990"
        f.txt_CAR_ASF_ARITH_KYKL.MyText = "ΥΖΑ 1234"
        f.txt_CAR_ASF_IPPOI.MyText = "75" : f.txt_CAR_ASF_KYB.MyText = "1400" : f.txt_CAR_ASF_THESEIS.MyText = "5"
        f.txt_CAR_ASF_MARKA.MyText = "FIAT" : f.txt_CAR_ASF_MODEL.MyText = "PANDA"
        f.txt_CAR_ASF_PROTO_ETOS.MyText = "2012"
        f.txt_CAR_ASF_HM_ENARKS.MyText = "01/01/2027"
        ' Index 0 is the first vehicle use in the combo.
        f.cmb_CAR_ASF_XRH_KEY.SelectedIndex = 0
        ' The bonus-malus class is chosen by value, not position. First throws if no item equals
        ' 4, so a changed class table fails here.
        f.cmb_CAR_ASF_BM_BATH.SelectedItem = f.cmb_CAR_ASF_BM_BATH.Items.Cast(Of Object).First(Function(b) CInt(b) = 4)
        f.rdb_CAR_ASF_ETHS.Checked = True
        ' The package is ticked by a raised click, as the user would tick it. Clicking it again,
        ' as at 257, unticks it.
        Click(f.chk_CAR_ASF_PAKET)
        Return f
    End Function

    ''' <summary>Answers every message box with answer until the returned timer is stopped.</summary>
    Private Shared Function AnswerMessages(Optional ByVal answer As DialogResult = DialogResult.OK) As Timer
        ' The timer ticks every 50 ms on the UI thread. A modal box pumps messages, so the ticks
        ' still arrive while the box waits, and the box is closed with answer. Callers must stop
        ' the timer, or it keeps answering boxes in later steps.
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                ' Copied to an array first, because closing a form changes
                                ' Application.OpenForms during the loop.
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
                                    ' Boxes are found by the type name MessageBoxForm. Setting
                                    ' DialogResult before Close makes the box return answer to the
                                    ' code that showed it.
                                    If f.GetType.Name = "MessageBoxForm" Then f.DialogResult = answer : f.Close()
                                Next
                            End Sub
        tm.Start()
        Return tm
    End Function

    ''' <summary>When a dialog T is up, runs act on it (once).</summary>
    Private Shared Sub OnDialog(Of T As Form)(ByVal act As Action(Of T))
        ' Must be started before the call that shows the dialog, because that call does not return
        ' until the dialog closes (see 345–346). The timer stops itself at the first visible
        ' match, so act runs once. If the dialog never appears, the timer keeps ticking.
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms
                                    If TypeOf f Is T AndAlso f.Visible Then
                                        tm.Stop()
                                        act(CType(f, T))
                                        Exit Sub
                                    End If
                                Next
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>A key in a field, as the keyboard gives it (F4 raises the field's F4Pressed).</summary>
    Private Shared Sub Press(ByVal ctl As Control, ByVal key As Keys)
        ' The protected OnKeyDown is reached by reflection, so the control's KeyDown handlers run
        ' as for a real key. Sent to the form, as at 442, the key reaches the form's handlers,
        ' which work with the form's ActiveControl.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctl, {New KeyEventArgs(key)})
    End Sub

    ''' <summary>A click on ctl, as the mouse gives it.</summary>
    Private Shared Sub Click(ByVal ctl As Control)
        ' The protected OnClick is reached by reflection, so Click handlers run directly. On a
        ' check box this also toggles Checked.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctl, {EventArgs.Empty})
    End Sub

    ''' <summary>Ticks or unticks a row of a list with the list in focus, as the mouse does.</summary>
    Private Shared Sub Tick(ByVal f As Form, ByVal lvw As ListView, ByVal Code As String, Optional ByVal Value As Boolean = True)
        ' The list is made the active control before the tick changes, so the
        ' ItemCheck/ItemChecked handling sees the same state as after a mouse click.
        f.ActiveControl = lvw
        Row(lvw, Code).Checked = Value
    End Sub

    Private Shared Function Row(ByVal lvw As ListView, ByVal Code As String) As ListViewItem
        ' Item text is matched trimmed, since the codes are padded in the list. First throws when
        ' no row has the code.
        Return lvw.Items.Cast(Of ListViewItem).First(Function(i) i.Text.Trim = Code)
    End Function

    ''' <summary>Adds cover Code, priced as cover 4 (legal protection: no capital), offered with package 1 for use 1.</summary>
    Private Shared Sub AddCover(ByVal db As TestDb, ByVal Code As Short)
        ' Copies cover 4's catalogue row under the new code, so the new cover prices like cover 4.
        ' The code is a Short concatenated into the SQL. For example, AddCover(db, 11) inserts a
        ' cover 11 row that is a copy of 4's.
        db.connSERVER.Execute("INSERT INTO KALYPSEIS (SKA_KALYPS, SKA_PERIG, SKA_PERIG_BIG, SKA_TYPOS, SKA_AUTKEF, SKA_YSAE) " & _
                              "SELECT " & Code & ", SKA_PERIG, SKA_PERIG_BIG, SKA_TYPOS, SKA_AUTKEF, SKA_YSAE FROM KALYPSEIS WHERE SKA_KALYPS = 4")
        ' Makes the new cover an optional cover for package 1 and use 1, the package and use that
        ' Filled and Quote choose.
        db.connSERVER.Execute("INSERT INTO KALYPS_PACKAGE_XRH_OPTIONAL VALUES (1, 1, " & Code & ")")
    End Sub

    ''' <summary>Prices the list as it stands, unsorted (a double click on the covers).</summary>
    Private Shared Sub PriceAsListed(ByVal f As frm_PROTASH_NEW)
        Dim tm = AnswerMessages()
        ' Pricing by double click keeps the list's order. Ticked covers therefore stay below
        ' unticked ones, unlike after cmdArrangeKalypseis in Price.
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.lvw_CAR_ASF_KALYPS, {EventArgs.Empty})
        tm.Stop()
    End Sub

    Private Shared Function Price(ByVal f As frm_PROTASH_NEW) As Decimal
        ' Messages raised while pricing are answered OK. The net is parsed with CDec, so an empty
        ' label throws. Tests expecting pricing to be refused (262, 532) click and read the label
        ' themselves instead of calling Price.
        Dim tm = AnswerMessages()
        Click(f.cmdArrangeKalypseis)
        tm.Stop()
        Return CDec(f.lbl_CAR_ASF_OXHM_KATHARA.Text)
    End Function

    ''' <summary>Saves the proposal (Ctrl+S) and answers the messages that follow with answer.</summary>
    Private Shared Sub Save(ByVal f As frm_PROTASH_NEW, Optional ByVal answer As DialogResult = DialogResult.OK)
        ' Every message that follows the save is answered with answer until the save call returns,
        ' then the timer stops.
        Dim tm = AnswerMessages(answer)
        f.cmdSAVE.Invoke()
        tm.Stop()
    End Sub

    <Fact>
    Public Sub A_proposal_is_priced_and_its_breakdown_shown()
        Using db As New TestDb("1000")
            Dim f = Filled(db)
            Dim kath = Price(f)
            Assert.True(kath > 0)
            ' the use's covers 1 and 2 and the package's 3, 4 and 5, one breakdown row each, then the
            ' net, the fee and the taxes, and the total that is their sum
            Assert.Equal("5", f.lbl_CAR_ASF_PLHTH_KALYPS.Text)
            ' The breakdown lists cover rows first, then total rows. Those are keyed by their
            ' label in column 5, with the amount in column 6. ToDictionary throws if two total
            ' rows share a label.
            Dim anal = f.lvw_CAR_ASF_ANAL.Items.Cast(Of ListViewItem).ToArray
            Assert.Equal({"1", "2", "3", "4", "5"}, anal.Take(5).Select(Function(i) i.Text.Trim).ToArray)
            Dim totals = anal.Skip(5).ToDictionary(Function(i) i.SubItems(5).Text, Function(i) CDec(i.SubItems(6).Text))
            Assert.Equal(kath, totals("ΚΑΘΑΡΑ:"))
            Assert.Equal(CDec(f.lbl_CAR_ASF_OXHM_OLIKA.Text), totals("ΟΛΙΚΑ:"))
            ' Every total row except ΟΛΙΚΑ: (net, fee, taxes) adds up to ΟΛΙΚΑ:.
            Assert.Equal(totals("ΟΛΙΚΑ:"), totals.Where(Function(t) t.Key <> "ΟΛΙΚΑ:").Sum(Function(t) t.Value))
            ' each cover's net premium, and the net is their sum
            Assert.Equal(kath, f.lvw_CAR_ASF_KALYPS.CheckedItems.Cast(Of ListViewItem).Sum(Function(i) CDec(i.SubItems(3).Text)))
            Assert.True(CDec(Row(f.lvw_CAR_ASF_KALYPS, "1").SubItems(3).Text) > 0)
            Click(f.cmdAnalytika)
            Assert.True(f.frm_ANAL.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub A_proposal_is_priced_only_with_a_package()
        Using db As New TestDb("1000")
            Dim f = Filled(db)
            ' This second click undoes the package tick Filled made.
            Click(f.chk_CAR_ASF_PAKET)
            Assert.False(f.chk_CAR_ASF_PAKET.Checked)
            Dim tm = AnswerMessages()
            Click(f.cmdArrangeKalypseis)
            tm.Stop()
            ' Without a package, pricing is refused and the net label stays empty.
            Assert.Equal("", f.lbl_CAR_ASF_OXHM_KATHARA.Text)
            ' unticking the package leaves the use's covers alone
            Assert.Equal({"1", "2"}, f.lvw_CAR_ASF_KALYPS.CheckedItems.Cast(Of ListViewItem).Select(Function(i) i.Text.Trim).ToArray)
        End Using
    End Sub

    <Fact>
    Public Sub A_ticked_cover_takes_the_capital_and_the_capital_changes()
        Using db As New TestDb("1000")
            Dim f = Filled(db)
            Dim before = Price(f)
            ' With the capital at 0, ticking theft (cover 6) raises a message, answered OK, and
            ' the tick does not stay.
            f.txt_CAR_ASF_KEFAL.MyValue = 0
            Dim tm = AnswerMessages()
            Tick(f, f.lvw_CAR_ASF_KALYPS, "6")                ' theft needs a capital: refused at 0
            tm.Stop()
            ' Pending messages are run before the tick is read.
            Application.DoEvents()
            Assert.False(Row(f.lvw_CAR_ASF_KALYPS, "6").Checked)
            f.txt_CAR_ASF_KEFAL.MyValue = 20000
            Tick(f, f.lvw_CAR_ASF_KALYPS, "6")
            ' At tick time the capital field's value is copied into column 2 of the cover's row.
            Assert.Equal("20,000", Row(f.lvw_CAR_ASF_KALYPS, "6").SubItems(2).Text.Trim)
            Dim withTheft = Price(f)
            Assert.True(withTheft > before)
            ' cmdASFKEF applies the capital field to the selected cover. 40,000 replaces 20,000,
            ' and the higher capital prices above the 20,000 one.
            Row(f.lvw_CAR_ASF_KALYPS, "6").Selected = True
            f.txt_CAR_ASF_KEFAL.MyValue = 40000
            Click(f.cmdASFKEF)
            Assert.Equal("40,000", Row(f.lvw_CAR_ASF_KALYPS, "6").SubItems(2).Text.Trim)
            Assert.True(Price(f) > withTheft)
        End Using
    End Sub

    <Fact>
    Public Sub Discounts_and_surcharges_change_the_premium()
        Using db As New TestDb("1000")
            Dim f = Filled(db)
            Dim before = Price(f)
            ' Tab 1 holds the discount and surcharge lists.
            f.TabMaster.SelectedIndex = 1
            Tick(f, f.lvw_CAR_ASF_EKPTOS, "1")
            ' Ticking discount 1 fills its rate, 10.00, into column 2.
            Assert.Equal("10.00", Row(f.lvw_CAR_ASF_EKPTOS, "1").SubItems(2).Text.Trim)
            Dim discounted = Price(f)
            Assert.True(discounted < before)
            Tick(f, f.lvw_CAR_ASF_EPIVAR, "11")
            Assert.True(Price(f) > discounted)
        End Using
    End Sub

    <Fact>
    Public Sub Insurer_1093_s_covers_ticked_below_an_unticked_one_keep_their_own_premiums()
        Using db As New TestDb("1093")
            ' Cover 11 is added before the form opens, so it appears in the covers list.
            AddCover(db, 11)
            Dim f = Filled(db, 1093)
            Dim kath = Price(f)
            ' without cover 90 nothing is folded: cover 1 keeps its premium
            Assert.True(CDec(Row(f.lvw_CAR_ASF_KALYPS, "1").SubItems(3).Text) > 0)
            ' The capital is set before cover 7 is ticked, as cover 6 needed at 279.
            f.txt_CAR_ASF_KEFAL.MyValue = 20000
            Tick(f, f.lvw_CAR_ASF_KALYPS, "7")
            Tick(f, f.lvw_CAR_ASF_KALYPS, "11")
            ' 7 and 11 sit below the unticked 6 when the list is priced as it stands
            PriceAsListed(f)
            Assert.True(CDec(f.lbl_CAR_ASF_OXHM_KATHARA.Text) > kath)
            Assert.True(CDec(Row(f.lvw_CAR_ASF_KALYPS, "1").SubItems(3).Text) > 0)
            ' The net equals the sum of the ticked covers' premiums, so no ticked cover below the
            ' unticked 6 is skipped when priced in list order.
            Assert.Equal(CDec(f.lbl_CAR_ASF_OXHM_KATHARA.Text), f.lvw_CAR_ASF_KALYPS.CheckedItems.Cast(Of ListViewItem).Sum(Function(i) CDec(i.SubItems(3).Text)))
        End Using
    End Sub

    <Fact>
    Public Sub A_proposal_is_saved_opened_and_a_new_one_started()
        Using db As New TestDb("1000")
            ' A third use, whose base use has no default covers.
            db.connSERVER.Execute("INSERT INTO BASXRHA VALUES (2, 'ΦΟΡΤΗΓΑ')")
            ' Use 3 points to base use 2, which is inserted just above with no covers.
            db.connSERVER.Execute("INSERT INTO XRHSEIS VALUES (3, 'ΦΟΡΤΗΓΟ', 3, 'ΦΟΡΤΗΓΟ ΙΔΙΩΤΙΚΗΣ ΧΡΗΣΗΣ', 2, '0', '1', 0, 0, 0, 0)")
            Dim f = Filled(db)
            Save(f)
            Assert.Equal(1L, CLng(db.Scalar(db.connPROTAS, "SELECT COUNT(*) FROM PROTMAS")))
            Dim protId = CLng(db.Scalar(db.connPROTAS, "SELECT PROT_ID FROM PROTMAS"))
            Assert.Equal(protId.ToString, f.lblPROTID.Text.Trim)
            ' The plate was typed as "ΥΖΑ 1234" and is stored in PROTMAS without the space.
            Assert.Equal("ΥΖΑ1234", db.Scalar(db.connPROTAS, "SELECT CAR_MAS_ARITH_KYKL FROM PROTMAS"))
            ' One PROTKAL row for each of the five ticked covers.
            Assert.Equal(5L, CLng(db.Scalar(db.connPROTAS, "SELECT COUNT(*) FROM PROTKAL")))

            ' Index 2 is the added third use. New is run with it selected, so New is exercised
            ' with a use whose base has no default covers.
            f.cmb_CAR_ASF_XRH_KEY.SelectedIndex = 2
            f.cmdNEW.Invoke()
            ' New clears the id to 0 and empties the fields.
            Assert.Equal("0", f.lblPROTID.Text)
            Assert.Equal("", f.txt_CAR_ASF_ARITH_KYKL.MyText)

            ' The saved proposal is the only one, so the lookup's select returns it, and cmdOPEN
            ' reloads it into the form.
            OnDialog(Of frm_TPROTASH)(Sub(t) t.cmdSelect.Invoke())
            f.cmdOPEN.Invoke()
            Assert.Equal(protId.ToString, f.lblPROTID.Text.Trim)
            Assert.Equal("ΥΖΑ1234", f.txt_CAR_ASF_ARITH_KYKL.MyText.Trim)
            Assert.Equal("ΠΑΠΑΔΟΠΟΥΛΟΣ", f.txt_PEL_EPON.MyText.Trim)
            ' The five covers saved in PROTKAL come back ticked.
            Assert.Equal(5, f.lvw_CAR_ASF_KALYPS.CheckedItems.Count)
        End Using
    End Sub

    <Fact>
    Public Sub The_contract_number_is_recorded_on_a_saved_proposal()
        Using db As New TestDb("1000")
            Dim f = Filled(db)
            f.txtARITHSYMV.MyText = "777"
            ' Before the proposal is saved, recording the contract number only puts a message in
            ' the status line.
            Click(f.cmdSAVESYMV)
            Assert.NotEqual("", f.lblStatus.Text)
            Save(f)
            f.txtARITHSYMV.MyText = "777"
            Dim tm = AnswerMessages()
            Click(f.cmdSAVESYMV)
            tm.Stop()
            Assert.Equal(777L, CLng(db.Scalar(db.connPROTAS, "SELECT ARITH_SYMV FROM PROTMAS")))
        End Using
    End Sub

    <Fact>
    Public Sub A_proposal_is_printed_from_its_report_data()
        Using db As New TestDb("1000")
            Dim f = Filled(db)
            Dim shown As Boolean
            OnDialog(Of frm_PRINT_PROTASH)(Sub(p)
                                               shown = True
                                               p.Close()
                                           End Sub)
            ' Printing asks a question, answered Yes. The report tables live on connSERVER and
            ' keep the plate as typed, with its space, unlike PROTMAS.
            Dim tm = AnswerMessages(DialogResult.Yes)
            f.cmdPRINT.Invoke()
            tm.Stop()
            Assert.True(shown)
            Assert.Equal("ΥΖΑ 1234", CStr(db.Scalar(db.connSERVER, "SELECT CAR_MAS_ARITH_KYKL FROM REP_PROTMAS")).Trim)
            Assert.Equal(5L, CLng(db.Scalar(db.connSERVER, "SELECT COUNT(*) FROM REP_PROTKAL")))
        End Using
    End Sub

    <Fact>
    Public Sub A_sent_proposal_is_saved_and_counted()
        Using db As New TestDb("1000")
            Dim f = Filled(db)
            Dim tm = AnswerMessages(DialogResult.Yes)
            ' Each send adds 1 to PROT_SEND, so two sends of the same proposal give 2.
            f.cmdSEND.Invoke()
            f.cmdSEND.Invoke()
            tm.Stop()
            Assert.Equal(2L, CLng(db.Scalar(db.connPROTAS, "SELECT PROT_SEND FROM PROTMAS")))
            ' the .CAR record is written to My_License_Dir, which under the test runner is no folder of its own
            For Each car In Directory.GetFiles(Path.GetDirectoryName(PROT_COMMON.My_License_Dir), Path.GetFileName(PROT_COMMON.My_License_Dir) & "*.CAR")
                File.Delete(car)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub The_client_and_the_vehicle_are_saved()
        Using db As New TestDb("1000")
            Dim f = Filled(db)
            f.txt_PEL_AFM.MyText = "090000045"
            ' Saving the client at this point only puts a message in the status line. With CIF 9
            ' set, the save asks a question, answered Yes. The client goes to PELCIF and the
            ' vehicle's plate, without its space, to PELCIFB under the same CIF.
            Click(f.cmdSAVEPEL)
            Assert.NotEqual("", f.lblStatus.Text)
            f.txt_PEL_CIF.MyText = "9"
            Dim tm = AnswerMessages(DialogResult.Yes)
            Click(f.cmdSAVEPEL)
            tm.Stop()
            Assert.Equal("ΠΑΠΑΔΟΠΟΥΛΟΣ", db.Scalar(db.connPROTAS, "SELECT PEL_EPON FROM PELCIF WHERE PEL_CIF = 9 AND PEL_AFM = '090000045'"))
            Assert.Equal("ΥΖΑ1234", db.Scalar(db.connPROTAS, "SELECT PEL_ARITH_KYKL FROM PELCIFB WHERE PEL_CIF = 9"))
        End Using
    End Sub

    <Fact>
    Public Sub The_lookups_fill_client_profession_and_vehicle()
        Using db As New TestDb("1000")
            Dim f = Filled(db)
            ' Tab 2 holds the client fields.
            f.TabMaster.SelectedIndex = 2
            OnDialog(Of frm_TPELCIF)(Sub(t) t.cmdSelect.Invoke())
            ' F4 on the CIF field opens the client lookup, whose select fills the CIF and the
            ' client's names.
            Press(f.txt_PEL_CIF, Keys.F4)
            Assert.Equal("1", f.txt_PEL_CIF.MyText.Trim)
            Assert.Equal("ΠΑΠΑΔΟΠΟΥΛΟΣ", f.txt_PEL_EPON.MyText.Trim)

            OnDialog(Of frm_TEPAGE)(Sub(t) t.cmdSelect.Invoke())
            Press(f.txt_PEL_CODEPAG, Keys.F4)
            ' The profession lookup's current row on opening is the lowest code.
            Dim first = CLng(db.Scalar(db.connSERVER, "SELECT MIN(EPAG_CODE) FROM EPAGE"))
            Assert.Equal(first, CLng(f.txt_PEL_CODEPAG.MyText))
            Assert.Equal(CStr(db.Scalar(db.connSERVER, "SELECT EPAG_PERIGR FROM EPAGE WHERE EPAG_CODE = " & first)).Trim, f.lbl_EPAGE_PERIGR.Text.Trim)

            f.TabMaster.SelectedIndex = 0
            ' Row 2 of the vehicle lookup holds the ΙΚΧ5678 FIAT of 1600 cc that the asserts below
            ' expect.
            OnDialog(Of frmTPELOXHM)(Sub(t)
                                         t.C1TraceGrid.Row = 2
                                         t.cmdSelect.Invoke()
                                     End Sub)
            f.ActiveControl = f.txt_CAR_ASF_ARITH_KYKL
            ' F4 goes to the form, not the field. The form opens the lookup for its ActiveControl,
            ' set just above.
            Press(f, Keys.F4)
            Assert.Equal("ΙΚΧ5678", f.txt_CAR_ASF_ARITH_KYKL.MyText)
            Assert.Equal("FIAT", f.txt_CAR_ASF_MARKA.MyText)
            Assert.Equal("1600", f.txt_CAR_ASF_KYB.MyText)
        End Using
    End Sub

    <Fact>
    Public Sub The_bonus_malus_anniversary_is_the_start_date_a_year_on()
        Using db As New TestDb("1000")
            Dim f = Filled(db)
            ' a start in the year before a leap year, and one in a leap year before its 29 February
            For Each y In {2027, 2028}
                f.txt_CAR_ASF_HM_ENARKS.MyText = "15/01/" & y
                ' The anniversary is filled by the start date's Validating, raised here as on
                ' leaving the field. 15/01/2027 gives 15/01/2028, and 15/01/2028 gives 15/01/2029.
                GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.txt_CAR_ASF_HM_ENARKS, {New System.ComponentModel.CancelEventArgs})
                Assert.Equal("15/01/" & (y + 1), f.txt_CAR_ASF_HM_BM.MyText)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub The_agent_is_chosen_from_the_agency_s_agents()
        Using db As New TestDb("1000")
            Dim f = Open(db)
            ' The agent combo holds one item per agent of agency '1' in PRAKTORESB. Selecting item
            ' 1, agent 102, shows that agent's name.
            Assert.Equal(CLng(db.Scalar(db.connSERVER, "SELECT COUNT(*) FROM PRAKTORESB WHERE PRAKT_ID = '1'")), CLng(f.cmb_CAR_ASF_PRA_CIF.Items.Count))
            Assert.Equal("102", CStr(f.cmb_CAR_ASF_PRA_CIF.Items(1)).Trim)
            f.cmb_CAR_ASF_PRA_CIF.SelectedIndex = 1
            Assert.Equal("ΙΩΑΝΝΟΥ ΕΛΕΝΗ", f.lblPraOnom.Text.Trim)
        End Using
    End Sub

    ''' <summary>The quick quote's values for insurer 1163: a FIAT PANDA of CARKEY, private use, package 1, class 4.</summary>
    Private Shared Function Quote() As PRITARA_CLASS.VALUES_FROM_SYNTOMH
        Dim v As New PRITARA_CLASS.VALUES_FROM_SYNTOMH
        v.DIARKEIA = "12" : v.HM_ENARKS = "01/01/2027" : v.HM_LHKS = "01/01/2028" : v.HM_GENN = "15/01/1970" : v.HM_ADEIAS = "01/03/1990"
        ' These are indexes into the form's combos, not values. BM_BATH_INDEX 3 is the fourth
        ' class, which the summary gives as class 4.
        v.BM_BATH_INDEX = 3 : v.EDRA_INDEX = 0 : v.XRHSH_INDEX = 0 : v.XROMA_INDEX = 0 : v.DIKEO_INDEX = 10
        v.IPPOI = "8" : v.KYBIKA = "1242" : v.THESEIS = "5" : v.AKSIA = 10000 : v.ASF_KEFALAIO = 10000
        v.ARITH_KYKL = "ΥΖΑ1234" : v.MARKA = "FIAT" : v.MODEL = "PANDA"
        v.PAKET_SELECTED = True : v.PAKET_INDEX = 0
        Return v
    End Function

    <Fact>
    Public Sub A_quick_quote_prefills_the_proposal_and_the_make_and_model_come_from_CARKEY()
        Using db As New TestDb("1163")
            ' Show_Form_With_Values opens the form already filled from the quick quote's values.
            Call New PRITARA_CLASS().Show_Form_With_Values(db.connSERVER, db.connPROTAS, db.MdiParent, 1163, Lic(), Quote(), True)
            Dim f = db.MdiParent.MdiChildren.OfType(Of frm_PROTASH_NEW).Last
            Assert.Equal("ΥΖΑ1234", f.txt_CAR_ASF_ARITH_KYKL.MyText.Trim)
            Assert.True(f.rdb_CAR_ASF_ETHS.Checked)
            Assert.True(f.chk_CAR_ASF_PAKET.Checked)
            ' the makes of CARKEY, and FIAT's models with 8 hp, the last "other model"
            Assert.Equal("FIAT", f.cmb_CAR_ASF_MARKA.Text)
            ' Only FIAT models of 8 hp are listed, with the "other model" entry last.
            Assert.Equal({"PANDA", "ΑΛΛΟ ΜΟΝΤΕΛΟ"}, f.cmb_CAR_ASF_MODEL.Items.Cast(Of Object).Select(Function(o) CStr(o)).ToArray)
            Assert.True(Price(f) > 0)
            ' FIAT PANDA of 8 hp is group 10: ESP, so insurer 1163's ESP discount (66) is ticked; NCAP 4 gives none (65)
            Assert.True(Row(f.lvw_CAR_ASF_EKPTOS, "66").Checked)
            Assert.False(Row(f.lvw_CAR_ASF_EKPTOS, "65").Checked)
            ' a year's duration: the annual discount (91)
            Assert.True(Row(f.lvw_CAR_ASF_EKPTOS, "91").Checked)
        End Using
    End Sub

    <Fact>
    Public Sub Insurer_1163_s_covers_106_and_116_ticked_below_an_unticked_one_are_priced()
        Using db As New TestDb("1163")
            ' Both covers are copies of cover 4, so each is priced as cover 4 is.
            AddCover(db, 106) : AddCover(db, 116)
            Call New PRITARA_CLASS().Show_Form_With_Values(db.connSERVER, db.connPROTAS, db.MdiParent, 1163, Lic(), Quote(), True)
            Dim f = db.MdiParent.MdiChildren.OfType(Of frm_PROTASH_NEW).Last
            Dim kath = Price(f)
            Tick(f, f.lvw_CAR_ASF_KALYPS, "106")
            Tick(f, f.lvw_CAR_ASF_KALYPS, "116")
            ' 106 and 116 sit below the unticked 6 and 7 when the list is priced as it stands
            PriceAsListed(f)
            Assert.True(CDec(f.lbl_CAR_ASF_OXHM_KATHARA.Text) > kath)
            ' 106 and 116 are the same copy of cover 4, so their breakdown premiums in column 3
            ' are equal.
            Assert.Equal(Row(f.lvw_CAR_ASF_ANAL, "106").SubItems(3).Text, Row(f.lvw_CAR_ASF_ANAL, "116").SubItems(3).Text)
        End Using
    End Sub

    <Fact>
    Public Sub Insurer_1163_refuses_to_price_cover_479_for_three_months()
        Using db As New TestDb("1163")
            AddCover(db, 479)
            Call New PRITARA_CLASS().Show_Form_With_Values(db.connSERVER, db.connPROTAS, db.MdiParent, 1163, Lic(), Quote(), True)
            Dim f = db.MdiParent.MdiChildren.OfType(Of frm_PROTASH_NEW).Last
            ' The three-month duration is chosen. The proposal prices with the default covers, but
            ' not once 479 is ticked, when the net label stays empty.
            f.rdb_CAR_ASF_TRIM.Checked = True
            Assert.True(Price(f) > 0)
            Tick(f, f.lvw_CAR_ASF_KALYPS, "479")
            Dim tm = AnswerMessages()
            Click(f.cmdArrangeKalypseis)
            tm.Stop()
            Assert.Equal("", f.lbl_CAR_ASF_OXHM_KATHARA.Text)
        End Using
    End Sub

    <Fact>
    Public Sub New_leaves_insurer_1163_s_proposal_as_it_opens_and_it_is_priced_again()
        Using db As New TestDb("1163")
            Call New PRITARA_CLASS().Show_Form_With_Values(db.connSERVER, db.connPROTAS, db.MdiParent, 1163, Lic(), Quote(), True)
            Dim f = db.MdiParent.MdiChildren.OfType(Of frm_PROTASH_NEW).Last
            ' Priced once before New. After New the package stays ticked with its combo shown, and
            ' pricing works again once the fields New cleared are refilled.
            Price(f)
            f.cmdNEW.Invoke()
            Assert.True(f.chk_CAR_ASF_PAKET.Checked)
            Assert.True(f.cmb_CAR_ASF_PAKET_KEY.Visible)
            f.txt_CAR_ASF_IPPOI.MyText = "8" : f.txt_CAR_ASF_KYB.MyText = "1242" : f.txt_CAR_ASF_THESEIS.MyText = "5"
            f.txt_CAR_ASF_HM_ENARKS.MyText = "01/01/2027" : f.rdb_CAR_ASF_ETHS.Checked = True
            f.txt_PEL_HMGEN.MyText = "15/01/1970" : f.txt_PEL_HM_ADEIAS.MyText = "01/03/1990"
            Assert.True(Price(f) > 0)
        End Using
    End Sub

End Class

''' <summary>The searches of the lookups: saved proposals (frm_TPROTASH) and professions (frm_TEPAGE).</summary>
Public Class PRITARA_Lookup_Tests

    ''' <summary>Three saved proposals, each field different.</summary>
    Private Shared Sub Proposals(ByVal db As TestDb)
        ' Dates are stored as yyyyMMdd text, and PEL_KEYON is the surname and name joined. Each
        ' field's value differs between the three rows, so each search below can match one row.
        db.connPROTAS.Execute("INSERT INTO PROTMAS (PROT_ID, PROSF_ID, ARITH_SYMV, TODAYS_DATE, CAR_MAS_ARITH_KYKL, PEL_CIF, PEL_EPON, PEL_ONOM, PEL_KEYON, PEL_AFM) VALUES " & _
            "(10, 3, 500, '20261201', 'ΙΚΧ5678', 2, 'ΓΕΩΡΓΙΟΥ', 'ΜΑΡΙΑ', 'ΓΕΩΡΓΙΟΥΜΑΡΙΑ', '094014201'), " & _
            "(11, 1, 0, '20261210', 'ΥΖΑ1234', 1, 'ΠΑΠΑΔΟΠΟΥΛΟΣ', 'ΓΙΑΝΝΗΣ', 'ΠΑΠΑΔΟΠΟΥΛΟΣΓΙΑΝΝΗΣ', '090000045'), " & _
            "(12, 2, 300, '20261205', 'ΚΗΤ4455', 5, 'ΝΙΚΟΛΑΟΥ', 'ΠΕΤΡΟΣ', 'ΝΙΚΟΛΑΟΥΠΕΤΡΟΣ', '012345678')")
    End Sub

    ''' <summary>Opens frm_TPROTASH, types text into field, searches (Enter's button) and returns the PROT_IDs listed.</summary>
    Private Shared Function Search(ByVal field As Func(Of frm_TPROTASH, Control), ByVal text As String) As Integer()
        Dim t As New frm_TPROTASH
        t.Show()
        ' field returns a Control, so MyText is set late-bound through CallByName. The field is
        ' made active because cmdSearch searches by the active field.
        CallByName(field(t), "MyText", CallType.Let, text)
        t.ActiveControl = field(t)
        t.cmdSearch.Invoke()
        ' Grid row 0 is the header, so data rows run from 1 to Rows.Count - 1. For example, three
        ' matches give Rows.Count = 4 and rows 1 to 3.
        Dim ids = Enumerable.Range(1, t.C1TraceGrid.Rows.Count - 1).Select(Function(r) CInt(t.C1TraceGrid.Item(r, "PROT_ID"))).ToArray
        t.Close()
        Return ids
    End Function

    <Fact>
    Public Sub Saved_proposals_are_found_by_each_field_in_its_order()
        Using db As New TestDb("1000")
            ' The lookup form reads its connection from PRITARA_MODULE, so it is set to the test
            ' database first.
            PRITARA_MODULE.connPROTAS = db.connPROTAS
            Proposals(db)
            Assert.Equal({11}, Search(Function(t) t.txt_PROT_ID, "11"))
            Assert.Equal({12}, Search(Function(t) t.txt_PROSF_ID, "2"))
            Assert.Equal({11}, Search(Function(t) t.txt_PEL_CIF, "1"))
            ' a name lists the clients from its key on, in key order, whatever its case and accents
            Assert.Equal({12, 11}, Search(Function(t) t.txt_PEL_EPON, "νικολάου"))
            ' Case and the space are ignored: "ικχ 5678" finds ΙΚΧ5678.
            Assert.Equal({10}, Search(Function(t) t.txt_CAR_ASF_ARITH_KYKL, "ικχ 5678"))
            Assert.Equal({12}, Search(Function(t) t.txt_PEL_AFM, "012345678"))
            ' The date is typed dd/MM/yyyy and matches the stored 20261205.
            Assert.Equal({12}, Search(Function(t) t.txt_TODAYS_DATE, "05/12/2026"))
            Assert.Equal({10}, Search(Function(t) t.txt_ARITH_SYMV, "500"))
            Assert.Empty(Search(Function(t) t.txt_PROT_ID, "99"))
        End Using
    End Sub

    <Fact>
    Public Sub The_proposals_list_first_by_date_and_the_pick_returns_both_numbers()
        Using db As New TestDb("1000")
            PRITARA_MODULE.connPROTAS = db.connPROTAS
            Proposals(db)
            Dim t As New frm_TPROTASH
            t.Show()
            ' Rows come newest date first: 10/12 (11), 05/12 (12), 01/12 (10). Dates are shown
            ' dd/MM/yyyy, and the name column joins surname and name with a space.
            Assert.Equal({11, 12, 10}, Enumerable.Range(1, 3).Select(Function(r) CInt(t.C1TraceGrid.Item(r, "PROT_ID"))).ToArray)
            Assert.Equal("10/12/2026", CStr(t.C1TraceGrid.Item(1, "TODAYS_DATE")))
            Assert.Equal("ΠΑΠΑΔΟΠΟΥΛΟΣ ΓΙΑΝΝΗΣ", CStr(t.C1TraceGrid.Item(1, "PEL_EPON")))
            t.C1TraceGrid.Row = 2
            t.cmdSelect.Invoke()
            ' The pick returns PROT_ID and PROSF_ID, each padded to 8 digits. Row 2 is proposal 12
            ' of PROSF_ID 2, which gives "00000012" and "00000002".
            Assert.Equal("0000001200000002", PRITARA_MODULE.varClipboard)
        End Using
    End Sub

    <Fact>
    Public Sub Professions_are_found_by_code_or_name_from_there_on()
        Using db As New TestDb("1000")
            ' The profession lookup reads its connection from PRITARA_MODULE.connSERVER.
            PRITARA_MODULE.connSERVER = db.connSERVER
            Dim t As New frm_TEPAGE
            t.Show()
            Dim all = CInt(db.Scalar(db.connSERVER, "SELECT COUNT(*) FROM EPAGE"))
            Assert.Equal(all, t.C1TraceGrid.Rows.Count - 1)
            ' Searching by the second-lowest code lists from that code on, so every profession
            ' except the lowest is shown, starting with that code.
            Dim second = CLng(db.Scalar(db.connSERVER, "SELECT EPAG_CODE FROM EPAGE ORDER BY EPAG_CODE LIMIT 1 OFFSET 1"))
            t.txt_EPAG_CODE.MyText = second.ToString
            t.ActiveControl = t.txt_EPAG_CODE
            t.cmdSearch.Invoke()
            Assert.Equal(all - 1, t.C1TraceGrid.Rows.Count - 1)
            Assert.Equal(second, CLng(t.C1TraceGrid.Item(1, "EPAG_CODE")))
            ' The name with the highest EPAG_PERIGRALF is searched in lower case. Listing from it
            ' on leaves it as the only row.
            Dim name = CStr(db.Scalar(db.connSERVER, "SELECT EPAG_PERIGR FROM EPAGE ORDER BY EPAG_PERIGRALF DESC LIMIT 1"))
            t.txt_EPAG_PERIGR.MyText = name.ToLower
            t.ActiveControl = t.txt_EPAG_PERIGR
            t.cmdSearch.Invoke()
            Assert.Equal(1, t.C1TraceGrid.Rows.Count - 1)
            t.C1TraceGrid.Row = 1
            t.cmdSelect.Invoke()
            ' The pick returns the profession code padded to four digits.
            Assert.Equal(STRZERO_4(CLng(db.Scalar(db.connSERVER, "SELECT EPAG_CODE FROM EPAGE ORDER BY EPAG_PERIGRALF DESC LIMIT 1"))), PRITARA_MODULE.varClipboard)
        End Using
    End Sub

    ''' <summary>
    ''' Pads to four digits: 42 gives "0042". Longer numbers come back whole.
    ''' </summary>
    Private Shared Function STRZERO_4(ByVal n As Long) As String
        Return n.ToString("0000")
    End Function

End Class
