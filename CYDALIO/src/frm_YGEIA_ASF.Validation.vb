' Handles the input side of a health-cover entry user control: shortcut keys, buttons that reset
' plan combo boxes, checks on the birth-date box, and rule checks on which coverages may be
' combined. It also fills combo boxes and the discount list from the EPAGE, TAMASFAL and
' EKPTOS_EPIVAR tables, using ADODB recordsets opened on connSERVER. The combo items these loaders
' build join a description sized to 150 by str_size with a short code after it.
' Validate_BRIVELIA_CUSTOM reads a code at position 151 of a plan item. Several steps change their
' rules or queries only when My_ASFYSAE equals 1163.
Option Strict Off
Option Explicit On
Imports ADODB
Imports System.Windows.Forms.DialogResult
Partial Public Class frm_YGEIA_ASF
    Inherits System.Windows.Forms.UserControl
#Region "FORM's CONTROLS & VARIABLES"
#Region "KATHGORIA ASF / EIDOS PROIONTOS"
#End Region
#Region "TAB MASTER - TAB 1"
#End Region 'TAB MASTER - TAB 1

    'TAB 1
    Private Const YGIAKLADOS As Integer = 11
    'VARIABLEs USED IN FUNCTIONs
#End Region 'FORM's CONTROLS & VARIABLES
    '
#Region "KEY DOWN HANDLER"
    ''' <summary>
    ''' F4 without Shift restores focus through cmdf4_click. F8 and Escape are only marked handled,
    ''' so they go no further.
    ''' </summary>
    Private Sub Control_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
  Handles Me.KeyDown
        ' Recorded before dispatch because cmdf4_click reads lastactivectrl and needs it already
        ' set.
        lastactivectrl = Me.ActiveControl
        If e.KeyCode = Keys.F4 And e.Shift = 0 Then
            cmdf4_click()
            e.Handled = True
        ElseIf e.KeyCode = Keys.F8 And e.Shift = 0 Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            e.Handled = True
        End If
    End Sub
#End Region 'KEY DOWN HANDLER
#Region "FORM FUNCTIONs"
    '
    Private Sub UserControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'TABS SELECTION
        tabMASTER.SelectedTab = tab_PYR_ASF_BAS
        ' Index 0 starts the combo on its first entry.
        cmbKATAVKEF.SelectedIndex = 0
    End Sub
#Region "ARRANGE KALYPSEIS"
    ' ΤΑΚΤΟΠΟΙΗΣΗ ΚΑΛΥΠΤΟΜΕΝΩΝ ΚΙΝΔΥΝΩΝ
    Private Sub cmdArrangeKalypseis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                        Handles cmdArrangeKalypseis.Click
        ' All of the arranging is done by Timologisi_OK, called here with 0 and both flags False.
        Timologisi_OK(0, False, False)
    End Sub
#End Region 'ARRANGE KALYPSEIS
#Region "FR1 CLEAR BUTTON HANDLERs"
    ''' <summary>
    ''' Each clear button puts its combo back to index 0. Validate_BRIVELIA_CUSTOM treats any
    ''' SelectedIndex above 0 as a chosen plan, so index 0 counts as no selection.
    ''' </summary>
    Private Sub cmdNOSOKOM1_CLEAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                        Handles cmdNOSOKOM1_CLEAR.Click
        cmbNOSOKOM1_YGEIA.SelectedIndex = 0
    End Sub
    Private Sub cmdEKSONOSOKOM1_CLEAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                        Handles cmdEKSONOSOKOM1_CLEAR.Click
        cmbEKSONOSOKOM1_YGEIA.SelectedIndex = 0
    End Sub
    Private Sub cmdSOVARES1_CLEAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                        Handles cmdSOVARES1_CLEAR.Click
        cmbSOVARES1_YGEIA.SelectedIndex = 0
    End Sub
    Private Sub cmdPROS1_CLEAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                        Handles cmdPROS1_CLEAR.Click
        cmbPROS1_YGEIA.SelectedIndex = 0
    End Sub
    Private Sub cmdAPOLEIS1_CLEAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                        Handles cmdAPOLEIS1_CLEAR.Click
        ' Resetting this combo to 0 also turns off the income-loss rule in
        ' Validate_BRIVELIA_CUSTOM, which runs only when its index is above 0.
        cmb_PROSAPOLEIS1_YGEIA.SelectedIndex = 0
    End Sub
#End Region 'FR1 CLEAR BUTTON HANDLERs
#Region "FORM VALIDATIONs"
    '
    Private Sub txt_PYR_ASF_HM_AGOR_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
                                      Handles txt_PYR_ASF_HM_AGOR1_YGEIA.Enter
        '   MASK LEN =10
        'KEEP OLD VALUE
        previous_hm_genn = Mid(txt_PYR_ASF_HM_AGOR1_YGEIA.MyText.Trim, 5, 4) & Mid(txt_PYR_ASF_HM_AGOR1_YGEIA.MyText.Trim, 3, 2) & Mid(txt_PYR_ASF_HM_AGOR1_YGEIA.MyText.Trim, 1, 2)
    End Sub
    ''' <summary>
    ''' previous_hm_genn is saved on Enter by rearranging the text: characters 5–8, then 3–4, then
    ''' 1–2. A day-month-year text such as 15031980 becomes 19800315. This handler compares that
    ''' saved value with CTOS of the current text.
    ''' </summary>
    Private Sub txt_PYR_ASF_HM_AGOR_Validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                            Handles txt_PYR_ASF_HM_AGOR1_YGEIA.Validating
        ' Runs the birth-date checks, which show their own messages. The handler then goes on
        ' whatever they return.
        Validate_PYR_ASF_HM_AGOR()
        ' "00000000" is the value Validate_PYR_ASF_HM_AGOR rejects as no date. The warnings below
        ' therefore appear only when a date that was already set is changed.
        If previous_hm_genn <> "00000000" Then
            ' A changed date unticks both periodic capital-payment options after a message, so the
            ' user must choose them again.
            If previous_hm_genn <> CTOS(txt_PYR_ASF_HM_AGOR1_YGEIA.MyText.Trim) Then
                ' ΕΧΩ ΑΛΛΑΞΕΙ ΤΗΝ ΗΜΕΡΟΜΗΝΙΑ ΓΕΝΝΗΣΗΣ 
                If chk_KATAVPERASTH1_YGEIA.Checked Then
                    MessageBox.Show("Παρακαλώ ελέγξτε την Περιοδική Καταβολή Κεφαλαίου Λόγω Ασθένειας ή Ατυχήματος!", _
                                    "ΕΛΕΓΧΟΣ ΣΤΟΙΧΕΙΩΝ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    chk_KATAVPERASTH1_YGEIA.Checked = False
                End If
                If chk_KATAVPERMOA1_YGEIA.Checked Then
                    MessageBox.Show("Παρακαλώ ελέγξτε την Περιοδική Καταβολή Κεφαλαίου Λόγω ΜΟΑ!", _
                                    "ΕΛΕΓΧΟΣ ΣΤΟΙΧΕΙΩΝ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    chk_KATAVPERMOA1_YGEIA.Checked = False
                End If

            End If
        End If
    End Sub
    '
    Private Function Validate_PYR_ASF_HM_AGOR() As Boolean
        ' The checks run in order: no date, then a date check_date rejects, then a date after
        ' Todays_Date. The first failure shows the same message and returns False. Only the last
        ' two branches move focus back to the box.
        If CTOS(txt_PYR_ASF_HM_AGOR1_YGEIA.MyText) = "00000000" Then
            MessageBox.Show("Λάθος Ημερομηνία Γέννησης!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        ElseIf Not check_date(txt_PYR_ASF_HM_AGOR1_YGEIA.MyText) Then
            MessageBox.Show("Λάθος Ημερομηνία Γέννησης!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txt_PYR_ASF_HM_AGOR1_YGEIA.Focus()
            Return False
        ElseIf CTOS(txt_PYR_ASF_HM_AGOR1_YGEIA.MyText) > Todays_Date Then
            MessageBox.Show("Λάθος Ημερομηνία Γέννησης!", "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txt_PYR_ASF_HM_AGOR1_YGEIA.Focus()
            Return False
        End If
        Return True
    End Function
#End Region 'FORM VALIDATIONs
#Region "VALIDATE APALLAGH ASFALISTRWN"
    ''' <summary>
    ''' Applies only when the premium-waiver box is ticked and the birth date passes check_date. If
    ''' the date is invalid, this returns True and leaves the error to Validate_PYR_ASF_HM_AGOR.
    ''' </summary>
    Private Function Validate_APA() As Boolean
        ' l_age starts at 0 and is read after FindAsfHlikia receives it with p_hmenarks. If it is
        ' still 0 after the call, the check below fails.
        Dim l_age As Short
        l_age = 0
        If chk_APA1_YGEIA.Checked Then
            If check_date(txt_PYR_ASF_HM_AGOR1_YGEIA.MyText) Then
                FindAsfHlikia(CTOS(txt_PYR_ASF_HM_AGOR1_YGEIA.MyText), p_hmenarks, l_age, 0, 0)
                ' Ages up to 24 are rejected. An age of exactly 25 passes.
                If l_age < 25 Then
                    MessageBox.Show("Για Απαλλαγή Πληρωμής Ασφαλίστρων η Ηλικία του Συμβαλλομένου πρέπει να ξεπερνάει τα 25 έτη!", _
                                      "ΛΑΘΟΣ ΣΤΟΙΧΕΙΑ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txt_PYR_ASF_HM_AGOR1_YGEIA.Focus()
                    Return False
                End If
            End If
        End If
        Return True
    End Function
#End Region 'VALIDATE APALLAGH ASFALISTRWN
#Region "VALIDATE INS RESTRICTIONs"
    ''' <summary>
    ''' Returns True at once unless My_ASFYSAE is 1163. Otherwise two rules apply, and the first one
    ''' broken returns False after a message.
    ''' </summary>
    Private Function Validate_BRIVELIA_CUSTOM() As Boolean
        '----------------------------------------------------------
        ' ΠΕΛΑΤΕΣ ΔΗΜΟΓΕΡΟΝΤΕΣ ΤΡΑΠΕΖΑΣ - ΥΓΕΙΑ BASIC
        If My_ASFYSAE <> 1163 Then Return True
        '----------------------------------------------------------
        If cmbNOSOKOM1_YGEIA.SelectedIndex > 0 Then
            ' Rule one: a hospital plan whose code at characters 151–153 is 15 must stand alone.
            ' Any other selected combo or ticked option fails.
            If CDec(Trim(Mid(cmbNOSOKOM1_YGEIA.Items(cmbNOSOKOM1_YGEIA.SelectedIndex), 151, 3))) = 15 Then
                ' ΠΡΟΓΡΑΜΜΑ BASIC ΕΙΔΙΚΑ ΓΙΑ ΔΗΜΟΓΕΡΟΝΤΕΣ ΤΡΑΠΕΖΑΣ 
                If cmbEKSONOSOKOM1_YGEIA.SelectedIndex > 0 Or _
                   cmbSOVARES1_YGEIA.SelectedIndex > 0 Or _
                   chk_EPIDOMNOS1_YGEIA.Checked = True Or _
                   chk_EPIDOMXEIR1_YGEIA.Checked = True Or _
                   cmbPROS1_YGEIA.SelectedIndex > 0 Or _
                   chk_PROSAPOLZWH1_YGEIA.Checked = True Or _
                   cmb_PROSAPOLEIS1_YGEIA.SelectedIndex > 0 Or _
                   chk_KATAVEFASTH1_YGEIA.Checked = True Or _
                   chk_KATAVEFASTH1_YGEIA_DED.Checked = True Or _
                   chk_KATAVPERASTH1_YGEIA.Checked = True Or _
                   chk_KATAVEFMOA1_YGEIA.Checked = True Or _
                   chk_KATAVEFMOA1_YGEIA_DED.Checked = True Or _
                   chk_KATAVPERMOA1_YGEIA.Checked = True Or _
                   chk_APA1_YGEIA.Checked = True Then
                    MessageBox.Show("ΤΟ ΝΟΣΟΚΟΜΕΙΑΚΟ ΠΑΚΕΤΟ BASIC ΤΙΜΟΛΟΓΕΙΤΑΙ " & _
                                    "ΜΕΜΟΝΟΜΕΝΑ (ΧΩΡΙΣ ΕΠΙΠΡΟΣΘΕΤΑ ΠΡΟΓΡΑΜΜΑΤΑ)! ", _
                                    "ΥΓΕΙΑ BASIC", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End If
        End If

        ' Rule two: income-loss cover needs either a hospital plan with a code other than 15, or a
        ' serious-illness plan. With no hospital plan and no serious-illness plan, it fails. A
        ' code-15 plan alone also fails this rule, though rule one already stops that case when
        ' income-loss is chosen.
        If Me.cmb_PROSAPOLEIS1_YGEIA.SelectedIndex > 0 Then
            '+ΕΛΕΓΧΟΣ ΑΝ ΕΧΕΙ ΕΠΙΛΕΓΕΙ ΝΟΣΟΚΟΜΕΙΑΚΟ Ή ΣΟΒΑΡΕΣ ΑΣΘΕΝΕΙΕΣ
            Dim l_plan1, l_plan2 As Boolean
            l_plan1 = False
            l_plan2 = False
            If cmbNOSOKOM1_YGEIA.SelectedIndex > 0 Then
                ' The same code read as rule one, so the plan that must stand alone does not count
                ' as a qualifying hospital plan.
                If CDec(Trim(Mid(cmbNOSOKOM1_YGEIA.Items(cmbNOSOKOM1_YGEIA.SelectedIndex), 151, 3))) <> 15 Then
                    l_plan1 = True
                End If
            End If
            If cmbSOVARES1_YGEIA.SelectedIndex > 0 Then l_plan2 = True
            If l_plan1 = False And l_plan2 = False Then
                MessageBox.Show("ΓΙΑ ΤΗΝ ΚΑΛΥΨΗ ΑΠΩΛΕΙΑΣ ΕΙΣΟΔΗΜΑΤΟΣ ΠΡΕΠΕΙ ΝΑ ΕΠΙΛΕΞΤΕ " & _
                              "ΝΟΣΟΚΟΜΕΙΑΚΟ ΠΡΟΓΡΑΜΜΑ (ΕΚΤΟΣ BASIC) ή ΠΡΟΓΡΑΜΜΑ ΣΟΒΑΡΩΝ ΑΣΘΕΝΕΙΩΝ ! ", _
                              "ΑΠΩΛΕΙΑ ΕΙΣΟΔΗΜΑΤΟΣ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        End If
        Return True
    End Function
#End Region 'VALIDATE INS RESTRICTIONs
#End Region 'FORM FUNCTIONs
#Region "F4 F8 ACTIONS"
    ''' <summary>
    ''' Gives focus back to the control recorded in Control_KeyDown, but only when it is both
    ''' enabled and visible.
    ''' </summary>
    Private Sub cmdf4_click()
        Dim ctrlname As String
        ctrlname = lastactivectrl.Name
        If lastactivectrl.Enabled And lastactivectrl.Visible Then
            lastactivectrl.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same body as cmdf4_click, refocusing lastactivectrl under the same conditions.
    ''' </summary>
    Private Sub cmdf8_click()
        Dim ctrlname As String
        ctrlname = lastactivectrl.Name
        If lastactivectrl.Enabled And lastactivectrl.Visible Then
            lastactivectrl.Focus()
        End If

    End Sub
#End Region 'F4 F8 ACTIONS
#Region "CALLED KATHGORIAS EPIKIDYNOTITAS"
    '
    Private Sub Load_KatKin()

        ' Client-side keyset recordset. It is filled in one pass and then closed, so the cursor
        ' and lock settings only shape how it is opened.
        Dim rsCOMMON As Recordset
        rsCOMMON = New Recordset
        With rsCOMMON
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With
        ' When My_ASFYSAE is 1163, only occupations with EPAG_CODEPIK of 3 or less are listed.
        ' Both queries sort by EPAG_PERIGRALF.
        If My_ASFYSAE = 1163 Then
            rsCOMMON.Open("SELECT  EPAG_PERIGR,EPAG_CODE FROM " & _
                  "   EPAGE " & _
                  "                 WHERE   EPAG_CODEPIK <=3 " & _
                  "     ORDER BY  EPAG_PERIGRALF ASC  ")
        Else
            rsCOMMON.Open("SELECT  EPAG_PERIGR,EPAG_CODE FROM " & _
                      "   EPAGE " & _
                      "                 ORDER BY  EPAG_PERIGRALF ASC  ")
        End If
        cmb_PYR_ASF_KATHG_KIN1_YGEIA.Items.Clear()
        ' A prompt is added as item 0, so index 0 means no occupation chosen. The real rows start
        ' at index 1.
        cmb_PYR_ASF_KATHG_KIN1_YGEIA.Items.Add("Επιλέξτε Επάγγελμα ή Κατηγορία Επίκ.")

        With rsCOMMON
            Do Until .EOF
                ' Each item is EPAG_PERIGR sized to 150, then EPAG_CODE sized to 4.
                cmb_PYR_ASF_KATHG_KIN1_YGEIA.Items.Add(str_size(.Fields("EPAG_PERIGR").Value, 150) & str_size(.Fields("EPAG_CODE").Value, 4))
                .MoveNext()
            Loop
            .Close()
        End With
        ' The prompt makes the count at least 1, so this always selects the prompt.
        If cmb_PYR_ASF_KATHG_KIN1_YGEIA.Items.Count > 0 Then cmb_PYR_ASF_KATHG_KIN1_YGEIA.SelectedIndex = 0
        rsCOMMON = Nothing


    End Sub
    ''' <summary>
    ''' Lists each distinct EPAG_CODEPIK once, in ascending order. The same 1163 filter as
    ''' Load_KatKin is added through IIf.
    ''' </summary>
    Private Sub Load_KatEpik()

        Dim rsCOMMON As Recordset
        rsCOMMON = New Recordset
        With rsCOMMON
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With
        rsCOMMON.Open("SELECT  DISTINCT EPAG_CODEPIK FROM " & _
                      "   EPAGE " & _
                      "                 " & IIf(My_ASFYSAE = 1163, "WHERE   EPAG_CODEPIK <=3 ", "") & _
                      "     ORDER BY  EPAG_CODEPIK ASC    ")
        cmb_KATHG1_YGEIA.Items.Clear()
        Dim katig As String
        With rsCOMMON
            Do Until .EOF
                katig = ""
                ' Codes 1 to 9 map in order to the Greek letters Α to Ι. Any other code gets an
                ' empty label but is still added.
                Select Case .Fields("EPAG_CODEPIK").Value
                    Case 1
                        katig = "Α"
                    Case 2
                        katig = "Β"
                    Case 3
                        katig = "Γ"
                    Case 4
                        katig = "Δ"
                    Case 5
                        katig = "Ε"
                    Case 6
                        katig = "Ζ"
                    Case 7
                        katig = "Η"
                    Case 8
                        katig = "Θ"
                    Case 9
                        katig = "Ι"
                End Select
                ' No prompt item is added, so index 0 is the first real category. Each item is the
                ' letter sized to 150, then the code sized to 3.
                cmb_KATHG1_YGEIA.Items.Add(str_size(katig, 150) & str_size(.Fields("EPAG_CODEPIK").Value, 3))
                .MoveNext()
            Loop
            .Close()
        End With
        If cmb_KATHG1_YGEIA.Items.Count > 0 Then cmb_KATHG1_YGEIA.SelectedIndex = 0
        rsCOMMON = Nothing


    End Sub
    Private Sub Load_EidKatas()

        Dim rsCOMMON As Recordset
        rsCOMMON = New Recordset
        With rsCOMMON
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With
        ' Loads every TAMASFAL row whose ADRAN is not 1, ordered by CODE. Each item is PERIGR
        ' sized to 150 plus CODE sized to 3, and there is no prompt item.
        rsCOMMON.Open("SELECT PERIGR,CODE FROM  " & _
                         " TAMASFAL " & _
                         "   WHERE  ADRAN <> 1 " & _
                         " ORDER  BY CODE ASC ")
        cmb_PYR_ASF_EIDKATAS.Items.Clear()

        With rsCOMMON
            Do Until .EOF
                cmb_PYR_ASF_EIDKATAS.Items.Add(str_size(.Fields("PERIGR").Value, 150) & str_size(.Fields("CODE").Value, 3))
                .MoveNext()
            Loop
            .Close()
        End With
        If cmb_PYR_ASF_EIDKATAS.Items.Count > 0 Then cmb_PYR_ASF_EIDKATAS.SelectedIndex = 0
        rsCOMMON = Nothing

    End Sub
#End Region
#Region "EKPTOSEIS ΑΣΦΑΛΕΙΑΣ ΥΓΕΙΑΣ"
    ''' <summary>
    ''' Forward-only, read-only recordset, because the rows are read once into the list.
    ''' </summary>
    Private Sub Load_Ekptoseis()
        Dim rsCOMMON As Recordset
        rsCOMMON = New Recordset
        With rsCOMMON
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .CursorType = ADODB.CursorTypeEnum.adOpenForwardOnly
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With
        ' Keeps discounts for branch key YGIAKLADOS (11) whose EKP_EPI_ADRAN is not -1 and whose
        ' IS_EKPTOS is -1, ordered by key.
        rsCOMMON.Open("SELECT EKP_EPI_KEY    ," & _
              "EKP_EPI_ONOM," & _
              "                 EKP_EPI_POSOSTO," & _
              "EKP_EPI_POSO" & _
              "            FROM   EKPTOS_EPIVAR " & _
              "                         WHERE  EKP_EPI_KLAD_KEY = " & YGIAKLADOS & "    AND    EKP_EPI_ADRAN <> -1 " & _
              "                    AND    IS_EKPTOS     =  -1 " & _
              "                    ORDER BY EKP_EPI_KEY  ASC " & _
              "                     ")

        lvw_PYR_ASF_EKPTOS.Items.Clear()
        With rsCOMMON
            Do Until .EOF
                ' Every row starts unchecked and red. Its columns are key, name, percentage and
                ' amount, formatted by number_format, plus a blank fifth column. Arrange_Ekptoseis
                ' reads that fifth column as SubItems(4).
                lvw_PYR_ASF_EKPTOS.Items.Add(.Fields("EKP_EPI_KEY").Value)
                lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).Checked = False
                lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).ForeColor = Color.Red
                lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(.Fields("EKP_EPI_ONOM").Value)
                lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(number_format(.Fields("EKP_EPI_POSOSTO").Value, 2, 7, 1))
                lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(number_format(.Fields("EKP_EPI_POSO").Value, 0, 10, 1))
                lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(" ")
                .MoveNext()
            Loop
            .Close()
        End With
        rsCOMMON = Nothing

    End Sub
    '
    Private Sub Arrange_Ekptoseis()
        ' Rebuilds the list with the checked discounts first, in key order, coloured green and
        ' checked. The unchecked ones follow, in key order, coloured red. For example, keys 5
        ' (checked), 2, 8 (checked), 3 become 5 and 8 green, then 2 and 3 red.
        Dim ptr As Short
        Dim i As Short
        ' The arrays are sized from the checked and unchecked counts. With none checked, the first
        ' pair is declared with upper bound -1, giving empty arrays, and its loop adds nothing.
        Dim EkptRecA(lvw_PYR_ASF_EKPTOS.CheckedItems.Count - 1) As Ekpt_Rec
        Dim ArrKey(lvw_PYR_ASF_EKPTOS.CheckedItems.Count - 1) As Short
        Dim EkptRecB(lvw_PYR_ASF_EKPTOS.Items.Count - lvw_PYR_ASF_EKPTOS.CheckedItems.Count - 1) As Ekpt_Rec
        Dim ArrKeyB(lvw_PYR_ASF_EKPTOS.Items.Count - lvw_PYR_ASF_EKPTOS.CheckedItems.Count - 1) As Short
        Dim count As Short
        'ΠΡΩΤΑ ΠΑΙΡΝΩ ΤΙΣ ΕΚΠΤΩΣΕΙΣ ΠΟΥ ΕΧΟΥΝ ΕΠΙΛΕΓΕΙ
        '
        count = 0
        For ptr = 0 To lvw_PYR_ASF_EKPTOS.Items.Count - 1
            If lvw_PYR_ASF_EKPTOS.Items(ptr).Checked Then
                ' The key is kept twice: in ArrKey for sorting and in the record for rebuilding.
                ArrKey(count) = CDec(lvw_PYR_ASF_EKPTOS.Items(ptr).Text)
                EkptRecA(count).Ekpt_Code = CDec(lvw_PYR_ASF_EKPTOS.Items(ptr).Text)
                EkptRecA(count).Ekpt_Perigr = lvw_PYR_ASF_EKPTOS.Items(ptr).SubItems(1).Text
                EkptRecA(count).Ekpt_Pososto = lvw_PYR_ASF_EKPTOS.Items(ptr).SubItems(2).Text
                EkptRecA(count).Ekpt_Poso = lvw_PYR_ASF_EKPTOS.Items(ptr).SubItems(3).Text
                EkptRecA(count).Ekpt_Hm_Lhks = lvw_PYR_ASF_EKPTOS.Items(ptr).SubItems(4).Text
                count += 1
            End If
        Next
        ' ΜΕΤΑ ΠΑΙΡΝΩ ΤΙΣ ΕΚΠΤΩΣΕΙΣ ΠΟΥ ΔΕΝ ΕΧΟΥΝ ΕΠΙΛΕΓΕΙ
        '
        count = 0
        For ptr = 0 To lvw_PYR_ASF_EKPTOS.Items.Count - 1
            If Not lvw_PYR_ASF_EKPTOS.Items(ptr).Checked Then
                ArrKeyB(count) = CDec(lvw_PYR_ASF_EKPTOS.Items(ptr).Text)
                EkptRecB(count).Ekpt_Code = CDec(lvw_PYR_ASF_EKPTOS.Items(ptr).Text)
                EkptRecB(count).Ekpt_Perigr = lvw_PYR_ASF_EKPTOS.Items(ptr).SubItems(1).Text
                EkptRecB(count).Ekpt_Pososto = lvw_PYR_ASF_EKPTOS.Items(ptr).SubItems(2).Text
                EkptRecB(count).Ekpt_Poso = lvw_PYR_ASF_EKPTOS.Items(ptr).SubItems(3).Text
                EkptRecB(count).Ekpt_Hm_Lhks = lvw_PYR_ASF_EKPTOS.Items(ptr).SubItems(4).Text
                count += 1
            End If
        Next

        ' Safe to clear only because every column was copied into the arrays above.
        lvw_PYR_ASF_EKPTOS.Items.Clear()
        'ΤΑΞΙΝΟΜΩ ΤΩΡΑ ΤΟ ΠΡΩΤΟ ΣΕΤ (ΕΠΙΛΕΓΜΕΝΕΣ ΕΚΠΤΩΣΕΙΣ) - ΑΝΕΒΑΖΟΥΝ ΑΠΟ ΚΑΤΩ
        '
        Array.Sort(ArrKey, EkptRecA)

        'ΓΕΜΙΖΩ ΜΕ ΤΑ ΣΤΟΙΧΕΙΑ ΤΟΥ LISTVIEW
        '
        For i = 0 To EkptRecA.Length - 1
            lvw_PYR_ASF_EKPTOS.Items.Add(CStr(EkptRecA(i).Ekpt_Code))
            lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(EkptRecA(i).Ekpt_Perigr)
            lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(EkptRecA(i).Ekpt_Pososto)
            lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(EkptRecA(i).Ekpt_Poso)
            lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(EkptRecA(i).Ekpt_Hm_Lhks)
            lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).Checked = True
            lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).ForeColor = Color.Green
        Next

        'ΜΕΤΑ ΤΑΞΙΝΟΜΩ ΤΟ ΔΕΥΤΕΡΟ ΣΕΤ (ΑΥΤΩΝ ΠΟΥ ΔΕΝ ΕΧΟΥΝ ΕΠΙΛΕΓΕΙ)
        '
        Array.Sort(ArrKeyB, EkptRecB)

        'ΓΕΜΙΖΩ ΜΕ ΤΑ ΣΤΟΙΧΕΙΑ ΤΟΥ LISTVIEW
        '
        For i = 0 To EkptRecB.Length - 1
            lvw_PYR_ASF_EKPTOS.Items.Add(CStr(EkptRecB(i).Ekpt_Code))
            lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(EkptRecB(i).Ekpt_Perigr)
            lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(EkptRecB(i).Ekpt_Pososto)
            lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(EkptRecB(i).Ekpt_Poso)
            lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).SubItems.Add(EkptRecB(i).Ekpt_Hm_Lhks)
            lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).Checked = False
            lvw_PYR_ASF_EKPTOS.Items(lvw_PYR_ASF_EKPTOS.Items.Count - 1).ForeColor = Color.Red
        Next
        ' Called after the green and red colours are set, and only when My_ASFYSAE is 1163.
        If My_ASFYSAE = 1163 Then LoadColors(lvw_PYR_ASF_EKPTOS)
    End Sub
#End Region
End Class
