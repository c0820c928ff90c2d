Imports TALVEFEN

''' <summary>
''' The technical-insurance quick quote as PROTNET opens it (TALVEFEN_CLASS.Show_Form →
''' frm_PYRSYNTOMH_NEW, an MDI child), on databases made from db/, and the engine that prices it
''' (PYR_CALC_ASFAL.Calculate_Asfalistra). The works: contract value 300,000, twelve months.
''' </summary>
Public Class TALVEFEN_Tests

    Private Function Quote(ByVal db As TestDb, Optional ByVal ASFYSAE As Short = 1163) As frm_PYRSYNTOMH_NEW
        ' Only the insurer varies, with 1163 by default.
        Call New TALVEFEN_CLASS().Show_Form(db.connSERVER, db.connPROTAS, db.MdiParent, ASFYSAE, PROTNET.PROTNET_SHELL.Lic_Params(Of CALRARIA.CALVOVAN3_CLASS.LIC_PARAMS)(), 0, True)
        Dim f = db.MdiParent.MdiChildren.OfType(Of frm_PYRSYNTOMH_NEW).Single
        ' The contract value is set after the form opens, so programmes chosen later derive their
        ' capitals from 300,000.
        f.txt_PYR_ASF_COMM_VALUE.MyValue = 300000
        Return f
    End Function

    ''' <summary>Chooses programme Paketo (the combo's item Paketo), which fills and ticks its covers.</summary>
    Private Sub Programme(ByVal f As frm_PYRSYNTOMH_NEW, ByVal Paketo As Integer)
        ' Setting the index runs the combo's change handler, which fills and ticks the programme's
        ' covers.
        f.cmb_PYR_ASF_PAKETO.SelectedIndex = Paketo
    End Sub

    Private Function Checked(ByVal list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem).Where(Function(i) i.Checked).Select(Function(i) i.Text.Trim).ToArray
    End Function

    Private Function Row(ByVal list As ListView, ByVal Code As String) As ListViewItem
        ' Single throws if the code is absent or repeated.
        Return list.Items.Cast(Of ListViewItem).Single(Function(i) i.Text.Trim = Code)
    End Function

    Private Function Net(ByVal f As frm_PYRSYNTOMH_NEW) As Decimal
        ' Empty when pricing is refused, as the group test shows, so CDec would throw there.
        Return CDec(f.lbl_PYR_ASF_OXHM_KATHARA.Text)
    End Function

    <Fact>
    Public Sub The_programme_fills_its_covers_and_pricing_shows_them_and_the_totals()
        Using db As New TestDb
            Dim f = Quote(db)
            ' The per-value field is set before the programme to show that the programme leaves it
            ' alone.
            f.txt_PYR_ASF_PER_COMM_VALUE.MyValue = 1000
            Programme(f, 2)
            Assert.Equal({"1", "2", "3", "5"}, Checked(f.lvw_PYR_ASF_KALYPS))
            ' 20 % of the 300,000 contract value is 60,000.
            Assert.Equal("60,000", Row(f.lvw_PYR_ASF_KALYPS, "3").SubItems(4).Text.Trim)
            ' Cover 3's 20 % scales its capital, not the value the user typed.
            Assert.Equal(1000D, f.txt_PYR_ASF_PER_COMM_VALUE.MyValue)

            f.cmdC1Ypol.Invoke()

            ' 420 less the programme's 5 %, 240, 120 and 30; the agent's fee is 25 %, the taxes
            ' 15 % or 20 % of net and fee, the stamp duty 2.4 % on the last cover.
            Assert.Equal(789D, Net(f))
            ' 789 net plus the 25 % fee of 197.25, then taxes of 74.81 (15 % of 498.75), 60 (20 %
            ' of 300), 22.50 (15 % of 150) and 5.63 (15 % of 37.50), then the 0.90 stamp (2.4 % of
            ' 37.50), gives 1150.09.
            Assert.Equal(1150.09D, CDec(f.lbl_PYR_ASF_OXHM_OLIKA.Text))
            Dim rows = f.lvw_PYR_ASF_ANAL.Items.Cast(Of ListViewItem).ToArray
            ' Cover 1's 420 less its programme 5 % gives 399.
            Assert.Equal({"399.00", "240.00", "120.00", "30.00"}, rows.Where(Function(r) r.Text <> "").Select(Function(r) r.SubItems(6).Text.Trim).ToArray)
            Assert.Equal("3,000.00", rows(0).SubItems(3).Text.Trim)
            ' The ΟΛΙΚΑ row's column 6 matches the total label.
            Assert.Equal(1150.09D, CDec(rows.Single(Function(r) r.SubItems(5).Text = "ΟΛΙΚΑ:").SubItems(6).Text))
        End Using
    End Sub

    <Fact>
    Public Sub Discounts_surcharges_and_the_supplementary_covers_change_the_price()
        Using db As New TestDb
            Dim f = Quote(db)
            Programme(f, 2)
            ' The form's discount and surcharge lists are disabled for the user; the code ticks them.
            Row(f.lvw_PYR_ASF_EKPTOS, "11").Checked = True
            ' The 10 % adds to cover 1's 5 %: 420 × 0.85 = 357. With 216, 108 and the unchanged
            ' 30, the net is 711.
            f.cmdC1Ypol.Invoke()
            ' 10 % off the covers it applies to (1, 2, 3), not the debris removal.
            Assert.Equal(711D, Net(f))

            ' Demolition works tick the 10 % surcharge, which covers 1 and 3 take.
            f.chklst_BRIVELIA_ADDKALYPS.SetItemChecked(1, True)
            ' Ticking item 1 of the supplementary list ticks surcharge 2 by code.
            Assert.Equal({"2"}, Checked(f.lvw_PYR_ASF_EPIVAR))
            f.cmdC1Ypol.Invoke()
            ' Percentages add per cover. Cover 1 becomes 420 × (1 − 0.15 + 0.10) = 399 and cover 3
            ' becomes 120 × (1 − 0.10 + 0.10) = 120, so 399 + 216 + 120 + 30 = 765.
            Assert.Equal(765D, Net(f))
        End Using
    End Sub

    <Fact>
    Public Sub Two_discounts_or_two_surcharges_of_one_group_are_not_priced()
        Using db As New TestDb
            ' Discount 12 joins discount 11's group; surcharges 1 and 2 share a group of their own.
            db.connSERVER.Execute("UPDATE EKPTOS_EPIVAR SET EKP_EPI_OMAD = 1 WHERE EKP_EPI_KLAD_KEY = 18 AND EKP_EPI_KEY = 12")
            db.connSERVER.Execute("UPDATE EKPTOS_EPIVAR SET EKP_EPI_OMAD = 2 WHERE EKP_EPI_KLAD_KEY = 18 AND EKP_EPI_KEY IN (1, 2)")
            Dim f = Quote(db)
            Programme(f, 2)
            Dim shown As New List(Of String)
            Using New OnDialog(Sub(d)
                                   ' The box's title is recorded, so the last assert checks which
                                   ' refusals were shown and in what order.
                                   shown.Add(d.Text)
                                   OnDialog.Answer(d, DialogResult.OK)
                               End Sub)
                Row(f.lvw_PYR_ASF_EKPTOS, "11").Checked = True
                Row(f.lvw_PYR_ASF_EKPTOS, "12").Checked = True
                f.cmdC1Ypol.Invoke()
                ' A refused pricing leaves the net label empty instead of a figure.
                Assert.Equal("", f.lbl_PYR_ASF_OXHM_KATHARA.Text)
                ' Discount 12 is unticked, so the next refusal comes from the surcharges alone.
                Row(f.lvw_PYR_ASF_EKPTOS, "12").Checked = False
                Row(f.lvw_PYR_ASF_EPIVAR, "1").Checked = True
                Row(f.lvw_PYR_ASF_EPIVAR, "2").Checked = True
                f.cmdC1Ypol.Invoke()
                Assert.Equal("", f.lbl_PYR_ASF_OXHM_KATHARA.Text)
            End Using
            ' Exactly two boxes appear, one for each refused pricing.
            Assert.Equal({"ΟΜΟΕΙΔΕΙΣ ΕΚΠΤΩΣΕΙΣ", "ΟΜΟΕΙΔΕΙΣ ΕΠΙΒΑΡΥΝΣΕΙΣ"}, shown.ToArray)
        End Using
    End Sub

    <Fact>
    Public Sub A_cover_ticked_by_hand_gets_its_capital_which_the_capital_command_changes()
        Using db As New TestDb
            Dim f = Quote(db)
            Programme(f, 1)
            ' The cover list's tab is shown and the list focused, as when the user ticks it by
            ' hand.
            f.tabMASTER.SelectedTab = f.tab_PYR_ASF_BAS
            f.lvw_PYR_ASF_KALYPS.Focus()
            Row(f.lvw_PYR_ASF_KALYPS, "6").Checked = True
            ' A hand-ticked cover takes the whole 300,000 contract value as its capital.
            Assert.Equal("300,000", Row(f.lvw_PYR_ASF_KALYPS, "6").SubItems(4).Text.Trim)

            ' The contract value typed fills the capital field that the command gives the cover.
            f.txt_PYR_ASF_COMM_VALUE.Focus()
            ' The contract field is focused first so the typed value is handled as user input.
            f.txt_PYR_ASF_COMM_VALUE.MyValue = 100000
            f.lvw_PYR_ASF_KALYPS.Focus()
            Row(f.lvw_PYR_ASF_KALYPS, "6").Selected = True
            ' cmdC1AsfKef gives the selected cover the capital now shown, 100,000.
            f.cmdC1AsfKef.Invoke()
            Assert.Equal("100,000", Row(f.lvw_PYR_ASF_KALYPS, "6").SubItems(4).Text.Trim)

            ' Programme 1 applies no 5 % to covers 1 and 3. Cover 6 at 100,000 gives 100 × 2.5 =
            ' 250, less 5 %, which is 237.5.
            f.cmdC1Ypol.Invoke()
            ' Covers 1 and 3 of programme 1, and the plant: 100 units at 2.5 less its own 5 %.
            Assert.Equal(420D + 120D + 237.5D, Net(f))
        End Using
    End Sub

    <Fact>
    Public Sub Printing_writes_the_quote_to_the_print_tables_and_previews_it()
        Using db As New TestDb
            Dim f = Quote(db)
            Programme(f, 2)
            Dim preview As String = ""
            Using New OnDialog(Sub(d)
                                   ' DirectCast throws if any other dialog opens first.
                                   Dim p = DirectCast(d, frm_PRINT_PROTASH_BRIVELIA_NEW)
                                   ' protmasBriveliaTEXN.xml stands beside the program.
                                   PROT_COMMON.My_License_Dir = Path.GetDirectoryName(GetType(TALVEFEN_CLASS).Assembly.Location) & Path.DirectorySeparatorChar
                                   ' cmdPrint fills the REP_PYR_ tables and builds the preview
                                   ' document.
                                   p.cmdPrint.Invoke()
                                   preview = DirectCast(p.C1crviewer.Document, C1.C1Preview.ReportPrintDocument).BodyText()
                                   ' The window is closed twice, as the tested flow expects.
                                   p.Close() : p.Close()
                               End Sub)
                f.cmdPRINT.Invoke()
            End Using

            ' The printed total and the sum of cover nets equal the pricing test's 1150.09 and
            ' 789.
            Assert.Equal(1150.09D, CDec(db.Scalar(db.connSERVER, "SELECT PYR_MAS_TOTAL_OLIKA FROM REP_PYR_PROTMAS")))
            Assert.Equal(789D, CDec(db.Scalar(db.connSERVER, "SELECT SUM(PYR_MASC_KATH_ASF) FROM REP_PYR_PROTKAL")))
            ' The print writes two REP_PYR_PROTKAL_NOT rows.
            Assert.Equal(2L, CLng(db.Scalar(db.connSERVER, "SELECT COUNT(*) FROM REP_PYR_PROTKAL_NOT")))
            Assert.Contains("Δαπάνες απομάκρυνσης συντριμμιών", preview)
            Assert.Contains("ΕΞΑΙΡΟΥΜΕΝΕΣ ΚΑΛΥΨΕΙΣ", preview)
        End Using
    End Sub

    <Fact>
    Public Sub F4_picks_a_client_by_name_who_is_copied_into_the_insured_and_saved()
        Using db As New TestDb
            Dim f = Quote(db)
            Dim first As Object = Nothing
            Using New OnDialog(Sub(d)
                                   Dim t = DirectCast(d, frm_TPELCIF)
                                   ' The name key finds the client typed in any case.
                                   t.txt_PEL_EPON.Focus()
                                   ' The search is typed in lower case while the stored name is
                                   ' upper case.
                                   t.txt_PEL_EPON.MyText = "γεωργιου"
                                   t.cmdSearch.Invoke()
                                   ' The client code of the row current after the search is kept
                                   ' to compare with what the quote receives.
                                   first = t.C1TraceGrid.Item(t.C1TraceGrid.Row, "PEL_CIF")
                                   t.cmdSelect.Invoke()
                               End Sub)
                f.tabMASTER.SelectedTab = f.tab_PYR_ASF_LOIPA
                ' The code field gets focus before F4 reaches it, as with a real key press.
                f.txt_PEL_CIF.Focus()
                ' F4 in the client code field, as the key reaches the field.
                GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.txt_PEL_CIF, {New KeyEventArgs(Keys.F4)})
            End Using
            ' Focus leaves the name field before its text is read.
            f.txt_PEL_EPON.Focus()
            Assert.Equal(2, CInt(first))
            Assert.Equal("ΓΕΩΡΓΙΟΥ", f.txt_PEL_EPON.MyText)

            ' Ticking the box copies the client's name into the insured fields.
            f.chk_ASF_IDIOS.Checked = True
            Assert.Equal("ΓΕΩΡΓΙΟΥ", f.txt_ASF_EPON.MyText)

            f.txt_PEL_THLEF.MyText = "2310999999"
            Using New OnDialog(Sub(d) OnDialog.Answer(d, DialogResult.Yes))
                ' Yes confirms the client save.
                f.cmdSAVEPEL.PerformClick()
            End Using
            ' Only the phone changes, and PEL_MOBILE, which the form does not show, keeps its
            ' stored value.
            Assert.Equal("2310999999", db.Scalar(db.connPROTAS, "SELECT PEL_THLEF FROM PELCIF WHERE PEL_CIF = 2"))
            ' What the form does not show stays as it was.
            Assert.Equal("6907654321", db.Scalar(db.connPROTAS, "SELECT PEL_MOBILE FROM PELCIF WHERE PEL_CIF = 2"))
        End Using
    End Sub

    '---- the engine ----

    Private Function Price(ByVal db As TestDb, ByVal Kalypseis As Short(), ByVal Kefalaia As Long(), ByRef Mhnyma As String, _
                           Optional ByVal Diarkeia As Short = 12, Optional ByVal Hm_Lhks As String = "20280101", _
                           Optional ByVal Ekpt As Short() = Nothing, Optional ByVal Epiv As Short() = Nothing) As Decimal()
        ' The engine's lookups through DECODE_EKDOSH read from the module's connection, so it must
        ' point at this test's database first.
        TALVEFEN_MODULE.connSERVER = db.connSERVER
        Dim n = Kalypseis.Length - 1
        ' Each discount code becomes a record with the percentage and amount read from
        ' EKPTOS_EPIVAR for class 18. No codes gives Nothing, not an empty array.
        Dim Ekptoseis As DECODE_EKDOSH.Ekpt_Rec() = If(Ekpt Is Nothing, Nothing, Ekpt.Select(Function(c) New DECODE_EKDOSH.Ekpt_Rec With {.Ekpt_Code = c, .Ekpt_Pososto = CStr(Scalar(db, "EKP_EPI_POSOSTO", c)), .Ekpt_Poso = CStr(Scalar(db, "EKP_EPI_POSO", c)), .Ekpt_Hm_Lhks = "00000000"}).ToArray)
        Dim Epivarynseis As DECODE_EKDOSH.Epiv_Rec() = If(Epiv Is Nothing, Nothing, Epiv.Select(Function(c) New DECODE_EKDOSH.Epiv_Rec With {.Epiv_Code = c, .Epiv_Pososto = CStr(Scalar(db, "EKP_EPI_POSOSTO", c)), .Epiv_Poso = CStr(Scalar(db, "EKP_EPI_POSO", c)), .Epiv_Hm_Lhks = "00000000"}).ToArray)
        ' Dikeo, Fke and Zero are sized one slot per cover. The other arrays start as Nothing, for
        ' the engine to fill.
        Dim Dikeo(n), Fke(n), Zero(n), Kath(), Apal(), Asf(), Ek(), Ep(), Dik() As Decimal
        Dim Mhnas(), Etos() As Short
        Dim T_KATH, T_DIKEO, DEKA, DPENTE, EIKOSI, XARTO, OLIKA, TA, TE, TP, M As Decimal
        For i = 0 To n
            Dim d As Decimal, fk As Decimal
            ' Each cover's Fke is taken from the looked-up details, while Dikeo is fixed at 25,
            ' which gives the 25 % fee the tests expect.
            DECODE_EKDOSH.Find_PyrKalypsh_Details(18, Kalypseis(i), KAL_DIKEO:=d, KAL_FKE:=fk)
            Dikeo(i) = 25 : Fke(i) = fk
        Next
        ' Start 20270101 is fixed. The end date, duration, covers, capitals and codes come from
        ' the caller. On False the result is Nothing and Mhnyma holds the reason.
        If Not PYR_CALC_ASFAL.Calculate_Asfalistra(18, "ΤΕΧΝΙΚΩΝ ΑΣΦΑΛΙΣΕΩΝ", Kalypseis, 0, Dikeo, Fke, "20270101", Hm_Lhks, Diarkeia, 0, 0, 0, Kefalaia, 1163, Ekptoseis, Epivarynseis, Hm_Lhks, _
                                                   Zero, Zero, Zero, Zero, Kath, Apal, Asf, Ek, Ep, T_KATH, T_DIKEO, DEKA, DPENTE, EIKOSI, XARTO, OLIKA, _
                                                   DECODE_EKDOSH.AUT_ASFAL_MODE.ANALAM_ANANEWSH_MODE, False, 0, "", "", Mhnas, Etos, Nothing, Dik, 0, Nothing, TA, TE, TP, M, 0, 0, Mhnyma, False) Then Return Nothing
        ' Six totals, in this order: T_KATH, T_DIKEO, DPENTE, EIKOSI, XARTO, OLIKA.
        Return {T_KATH, T_DIKEO, DPENTE, EIKOSI, XARTO, OLIKA}
    End Function

    Private Function Scalar(ByVal db As TestDb, ByVal Column As String, ByVal Code As Short) As Object
        ' Reads one column of the class 18 row for a code.
        Return db.Scalar(db.connSERVER, "SELECT " & Column & " FROM EKPTOS_EPIVAR WHERE EKP_EPI_KLAD_KEY = 18 AND EKP_EPI_KEY = " & Code)
    End Function

    <Fact>
    Public Sub The_engine_adds_the_fee_and_each_tax_at_its_rate()
        Using db As New TestDb
            Dim m As String = ""
            ' Works 420 (tax 15 %), earthquake 240 (tax 20 %); the fee is 25 % of the net.
            Assert.Equal({660D, 165D, 78.75D, 60D, 0D, 963.75D}, Price(db, {1S, 2S}, {300000L, 300000L}, m))
        End Using
    End Sub

    <Fact>
    Public Sub Discounts_and_surcharges_apply_to_the_covers_they_are_linked_to()
        Using db As New TestDb
            Dim m As String = ""
            ' 10 % off both covers; the amount of 50 once, off the first.
            Assert.Equal(594D, Price(db, {1S, 2S}, {300000L, 300000L}, m, Ekpt:={11S})(0))
            Assert.Equal(610D, Price(db, {1S, 2S}, {300000L, 300000L}, m, Ekpt:={12S})(0))
            ' Demolition (10 %) is linked to the works, not to the earthquake.
            Assert.Equal(702D, Price(db, {1S, 2S}, {300000L, 300000L}, m, Epiv:={2S})(0))
        End Using
    End Sub

    <Fact>
    Public Sub The_premium_follows_the_duration()
        Using db As New TestDb
            Dim m As String = ""
            ' Six of twelve months: 420 × 6 / 12 = 210.
            Assert.Equal(210D, Price(db, {1S}, {300000L}, m, Diarkeia:=6)(0))
            ' No duration: the months between the dates, 1/1 to 1/4.
            Assert.Equal(105D, Price(db, {1S}, {300000L}, m, Diarkeia:=0, Hm_Lhks:="20270401")(0))
        End Using
    End Sub

    <Fact>
    Public Sub An_endorsement_that_leaves_the_capital_as_it_was_gets_its_reinsurer_share_from_the_master()
        Using db As New TestDb
            TALVEFEN_MODULE.connSERVER = db.connSERVER
            ' The two tables exist only for this test. One master row of class 18, number 100,
            ' holds this reinsurer's 40 % in PYR_MASK_KEF_PERC.
            db.connSERVER.Execute("CREATE TABLE PYREKDOSH (PYR_MAS_KLAD INTEGER, PYR_MAS_NUMBER INTEGER, PYR_MAS_PR_PRAXI INTEGER, PYR_MAS_FREE_FLAG INTEGER, PYR_MAS_HM_ENARKS TEXT, PYR_MAS_HM_LHKS TEXT, PYR_MAS_PRP_AITYSAE INTEGER)")
            db.connSERVER.Execute("INSERT INTO PYREKDOSH VALUES (18, 100, 1, 0, '20270101', '20280101', 0)")
            Dim Money = {"KEF_PERC", "ANTASF_TOTAL_PERC", "ANTASF_KEFAL", "ANTASF_TOTAL_MAST_PERC", "ANTASF_MAST_KEFAL", "SYMBAS_KEFAL", "SYMBAS_MAST_KEFAL", "ANTASF_PERC", "ANTASF_ASFAL", "IDIA_LOADING_ASFAL", "SYMBAS_ASFAL"}
            db.connSERVER.Execute("CREATE TABLE PYREKDOSHK (" & String.Join(", ", {"KLAD", "NUMBER", "PR_PRAXI", "DIEYTH", "SYS_OMAD", "KAT_SYMBAS", "SYMBAS_EIDOS", "BROKER_CIF", "ANTASF_CIF", "ANTASF_EIDOS", "USERID"}.Select(Function(c) "PYR_MASK_" & c & " INTEGER")) & ", " & _
                                  String.Join(", ", Money.Select(Function(c) "PYR_MASK_" & c & " NUMERIC DEFAULT 0")) & ", PYR_MASK_ADD_KEFAL TEXT)")
            db.connSERVER.Execute("INSERT INTO PYREKDOSHK (PYR_MASK_KLAD, PYR_MASK_NUMBER, PYR_MASK_PR_PRAXI, PYR_MASK_DIEYTH, PYR_MASK_SYS_OMAD, PYR_MASK_KAT_SYMBAS, PYR_MASK_SYMBAS_EIDOS, PYR_MASK_BROKER_CIF, PYR_MASK_ANTASF_CIF, PYR_MASK_ANTASF_EIDOS, PYR_MASK_KEF_PERC) VALUES (18, 100, 1, 1, 1, 1, 1, 0, 7, 1, 40)")
            ' Endorsement 1 changes no capital (its totals are 0); the master holds 30,000 of 100,000
            ' in the quota share, of which this reinsurer takes 40 %.
            DECODE_EKDOSH.CalculatePosostaAntasfalistwn("PYREKDOSHK", 18, 100, 0, 1, 1, 1, 1, 1, 0, 7, 0, 0D, 0D, 0D, 0D, 0D, 0D, 0D, 0D, 0D, _
                                                        100000D, 30000D, 0D, 0D, 0D, 0D, 0D, 0D, 0D, 1, 500D, 1163, 0D, 365, 365, 0)
            ' Saved reads one column of the single PYREKDOSHK row.
            Dim Saved = Function(c As String) CDec(db.Scalar(db.connSERVER, "SELECT PYR_MASK_" & c & " FROM PYREKDOSHK"))
            ' 30,000 of 100,000 is 30 %, and 40 % of that is 12 %.
            Assert.Equal(12D, Saved("ANTASF_TOTAL_PERC"))
            ' 40 % of 30,000 is 12,000.
            Assert.Equal(12000D, Saved("ANTASF_MAST_KEFAL"))
            ' 12 % of the 500 passed to the call is 60.
            Assert.Equal(60D, Saved("ANTASF_ASFAL"))
        End Using
    End Sub

    <Fact>
    Public Sub Rounding_up_takes_an_exact_half_up_whatever_zeros_follow_it()
        ' Parsing keeps the decimal's scale, so the value carries the trailing zeros that
        ' My_Rounding must ignore.
        Dim n As Decimal = Decimal.Parse("12.345000", Globalization.CultureInfo.InvariantCulture)
        ' With rounding up, 12.345 goes to 12.35.
        Assert.Equal(12.35D, NUMERIC_FUNCTIONS.My_Rounding(n, 2, True))
    End Sub

    <Fact>
    Public Sub Input_that_cant_be_priced_gives_False_and_the_reason()
        Using db As New TestDb
            Dim m As String = ""
            ' Each call differs from a valid one in one input, and each message starts with its
            ' own number. The inputs are cover 3 at 400,000, code 99, zero capital, and an end
            ' date before the 20270101 start.
            Assert.Null(Price(db, {3S}, {400000L}, m))
            Assert.StartsWith("116 ", m)
            Assert.Null(Price(db, {99S}, {300000L}, m))
            Assert.StartsWith("18 ", m)
            Assert.Null(Price(db, {1S}, {0L}, m))
            Assert.StartsWith("102 ", m)
            Assert.Null(Price(db, {1S}, {300000L}, m, Hm_Lhks:="20261231"))
            Assert.StartsWith("5 ", m)
        End Using
    End Sub
End Class

''' <summary>Acts once on each modal window (or message box) that opens while it lives.</summary>
Friend Class OnDialog
    Implements IDisposable
    Private ReadOnly Act As Action(Of Form)
    ''' <summary>
    ''' HashSet.Add returns False for a form already handled, so each window gets Act only once.
    ''' </summary>
    Private ReadOnly Seen As New HashSet(Of Form)
    ''' <summary>
    ''' A WinForms timer ticks through the message loop, and ShowDialog runs its own loop, so the
    ''' tick fires while a modal window blocks the test.
    ''' </summary>
    Private WithEvents Tmr As New Timer With {.Interval = 200, .Enabled = True}

    Public Sub New(ByVal act As Action(Of Form))
        Me.Act = act
    End Sub

    Private Sub Tmr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Tmr.Tick
        ' A snapshot is taken because Act may close forms and change OpenForms during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
            ' Forms named MessageBoxForm are handled even though they are not Modal, and only once
            ' they are visible.
            If (f.Modal OrElse f.GetType.Name = "MessageBoxForm") AndAlso f.Visible AndAlso Seen.Add(f) Then Act(f)
        Next
    End Sub

    ''' <summary>Presses the box's button that gives Result, else its only button.</summary>
    Public Shared Sub Answer(ByVal box As Form, ByVal Result As DialogResult)
        Dim buttons = box.Controls.OfType(Of Button).ToArray
        ' A button matches by its DialogResult, or by its text without the mnemonic "&": "&Yes"
        ' matches Yes.
        Dim b = buttons.FirstOrDefault(Function(x) x.DialogResult = Result OrElse x.Text.Replace("&", "") = Result.ToString)
        If b Is Nothing AndAlso buttons.Length = 1 Then b = buttons(0)
        ' A box with no matching button and more than one button is closed instead.
        If b IsNot Nothing Then b.PerformClick() Else box.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Once the timer is disposed, windows that open later get no answer.
        Tmr.Dispose()
    End Sub
End Class
