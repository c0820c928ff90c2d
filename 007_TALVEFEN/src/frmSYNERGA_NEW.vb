Imports ADODB
Imports DUE_DECODE
Imports NUMERIC_FUNCTIONS
Imports DATE_FUNCTIONS
Imports TALVEFEN.TALVEFEN_MODULE
Partial Public Class frm_PYRSYNTOMH_NEW
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    Friend WithEvents frmDIARKEIA As System.Windows.Forms.GroupBox
    Friend WithEvents txt_PYR_ASF_HM_ENARKS As PACONTROLS.txtMyDate
    Friend WithEvents C1CommandDock As C1.Win.C1Command.C1CommandDock
    Friend WithEvents txt_PYR_ASF_COMM_VALUE As PACONTROLS.txtMyNumber
    Friend WithEvents txt_PYR_ASF_PER_COMM_VALUE As PACONTROLS.txtMyNumber
    Friend WithEvents frmKATSYMBAS As System.Windows.Forms.GroupBox
    Friend WithEvents cmb_PYR_ASF_PAKETO As System.Windows.Forms.ComboBox
    Friend WithEvents chk_PYR_ASF_PAKETO As System.Windows.Forms.CheckBox
    Friend WithEvents frmKALYPSEIS As System.Windows.Forms.GroupBox
    Friend WithEvents lvw_PYR_ASF_KALYPS As System.Windows.Forms.ListView
    Friend WithEvents frmSTOIXEIAODOY As System.Windows.Forms.GroupBox

#End Region

    Private KalypsMeKef As Boolean
    Private ArrangedVS As C1.Win.C1Input.VisualStyle
    Private ArrangedVSGrid As C1.Win.C1FlexGrid.VisualStyle
    Private CL As System.Drawing.Color

    Public Structure Kal_Rec
        Dim Kal_Code As Short
        Dim Kal_Perigr As String
        Dim Kal_Timol As String
        Dim Kal_AddKefal As String
        Dim Kal_Kefal As String
        Dim Kal_Apal As String
        Dim Kal_Asf As String
        Dim Kal_Ekpt As String
        Dim Kal_Epiv As String
        Dim Kal_Kath As String
        Dim Kal_Paket As String
        Dim Kal_Os As String
        Dim Kal_Tag As String
    End Structure

    ''' <summary>
    ''' Finds the list row whose code equals Kalyps. Unticking clears its figures and colours it
    ''' red. Ticking looks up the cover's rating data, checks the insured value, fills the
    ''' figures and start period, and colours it green.
    ''' </summary>
    Private Sub FixkKalypsCheck(ByVal Kalyps As Short, ByVal CheckState As Boolean)
        Dim i As Short
        Dim KalFlag As Boolean
        Dim Fthinotero As Decimal
        Dim Symbolaio As String
        Dim Apal As Short
        Dim DueTypos As Long
        Dim DueTyposOsosto As Decimal
        Dim DueTyposEkptosh As Decimal
        Dim DueTyposEpivarynsh As Decimal
        Dim DueYposArxiko As Long
        Dim DueYposSynol As Long
        Dim DueTyposKalyp As String
        Dim DueYposSymp As Long
        Dim DueYpologismos As Long
        Dim TimolA As Long
        Dim TimolB As Long
        Dim NoKefCheck As Boolean

        For i = 0 To Me.lvw_PYR_ASF_KALYPS.Items.Count - 1
            ' Codes are compared as numbers, so row text "07" matches code 7. A row whose text
            ' is not numeric makes CDec throw.
            If CDec(Me.lvw_PYR_ASF_KALYPS.Items(i).Text) = Kalyps Then

                ' A non-blank column 10 makes the method return at once, before any later rows
                ' are examined.
                If Trim(Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(10).Text) <> Space(0) Then
                    'already done item
                    Exit Sub
                Else

                    If CheckState = False Then
                        Me.lvw_PYR_ASF_KALYPS.Items(i).Checked = False
                        Me.lvw_PYR_ASF_KALYPS.Items(i).ForeColor = Color.Red
                        ' A leading "!" on the description is dropped when the cover is
                        ' unticked.
                        If Trim(Mid(Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(1).Text.Trim(), 1, 1)) = "!" Then
                            Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(1).Text = Trim(Mid(Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(1).Text.Trim(), 2))
                        End If
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(2).Text = Space(1)
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(3).Text = Space(1)
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(4).Text = Space(1)
                        ' Zero figures use the same decimals and widths as the tick path (0,
                        ' 5, 2 and 2), so the columns stay aligned.
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(5).Text = NUMERIC_FUNCTIONS.number_format(0, 0, 10, 1)
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(6).Text = NUMERIC_FUNCTIONS.number_format(0, 5, 10, 1)
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(7).Text = NUMERIC_FUNCTIONS.number_format(0, 2, 7, 1)
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(8).Text = NUMERIC_FUNCTIONS.number_format(0, 2, 7, 1)
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(9).Text = Space(1)
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(10).Text = Space(1)
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(11).Text = Space(1)
                        Me.lvw_PYR_ASF_KALYPS.Refresh()
                    End If
                    If CheckState = True Then
                        ' Every value read below comes from the variables passed in this call.
                        Call DECODE_EKDOSH.Find_PyrKalypsh_Details(DIAFKLADOS, CShort(CDec(Me.lvw_PYR_ASF_KALYPS.Items(i).Text)), "", DueTyposKalyp, DueYposSymp, DueYposSynol, DueYposArxiko, "", 0, 0, DueTypos, "", 0, 0, DueTyposOsosto, "", 0, 0, DueTyposEkptosh, _
                         "", 0, 0, DueTyposEpivarynsh, 0, 0, 0, False, False, 0, 0, Symbolaio, "", False, 0, 0, False, Apal, False, 0, 0, 0, False, False, False, Fthinotero, KalFlag, _
                         False, False, False, False, False, False, False, False, False, False, False)

                        ' KalypsMeKef is only ever set to True here and is never reset in this
                        ' class. After one type "1" or "3" cover is ticked, every later tick
                        ' goes through the insured-value checks.
                        If DueTyposKalyp = "1" Or _
                           DueTyposKalyp = "3" Then
                            Me.KalypsMeKef = True
                        End If

                        NoKefCheck = False
                        If KalypsMeKef = True Then
                            ' When the three amounts agree, that amount becomes the insured
                            ' value without any form input. For example, 5000/5000/5000 gives
                            ' 5000.
                            If DueYposArxiko = DueYposSymp And DueYposArxiko = DueYposSynol Then
                                'No Checking For Kef
                                DueYpologismos = DueYposArxiko
                                NoKefCheck = True
                            Else
                                ' "K" and "N" need the contract value and "P" needs the other
                                ' value. Any other letter skips this zero check and goes
                                ' straight to ValidateASF_KEF.
                                If Symbolaio = "K" Or Symbolaio = "N" Then
                                    If Me.txt_PYR_ASF_COMM_VALUE.MyValue = 0 Then
                                        ' The user's tick is reversed before leaving, and the
                                        ' cursor goes to the field that must be filled first.
                                        Me.lvw_PYR_ASF_KALYPS.Items(i).Checked = False
                                        Me.tabMASTER.SelectedTab = Me.tab_PYR_ASF_BAS
                                        Me.txt_PYR_ASF_COMM_VALUE.Focus()
                                        Exit Sub
                                    End If
                                ElseIf Symbolaio = "P" Then
                                    If Me.txt_PYR_ASF_PER_COMM_VALUE.MyValue = 0 Then
                                        Me.lvw_PYR_ASF_KALYPS.Items(i).Checked = False
                                        Me.tabMASTER.SelectedTab = Me.tab_PYR_ASF_BAS
                                        Me.txt_PYR_ASF_PER_COMM_VALUE.Focus()
                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If

                        ' On this path DueYpologismos gets its value only from
                        ' ValidateASF_KEF. When KalypsMeKef is False, NoKefCheck stays False,
                        ' so the validation still runs.
                        If NoKefCheck = False Then
                            If ValidateASF_KEF(DueYposArxiko, DueYposSymp, DueYposSynol, Symbolaio, DueYpologismos, Fthinotero) = False Then
                                Me.lvw_PYR_ASF_KALYPS.Items(i).Checked = False
                                If Symbolaio = "K" Or Symbolaio = "N" Then
                                    Me.tabMASTER.SelectedTab = Me.tab_PYR_ASF_BAS
                                    Me.txt_PYR_ASF_COMM_VALUE.Focus()
                                ElseIf Symbolaio = "P" Then
                                    Me.tabMASTER.SelectedTab = Me.tab_PYR_ASF_BAS
                                    Me.txt_PYR_ASF_PER_COMM_VALUE.Focus()
                                End If
                                Exit Sub
                            End If
                        End If

                        ' The columns written are 4 insured value, 5 premium, 6 rate (5
                        ' decimals), 7 discount, 8 surcharge and 11 Apal.
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(4).Text = NUMERIC_FUNCTIONS.number_format(DueYpologismos, 0, 14, 1)
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(5).Text = NUMERIC_FUNCTIONS.number_format(DueTypos, 0, 10, 1)
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(6).Text = NUMERIC_FUNCTIONS.number_format(DueTyposOsosto, 5, 10, 1)

                        ' The package discount replaces the cover's own discount only when
                        ' Find_PyrProKal_Ekptos reports the cover as part of the selected
                        ' package. The package code is read from characters 205 to 209 of the
                        ' selected combo item. A SelectedIndex of -1 with the box ticked
                        ' throws.
                        If Me.chk_PYR_ASF_PAKETO.Checked = True Then
                            Dim EkptPaketo As Decimal
                            If PYR_TIMOL_ASSIST.Find_PyrProKal_Ekptos(DIAFKLADOS, CShort(CDec(Trim(Mid(Me.cmb_PYR_ASF_PAKETO.Items.Item(Me.cmb_PYR_ASF_PAKETO.SelectedIndex), 205, 5)))), CShort(CDec(Me.lvw_PYR_ASF_KALYPS.Items(i).Text))) = True Then
                                Call PYR_TIMOL_ASSIST.Find_PyrPaketo_Ekptosi(DIAFKLADOS, CShort(CDec(Trim(Mid(Me.cmb_PYR_ASF_PAKETO.Items.Item(Me.cmb_PYR_ASF_PAKETO.SelectedIndex), 205, 5)))), EkptPaketo)
                                Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(7).Text = NUMERIC_FUNCTIONS.number_format(EkptPaketo, 2, 7, 1)
                            Else
                                Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(7).Text = NUMERIC_FUNCTIONS.number_format(DueTyposEkptosh, 2, 7, 1)
                            End If
                        Else
                            Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(7).Text = NUMERIC_FUNCTIONS.number_format(DueTyposEkptosh, 2, 7, 1)
                        End If
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(8).Text = NUMERIC_FUNCTIONS.number_format(DueTyposEpivarynsh, 2, 7, 1)
                        Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(11).Text = Apal.ToString.Trim
                        ' Tag is set to "2" on every successful tick. The untick path leaves
                        ' it unchanged.
                        Me.lvw_PYR_ASF_KALYPS.Items(i).Tag = "2"

                        ' This second call is made only to fill PYR_TIMOL_ASSIST.tmpSKATYPOS
                        ' for the tariff lookup below.
                        Call DECODE_EKDOSH.Find_PyrKalypsh_Details(DIAFKLADOS, CShort(CDec(Me.lvw_PYR_ASF_KALYPS.Items(i).Text)), "", _
                        "", 0, 0, 0, "", 0, 0, 0, _
                        "", 0, 0, 0, "", 0, 0, 0, "", 0, 0, 0, _
                        0, PYR_TIMOL_ASSIST.tmpSKATYPOS, 0, False, False, 0, 0, "", "", False, 0, 0, False, _
                        0, False, 0, 0, 0, False, False, False, 0, False, _
                        False, False, False, False, False, False, False, False, False, False, False)

                        ' Characters 1 to 4 of the converted start date are taken as the year
                        ' and 5 to 6 as the month. An empty or non-numeric result makes CDec
                        ' throw.
                        PYR_TIMOL_ASSIST.tmpETOS = CShort(CDec(Trim(Mid(DATE_FUNCTIONS.CTOS(Me.txt_PYR_ASF_HM_ENARKS.MyText), 1, 4))))
                        PYR_TIMOL_ASSIST.tmpMINAS = CShort(CDec(Trim(Mid(DATE_FUNCTIONS.CTOS(Me.txt_PYR_ASF_HM_ENARKS.MyText), 5, 2))))
                        ' Column 2 shows tmpMINAS and tmpETOS as they stand after this call.
                        ' When the lookup fails, the fixed "00/0000" is shown.
                        If PYR_TIMOL_ASSIST.Get_PyrInit_Timol_A(DIAFKLADOS, 0, PYR_TIMOL_ASSIST.tmpSKATYPOS, TimolA, PYR_TIMOL_ASSIST.tmpETOS, PYR_TIMOL_ASSIST.tmpMINAS, TimolB, PYR_TIMOL_ASSIST.tmpTIMAKEFAL) Then
                            ' The month is zero-padded to two digits, so month 3 shows as
                            ' "03".
                            Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(2).Text = NUMERIC_FUNCTIONS.STRZERO(PYR_TIMOL_ASSIST.tmpMINAS, 2, "") & "/" & PYR_TIMOL_ASSIST.tmpETOS.ToString
                        Else
                            Me.lvw_PYR_ASF_KALYPS.Items(i).SubItems(2).Text = "00/0000"
                        End If
                        Me.lvw_PYR_ASF_KALYPS.Items(i).Checked = True
                        Me.lvw_PYR_ASF_KALYPS.Items(i).ForeColor = Color.Green
                        Me.lvw_PYR_ASF_KALYPS.Refresh()
                        ' Ticking stops at the first matching row. Unticking has no Exit For,
                        ' so every further row with the same code is also cleared.
                        Exit For
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Unticks every item of the additional-covers list.
    ''' </summary>
    Private Sub InitAytomKalyps()
        Dim i As Short
        For i = 0 To Me.chklst_BRIVELIA_ADDKALYPS.Items.Count - 1
            Me.chklst_BRIVELIA_ADDKALYPS.SetItemChecked(i, False)
        Next
    End Sub

    ''' <summary>
    ''' Applies ArrangedVS, ArrangedVSGrid and CL, so these must be set before the call. Every
    ''' frame takes the tab area's background so the panels blend with the tabs.
    ''' </summary>
    Public Sub LoadVisualEffect()
        Me.cmdArrangeKalypseis.VisualStyle = ArrangedVS
        Me.cmdSAVEPEL.VisualStyle = ArrangedVS
        Me.C1BoithXorGrid.VisualStyle = ArrangedVSGrid
        Me.IRPStandardToolBar.VisualStyle = ArrangedVS
        Me.C1CommandHolder.VisualStyle = ArrangedVS
        Me.tabMASTER.VisualStyle = ArrangedVS
        Me.frmDIARKEIA.ForeColor = CL
        Me.frmKATSYMBAS.ForeColor = CL
        Me.frmDEMCOADDKAL.ForeColor = CL
        Me.frmKALYPSEIS.ForeColor = CL
        Me.frm_EKPTOS.ForeColor = CL
        Me.frm_EPIVAR.ForeColor = CL
        Me.frmSTOIXEIAODOY.ForeColor = CL
        Me.frmBOITHXWR.ForeColor = CL
        Me.frmPELATHS.ForeColor = CL
        Me.frmSTOIXEIAASFAL.ForeColor = CL
        Me.frmSYNERGA.ForeColor = CL
        Me.chk_ASF_IDIOS.ForeColor = CL
        Me.lblKATH.ForeColor = CL
        Me.lblHmeromhnia.ForeColor = CL
        Me.lbl_PYR_ASF_OXHM_KATHARA.ForeColor = CL
        Me.lbl_PYR_ASF_OXHM_OLIKA.ForeColor = CL
        Me.lbl_PYR_ASF_PLHTH_KALYPS.ForeColor = CL
        Me.frm_ANAL.ForeColor = CL
        Me.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.frmDIARKEIA.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.frmKATSYMBAS.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.frmDEMCOADDKAL.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.frmKALYPSEIS.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.frm_EKPTOS.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.frm_EPIVAR.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.frmSTOIXEIAODOY.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.frmBOITHXWR.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.frmPELATHS.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.frmSTOIXEIAASFAL.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.frmSYNERGA.BackColor = Me.tabMASTER.TabAreaBackColor
        Me.C1CommandDock.BackColor = Me.tabMASTER.TabAreaBackColor
    End Sub

    ''' <summary>
    ''' Returns PYRSPA_MINOL for the given branch and package, or 0 when no row exists.
    ''' </summary>
    Private Function get_pyr_spa_minol(ByVal KLADOS As Short, ByVal Paket As Short) As Decimal

        Dim rsXX As New ADODB.Recordset
        With rsXX
            ' A client-side cursor gives a real RecordCount. A server-side forward-only cursor
            ' would report -1, and the zero test below would then never be true.
            .CursorLocation = CursorLocationEnum.adUseClient
            .CursorType = CursorTypeEnum.adOpenForwardOnly
            .LockType = LockTypeEnum.adLockReadOnly
            .ActiveConnection = connSERVER
            .CacheSize = 1
            .PageSize = 1
        End With
        rsXX.Open("SELECT " & _
                  "  TOP 1 PYRSPA_MINOL " & _
                  "             FROM " & _
                  "    PYRPAKETAA " & _
                  "                     WHERE " & _
                  "   PYRSPA_KLADOS = " & CStr(KLADOS) & "  AND  " & _
                  "    PYRSPA_PAKET  = " & CStr(Paket) & "  ")
        If rsXX.RecordCount < 1 Then
            get_pyr_spa_minol = 0
        Else
            ' A NULL PYRSPA_MINOL cannot be converted to Decimal and makes this line throw.
            get_pyr_spa_minol = rsXX.Fields("PYRSPA_MINOL").Value
        End If
        rsXX.Close()
        rsXX = Nothing
    End Function

    ''' <summary>
    ''' Applies only when My_ASFYSAE = 1163. Above 20% of the contract value, answering No keeps
    ''' the focus in the field, and Yes lowers the value to the limit. For example, a contract
    ''' value of 100,000 allows 20,000, so 25,000 with Yes becomes 20,000. Exactly 20% passes.
    ''' </summary>
    Private Sub txt_PYR_ASF_EKSOPL_AKSIA_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PYR_ASF_EKSOPL_AKSIA.Validating


        If My_ASFYSAE = 1163 Then
            ' With a zero contract value every positive amount would exceed the limit, so the
            ' check is skipped.
            If Me.txt_PYR_ASF_COMM_VALUE.MyValue <> 0 Then
                If Me.txt_PYR_ASF_EKSOPL_AKSIA.MyValue > (Me.txt_PYR_ASF_COMM_VALUE.MyValue * 0.2) Then
                    If MessageBox.Show("Η αξία για τις Υπάρχουσες κατασκευές  του Ιδιοκτήτη/Κυρίου του Έργου ΔΕΝ μπορεί να ξεπερνάει το 20% των Εργολαβικών Αξιών Σύμβασης!" & vbCrLf & _
                                       "Να υπολογιστεί το 20% ;", "ΟΡΙΟ ΑΠΟΔΟΧΗΣ ΚΙΝΔΥΝΟΥ", MessageBoxButtons.YesNo, MessageBoxIcon.Error) = Windows.Forms.DialogResult.No Then
                        e.Cancel = True
                        Exit Sub
                    Else
                        Me.txt_PYR_ASF_EKSOPL_AKSIA.MyValue = Me.txt_PYR_ASF_COMM_VALUE.MyValue * 0.2
                    End If
                End If
            End If

        End If

    End Sub
End Class

Namespace My.Resources
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' The manager is created on first use and reused afterwards.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("CALVOVAN05.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                ' Nothing means lookups use the current thread's UI culture.
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
    End Module
End Namespace
