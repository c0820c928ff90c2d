
''' <summary>
''' The car quick quote as PROTNET opens it (SYSARIX_CLASS.Show_Form → frm_SYNTOMH_NEW, an MDI child),
''' on databases made from db/, insurer 1163. The vehicle: 90 hp, 1400 cc, 5 seats, plate ABC1234.
''' </summary>
Public Class SYSARIX_Tests

    Private Function Quote(ByVal db As TestDb) As SYSARIX.frm_SYNTOMH_NEW
        ' Show_Form puts the form under the test's MDI parent, and Single then fails the test
        ' unless exactly one child of that type exists.
        Call New SYSARIX.SYSARIX_CLASS().Show_Form(db.connSERVER, db.connPROTAS, db.MdiParent, 1163, PROTNET.PROTNET_SHELL.Lic_Params(Of CALRARIA.CALVOVAN3_CLASS.LIC_PARAMS)(), True)
        Dim f = db.MdiParent.MdiChildren.OfType(Of SYSARIX.frm_SYNTOMH_NEW).Single
        ' The form looks for PROTOXHM.CFG beside the program that runs it; here that is the test
        ' runner, so the settings are read again from the folder that PROTNET.exe would have.
        SYSARIX.PROT_COMMON.My_License_Dir = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c) & IO.Path.DirectorySeparatorChar
        ' load_OXHM_CFG_details reads from My_License_Dir, which is set just above. TrimEnd
        ' followed by the appended separator leaves exactly one trailing separator, whether or not
        ' BaseDirectory already ends in one. cmdNEW is invoked only after this reload.
        SYSARIX.PROT_SETTINGS.load_OXHM_CFG_details()
        ' This picks the first use before the reset. cmdNEW also puts the combo back to 0, as the
        ' first test checks.
        f.cmb_CAR_ASF_XRH_KEY.SelectedIndex = 0
        f.cmdNEW.Invoke()
        ' Every quote built here starts from the same vehicle, so tests that save more than one
        ' quote change the plate and hp through Vehicle.
        Vehicle(f, "ABC1234", 90)
        Return f
    End Function

    ''' <summary>
    ''' Only the plate and the horse power vary between calls. Cc 1400 and 5 seats are always
    ''' written. All values go in as text through MyText.
    ''' </summary>
    Private Sub Vehicle(ByVal f As SYSARIX.frm_SYNTOMH_NEW, ByVal Plate As String, ByVal Ippoi As Integer)
        f.txt_CAR_ASF_IPPOI.MyText = CStr(Ippoi) : f.txt_CAR_ASF_KYB.MyText = "1400" : f.txt_CAR_ASF_THESEIS.MyText = "5"
        f.txt_CAR_ASF_ARITH_KYKL.MyText = Plate
    End Sub

    Private Function Total(ByVal f As SYSARIX.frm_SYNTOMH_NEW) As Decimal
        ' CDec parses the label with the current culture and throws on an empty label, so call
        ' this only after pricing or saving has filled it.
        Return CDec(f.lbl_CAR_ASF_OXHM_OLIKA.Text)
    End Function

    ''' <summary>The covers of the quote's list that are checked, by code.</summary>
    Private Function Checked(ByVal f As SYSARIX.frm_SYNTOMH_NEW) As String()
        ' Codes are trimmed because the list's text may carry padding. The array keeps the list's
        ' row order, which the asserts compare exactly.
        Return f.lvw_CAR_ASF_KALYPS.Items.Cast(Of ListViewItem).Where(Function(i) i.Checked).Select(Function(i) i.Text.Trim).ToArray
    End Function

    ''' <summary>Ticks a row of one of the form's lists, with the list in focus as a click leaves it.</summary>
    Private Sub Check(ByVal list As ListView, ByVal Code As String)
        ' The list becomes the form's active control before the tick, so the form's check handlers
        ' see the same focus that a user's click would leave.
        CType(list.FindForm, ContainerControl).ActiveControl = list
        ' Single throws when no row, or more than one row, has this trimmed code.
        list.Items.Cast(Of ListViewItem).Single(Function(i) i.Text.Trim = Code).Checked = True
    End Sub

    Private Sub Save(ByVal f As SYSARIX.frm_SYNTOMH_NEW)
        ' Every modal box raised during the save gets OK. The helper's timer stops when the Using
        ' block ends.
        Using New OnDialog(Sub(d) OnDialog.Answer(d, DialogResult.OK))
            f.cmdSAVE.Invoke()
        End Using
    End Sub

    <Fact>
    Public Sub A_new_quote_starts_from_the_settings()
        Using db As New TestDb
            ' A third use, whose base use has no default covers.
            db.connSERVER.Execute("INSERT INTO BASXRHA VALUES (2, 'ΦΟΡΤΗΓΑ')")
            db.connSERVER.Execute("INSERT INTO XRHSEIS VALUES (3, 'ΦΟΡΤΗΓΟ', 3, 'ΦΟΡΤΗΓΟ ΙΔΙΩΤΙΚΗΣ ΧΡΗΣΗΣ', 2, '0', '1', 0, 0, 0, 0)")
            Dim f = Quote(db)
            ' These three values come from the settings file reloaded in Quote, not from anything
            ' typed.
            Assert.Equal("01/01/1980", f.txt_CAR_ASF_HM_GENN.MyText)
            Assert.Equal("2018", f.txt_CAR_ASF_PROTO_ETOS.MyText)
            Assert.Equal(15000D, CDec(f.txt_CAR_ASF_KEFAL.MyValue))
            ' Only covers 1 and 2 start ticked.
            Assert.Equal({"1", "2"}, Checked(f))
            ' Both changes below must be undone by the next cmdNEW.
            f.txt_CAR_ASF_HM_GENN.MyText = "01/01/1990"
            Check(f.lvw_CAR_ASF_KALYPS, "6")

            f.cmdNEW.Invoke()

            Assert.Equal("01/01/1980", f.txt_CAR_ASF_HM_GENN.MyText)
            Assert.Equal("", f.txt_CAR_ASF_ARITH_KYKL.MyText)
            Assert.Equal({"1", "2"}, Checked(f))
            ' "0" means the quote has no saved number yet. Saving sets it, as the save test shows.
            Assert.Equal("0", f.lblPROSFID.Text)

            ' New with that use selected resets the quote all the same.
            Vehicle(f, "ABC1234", 90)
            ' Pricing fills lvw_CAR_ASF_ANAL, so the reset below also has a breakdown to clear.
            f.cmdC1Ypol.Invoke()
            ' Index 2 is the use added at the start of this test.
            f.cmb_CAR_ASF_XRH_KEY.SelectedIndex = 2
            f.cmdNEW.Invoke()
            Assert.Equal("", f.txt_CAR_ASF_ARITH_KYKL.MyText)
            Assert.Equal(0, f.lvw_CAR_ASF_ANAL.Items.Count)
            ' The reset returns the combo to its first use, so the selected use does not survive
            ' cmdNEW.
            Assert.Equal(0, f.cmb_CAR_ASF_XRH_KEY.SelectedIndex)
            Assert.Equal({"1", "2"}, Checked(f))
        End Using
    End Sub

    <Fact>
    Public Sub A_use_change_drops_repeated_covers_and_keeps_the_others()
        Using db As New TestDb
            Dim f = Quote(db)
            ' Cover 6 is ticked by hand, so it is not one of the use's own covers.
            Check(f.lvw_CAR_ASF_KALYPS, "6")
            ' The use's covers 2 and 1 stand once more in the list, unticked.
            f.lvw_CAR_ASF_KALYPS.Items.Add(New ListViewItem({"2", "", "", "0.00", " "}))
            f.lvw_CAR_ASF_KALYPS.Items.Add(New ListViewItem({"1", "", "", "0.00", ""}))
            ' Making the combo active makes the index change below count as the user's choice.
            f.ActiveControl = f.cmb_CAR_ASF_XRH_KEY
            f.cmb_CAR_ASF_XRH_KEY.SelectedIndex = 1
            Assert.Equal({"1", "2", "6"}, Checked(f))
            ' Each code now appears once. The ticked 1, 2 and 6 lead, the rest follow in order,
            ' and the two appended duplicate rows are gone.
            Assert.Equal({"1", "2", "6", "3", "4", "5", "7"}, f.lvw_CAR_ASF_KALYPS.Items.Cast(Of ListViewItem).Select(Function(i) i.Text.Trim).ToArray)
        End Using
    End Sub

    <Fact>
    Public Sub Pricing_shows_the_covers_and_the_totals_in_the_breakdown()
        Using db As New TestDb
            Dim f = Quote(db)
            f.cmdC1Ypol.Invoke()

            Dim rows = f.lvw_CAR_ASF_ANAL.Items.Cast(Of ListViewItem).ToArray
            ' Rows with a blank first column are the total lines, so only cover rows pass this
            ' filter.
            Assert.Equal({"1", "2"}, rows.Where(Function(r) r.Text.Trim <> "").Select(Function(r) r.Text.Trim).ToArray)
            Assert.Equal("2", f.lbl_CAR_ASF_PLHTH_KALYPS.Text.Trim)
            ' The last row labelled ΟΛΙΚΑ in column 5 holds, in column 6, the same figure as
            ' lbl_CAR_ASF_OXHM_OLIKA.
            Assert.Equal(Total(f), CDec(rows.Last(Function(r) r.SubItems(5).Text.Contains("ΟΛΙΚΑ")).SubItems(6).Text))
            ' Column 6 summed over the cover rows must give lbl_CAR_ASF_OXHM_KATHARA. The total
            ' above it adds amounts on top, which the next assert checks.
            Dim net As Decimal = rows.Where(Function(r) r.Text.Trim <> "").Sum(Function(r) CDec(r.SubItems(6).Text))
            Assert.Equal(net, CDec(f.lbl_CAR_ASF_OXHM_KATHARA.Text))
            Assert.True(Total(f) > net)

            f.cmdC1Anal.Invoke()
            ' cmdC1Anal shows frm_ANAL rather than building a new form.
            Assert.True(f.frm_ANAL.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Discounts_surcharges_and_an_added_cover_change_the_price()
        Using db As New TestDb
            Dim f = Quote(db)
            f.cmdC1Ypol.Invoke()
            ' Each following step reprices and compares with the previous total, so the ticks add
            ' up: discount, then surcharge, then cover.
            Dim plain As Decimal = Total(f)

            Check(f.lvw_CAR_ASF_EKPTOS, "1")
            f.cmdC1Ypol.Invoke()
            Dim lower As Decimal = Total(f)
            Assert.True(lower < plain)

            Check(f.lvw_CAR_ASF_EPIVAR, "12")
            f.cmdC1Ypol.Invoke()
            Assert.True(Total(f) > lower)

            Check(f.lvw_CAR_ASF_KALYPS, "6")
            f.cmdC1Ypol.Invoke()
            ' Cover 6 joins the breakdown once it is ticked and priced.
            Assert.Contains("6", f.lvw_CAR_ASF_ANAL.Items.Cast(Of ListViewItem).Select(Function(r) r.Text.Trim))
        End Using
    End Sub

    <Fact>
    Public Sub The_use_the_package_and_a_cover_s_capital_change_the_price()
        Using db As New TestDb
            Dim f = Quote(db)
            f.cmdC1Ypol.Invoke()
            ' KathOf reads column 6 of the breakdown row for a code. Single throws if that cover
            ' was not priced.
            Dim KathOf = Function(Code As String) CDec(f.lvw_CAR_ASF_ANAL.Items.Cast(Of ListViewItem).Single(Function(r) r.Text.Trim = Code).SubItems(6).Text)
            Dim private1 As Decimal = KathOf("1")

            f.cmb_CAR_ASF_XRH_KEY.SelectedIndex = 1
            f.cmdC1Ypol.Invoke()
            ' The second use prices cover 1 at 1.2 times the first. For example, 100.00 under the
            ' first use must become 120.00.
            Assert.Equal(private1 * 1.2D, KathOf("1"))
            ' The combo goes back to the first use without repricing, so the next pricing runs
            ' under it again.
            f.cmb_CAR_ASF_XRH_KEY.SelectedIndex = 0

            ' A click on the package box ticks the package's covers, with its capitals.
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.chk_CAR_ASF_PAKET, {EventArgs.Empty})
            ' The box's click, raised just above through the protected OnClick, ticks covers 1 to
            ' 5. The third row's capital column then reads 600.
            Assert.Equal({"1", "2", "3", "4", "5"}, Checked(f))
            Assert.Equal("600", f.lvw_CAR_ASF_KALYPS.Items(2).SubItems(2).Text.Trim)
            f.cmdC1Ypol.Invoke()
            ' Cover 5 is priced here at the default capital of 15,000 from the settings, before
            ' any capital changes.
            Dim fire15000 As Decimal = KathOf("5")
            Assert.Equal("1", f.lvw_CAR_ASF_ANAL.Items.Cast(Of ListViewItem).Single(Function(r) r.Text.Trim = "5").SubItems(7).Text.Trim)

            ' A new capital for the selected cover.
            Check(f.lvw_CAR_ASF_KALYPS, "6")
            ' Row 5 is the sixth row, cover 6 ticked just above. cmdASFKEF writes only into the
            ' selected row.
            f.lvw_CAR_ASF_KALYPS.Items(5).Selected = True
            f.txt_CAR_ASF_KEFAL.MyValue = 30000
            f.cmdASFKEF.PerformClick()
            ' The capital is shown with a thousands separator, so 30000 reads "30,000".
            Assert.Equal("30,000", f.lvw_CAR_ASF_KALYPS.Items(5).SubItems(2).Text.Trim)
            f.cmdC1Ypol.Invoke()
            Assert.Equal(30000D, CDec(f.lvw_CAR_ASF_ANAL.Items.Cast(Of ListViewItem).Single(Function(r) r.Text.Trim = "6").SubItems(2).Text))
            ' Cover 5's price is unchanged, which shows that the capital command touched only
            ' cover 6.
            Assert.Equal(fire15000, KathOf("5"))
        End Using
    End Sub

    <Fact>
    Public Sub A_cover_with_a_capital_is_not_ticked_while_the_capital_is_zero()
        Using db As New TestDb
            Dim f = Quote(db)
            ' A zero default capital makes the tick below raise a message box, which OK dismisses.
            f.txt_CAR_ASF_KEFAL.MyValue = 0
            Using New OnDialog(Sub(d) OnDialog.Answer(d, DialogResult.OK))
                Check(f.lvw_CAR_ASF_KALYPS, "6")
            End Using
            ' DoEvents runs what the tick left in the message queue before the list is read.
            Application.DoEvents()
            ' Cover 6 stays unticked while the capital is zero.
            Assert.Equal({"1", "2"}, Checked(f))
        End Using
    End Sub

    <Fact>
    Public Sub A_saved_quote_is_written_with_its_covers_and_numbered_in_turn()
        Using db As New TestDb
            Dim f = Quote(db)
            Check(f.lvw_CAR_ASF_EKPTOS, "1")
            Save(f)

            ' The first save gets number 1.
            Assert.Equal("1", f.lblPROSFID.Text)
            ' The saved row has PROT_ID 0.
            Assert.Equal("ABC1234", db.Scalar(db.connPROTAS, "SELECT CAR_MAS_ARITH_KYKL FROM PROTMAS WHERE PROSF_ID = 1 AND PROT_ID = 0"))
            Assert.Equal(Total(f), CDec(db.Scalar(db.connPROTAS, "SELECT CAR_MAS_TOTAL_OLIKA FROM PROTMAS WHERE PROSF_ID = 1")))
            ' One PROTKAL row per ticked cover, and covers 1 and 2 are ticked.
            Assert.Equal(2L, CLng(db.Scalar(db.connPROTAS, "SELECT COUNT(*) FROM PROTKAL WHERE PROSF_ID = 1")))
            ' The ticked discount is stored with CAR_MASB_IS_EKPTOS = -1, the value VB gives True.
            Assert.Equal(1L, CLng(db.Scalar(db.connPROTAS, "SELECT CAR_MASB_EKP_EPI FROM PROTEKPEPI WHERE PROSF_ID = 1 AND CAR_MASB_IS_EKPTOS = -1")))

            f.cmdNEW.Invoke()
            Vehicle(f, "XYZ999", 120)
            Save(f)
            ' The next save takes the following number, 2.
            Assert.Equal("2", f.lblPROSFID.Text)

            ' Saved again under the same number (Yes), the quote replaces its rows.
            f.txt_CAR_ASF_MARKA.MyText = "FIAT"
            ' Yes agrees to save again under number 2 instead of taking a new number.
            Using New OnDialog(Sub(d) OnDialog.Answer(d, DialogResult.Yes))
                f.cmdSAVE.Invoke()
            End Using
            ' Still two quotes, and quote 2's covers number 2, not 4, so the old rows were
            ' replaced rather than appended.
            Assert.Equal(2L, CLng(db.Scalar(db.connPROTAS, "SELECT COUNT(*) FROM PROTMAS")))
            Assert.Equal("FIAT", db.Scalar(db.connPROTAS, "SELECT CAR_MAS_MARKA FROM PROTMAS WHERE PROSF_ID = 2"))
            Assert.Equal(2L, CLng(db.Scalar(db.connPROTAS, "SELECT COUNT(*) FROM PROTKAL WHERE PROSF_ID = 2")))
        End Using
    End Sub

    ''' <summary>
    ''' Saves two quotes today (1 ABC1234, 2 XYZ999), beside an older one, then opens quote 2 from
    ''' the list, found by the field set in Search. Gives the rows listed, the rows found, the number opened.
    ''' </summary>
    Private Function Find_And_Open(ByVal Search As Action(Of SYSARIX.frm_TSYNTOMH_NEW)) As String()
        Using db As New TestDb
            ' Quote 1 is ABC1234 with covers 1 and 2. Quote 2 is XYZ999 at 120 hp with cover 6
            ' added, and its total is kept to compare after opening.
            Dim f = Quote(db)
            Save(f)
            f.cmdNEW.Invoke()
            Vehicle(f, "XYZ999", 120)
            Check(f.lvw_CAR_ASF_KALYPS, "6")
            Save(f)
            Dim saved As Decimal = Total(f)
            f.cmdNEW.Invoke()
            ' Quote 3 goes straight into the table, dated 2020, so a search by today's date must
            ' leave it out.
            db.connPROTAS.Execute("INSERT INTO PROTMAS (PROSF_ID, PROT_ID, TODAYS_DATE, CAR_MAS_ARITH_KYKL) VALUES (3, 0, '20200101', 'OLD1')")

            ' The list collects the data rows shown at first, the data rows after the search, and
            ' the number that ends up opened.
            Dim found As New List(Of String)
            Using New OnDialog(Sub(d)
                                   Dim t = CType(d, SYSARIX.frm_TSYNTOMH_NEW)
                                   ' Rows.Count - 1 leaves out the grid's first row. Row 1 is the
                                   ' first data row, as the range below also assumes.
                                   found.Add(CStr(t.C1TraceGrid.Rows.Count - 1))
                                   Search(t)
                                   t.cmdSearch.Invoke()
                                   found.Add(CStr(t.C1TraceGrid.Rows.Count - 1))
                                   ' Single throws if the search hid quote 2 or listed it twice.
                                   t.C1TraceGrid.Row = Enumerable.Range(1, t.C1TraceGrid.Rows.Count - 1).Single(Function(r) CStr(t.C1TraceGrid(r, "PROSF_ID")) = "2")
                                   t.cmdSelect.Invoke()
                               End Sub)
                ' cmdOPEN shows the list modally, and the handler above acts on it from inside
                ' that dialog's loop.
                f.cmdOPEN.Invoke()
            End Using

            Assert.Equal("XYZ999", f.txt_CAR_ASF_ARITH_KYKL.MyText)
            Assert.Equal("120", f.txt_CAR_ASF_IPPOI.MyText)
            Assert.Equal(saved, Total(f))
            ' Opening restores cover 6 as well as 1 and 2.
            Assert.Equal({"1", "2", "6"}, Checked(f))
            found.Add(f.lblPROSFID.Text)
            Return found.ToArray
        End Using
    End Function

    <Fact>
    Public Sub The_list_finds_a_saved_quote_by_number_by_plate_and_by_date_and_opens_it()
        ' 3 rows at first, 1 found by number, and quote 2 opened.
        Assert.Equal({"3", "1", "2"}, Find_And_Open(Sub(t) t.txt_PROSF_ID.MyText = "2"))
        Assert.Equal({"3", "1", "2"}, Find_And_Open(Sub(t) t.txt_CAR_ASF_ARITH_KYKL.MyText = "XYZ999"))
        Dim today As String = Format(Date.Today, "dd/MM/yyyy")
        ' By today's date both quotes saved in the test match and the 2020 row does not, so 2 are
        ' found.
        Assert.Equal({"3", "2", "2"}, Find_And_Open(Sub(t) t.txt_TODAYS_DATE.MyText = today))
    End Sub

    <Fact>
    Public Sub Printing_writes_the_report_tables_and_previews_the_quote()
        Using db As New TestDb
            Dim f = Quote(db)
            Check(f.lvw_CAR_ASF_EPIVAR, "12")
            Dim pages As String = ""
            Using New OnDialog(Sub(d)
                                   ' The print window is previewed and its pages are rendered to
                                   ' text. Every other box gets Yes.
                                   If TypeOf d Is SYSARIX.frm_PRINT_SYNTOMH_NEW Then
                                       Dim p = CType(d, SYSARIX.frm_PRINT_SYNTOMH_NEW)
                                       p.cmdPreview.Invoke()
                                       ' Each rendered page is a sequence of lines, and all lines
                                       ' of all pages are joined with line feeds.
                                       pages = String.Join(vbLf, CType(p.crViewer.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument).RenderPages().SelectMany(Function(l) l))
                                       p.Close()
                                       p.Close()
                                   Else
                                       OnDialog.Answer(d, DialogResult.Yes)
                                   End If
                               End Sub)
                f.cmdPRINT.Invoke()
            End Using

            ' The REP_ tables are written in the connSERVER database, not beside the saved quotes.
            Assert.Equal("ABC1234", db.Scalar(db.connSERVER, "SELECT CAR_MAS_ARITH_KYKL FROM REP_PROTMAS"))
            Assert.Equal(Total(f), CDec(db.Scalar(db.connSERVER, "SELECT CAR_MAS_TOTAL_OLIKA FROM REP_PROTMAS")))
            Assert.Equal("ΣΩΜΑΤΙΚΕΣ ΒΛΑΒΕΣ ΤΡΙΤΩΝ", db.Scalar(db.connSERVER, "SELECT CAR_MASC_PERIG_BIG FROM REP_PROTKAL WHERE CAR_MASC_KALYPS = 1"))
            ' The surcharge ticked before printing is the only row with CAR_MASB_IS_EPIVAR = -1
            ' checked here.
            Assert.Equal("ΕΠΙΒΑΡΥΝΣΗ ΜΗΝΙΑΙΑΣ ΠΛΗΡΩΜΗΣ", db.Scalar(db.connSERVER, "SELECT CAR_MASB_ONOM FROM REP_PROTEKPEPI WHERE CAR_MASB_IS_EPIVAR = -1"))
            Assert.Contains("CAR_MAS_ARITH_KYKL: ABC1234", pages)
            ' the covers and the ticked surcharge are laid out from their report tables
            Assert.Contains("ΣΩΜΑΤΙΚΕΣ ΒΛΑΒΕΣ ΤΡΙΤΩΝ", pages)
            Assert.Contains("ΕΠΙΒΑΡΥΝΣΗ ΜΗΝΙΑΙΑΣ ΠΛΗΡΩΜΗΣ", pages)
        End Using
    End Sub

    <Fact>
    Public Sub The_full_proposal_opens_in_the_MDI_window_with_the_quote_s_values()
        Using db As New TestDb
            Dim f = Quote(db)
            ' Both the radio button and the discount 2 tick must reach the full proposal.
            f.rdb_CAR_ASF_ETHS.Checked = True
            Check(f.lvw_CAR_ASF_EKPTOS, "2")
            f.cmdFULLPROTASH.Invoke()

            ' The full proposal opens as another child of the same MDI parent, and Single requires
            ' exactly one.
            Dim p = db.MdiParent.MdiChildren.OfType(Of CALRARIA.frm_PROTASH_NEW).Single
            Assert.True(p.rdb_CAR_ASF_ETHS.Checked)
            Assert.Equal("ABC1234", p.txt_CAR_ASF_ARITH_KYKL.MyText)
            Assert.Equal("90", p.txt_CAR_ASF_IPPOI.MyText)
            Assert.Equal(f.txt_CAR_ASF_HM_LHKS.MyText, p.txt_CAR_ASF_HM_LHKS.MyText)
            Assert.Equal(f.cmb_CAR_ASF_XRH_KEY.SelectedIndex, p.cmb_CAR_ASF_XRH_KEY.SelectedIndex)
            Assert.Equal(f.lbl_CAR_ASF_OXHM_OLIKA.Text, p.lbl_CAR_ASF_OXHM_OLIKA.Text)
            Assert.Equal({"1", "2"}, p.lvw_CAR_ASF_KALYPS.Items.Cast(Of ListViewItem).Where(Function(i) i.Checked).Select(Function(i) i.Text.Trim).ToArray)
            Assert.Equal({"2"}, p.lvw_CAR_ASF_EKPTOS.Items.Cast(Of ListViewItem).Where(Function(i) i.Checked).Select(Function(i) i.Text.Trim).ToArray)
            ' The full proposal carries as many breakdown rows as the quote.
            Assert.Equal(f.lvw_CAR_ASF_ANAL.Items.Count, p.lvw_CAR_ASF_ANAL.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub An_open_full_proposal_is_replaced_only_after_the_user_agrees()
        Using db As New TestDb
            ' The full proposal is opened first, from PROTNET's menu, then the quote.
            Call New CALRARIA.CALVOVAN3_CLASS().Show_Form(db.connSERVER, db.connPROTAS, db.MdiParent, 1163, PROTNET.PROTNET_SHELL.Lic_Params(Of CALRARIA.CALVOVAN3_CLASS.LIC_PARAMS)(), True)
            Dim first = db.MdiParent.MdiChildren.OfType(Of CALRARIA.frm_PROTASH_NEW).Single
            Dim f = Quote(db)
            f.txt_CAR_ASF_ARITH_KYKL.MyText = "XYZ999"
            ' No leaves the open proposal in place and untouched, so its plate stays empty.
            Using New OnDialog(Sub(d) OnDialog.Answer(d, DialogResult.No))
                f.cmdFULLPROTASH.Invoke()
            End Using
            Assert.Same(first, db.MdiParent.MdiChildren.OfType(Of CALRARIA.frm_PROTASH_NEW).Single)
            Assert.Equal("", first.txt_CAR_ASF_ARITH_KYKL.MyText)

            ' Yes closes the first proposal and opens a new one with the quote's values, still a
            ' single proposal child.
            Using New OnDialog(Sub(d) OnDialog.Answer(d, DialogResult.Yes))
                f.cmdFULLPROTASH.Invoke()
            End Using
            Dim second = db.MdiParent.MdiChildren.OfType(Of CALRARIA.frm_PROTASH_NEW).Single
            Assert.NotSame(first, second)
            Assert.Equal("XYZ999", second.txt_CAR_ASF_ARITH_KYKL.MyText)
        End Using
    End Sub

    <Fact>
    Public Sub A_quote_without_a_plate_or_horse_power_is_not_saved()
        Using db As New TestDb
            Dim f = Quote(db)
            f.txt_CAR_ASF_ARITH_KYKL.MyText = ""
            ' A missing plate is reported in lblStatus, naming the field, without a dialog.
            f.cmdSAVE.Invoke()
            Assert.Contains("Αριθμός Κυκλοφορίας", f.lblStatus.Text)

            f.txt_CAR_ASF_ARITH_KYKL.MyText = "ABC1234"
            f.txt_CAR_ASF_IPPOI.MyText = "0"
            ' Zero horse power does raise a box, and after OK nothing is written, so PROTMAS stays
            ' empty.
            Using New OnDialog(Sub(d) OnDialog.Answer(d, DialogResult.OK))
                f.cmdSAVE.Invoke()
            End Using
            Assert.Equal(0L, CLng(db.Scalar(db.connPROTAS, "SELECT COUNT(*) FROM PROTMAS")))
        End Using
    End Sub
End Class
