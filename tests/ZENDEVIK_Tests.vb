Imports ZENDEVIK
''' <summary>
''' ZENDEVIK, the client file, as PROTNET opens it (ZENDEVIK_CLASS.Show_Form), on the clients
''' 1, 2 (vehicles) and 5 and the occupations of db/. A dialog the form opens is driven from a timer.
''' </summary>
Public Class ZENDEVIK_Tests

    ''' <summary>
    ''' Passing True here, unlike the False and string that Pick_ForCaller_HandsBackTheCode passes,
    ''' lets Show_Form return with the form left open as an MDI child. Last takes the newest
    ''' frm_PELCIF_NEW on the parent, which is the one just opened. The 1163 matches TestDb's
    ''' default, which names the PROTAS database file.
    ''' </summary>
    Private Shared Function Open(ByVal db As TestDb) As frm_PELCIF_NEW
        Call New ZENDEVIK_CLASS().Show_Form(db.connSERVER, db.connPROTAS, db.MdiParent, 1163, True)
        Return db.MdiParent.MdiChildren.OfType(Of frm_PELCIF_NEW).Last
    End Function

    ''' <summary>When a dialog T is up, runs act on it (once).</summary>
    Private Shared Sub OnDialog(Of T As Form)(ByVal act As Action(Of T))
        ' This is a WinForms timer, so its ticks run on the UI thread and keep arriving inside the
        ' modal dialog's own message loop. It must be started before the call that shows the
        ' dialog, because that call does not return until the dialog closes.
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms
                                    ' The Visible and Modal checks skip forms of type T that are
                                    ' not up as a dialog yet, or are open without being modal.
                                    If TypeOf f Is T AndAlso f.Visible AndAlso f.Modal Then
                                        ' The timer stops before act runs because act pumps
                                        ' messages through searches and clicks. A later tick would
                                        ' otherwise find the same dialog and run act a second
                                        ' time.
                                        tm.Stop()
                                        act(CType(f, T))
                                        Exit Sub
                                    End If
                                Next
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>Answers every message box with OK until the returned timer is stopped.</summary>
    Private Shared Function AnswerMessages() As Timer
        ' Unlike OnDialog, this timer never stops itself. The caller must Stop it once the steps
        ' that raise messages are done.
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                ' ToArray takes a copy first, because closing a form removes it
                                ' from Application.OpenForms and enumerating the live collection
                                ' would then fail.
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
                                    If f.GetType.Name = "MessageBoxForm" Then f.Close()
                                Next
                            End Sub
        tm.Start()
        Return tm
    End Function

    ''' <summary>F4 in a field, as the key does it: the field raises F4Pressed.</summary>
    Private Shared Sub PressF4(ByVal txt As Control)
        ' Invoke on the MethodInfo from Control dispatches virtually, so the field's own OnKeyDown
        ' override runs and raises its events as a real key press would, with no focus or message
        ' queue needed. The handler opens a modal dialog, so this call blocks until an OnDialog
        ' action closes it.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(txt, {New KeyEventArgs(Keys.F4)})
    End Sub

    <Fact>
    Public Sub Browse_FirstPreviousNextLast()
        Using db As New TestDb
            Dim frm = Open(db)
            Assert.Equal("1", frm.txt_PEL_CIF.MyText)
            ' The codes in db/ are 1, 2 and 5, so Next from 1 lands on 2.
            frm.cmdNext.Invoke()
            Assert.Equal("ΓΕΩΡΓΙΟΥ", frm.txt_PEL_EPON.MyText)
            frm.cmdLast.Invoke()
            Assert.Equal("5", frm.txt_PEL_CIF.MyText)
            ' Next on the last client stays on 5 rather than wrapping to the first.
            frm.cmdNext.Invoke()
            Assert.Equal("5", frm.txt_PEL_CIF.MyText)
            ' Previous from 5 skips the missing codes 3 and 4 and lands on 2.
            frm.cmdPrevious.Invoke()
            Assert.Equal("2", frm.txt_PEL_CIF.MyText)
            frm.cmdFirst.Invoke()
            Assert.Equal("ΠΑΠΑΔΟΠΟΥΛΟΣ", frm.txt_PEL_EPON.MyText)
            ' Rows.Count includes the header row. Client 1 has two vehicles in PELCIFB (see
            ' Save_OfAVehicleWithoutAColour_WritesNothing), so the count is 2 + 1 = 3.
            Assert.Equal(3, frm.C1OximGrid.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Display_ByCode_And_LookUp_ByTaxNumberAndPlate()
        Using db As New TestDb
            Dim frm = Open(db)
            frm.txt_PEL_CIF.MyText = "5"
            frm.cmdDisplay.Invoke()
            Assert.Equal("ΝΙΚΟΛΑΟΥ", frm.txt_PEL_EPON.MyText)
            ' Client 5 has one vehicle plus the header row, so the count is 2.
            Assert.Equal(2, frm.C1OximGrid.Rows.Count)
            Dim byTaxNumber As Object = Nothing
            ' The handler is queued before PressF4 because F4 opens frm_TPELCIF modally and
            ' PressF4 does not return until the dialog closes.
            OnDialog(Of frm_TPELCIF)(Sub(dlg)
                                         dlg.txt_PEL_AFM.MyText = "090000045"
                                         ' Each search is preceded by making its field the active
                                         ' control, as if the user had typed in it.
                                         dlg.ActiveControl = dlg.txt_PEL_AFM
                                         dlg.cmdSearch.Invoke()
                                         ' The value is carried out to the test rather than
                                         ' asserted here. A failing Assert inside a timer tick
                                         ' would throw into the message loop instead of failing
                                         ' the test.
                                         byTaxNumber = dlg.C1TraceGrid(1, "PEL_CIF")
                                         ' The plate is typed in lower case with a space, while
                                         ' the export writes it as ΝΒΡ4321. The search must still
                                         ' find client 2's vehicle.
                                         dlg.txt_PEL_ARITH_KYKL.MyText = "νβρ 4321"
                                         dlg.ActiveControl = dlg.txt_PEL_ARITH_KYKL
                                         dlg.cmdSearch.Invoke()
                                         ' Select closes the dialog and hands the chosen code back
                                         ' to the form, which then displays client 2.
                                         dlg.cmdSelect.Invoke()
                                     End Sub)
            PressF4(frm.txt_PEL_CIF)
            Assert.Equal(1L, CLng(byTaxNumber))
            Assert.Equal("2", frm.txt_PEL_CIF.MyText)
            Assert.Equal("ΓΕΩΡΓΙΟΥ", frm.txt_PEL_EPON.MyText)
        End Using
    End Sub

    <Fact>
    Public Sub Insert_WithVehicle_Then_Modify()
        Using db As New TestDb
            Dim frm = Open(db)
            frm.cmdInsert.Invoke()
            frm.txt_PEL_CIF.MyText = "10"
            frm.txt_PEL_EPON.MyText = "Σμίθ"
            frm.txt_PEL_ONOM.MyText = "Τζων"
            frm.txt_PEL_AFM.MyText = "123456783"
            ' Occupation 3 is what fills lbl_EPAGE_PERIGR, checked after the save.
            frm.txt_PEL_CODEPAG.MyText = "3"
            frm.cmdTBLInsert.PerformClick()
            ' The insert opens the plate cell's editor: type the plate there, then the other cells.
            frm.C1OximGrid.Editor.Text = "ABC123"
            ' EndEdit commits the typed plate before the cells are set directly, so the plate is
            ' not lost when the next cell is written.
            frm.C1OximGrid.EndEdit()
            frm.C1OximGrid(1, 2) = 1300
            frm.C1OximGrid(1, 5) = "SEAT"
            ' PELCIFB stores only the number before the dot, so "003.ΚΟΚΚΙΝΟ" becomes PEL_XROMA 3.
            frm.C1OximGrid(1, 7) = "003.ΚΟΚΚΙΝΟ"
            frm.cmdSave.Invoke()
            ' PEL_KEYON joins surname and name, upper-cased without accents: "Σμίθ" and "Τζων"
            ' become "ΣΜΙΘΤΖΩΝ".
            Assert.Equal("ΣΜΙΘΤΖΩΝ", db.Scalar(db.connPROTAS, "SELECT PEL_KEYON FROM PELCIF WHERE PEL_CIF = 10"))
            Assert.Equal(3L, CLng(db.Scalar(db.connPROTAS, "SELECT PEL_XROMA FROM PELCIFB WHERE PEL_CIF = 10 AND PEL_ARITH_KYKL = 'ABC123'")))
            Assert.Equal("ΕΛΕΥΘΕΡΟΣ ΕΠΑΓΓΕΛΜΑΤΙΑΣ", frm.lbl_EPAGE_PERIGR.Text)

            frm.cmdModify.Invoke()
            frm.txt_PEL_THLEF.MyText = "2100000000"
            frm.cmdSave.Invoke()
            Assert.Equal("2100000000", db.Scalar(db.connPROTAS, "SELECT PEL_THLEF FROM PELCIF WHERE PEL_CIF = 10"))
            ' A modify and save must rewrite the single vehicle row, not add a second one.
            Assert.Equal(1L, CLng(db.Scalar(db.connPROTAS, "SELECT COUNT(*) FROM PELCIFB WHERE PEL_CIF = 10")))
        End Using
    End Sub

    <Fact>
    Public Sub Save_OfAVehicleWithoutAColour_WritesNothing()
        Using db As New TestDb
            ' red (3) is no longer offered, so client 1's second car shows no colour code
            db.connSERVER.Execute("UPDATE XROMA SET ADRAN = 1 WHERE CODE = 3")
            Dim frm = Open(db)
            frm.cmdModify.Invoke()
            frm.txt_PEL_THLEF.MyText = "2100000000"
            frm.cmdSave.Invoke()
            ' The save is refused with a status message instead of writing. The next two checks
            ' show that neither the phone nor either vehicle row changed.
            Assert.StartsWith("Δώστε αριθμητικές", frm.lblStatus.Text)
            Assert.NotEqual("2100000000", db.Scalar(db.connPROTAS, "SELECT PEL_THLEF FROM PELCIF WHERE PEL_CIF = 1"))
            Assert.Equal(2L, CLng(db.Scalar(db.connPROTAS, "SELECT COUNT(*) FROM PELCIFB WHERE PEL_CIF = 1")))
        End Using
    End Sub

    <Fact>
    Public Sub Save_ChecksTheTaxNumber()
        Using db As New TestDb
            Dim frm = Open(db)
            frm.cmdInsert.Invoke()
            frm.txt_PEL_CIF.MyText = "11"
            frm.txt_PEL_EPON.MyText = "ΑΛΦΑ"
            ' This number fails the form's tax number check, while "123456783" in
            ' Insert_WithVehicle_Then_Modify passes it.
            frm.txt_PEL_AFM.MyText = "123456789"
            frm.cmdSave.Invoke()
            Assert.Equal("Δώστε Σωστό Α.Φ.Μ", frm.lblStatus.Text)
            Assert.Null(db.Scalar(db.connPROTAS, "SELECT PEL_CIF FROM PELCIF WHERE PEL_CIF = 11"))
            ' No tax number at all is allowed.
            frm.txt_PEL_AFM.MyText = ""
            ' The insert is still pending after the refused save, so this second save writes
            ' client 11.
            frm.cmdSave.Invoke()
            Assert.NotNull(db.Scalar(db.connPROTAS, "SELECT PEL_CIF FROM PELCIF WHERE PEL_CIF = 11"))
        End Using
    End Sub

    <Fact>
    Public Sub Occupation_F4Lookup()
        Using db As New TestDb
            Dim frm = Open(db)
            ' Modify mode is entered first so that the occupation field accepts the lookup's
            ' result.
            frm.cmdModify.Invoke()
            OnDialog(Of frm_TEPAGE)(Sub(dlg)
                                        dlg.txt_EPAG_CODE.MyText = "4"
                                        dlg.ActiveControl = dlg.txt_EPAG_CODE
                                        dlg.cmdSearch.Invoke()
                                        dlg.cmdSelect.Invoke()
                                    End Sub)
            PressF4(frm.txt_PEL_CODEPAG)
            Assert.Equal("4", frm.txt_PEL_CODEPAG.MyText)
            ' The description label follows the code that came back from the lookup.
            Assert.Equal("ΣΥΝΤΑΞΙΟΥΧΟΣ", frm.lbl_EPAGE_PERIGR.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Delete_OnlyWhenConfirmed()
        Using db As New TestDb
            Dim frm = Open(db)
            frm.txt_PEL_CIF.MyText = "2"
            frm.cmdDisplay.Invoke()
            ' Each handler is queued before its cmdDelete, because the delete asks through a modal
            ' ConfirmReject and waits for the answer.
            OnDialog(Of ConfirmReject)(Sub(dlg) dlg.cmdReject.PerformClick())
            frm.cmdDelete.Invoke()
            Assert.NotNull(db.Scalar(db.connPROTAS, "SELECT PEL_CIF FROM PELCIF WHERE PEL_CIF = 2"))
            OnDialog(Of ConfirmReject)(Sub(dlg) dlg.cmdConfirm.PerformClick())
            frm.cmdDelete.Invoke()
            Assert.Null(db.Scalar(db.connPROTAS, "SELECT PEL_CIF FROM PELCIF WHERE PEL_CIF = 2"))
            ' Deleting a client also removes that client's vehicles.
            Assert.Null(db.Scalar(db.connPROTAS, "SELECT PEL_CIF FROM PELCIFB WHERE PEL_CIF = 2"))
            ' After code 2 is gone, the form shows the next remaining client, 5.
            Assert.Equal("5", frm.txt_PEL_CIF.MyText)
        End Using
    End Sub

    <Fact>
    Public Sub Pick_ForCaller_HandsBackTheCode()
        Using db As New TestDb
            Dim clip As String = ""
            ' With False and clip, Show_Form shows the form modally and blocks, so the form itself
            ' is driven as a dialog.
            OnDialog(Of frm_PELCIF_NEW)(Sub(frm)
                                            frm.txt_PEL_CIF.MyText = "5"
                                            frm.cmdDisplay.Invoke()
                                            frm.cmdAccept.Invoke()
                                        End Sub)
            Call New ZENDEVIK_CLASS().Show_Form(db.connSERVER, db.connPROTAS, db.MdiParent, 1163, False, clip)
            ' The chosen code comes back through clip, zero-padded to eight digits.
            Assert.Equal("00000005", clip)
        End Using
    End Sub

    <Fact>
    Public Sub ExportList_Then_ImportList()
        Using db As New TestDb
            Dim frm = Open(db)
            ' Export and import read and write their .DAT files in this folder, which is why the
            ' files are read from db.Folder below.
            PROT_COMMON.My_License_Dir = db.Folder & Path.DirectorySeparatorChar
            ' Message boxes shown during export and import are closed so that neither call blocks.
            Dim answer = AnswerMessages()
            frm.cmdExportList.Invoke()
            Dim clients = File.ReadAllLines(Path.Combine(db.Folder, "PELCIF.DAT"))
            Dim vehicles = File.ReadAllLines(Path.Combine(db.Folder, "PELCIFB.DAT"))
            ' The record layout: code 1-8, surname 39-70, tax number 175-183, birth date 521-528 … 549.
            Assert.Equal(3, clients.Length)
            ' The records are fixed width. Each client line is 549 characters and each vehicle
            ' line is 72.
            Assert.All(clients, Sub(l) Assert.Equal(549, l.Length))
            ' The code is left-aligned and padded with spaces to eight characters.
            Assert.Equal("1       ", Mid(clients(0), 1, 8))
            Assert.Equal("ΠΑΠΑΔΟΠΟΥΛΟΣ", Trim(Mid(clients(0), 39, 32)))
            Assert.Equal("090000045", Mid(clients(0), 175, 9))
            ' The birth date is written as eight digits, year first.
            Assert.Equal("19700115", Mid(clients(0), 521, 8))
            Assert.Equal(4, vehicles.Length)
            Assert.All(vehicles, Sub(l) Assert.Equal(72, l.Length))
            ' The third vehicle record belongs to client 2, after client 1's two.
            Assert.Equal("ΝΒΡ4321", Trim(Mid(vehicles(2), 9, 12)))

            db.connPROTAS.Execute("DELETE FROM PELCIFB")
            ' The vehicles and these fields are wiped so that the import alone must restore them.
            db.connPROTAS.Execute("UPDATE PELCIF SET PEL_EPON = 'Χ', PEL_AFM = ''")
            frm.cmdImportList.Invoke()
            answer.Stop()
            Assert.Equal("ΠΑΠΑΔΟΠΟΥΛΟΣ", db.Scalar(db.connPROTAS, "SELECT PEL_EPON FROM PELCIF WHERE PEL_CIF = 1"))
            Assert.Equal("090000045", db.Scalar(db.connPROTAS, "SELECT PEL_AFM FROM PELCIF WHERE PEL_CIF = 1"))
            Assert.Equal(4L, CLng(db.Scalar(db.connPROTAS, "SELECT COUNT(*) FROM PELCIFB")))
            ' The import removes PELCIF.DAT once it has read it.
            Assert.False(File.Exists(Path.Combine(db.Folder, "PELCIF.DAT")))
        End Using
    End Sub

    <Fact>
    Public Sub ImportList_OfABadRecord_KeepsTheClients()
        Using db As New TestDb
            Dim frm = Open(db)
            PROT_COMMON.My_License_Dir = db.Folder & Path.DirectorySeparatorChar
            ' the old layout, then the current one: a record cut short, its number fields blank
            For Each name In {"PELEXPORT.DAT", "PELCIF.DAT"}
                ' A record cut short makes the import throw. The file is deleted before the next
                ' name is tried, so each layout is tested on its own.
                File.WriteAllText(Path.Combine(db.Folder, name), "7" & vbCrLf)
                Assert.ThrowsAny(Of Exception)(Sub() frm.cmdImportList.Invoke())
                File.Delete(Path.Combine(db.Folder, name))
                ' All three clients remain after the failed import, so it removes nothing before
                ' it fails.
                Assert.Equal(3L, CLng(db.Scalar(db.connPROTAS, "SELECT COUNT(*) FROM PELCIF")))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Print_ClientList_ForACodeRange()
        Using db As New TestDb
            Dim frm = Open(db)
            ' Client 5 is left without vehicles to check how the list prints a client with none.
            db.connPROTAS.Execute("DELETE FROM PELCIFB WHERE PEL_CIF = 5")
            Dim body As String = ""
            OnDialog(Of frm_PRINT_PELCIF_NEW)(Sub(dlg)
                                                  ' pelcif_new.xml stands beside the program.
                                                  PROT_COMMON.My_License_Dir = Path.GetDirectoryName(GetType(ZENDEVIK_CLASS).Assembly.Location) & Path.DirectorySeparatorChar
                                                  dlg.txt_PEL_FROM.MyText = "2"
                                                  dlg.txt_PEL_TO.MyText = "5"
                                                  dlg.cmdPrint.Invoke()
                                                  ' The report text is read while the dialog is still
                                                  ' open and its viewer still holds the document.
                                                  body = CType(dlg.C1crviewer.Document, C1.C1Preview.ReportPrintDocument).BodyText()
                                                  dlg.Close()
                                                  dlg.Close()
                                              End Sub)
            ' cmdPrint opens frm_PRINT_PELCIF_NEW modally, and the queued handler runs inside it.
            frm.cmdPrint.Invoke()
            Assert.Contains("ΓΕΩΡΓΙΟΥ ΜΑΡΙΑ", body)
            Assert.Contains("ΝΒΡ4321", body)
            Assert.Contains("ΝΙΚΟΛΑΟΥ", body)
            ' The range 2 to 5 takes in clients 2 and 5 but leaves out client 1.
            Assert.DoesNotContain("ΠΑΠΑΔΟΠΟΥΛΟΣ", body)
            ' client 5 has no vehicle now, and his line still starts with his code
            Assert.Contains("5" & vbTab & "ΝΙΚΟΛΑΟΥ ΠΕΤΡΟΣ", body)
        End Using
    End Sub

    <Fact>
    Public Sub Print_ClientList_WithTheDefaultRange_ListsEveryClient()
        Using db As New TestDb
            Dim frm = Open(db)
            Dim body As String = ""
            ' Any message box the default-range print raises is closed so the dialog's steps can
            ' go on.
            Dim answer = AnswerMessages()
            OnDialog(Of frm_PRINT_PELCIF_NEW)(Sub(dlg)
                                                  PROT_COMMON.My_License_Dir = Path.GetDirectoryName(GetType(ZENDEVIK_CLASS).Assembly.Location) & Path.DirectorySeparatorChar
                                                  dlg.cmdPrint.Invoke()
                                                  ' When no preview is shown, body stays empty and the
                                                  ' checks below fail.
                                                  If dlg.C1crviewer.Visible Then body = CType(dlg.C1crviewer.Document, C1.C1Preview.ReportPrintDocument).BodyText()
                                                  dlg.Close()
                                                  dlg.Close()
                                              End Sub)
            frm.cmdPrint.Invoke()
            answer.Stop()
            Assert.Contains("ΠΑΠΑΔΟΠΟΥΛΟΣ", body)
            Assert.Contains("ΝΙΚΟΛΑΟΥ", body)
        End Using
    End Sub
End Class
