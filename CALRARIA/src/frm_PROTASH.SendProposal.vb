' Handles the form's exit and send commands. Sending checks the PROT_SEND counter in PROTMAS for
' the current proposal and asks before resending. It then saves through cmdSAVE_Click and stops if
' ProceedWithEmail is False. Next it builds a file name from the license code and proposal id and
' calls create_ascii_file, plus create_report_file when cfg_SEND_HTM is set. Finally it removes
' files of that name from My_License_Dir and adds one to PROT_SEND. A single recordset, rsTMP, is
' opened and closed twice against connPROTAS.
Option Strict Off
Option Explicit On

Imports ADODB
Imports C1.Win.C1Command

Imports CALRARIA.PROT_COMMON
Imports CALRARIA.PROT_SETTINGS

Imports CALRARIA.NUMERIC_FUNCTIONS
Imports CALRARIA.CALRARIA_MODULE

Partial Public Class frm_PROTASH
    Inherits System.Windows.Forms.Form

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.C1Command.ClickEventArgs) Handles cmdEXIT.Click
        Me.Close()
    End Sub

    Private Sub cmdSEND_Click(ByVal eventSender As System.Object, ByVal eventArgs As C1.Win.C1Command.ClickEventArgs) Handles cmdSEND.Click

        Dim sDir As String

        Dim msgResponse As DialogResult

        Dim AscFilename As String

        Dim rsTMP As Recordset = New Recordset

        lblStatus.Text = ""

        ' Each failed check overwrites lblStatus, so only the last failing message is shown, and
        ' execution carries on past these checks either way.
        If txt_PEL_EPON.MyText.Trim = "" Then
            lblStatus.Text = "Παρακαλώ εισάγεται Επωνυμία Πελάτη"
        End If
        If txt_CAR_ASF_ARITH_KYKL.MyText.Trim = "" Then
            lblStatus.Text = "Παρακαλώ εισάγεται Αριθμό Κυκλοφορίας Οχήματος"
        End If

        If txt_CAR_ASF_MARKA.MyText.Trim = "" Then
            lblStatus.Text = "Παρακαλώ εισάγεται Μάρκα Οχήματος"
        End If

        cmb_CAR_ASF_BM_BATH.Focus()


        '----- [Checking if Dealing Number has while not closed been Send more than One Time] -----

        With rsTMP
            ' These cursor settings stay on rsTMP after Close, so the later update query reuses
            ' them.
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenKeyset
            .LockType = LockTypeEnum.adLockOptimistic
            .ActiveConnection = connPROTAS
            .CacheSize = 1
            .PageSize = 1

            ' CDec throws if either label holds non-numeric text, and the values are concatenated
            ' straight into the SQL.
            .Open("SELECT TOP 1 PROT_SEND" & _
                  " FROM PROTMAS             " & _
                  "WHERE  PROSF_ID = " & CDec(lblPROSFID.Text) & _
                  " AND    PROT_ID  = " & CDec(lblPROTID.Text) & " ")

            ' With no matching row there is no resend prompt and the send goes ahead as a first
            ' send.
            If .EOF Then
                .Close()
            Else
                ' Any count above zero triggers the prompt, which shows the current count;
                ' answering No ends the send here.
                If .Fields("PROT_SEND").Value > 0 Then

                    msgResponse = MessageBox.Show("Η Πρόταση με αυτόν τον Αριθμό έχει αποσταλεί ήδη " & .Fields("PROT_SEND").Value & " Φορές !" & vbCrLf & "Θέλετε να Προχωρήσετε με νέα Αποστολή;", "ΑΠΟΣΤΟΛΗ ΠΡΟΤΑΣΗΣ", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                    If msgResponse = DialogResult.No Then
                        .Close()
                        Exit Sub
                    End If
                End If
                .Close()

            End If

        End With
        '----- [Checking if Dealing Number has while not closed been Send more than One Time] -----


        msgResponse = MessageBox.Show("Πριν γίνει Αποστολή της Πρότασης θα προηγηθεί η Αποθήκευση της!" & vbCrLf & _
                             "Θέλετε να Προχωρήσετε με την Αποστολή;", "ΑΠΟΣΤΟΛΗ ΠΡΟΤΑΣΗΣ", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If msgResponse = DialogResult.No Then Exit Sub

        '----- [ SAVE ] ----
        cmdSAVE_Click(eventSender, eventArgs)
        ' The flag is read right after the save; False stops the send before any file is built.
        If Me.ProceedWithEmail = False Then Exit Sub
        '----- [ SAVE ] ----


        sDir = lblPROTID.Text.Trim
        ' Ids longer than four characters keep only their last four: for "123456", Len is 6, so
        ' Mid starts at 3 and yields "3456".
        If Len(sDir) > 4 Then
            sDir = Mid(sDir, Len(sDir) - 3, 4)
        Else
            sDir = STRZERO(CLng(sDir), 4, "")
        End If

        ' The license code, passed through STRZERO with width 8, is prefixed to the four-character
        ' part to form the base file name.
        sDir = STRZERO(CLng(LicParameters.ASFCODE), 8, "") & sDir


        '----- [ PRODUCING CAR FILE ] -----
        AscFilename = My_License_Dir & sDir & ".CAR"
        create_ascii_file(AscFilename)
        '----- [ PRODUCING CAR FILE ] -----

        '----- [ PRODUCING PDF FILE ] -----
        If cfg_SEND_HTM Then
            AscFilename = My_License_Dir & sDir & ".PDF"
            create_report_file(AscFilename)
        End If
        '----- [ PRODUCING PDF FILE ] -----


        '----- [ DELETE SIGNAL FILE IF EXISTS HERE ONLY] -----
        AscFilename = My_License_Dir & sDir & ".PDF"
        ' Dir returns the matching file name, or nothing if there is none, and the comparison
        ' ignores case. This .PDF check runs whether or not cfg_SEND_HTM produced one.
        If UCase(Trim(Dir(AscFilename, FileAttribute.Normal))) = UCase(sDir & ".PDF") Then
            ' Resetting attributes to Normal clears read-only so Kill can delete the file.
            SetAttr(AscFilename, FileAttribute.Normal)
            Kill(AscFilename)
        End If
        '----- [ DELETE SIGNAL FILE IF EXISTS HERE ONLY] -----


        '----- [ DELETE SIGNAL FILE IF EXISTS HERE ONLY] -----
        AscFilename = My_License_Dir & sDir & ".CAR"
        If UCase(Trim(Dir(AscFilename, FileAttribute.Normal))) = UCase(sDir & ".CAR") Then
            SetAttr(AscFilename, FileAttribute.Normal)
            Kill(AscFilename)
        End If
        '----- [ DELETE SIGNAL FILE IF EXISTS HERE ONLY] -----

        '----- [ UPDATING TOTAL NUMBER OF SENDING FOR THIS DEAL IN DATABASE ] ----
        With rsTMP
            .Open("SELECT TOP 1 *         " & _
                  "FROM PROTMAS             " & _
                  "WHERE  PROSF_ID = " & CDec(lblPROSFID.Text) & _
                  " AND    PROT_ID  = " & CDec(lblPROTID.Text) & " ")

            ' If the row has disappeared since the first query, the method exits without counting
            ' the send.
            If .EOF Then
                .Close()
                Exit Sub
            End If

            ' The count is read, incremented and written back under the optimistic lock set
            ' earlier.
            .Fields("PROT_SEND").Value = .Fields("PROT_SEND").Value + 1

            Try
                .Update()
                .Close()

            Catch ex As Exception

                ' OpenMode.Output replaces any earlier contents, so PROTNET.ERR holds only the
                ' latest failure.
                FileOpen(1, My_License_Dir & "PROTNET.ERR", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)

                Write(1, "SOURCE:    " & ex.Source & vbNewLine & _
                         "STACK:     " & ex.StackTrace & vbNewLine & _
                         "MESSAGE:   " & ex.Message & vbNewLine & _
                         "DATE-TIME: " & Date.Now.ToString)

                FileClose(1)

                ' CancelUpdate discards the pending increment, so a failed update leaves PROT_SEND
                ' unchanged.
                .CancelUpdate()
                '----- [ κλείνει έγγραφο ] -----

                .Close()

            End Try
        End With
        '----- [ UPDATING TOTAL NUMBER OF SENDINGS FOR THIS DEAL IN DATABASE ] ----

    End Sub

End Class
