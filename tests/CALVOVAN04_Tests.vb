Imports CALVOVAN04
''' <summary>
''' CALVOVAN04, the boat quick quote, as PROTNET opens it (CALVOVAN04_CLASS.Show_Form), and the
''' quick-quote print that its cmdPRINT opens, on the REP_PYR_* rows a quote left in SERVER.db.
''' </summary>
Public Class CALVOVAN04_Tests

    ''' <summary>
    ''' Returns the last frm_SKAFSYNTOMH_NEW among the MDI children. That is the one Show_Form has
    ''' just opened, so Show_Form must have shown it under db.MdiParent before returning. Last
    ''' throws if there is no such child.
    ''' </summary>
    Private Shared Function Open(ByVal db As TestDb) As frm_SKAFSYNTOMH_NEW
        Call New CALVOVAN04_CLASS().Show_Form(db.connSERVER, db.connPROTAS, db.MdiParent, 1163, PROTNET.PROTNET_SHELL.Lic_Params(Of CALRARIA.CALVOVAN3_CLASS.LIC_PARAMS)(), True)
        Return db.MdiParent.MdiChildren.OfType(Of frm_SKAFSYNTOMH_NEW).Last
    End Function

    ''' <summary>
    ''' Presses the boat screen's print; on the print form sets the cover option and presses Print.
    ''' Gives the preview's text (Nothing when no preview is shown); message boxes are answered and
    ''' their captions added to Messages.
    ''' </summary>
    Private Shared Function Print(ByVal frm As frm_SKAFSYNTOMH_NEW, ByVal Cover As Boolean, ByVal Messages As List(Of String)) As String
        ' Stays Nothing unless the print-form handler reads a visible preview. So a press that
        ' raises no print form, or no preview, gives Nothing.
        Dim body As String = Nothing
        ' Form timers keep ticking while cmdPRINT's dialogs run their own message loops, so these
        ' handlers can answer them on the same thread.
        Dim boxes As New Timer With {.Interval = 100, .Enabled = True}
        AddHandler boxes.Tick, Sub()
                                   ' ToArray copies the open forms first, since closing one inside
                                   ' the loop changes Application.OpenForms.
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
                                       If f.GetType.Name = "MessageBoxForm" Then
                                           Messages.Add(f.Text)
                                           f.Close()
                                       End If
                                   Next
                               End Sub
        Dim dialog As New Timer With {.Interval = 200, .Enabled = True}
        AddHandler dialog.Tick, Sub()
                                    Dim pf As frm_PRINT_PROTASH = Application.OpenForms.OfType(Of frm_PRINT_PROTASH).FirstOrDefault
                                    If pf Is Nothing OrElse Not pf.Visible Then Exit Sub
                                    ' Stopped before pressing Print, so a tick during cmdPrint's
                                    ' own work does not handle the same print form a second time.
                                    dialog.Stop()
                                    ' PyrSyntomh.xml stands beside the program.
                                    CALVOVAN04.PROT_COMMON.My_License_Dir = Path.GetDirectoryName(GetType(CALVOVAN04_CLASS).Assembly.Location) & Path.DirectorySeparatorChar
                                    ' The third test shows that False here leaves out the title
                                    ' line.
                                    pf.chk_EKSOFIL.Checked = Cover
                                    pf.cmdPrint.Invoke()
                                    ' The body is read only when cmdPrint has made the viewer
                                    ' visible.
                                    If pf.C1crviewer.Visible Then body = CType(pf.C1crviewer.Document, C1.C1Preview.ReportPrintDocument).BodyText()
                                    pf.Close() : pf.Close()
                                End Sub
        frm.cmdPRINT.Invoke()
        ' The timers act only while cmdPRINT.Invoke blocks. They are disposed afterwards so they
        ' cannot tick against a later test's forms.
        boxes.Dispose() : dialog.Dispose()
        Return body
    End Function

    ''' <summary>
    ''' Leaves one quote under PROSF_ID 12: a master row with the client's name and totals, one
    ''' cover row, and one row with -1 (True) in PYR_MASB_IS_EKPTOS and 0 in PYR_MASB_IS_EPIVAR.
    ''' </summary>
    Private Shared Sub Quote(ByVal db As TestDb)
        For Each sql As String In {
            "INSERT INTO REP_PYR_PROTMAS (PROSF_ID, PEL_EPON, PEL_ONOM, PYR_MAS_AKSIA_OIK, PYR_MAS_TOTAL_OLIKA) VALUES (12, 'ΠΑΠΑΔΟΠΟΥΛΟΣ', 'ΓΙΩΡΓΟΣ', 45000, 750.35)",
            "INSERT INTO REP_PYR_PROTKAL (PROSF_ID, PYR_MASC_PERIG_BIG, PYR_MASC_KEFAL, PYR_MASC_KATH_ASF) VALUES (12, 'ΟΛΙΚΗ ΑΠΩΛΕΙΑ ΣΚΑΦΟΥΣ', 45000, 462.5)",
            "INSERT INTO REP_PYR_PROTEKPEPI (PROSF_ID, PYR_MASB_ONOM, PYR_MASB_POSOSTO, PYR_MASB_POSO, PYR_MASB_IS_EKPTOS, PYR_MASB_IS_EPIVAR) VALUES (12, 'ΕΚΠΤΩΣΗ ΕΜΠΕΙΡΙΑΣ', 10, 68.06, -1, 0)"}
            db.connSERVER.Execute(sql)
        Next
    End Sub

    <Fact>
    Public Sub The_boat_screen_opens_shows_its_tabs_and_closes_on_exit()
        Using db As New TestDb
            ' A control on an unselected tab page reports Visible False, so each assert follows
            ' its tab's selection.
            Dim frm = Open(db)
            Assert.True(frm.Visible)
            frm.tabMASTER.SelectedTab = frm.tab_PYR_ASF_LOIPA
            Assert.True(frm.frmPELATHS.Visible)
            frm.tabMASTER.SelectedTab = frm.tab_PYR_ASF_EKP_EPI
            Assert.True(frm.lvw_PYR_ASF_EKPTOS.Visible)

            frm.cmdEXIT.Invoke()
            Assert.Empty(db.MdiParent.MdiChildren)
        End Using
    End Sub

    <Fact>
    Public Sub The_quote_is_previewed_with_its_covers_and_discounts()
        Using db As New TestDb
            Quote(db)
            Dim messages As New List(Of String)
            Dim body As String = Print(Open(db), True, messages)

            ' With the rows present, no message box appears; the title comes from Cover being
            ' True.
            Assert.Empty(messages)
            Assert.Contains("ΑΣΦΑΛΙΣΤΙΚΗ ΠΡΟΣΦΟΡΑ", body)
            Assert.Contains("ΠΑΠΑΔΟΠΟΥΛΟΣ ΓΙΩΡΓΟΣ", body)
            Assert.Contains("ΟΛΙΚΗ ΑΠΩΛΕΙΑ ΣΚΑΦΟΥΣ", body)
            Assert.Contains("ΕΚΠΤΩΣΗ ΕΜΠΕΙΡΙΑΣ", body)
            ' Empty lists print no heading.
            Assert.DoesNotContain("ΕΠΙΒΑΡΥΝΣΕΙΣ", body)
            Assert.DoesNotContain("ΒΟΗΘΗΤΙΚΟΙ ΧΩΡΟΙ", body)
        End Using
    End Sub

    <Fact>
    Public Sub Without_the_cover_the_title_is_left_out_and_without_a_quote_nothing_is_shown()
        Using db As New TestDb
            Dim frm = Open(db)
            Dim messages As New List(Of String)
            ' Before Quote the tables are empty. No preview body is read, and exactly one box,
            ' with that caption, is shown.
            Assert.Null(Print(frm, True, messages))
            Assert.Equal({"ΕΚΤΥΠΩΣΗ ΤΙΜΟΛΟΓΙΣΗΣ"}, messages.ToArray)

            ' The same form is pressed again after the rows are inserted, so the print reads the
            ' tables at press time.
            Quote(db)
            Dim body As String = Print(frm, False, messages)
            ' Cover False drops the title, while the cover line still prints.
            Assert.DoesNotContain("ΑΣΦΑΛΙΣΤΙΚΗ ΠΡΟΣΦΟΡΑ", body)
            Assert.Contains("ΟΛΙΚΗ ΑΠΩΛΕΙΑ ΣΚΑΦΟΥΣ", body)
        End Using
    End Sub
End Class
