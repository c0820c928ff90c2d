Imports CALRARIA

''' <summary>
''' The car proposal (CALRARIA), opened as PROTNET opens it: CALVOVAN3_CLASS.Show_Form with PROTNET's
''' LIC_PARAMS, as an MDI child, insurer 1163, on databases made from db/.
''' </summary>
Public Class CALRARIA_Tests

    ''' <summary>
    ''' Creates the class and shows the proposal through Show_Form, passing the shell's licence
    ''' parameters and insurer 1163. The new form is taken as the last MDI child, so this relies on
    ''' Show_Form adding it last. The callers' casts show that OldForm selects frm_PROTASH rather
    ''' than frm_PROTASH_NEW.
    ''' </summary>
    Private Shared Function Open(ByVal db As TestDb, Optional ByVal OldForm As Boolean = False) As Form
        Dim c As New CALVOVAN3_CLASS
        c.Show_Form(db.connSERVER, db.connPROTAS, db.MdiParent, 1163, PROTNET.PROTNET_SHELL.Lic_Params(Of CALVOVAN3_CLASS.LIC_PARAMS)(), True, "", 0, OldForm)
        Return db.MdiParent.MdiChildren.Last
    End Function

    ''' <summary>A client born 15/01/1970, licensed 01/03/1990, a 75 hp 1400 cc car of 2018, private use, a year from 01/01/2027.</summary>
    Private Shared Function Filled(ByVal db As TestDb) As frm_PROTASH_NEW
        ' The cast throws if Open returned the old form, so Filled serves only the new form.
        Dim f As frm_PROTASH_NEW = CType(Open(db), frm_PROTASH_NEW)
        f.txt_PEL_EPON.MyText = "ΠΑΠΑΔΟΠΟΥΛΟΣ" : f.txt_PEL_ONOM.MyText = "ΓΙΑΝΝΗΣ"
        f.txt_PEL_HMGEN.MyText = "15/01/1970" : f.txt_PEL_HM_ADEIAS.MyText = "01/03/1990"
        f.txt_ODHG1_EPON.MyText = "ΠΑΠΑΔΟΠΟΥΛΟΣ" : f.txt_ODHG1_ONOM.MyText = "ΓΙΑΝΝΗΣ"
        f.txt_ODHG1_HMGEN.MyText = "15/01/1970" : f.txt_ODHG1_HM_ADEIAS.MyText = "01/03/1990"
        f.txt_CAR_ASF_ARITH_KYKL.MyText = "ΥΖΑ 1234"
        f.txt_CAR_ASF_IPPOI.MyText = "75" : f.txt_CAR_ASF_KYB.MyText = "1400" : f.txt_CAR_ASF_THESEIS.MyText = "5"
        f.txt_CAR_ASF_PROTO_ETOS.MyText = "2018"
        f.cmb_CAR_ASF_EDRA.SelectedIndex = 0
        f.cmb_CAR_ASF_XRH_KEY.SelectedIndex = 0
        ' Index 3 is the bonus-malus entry that the pricing tests below treat as class 4, which
        ' pays 100%.
        f.cmb_CAR_ASF_BM_BATH.SelectedIndex = 3
        ' The later tests build on this start date: a year on gives the anniversary 15/01/2029.
        f.txt_CAR_ASF_HM_ENARKS.MyText = "15/01/2028"
        f.rdb_CAR_ASF_ETHS.Checked = True
        f.TabMaster.SelectedIndex = 1
        ' Points the licence folder at the test folder, so the .CAR and PDF files made when
        ' sending land in db.Folder, where the send test looks for them.
        PROT_COMMON.My_License_Dir = db.Folder & Path.DirectorySeparatorChar     ' PROTNET's folder
        Return f
    End Function

    Private Shared Function Row(ByVal lvw As ListView, ByVal Code As String) As ListViewItem
        ' First throws when no item's trimmed text equals Code, so a cover code missing from the
        ' list fails the test on this line.
        Return lvw.Items.Cast(Of ListViewItem).First(Function(i) i.Text.Trim = Code)
    End Function

    <Fact>
    Public Sub A_proposal_is_priced_and_its_breakdown_shown()
        Using db As New TestDb
            Dim f = Filled(db)
            f.cmdArrangeKalypseis.PerformClick()

            ' covers 1 and 2 of the private use: 150 (75 hp) and 75 (1400 cc) a year; class 4 pays 100%
            Assert.Equal("2", f.lbl_CAR_ASF_PLHTH_KALYPS.Text)
            ' 150 for 75 hp plus 75 for 1400 cc, at class 4's 100%, gives 225.
            Assert.Equal(225D, CDec(f.lbl_CAR_ASF_OXHM_KATHARA.Text))
            ' The breakdown's last row is the totals row: column 5 holds its label and column 6
            ' must match the total label.
            Dim last = f.lvw_CAR_ASF_ANAL.Items(f.lvw_CAR_ASF_ANAL.Items.Count - 1)
            Assert.Equal("ΟΛΙΚΑ:", last.SubItems(5).Text)
            Assert.Equal(CDec(f.lbl_CAR_ASF_OXHM_OLIKA.Text), CDec(last.SubItems(6).Text))
            f.cmdAnalytika.PerformClick()
            Assert.True(f.frm_ANAL.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub A_cover_is_added_and_its_capital_changed()
        Using db As New TestDb
            Dim f = Filled(db)
            f.txt_CAR_ASF_KEFAL.MyValue = 15000
            ' The list is made active before the row is checked, as it would be under a user's
            ' click.
            f.ActiveControl = f.lvw_CAR_ASF_KALYPS
            Row(f.lvw_CAR_ASF_KALYPS, "5").Checked = True
            f.cmdArrangeKalypseis.PerformClick()
            ' Fire cover 5 at a capital of 15,000 adds 42.5: 10,000 at 3 per 1,000 is 30, and
            ' 5,000 at 2.5 per 1,000 is 12.5.
            Assert.Equal(225D + 42.5D, CDec(f.lbl_CAR_ASF_OXHM_KATHARA.Text))

            ' Only row 5 stays selected, so cmdASFKEF writes the new capital into that cover
            ' alone, in its column 2.
            f.lvw_CAR_ASF_KALYPS.SelectedItems.Clear()
            Row(f.lvw_CAR_ASF_KALYPS, "5").Selected = True
            f.txt_CAR_ASF_KEFAL.MyValue = 20000
            f.cmdASFKEF.PerformClick()
            Assert.Equal(20000D, CDec(Row(f.lvw_CAR_ASF_KALYPS, "5").SubItems(2).Text))
            f.cmdArrangeKalypseis.PerformClick()
            ' fire: 10,000 at 3 and 10,000 at 2.5 per 1,000
            Assert.Equal(225D + 55D, CDec(f.lbl_CAR_ASF_OXHM_KATHARA.Text))
        End Using
    End Sub

    <Fact>
    Public Sub A_discount_and_a_surcharge_change_the_premium()
        Using db As New TestDb
            Dim f = Filled(db)
            ' The discount and surcharge lists sit on tab 2, and the test returns to tab 1 before
            ' pricing.
            f.TabMaster.SelectedIndex = 2
            f.ActiveControl = f.lvw_CAR_ASF_EKPTOS
            Row(f.lvw_CAR_ASF_EKPTOS, "1").Checked = True
            f.ActiveControl = f.lvw_CAR_ASF_EPIVAR
            Row(f.lvw_CAR_ASF_EPIVAR, "13").Checked = True
            f.TabMaster.SelectedIndex = 1
            f.cmdArrangeKalypseis.PerformClick()
            ' 10% off 225, and 15 once on cover 1
            Assert.Equal(225D - 22.5D + 15D, CDec(f.lbl_CAR_ASF_OXHM_KATHARA.Text))
        End Using
    End Sub

    <Fact>
    Public Sub A_proposal_is_saved_and_opened_again()
        Using d As New Dialogs, db As New TestDb
            ' A third use, whose base use has no default covers.
            db.connSERVER.Execute("INSERT INTO BASXRHA VALUES (2, 'ΦΟΡΤΗΓΑ')")
            db.connSERVER.Execute("INSERT INTO XRHSEIS VALUES (3, 'ΦΟΡΤΗΓΟ', 3, 'ΦΟΡΤΗΓΟ ΙΔΙΩΤΙΚΗΣ ΧΡΗΣΗΣ', 2, '0', '1', 0, 0, 0, 0)")
            Dim f = Filled(db)
            f.cmdSAVE.Invoke()
            ' The registration is stored in PROTMAS without its space, and the two cover rows sum
            ' to the net 225.
            Assert.Equal(1L, CLng(db.Scalar(db.connPROTAS, "SELECT COUNT(*) FROM PROTMAS")))
            Assert.Equal("ΥΖΑ1234", CStr(db.Scalar(db.connPROTAS, "SELECT CAR_MAS_ARITH_KYKL FROM PROTMAS")))
            Assert.Equal(2L, CLng(db.Scalar(db.connPROTAS, "SELECT COUNT(*) FROM PROTKAL")))
            Assert.Equal(225D, CDec(db.Scalar(db.connPROTAS, "SELECT SUM(CAR_MASC_KATH_ASF) FROM PROTKAL")))

            f.cmb_CAR_ASF_XRH_KEY.SelectedIndex = 2
            f.cmdNEW.Invoke()
            ' An id of "0" marks a proposal that has not been saved.
            Assert.Equal("0", f.lblPROTID.Text)
            Assert.Equal("", f.txt_CAR_ASF_ARITH_KYKL.MyText.Trim)

            ' The pick list's row 1 is the first one chosen. With fewer than two rows the handler
            ' leaves the dialog alone.
            d.OnForm = Sub(t As Form)
                           Dim pick = TryCast(t, frm_TPROTASH)
                           If pick Is Nothing OrElse pick.C1TraceGrid.Rows.Count < 2 Then Return
                           pick.C1TraceGrid.Row = 1
                           pick.cmdSelect.Invoke()
                       End Sub
            ' Opening the saved proposal restores its id, its registration and its net premium.
            f.cmdOPEN.Invoke()
            Assert.Equal("1", f.lblPROTID.Text)
            Assert.Equal("ΥΖΑ1234", f.txt_CAR_ASF_ARITH_KYKL.MyText.Trim)
            Assert.Equal(225D, CDec(f.lbl_CAR_ASF_OXHM_KATHARA.Text))
        End Using
    End Sub

    <Fact>
    Public Sub A_proposal_is_printed_and_sent()
        Using d As New Dialogs, db As New TestDb
            Dim f = Filled(db)
            ' Previewing must show the viewer. The handler then closes the preview and leaves the
            ' print dialog through cmdReturn.
            d.OnForm = Sub(t As Form)
                           Dim pr = TryCast(t, frm_PRINT_PROTASH)
                           If pr Is Nothing Then Return
                           pr.cmdPreview.Invoke()
                           Assert.True(pr.crViewer.Visible)
                           pr.Close()
                           pr.cmdReturn.Invoke()
                       End Sub
            f.cmdPRINT.Invoke()
            Assert.Contains("frm_PRINT_PROTASH", d.Seen)
            ' Printing fills the report tables, which keep the registration as typed, with its
            ' space, unlike PROTMAS.
            Assert.Equal("ΥΖΑ 1234", CStr(db.Scalar(db.connSERVER, "SELECT CAR_MAS_ARITH_KYKL FROM REP_PROTMAS")).Trim)
            Assert.Equal(2L, CLng(db.Scalar(db.connSERVER, "SELECT COUNT(*) FROM REP_PROTKAL")))

            ' the .CAR record and the PDF are made in My_License_Dir and removed again
            PROT_SETTINGS.cfg_SEND_HTM = True
            f.cmdSEND.Invoke()
            ' After sending, neither the .CAR record nor the PDF may remain, no error file may
            ' exist, and the proposal is marked as sent.
            Assert.Empty(Directory.GetFiles(db.Folder, "*.CAR").Concat(Directory.GetFiles(db.Folder, "*.PDF")))
            Assert.False(File.Exists(Path.Combine(db.Folder, "PROTNET.ERR")))
            Assert.Equal(1L, CLng(db.Scalar(db.connPROTAS, "SELECT PROT_SEND FROM PROTMAS")))
        End Using
    End Sub

    <Fact>
    Public Sub The_sent_record_keeps_the_father_s_name_to_its_five_places()
        Using d As New Dialogs, db As New TestDb
            Dim f = Filled(db)
            ' A second proposal, on the old form, is opened alongside the first, so each form's
            ' record can be compared.
            Dim o = CType(Open(db, OldForm:=True), frm_PROTASH)
            o.txt_ODHG1_ONOM.MyText = "ΓΙΑΝΝΗΣ"
            o.cmb_CAR_ASF_EDRA.SelectedIndex = 0 : o.cmb_CAR_ASF_XRH_KEY.SelectedIndex = 0 : o.cmb_CAR_ASF_BM_BATH.SelectedIndex = 3
            ' Sets the father's name, then calls the private create_ascii_file through reflection
            ' to write T.CAR in the test folder and returns its text. Each call overwrites the
            ' same file. If the method is missing, GetMethod returns Nothing and Invoke throws.
            Dim Record = Function(t As Form, Box As TextBox, Patron As String) As String
                             Box.Text = Patron
                             Dim car = Path.Combine(db.Folder, "T.CAR")
                             t.GetType.GetMethod("create_ascii_file", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(t, {car})
                             Return File.ReadAllText(car)
                         End Function
            ' a father's name longer than its field is cut, and the fields after it keep their places
            Assert.Equal(Record(f, f.txt_ODHG1_PATRON, "ΚΩΝ").Replace("ΓΙΑΝΝΗΣ        ΚΩΝ  ", "ΓΙΑΝΝΗΣ        ΓΕΩΡΓ"), Record(f, f.txt_ODHG1_PATRON, "ΓΕΩΡΓΙΟΣ"))
            Assert.Equal(Record(o, o.txt_ODHG1_PATRON, "ΚΩΝ").Replace("ΓΙΑΝΝΗΣ        ΚΩΝ  ", "ΓΙΑΝΝΗΣ        ΓΕΩΡΓ"), Record(o, o.txt_ODHG1_PATRON, "ΓΕΩΡΓΙΟΣ"))
        End Using
    End Sub

    <Fact>
    Public Sub The_client_and_the_vehicle_are_saved()
        Using d As New Dialogs, db As New TestDb
            Dim f = Filled(db)
            f.TabMaster.SelectedIndex = 0
            f.txt_PEL_CIF.MyText = "7"
            f.txt_PEL_AFM.MyText = "094014201"
            ' The tax number used here passes its check digit, as the shared tests below show.
            f.cmdSAVEPEL.PerformClick()
            ' The client's key is the surname and first name joined in upper case, as
            ' COLLATING_SEQUENCE_STRING builds it.
            Assert.Equal("ΠΑΠΑΔΟΠΟΥΛΟΣΓΙΑΝΝΗΣ", CStr(db.Scalar(db.connPROTAS, "SELECT PEL_KEYON FROM PELCIF WHERE PEL_CIF = 7")))
            Assert.Equal("ΥΖΑ1234", CStr(db.Scalar(db.connPROTAS, "SELECT PEL_ARITH_KYKL FROM PELCIFB WHERE PEL_CIF = 7")))
        End Using
    End Sub

    <Fact>
    Public Sub A_quick_quote_fills_the_proposal()
        Using db As New TestDb
            Dim v As New CALVOVAN3_CLASS.VALUES_FROM_SYNTOMH
            v.HM_ENARKS = "01/01/2027" : v.HM_LHKS = "01/01/2028" : v.DIARKEIA = "12"
            v.HM_GENN = "15/01/1970" : v.HM_ADEIAS = "01/03/1990"
            v.IPPOI = "75" : v.KYBIKA = "1400" : v.THESEIS = "5" : v.ARITH_KYKL = "ΙΚΧ5678" : v.MARKA = "FIAT" : v.MODEL = "PUNTO"
            v.BM_BATH_INDEX = 3 : v.EDRA_INDEX = 0 : v.XRHSH_INDEX = 0 : v.DIKEO_INDEX = 5
            Dim c As New CALVOVAN3_CLASS
            ' The quick-quote values are handed over in place of Show_Form's plain call, and the
            ' form fills its fields from them.
            c.Show_Form_With_Values(db.connSERVER, db.connPROTAS, db.MdiParent, 1163, PROTNET.PROTNET_SHELL.Lic_Params(Of CALVOVAN3_CLASS.LIC_PARAMS)(), v, True)
            Dim f = CType(db.MdiParent.MdiChildren.Last, frm_PROTASH_NEW)
            Assert.Equal("ΙΚΧ5678", f.txt_CAR_ASF_ARITH_KYKL.MyText.Trim)
            Assert.Equal("FIAT", f.txt_CAR_ASF_MARKA.MyText.Trim)
            Assert.Equal("01/01/2028", f.txt_CAR_ASF_HM_LHKS.MyText)
            Assert.Equal(5, f.cmbMETAV_DIKEO.SelectedIndex)
            ' The module flag reads False once the form has taken the values.
            Assert.False(CALRARIA_MODULE.UseSynValues)
        End Using
    End Sub

    <Fact>
    Public Sub The_old_form_prices_a_proposal()
        Using d As New Dialogs, db As New TestDb
            ' A third use, whose base use has no default covers.
            db.connSERVER.Execute("INSERT INTO BASXRHA VALUES (2, 'ΦΟΡΤΗΓΑ')")
            db.connSERVER.Execute("INSERT INTO XRHSEIS VALUES (3, 'ΦΟΡΤΗΓΟ', 3, 'ΦΟΡΤΗΓΟ ΙΔΙΩΤΙΚΗΣ ΧΡΗΣΗΣ', 2, '0', '1', 0, 0, 0, 0)")
            Dim f = CType(Open(db, OldForm:=True), frm_PROTASH)
            f.txt_ODHG1_EPON.MyText = "ΠΑΠΑΔΟΠΟΥΛΟΣ"
            f.txt_ODHG1_HMGEN.MyText = "15/01/1970" : f.txt_ODHG1_HM_ADEIAS.MyText = "01/03/1990"
            f.txt_CAR_ASF_IPPOI.MyText = "75" : f.txt_CAR_ASF_KYB.MyText = "1400" : f.txt_CAR_ASF_THESEIS.MyText = "5"
            f.txt_CAR_ASF_PROTO_ETOS.MyText = "2018"
            f.cmb_CAR_ASF_EDRA.SelectedIndex = 0
            f.cmb_CAR_ASF_XRH_KEY.SelectedIndex = 0
            f.cmb_CAR_ASF_BM_BATH.SelectedIndex = 3
            f.txt_CAR_ASF_HM_ENARKS.MyText = "15/01/2028"
            f.rdb_CAR_ASF_ETHS.Checked = True
            ' The old form prices through cmdC1Ypol instead of cmdArrangeKalypseis.
            f.cmdC1Ypol.Invoke()
            Assert.Equal(225D, CDec(f.lbl_CAR_ASF_OXHM_KATHARA.Text))
            ' The handler casts every dialog that is not a message box to the print form, so any
            ' other dialog would throw inside the timer.
            d.OnForm = Sub(t As Form) CType(t, frm_PRINT_PROTASH).cmdReturn.Invoke()
            f.cmdPRINT.Invoke()
            Assert.Contains("frm_PRINT_PROTASH", d.Seen)
            Assert.Equal(2L, CLng(db.Scalar(db.connSERVER, "SELECT COUNT(*) FROM REP_PROTKAL")))

            f.cmb_CAR_ASF_XRH_KEY.SelectedIndex = 2
            ' New on the old form resets the horsepower to "0" and empties the breakdown.
            f.cmdNEW.Invoke()
            Assert.Equal("0", f.txt_CAR_ASF_IPPOI.MyText)
            Assert.Equal(0, f.lvw_CAR_ASF_ANAL.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub The_old_form_refuses_a_cover_without_capital_and_dates_the_bonus_malus_a_year_on()
        Using d As New Dialogs, db As New TestDb
            Dim f = CType(Open(db, OldForm:=True), frm_PROTASH)
            f.TabMaster.SelectedIndex = 1
            f.txt_CAR_ASF_HM_ENARKS.MyText = "15/01/2028"
            ' Focusing the start date and then moving focus to the list runs the start date's
            ' leave handling, which sets the anniversary a year on: 15/01/2028 gives 15/01/2029.
            f.txt_CAR_ASF_HM_ENARKS.Focus()
            f.txt_CAR_ASF_KEFAL.MyValue = 0
            f.lvw_CAR_ASF_KALYPS.Focus()                   ' leaving the start date sets the anniversary
            Assert.Equal("15/01/2029", f.txt_CAR_ASF_HM_BM.MyText)
            Row(f.lvw_CAR_ASF_KALYPS, "5").Checked = True   ' fire needs a capital
            ' DoEvents runs any pending messages before the check state is read back.
            Application.DoEvents()
            Assert.False(Row(f.lvw_CAR_ASF_KALYPS, "5").Checked)
        End Using
    End Sub

    <Fact>
    Public Sub The_contract_number_is_recorded()
        Using d As New Dialogs, db As New TestDb
            Dim f = Filled(db)
            ' The proposal is saved first, so that a PROTMAS row exists to take the contract
            ' number.
            f.cmdSAVE.Invoke()
            f.TabMaster.SelectedIndex = 0
            f.txtARITHSYMV.MyText = "4711"
            f.cmdSAVESYMV.PerformClick()
            Assert.Equal(4711L, CLng(db.Scalar(db.connPROTAS, "SELECT ARITH_SYMV FROM PROTMAS")))
        End Using
    End Sub

    <Fact>
    Public Sub The_lookups_fill_the_client_the_occupation_and_the_vehicle()
        Using d As New Dialogs, db As New TestDb
            Dim f = CType(Open(db), frm_PROTASH_NEW)
            ' One handler answers three lookups by their form type: the client search for "παπα",
            ' occupation row 2 and vehicle row 1.
            d.OnForm = Sub(t As Form)
                           Dim tp = TryCast(t, frm_TPELCIF)
                           If tp IsNot Nothing Then tp.txt_PEL_EPON.MyText = "παπα" : tp.cmdSearch.Invoke() : tp.C1TraceGrid.Row = 1 : tp.cmdSelect.Invoke()
                           Dim te = TryCast(t, frm_TEPAGE)
                           If te IsNot Nothing Then te.C1TraceGrid.Row = 2 : te.cmdSelect.Invoke()
                           Dim tv = TryCast(t, frmTPELOXHM)
                           If tv IsNot Nothing Then tv.C1TraceGrid.Row = 1 : tv.cmdSelect.Invoke()
                       End Sub
            F4(f.txt_PEL_CIF)
            Assert.Equal("1", f.txt_PEL_CIF.MyText.Trim)
            ' Leaving the code field loads the client it names.
            f.txt_PEL_EPON.Focus()                         ' leaving the code loads the client
            Assert.Equal("ΠΑΠΑΔΟΠΟΥΛΟΣ", f.txt_PEL_EPON.MyText.Trim)
            F4(f.txt_PEL_CODEPAG)
            Assert.Equal("2", f.txt_PEL_CODEPAG.MyText.Trim)
            Assert.Equal("ΔΗΜΟΣΙΟΣ ΥΠΑΛΛΗΛΟΣ", f.lbl_EPAGE_PERIGR.Text.Trim)
            F4(f.txt_CAR_ASF_ARITH_KYKL)
            ' Either vehicle is accepted, since the test does not fix the order of the lookup's
            ' rows.
            Assert.Contains(f.txt_CAR_ASF_ARITH_KYKL.MyText.Trim, {"ΥΖΑ1234", "ΙΚΧ5678"})
            Assert.Contains(f.txt_CAR_ASF_KYB.MyText.Trim, {"1400", "1600"})
        End Using
    End Sub

    <Fact>
    Public Sub The_end_date_and_the_bonus_malus_anniversary_keep_the_day()
        Using db As New TestDb
            Dim f = Filled(db)
            f.txt_CAR_ASF_HM_ENARKS.Focus()
            f.txt_CAR_ASF_KEFAL.Focus()                    ' leaving the start date sets the anniversary
            Assert.Equal("15/01/2029", f.txt_CAR_ASF_HM_BM.MyText)
            f.txt_CAR_ASF_HM_ENARKS.MyText = "30/11/2027"
            f.rdb_CAR_ASF_TRIM.Checked = True
            ' Three months from 30/11/2027 ends in February 2028, a leap year, so the day is held
            ' at the month's last day, 29.
            Assert.Equal("29/02/2028", f.txt_CAR_ASF_HM_LHKS.MyText)
        End Using
    End Sub

    <Fact>
    Public Sub A_client_save_that_fails_leaves_no_transaction_open()
        Using d As New Dialogs, db As New TestDb
            Dim f = Filled(db)
            f.TabMaster.SelectedIndex = 0
            f.txt_PEL_CIF.MyText = "7"
            f.txt_PEL_AFM.MyText = "094014201"
            ' With no colour chosen the client save throws. The asserts then check that nothing
            ' was written and that BeginTrans starts at level 1, which means no transaction was
            ' left open.
            f.cmb_CAR_ASF_XROMA.SelectedIndex = -1
            Assert.ThrowsAny(Of Exception)(Sub() f.cmdSAVEPEL.PerformClick())
            Assert.Null(db.Scalar(db.connPROTAS, "SELECT PEL_CIF FROM PELCIF WHERE PEL_CIF = 7"))
            Assert.Equal(1, db.connPROTAS.BeginTrans())
        End Using
    End Sub

    ''' <summary>F4 pressed in a field.</summary>
    Private Shared Sub F4(ByVal box As Control)
        box.Focus()
        ' OnKeyDown is Protected on Control, so it is reached through reflection. Calling it
        ' raises KeyDown with F4 without real keyboard input.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {New KeyEventArgs(Keys.F4)})
    End Sub

    ''' <summary>Answers the message boxes (Answer, Yes by default) and hands every other dialog to OnForm.</summary>
    Private Class Dialogs
        Implements IDisposable
        ''' <summary>
        ''' Message-box titles and the type names of other dialogs, in the order they were handled.
        ''' </summary>
        Public ReadOnly Seen As New List(Of String)
        Public Answer As DialogResult = DialogResult.Yes
        Public OnForm As Action(Of Form)
        Private ReadOnly Done As New HashSet(Of Form)
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread whenever messages are pumped, including
        ''' inside a modal dialog's loop. That is how it reaches dialogs opened by the code under
        ''' test.
        ''' </summary>
        Private WithEvents Tmr As New Timer With {.Interval = 100, .Enabled = True}

        Private Sub Tmr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Tmr.Tick
            ' The loop works on a snapshot, because clicking or closing a form changes OpenForms
            ' during the loop.
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
                ' Done keeps a form from being handled on more than one tick. Hidden and modeless
                ' forms are skipped.
                If Not f.Modal OrElse Not f.Visible OrElse Done.Contains(f) Then Continue For
                If f.GetType.Name = "MessageBoxForm" Then
                    ' Button texts lose their "&" before being compared with Answer's name or
                    ' "OK". A box with no matching button is not marked Done and is tried again on
                    ' the next tick.
                    Dim b = AllControls(f).OfType(Of Button).FirstOrDefault(Function(x) x.Visible AndAlso {Answer.ToString, "OK"}.Contains(x.Text.Replace("&", "")))
                    If b Is Nothing Then Continue For
                    Done.Add(f)
                    Seen.Add(f.Text)
                    b.PerformClick()
                Else
                    Done.Add(f)
                    Seen.Add(f.GetType.Name)
                    If OnForm IsNot Nothing Then OnForm(f)
                End If
            Next
        End Sub

        Private Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
            ' Flattens the control tree depth-first, each control followed by all of its
            ' descendants.
            Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Stops the timer, so dialogs opened after the test are no longer answered.
            Tmr.Dispose()
        End Sub
    End Class

End Class

''' <summary>
''' The car tariff's rules (PROT_CAR_CALC_ASFAL.Calculate_Asfalistra) on the rows of db/: zone 1,
''' private use, a 75 hp 1400 cc car of 2018, a driver born 1970 and licensed 1990, from 01/01/2027.
''' </summary>
Public Class CALRARIA_Tariff_Tests

    ''' <summary>
    ''' Holds one pricing's outputs. Each array has one entry per cover, in the order of Covers.
    ''' </summary>
    Private Class Quote
        Public Ok As Boolean, Mhnyma As String = ""
        Public Kath(), Apal(), Ekpt(), Epiv() As Decimal
        Public Total_Kath, Dikeo, Fke10, Fke20, Teo, Epiku, Xarto, Olika, Ilikia, EthDipl As Decimal
    End Class

    ''' <summary>
    ''' Fixes the case from the summary and varies only the arguments given. Each cover gets a
    ''' capital of 15,000 unless Kefalaia is passed.
    ''' </summary>
    Private Shared Function Price(ByVal db As TestDb, ByVal Covers As Short(), Optional ByVal Months As Short = 12, Optional ByVal BM As Short = 4, _
                                  Optional ByVal Hm_Lhks As String = "20280101", Optional ByVal Hm_Genn As String = "19700115", Optional ByVal Hm_Adeias As String = "19900301", _
                                  Optional ByVal Ekpt As DECODE_EKDOSH.Ekpt_Rec() = Nothing, Optional ByVal Epiv As DECODE_EKDOSH.Epiv_Rec() = Nothing, _
                                  Optional ByVal Kefalaia As Long() = Nothing) As Quote
        ' Both are shared fields that Calculate_Asfalistra reads, so they are set before each
        ' call.
        CALRARIA_MODULE.connSERVER = db.connSERVER
        PROT_COMMON.pubKLADOS = 19
        ' w1, w2 and w3 only receive outputs that these tests do not check.
        Dim q As New Quote, w1(), w2(), w3() As Decimal
        If Kefalaia Is Nothing Then Kefalaia = Covers.Select(Function(c) 15000L).ToArray
        Dim Paketa(Covers.Length - 1) As Short
        q.Ok = PROT_CAR_CALC_ASFAL.Calculate_Asfalistra(Covers, 0, 0, "20270101", Hm_Lhks, Months, BM, Hm_Genn, Hm_Adeias, 1, 1, Kefalaia, _
                   75, 1400, 5, "2018", 1163, Ekpt, Epiv, False, q.Mhnyma, w1, w2, w3, q.Kath, q.Apal, q.Ekpt, q.Epiv, q.Ilikia, q.EthDipl, _
                   q.Total_Kath, q.Dikeo, q.Fke10, q.Fke20, q.Teo, q.Epiku, q.Xarto, q.Olika, DECODE_EKDOSH.AUT_ASFAL_MODE.ANALAM_EKDOSH_MODE, Paketa, 0)
        Return q
    End Function

    <Fact>
    Public Sub The_premium_is_the_tariff_with_the_fee_and_taxes()
        Using db As New TestDb
            Dim q = Price(db, New Short() {1, 2, 4}, Kefalaia:={1220000L, 1220000L, 3000L})
            Assert.True(q.Ok)
            ' 150 for 75 hp, 75 for 1400 cc, 25 for the legal cover's 3,000
            Assert.Equal({150D, 75D, 25D}, q.Kath)
            Assert.Equal(250D, q.Total_Kath)
            Assert.Equal(11.25D, q.Dikeo)                ' 5% fee on covers 1 and 2
            ' The tax is rounded per cover: 10% of 150 + 7.5 is 15.75, and 10% of 75 + 3.75 is
            ' 7.875, which becomes 7.88.
            Assert.Equal(15.75D + 7.88D, q.Fke10)        ' 10% on net and fee
            Assert.Equal(7.5D, q.Teo)                    ' 5% road fund on cover 1
            Assert.Equal(4.5D, q.Epiku)                  ' 2% on covers 1 and 2
            Assert.Equal(0.9D, q.Xarto)                  ' 3.6% stamp duty on cover 4, which has no premium tax
            ' The total comes to 297.78.
            Assert.Equal(250D + 11.25D + 23.63D + 7.5D + 4.5D + 0.9D, q.Olika)
        End Using
    End Sub

    <Fact>
    Public Sub The_duration_and_the_bonus_malus_class_scale_the_premium()
        Using db As New TestDb
            ' Six months is half of 225.
            Assert.Equal(112.5D, Price(db, New Short() {1, 2}, Months:=6, Hm_Lhks:="20270701").Total_Kath)
            Assert.Equal(157.5D, Price(db, New Short() {1, 2}, BM:=1).Total_Kath)    ' class 1 pays 70%
            Assert.Equal(337.5D, Price(db, New Short() {1, 2}, BM:=6).Total_Kath)    ' class 6 pays 150%
            ' no duration chosen: the months between the dates
            Assert.Equal(112.5D, Price(db, New Short() {1, 2}, Months:=0, Hm_Lhks:="20270701").Total_Kath)
        End Using
    End Sub

    <Fact>
    Public Sub A_young_new_driver_pays_the_age_and_licence_surcharges()
        Using db As New TestDb
            Dim q = Price(db, New Short() {1, 2, 3}, Hm_Genn:="20070601", Hm_Adeias:="20250701", Kefalaia:={1220000L, 1220000L, 600L})
            Assert.True(q.Ok)
            ' Born 01/06/2007, the driver is 19 on 01/01/2027. Licensed on 01/07/2025, the driver
            ' has one full year.
            Assert.Equal(30D, q.Ilikia)                  ' 19 years old
            Assert.Equal(20D, q.EthDipl)                 ' licensed for 1 year
            ' 30% and 20% together raise 150 to 225 and 75 to 112.5. The glass cover's 30 stays as
            ' it is.
            Assert.Equal({225D, 112.5D, 30D}, q.Kath)    ' covers 1 and 2 carry both, the glass cover neither
        End Using
    End Sub

    <Fact>
    Public Sub Discounts_and_surcharges_apply_to_their_covers()
        Using db As New TestDb
            Dim ekpt = {New DECODE_EKDOSH.Ekpt_Rec With {.Ekpt_Code = 1, .Ekpt_Pososto = "10", .Ekpt_Poso = "0"}}
            Dim epiv = {New DECODE_EKDOSH.Epiv_Rec With {.Epiv_Code = 13, .Epiv_Pososto = "0", .Epiv_Poso = "15"}}
            Dim q = Price(db, New Short() {1, 2, 4}, Ekpt:=ekpt, Epiv:=epiv, Kefalaia:={1220000L, 1220000L, 3000L})
            Assert.Equal({15D, 7.5D, 0D}, q.Ekpt)        ' discount 1 does not apply to the legal cover
            Assert.Equal({15D, 0D, 0D}, q.Epiv)          ' an amount is given once
            ' Cover 1 is 150 less 15 plus 15, and cover 2 is 75 less 7.5.
            Assert.Equal({150D, 67.5D, 25D}, q.Kath)
        End Using
    End Sub

    <Fact>
    Public Sub An_input_that_cannot_be_priced_gives_False_and_the_reason()
        Using db As New TestDb
            Dim q = Price(db, New Short() {1, 99})
            Assert.False(q.Ok)
            Assert.Equal("ΑΝΥΠΑΡΚΤΗ ΚΑΛΥΨΗ 99", q.Mhnyma)
            ' The first call ends before the start date. The second driver is 15 years old at the
            ' start, and the third uses a class not in the tariff.
            Assert.False(Price(db, New Short() {1}, Hm_Lhks:="20261231").Ok)
            Assert.Equal("Ο ΟΔΗΓΟΣ ΠΡΕΠΕΙ ΝΑ ΕΙΝΑΙ ΜΕΓΑΛΥΤΕΡΟΣ ΤΩΝ 16 ΕΤΩΝ", Price(db, New Short() {1}, Hm_Genn:="20120101").Mhnyma)
            Assert.Equal("ΑΝΥΠΑΡΚΤΗ ΒΑΘΜΙΔΑ BONUS/MALUS", Price(db, New Short() {1}, BM:=9).Mhnyma)
            ' a capital above the last band of the fire tariff
            Assert.False(Price(db, New Short() {5}, Kefalaia:={150000L}).Ok)
        End Using
    End Sub

End Class

''' <summary>The keys, the tax number and the group checks that several parts call.</summary>
Public Class CALRARIA_Shared_Tests

    <Fact>
    Public Sub A_tax_number_passes_only_with_its_check_digit()
        Assert.True(AFM_CHECK.CHECK_AFM("090000045"))
        ' Leading and trailing spaces are ignored. All zeros, eight digits or a letter each fail.
        Assert.True(AFM_CHECK.CHECK_AFM(" 094014201 "))
        Assert.False(AFM_CHECK.CHECK_AFM("090000046"))
        Assert.False(AFM_CHECK.CHECK_AFM("000000000"))
        Assert.False(AFM_CHECK.CHECK_AFM("09000004"))
        Assert.False(AFM_CHECK.CHECK_AFM("09000004Α"))
    End Sub

    <Fact>
    Public Sub Names_that_differ_in_case_or_accents_have_one_key()
        ' The key is upper case, without accents and without spaces.
        Assert.Equal(COLLATING_SEQUENCE.COLLATING_SEQUENCE_STRING("ΠΑΠΑΔΟΠΟΥΛΟΣ ΓΙΑΝΝΗΣ"), COLLATING_SEQUENCE.COLLATING_SEQUENCE_STRING("Παπαδόπουλος Γιάννης"))
        Assert.Equal("ΠΑΠΑΔΟΠΟΥΛΟΣΓΙΑΝΝΗΣ", COLLATING_SEQUENCE.COLLATING_SEQUENCE_STRING("παπαδοπουλος γιαννης"))
        Assert.Equal("ΑΘΑΝΑΣΙΟΥ", COLLATING_SEQUENCE.COLLATING_SEQUENCE_STRING("Αθανασίου"))
        ' With accents removed, alpha sorts before beta by ordinal comparison.
        Assert.True(String.CompareOrdinal(COLLATING_SEQUENCE.COLLATING_SEQUENCE_STRING("Βλάχος"), COLLATING_SEQUENCE.COLLATING_SEQUENCE_STRING("άλφα")) > 0)
        ' MAZEMA_STRING trims, upper-cases and drops the inner space.
        Assert.Equal("ΥΖΑ1234", COLLATING_SEQUENCE.MAZEMA_STRING(" υζα 1234 "))
    End Sub

    <Fact>
    Public Sub Two_checked_items_of_one_group_are_duplicates()
        Using db As New TestDb
            CALRARIA_MODULE.connSERVER = db.connSERVER
            ' covers 6 and 7 (theft, total theft) share group 1; discounts 1 and 2 share group 1; surcharges 11, 12 group 2
            Assert.True(DECODE_EKDOSH.Car_Kal_Omad_Has_Duplicates(New Short() {1, 6, 7}))
            Assert.False(DECODE_EKDOSH.Car_Kal_Omad_Has_Duplicates(New Short() {1, 2, 6}))
            Assert.True(DECODE_EKDOSH.EkpEpi_Omad_Has_Duplicates(New Short() {1, 2}, 19))
            Assert.False(DECODE_EKDOSH.EkpEpi_Omad_Has_Duplicates(New Short() {1, 3}, 19))
            Assert.True(DECODE_EKDOSH.EkpEpi_Omad_Has_Duplicates(New Short() {11, 13, 12}, 19))
            ' Duplicates are found only within a branch: the same pair under 18 is not one.
            Assert.False(DECODE_EKDOSH.EkpEpi_Omad_Has_Duplicates(New Short() {1, 2}, 18))
        End Using
    End Sub

End Class
