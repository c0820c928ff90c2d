' Part of the insurance entry form: designer-declared controls, the styling of those controls, and
' a lookup of PYRSPA_MINOL from PYRPAKETAA over the shared connSERVER connection. LoadVisualEffect
' copies the style fields and the colour CL onto the controls, so those fields must be set before
' it is called. A Validating handler caps one amount at 20% of the contract value for one
' My_ASFYSAE case, and the user chooses between correcting the entry and accepting the cap. A
' generated resource module lazily builds and caches the ResourceManager for the
' CALVOVAN05.Resources resources.
Imports ADODB
Imports DUE_DECODE
Imports NUMERIC_FUNCTIONS
Imports DATE_FUNCTIONS
Imports TALVEFEN.TALVEFEN_MODULE
Partial Public Class frm_PYRSYNTOMH_NEW
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Designer-created controls; WithEvents lets methods attach to their events through Handles
    ''' clauses.
    ''' </summary>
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
    ''' <summary>
    ''' ArrangedVS, ArrangedVSGrid and CL are copied as they stand by LoadVisualEffect, so they must
    ''' hold the wanted style and colour before it runs.
    ''' </summary>
    Private ArrangedVS As C1.Win.C1Input.VisualStyle
    Private ArrangedVSGrid As C1.Win.C1FlexGrid.VisualStyle
    Private CL As System.Drawing.Color

    ''' <summary>
    ''' Record of a Short code with twelve further attributes, each held as a String.
    ''' </summary>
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
    ''' Clears the check mark on every item of chklst_BRIVELIA_ADDKALYPS; the items themselves stay
    ''' in the list.
    ''' </summary>
    Private Sub InitAytomKalyps()
        Dim i As Short
        For i = 0 To Me.chklst_BRIVELIA_ADDKALYPS.Items.Count - 1
            Me.chklst_BRIVELIA_ADDKALYPS.SetItemChecked(i, False)
        Next
    End Sub

    ''' <summary>
    ''' Applies ArrangedVS to the buttons, toolbar, command holder and tab control and
    ''' ArrangedVSGrid to the grid. It then gives the group boxes and labels the CL text colour and
    ''' copies tabMASTER's tab-area colour to the backgrounds.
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
        ' The form, the group boxes and the command dock all take tabMASTER's tab-area colour, so
        ' they match the tab pages.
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
    ''' Returns PYRSPA_MINOL for the PYRPAKETAA row matching KLADOS and Paket, or 0 when no row
    ''' matches. Both keys are Shorts turned into text by CStr, so no quoting is needed: 3 and 12
    ''' give PYRSPA_KLADOS = 3 AND PYRSPA_PAKET = 12.
    ''' </summary>
    Private Function get_pyr_spa_minol(ByVal KLADOS As Short, ByVal Paket As Short) As Decimal

        Dim rsXX As New ADODB.Recordset
        With rsXX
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
        ' RecordCount is reliable here because the cursor is client-side; a forward-only server
        ' cursor can report -1.
        If rsXX.RecordCount < 1 Then
            get_pyr_spa_minol = 0
        Else
            get_pyr_spa_minol = rsXX.Fields("PYRSPA_MINOL").Value
        End If
        rsXX.Close()
        rsXX = Nothing
    End Function

    Private Sub txt_PYR_ASF_EKSOPL_AKSIA_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_PYR_ASF_EKSOPL_AKSIA.Validating


        ' The 20% cap applies only for this My_ASFYSAE value, and only once a non-zero contract
        ' value has been entered.
        If My_ASFYSAE = 1163 Then
            If Me.txt_PYR_ASF_COMM_VALUE.MyValue <> 0 Then
                ' Example: a COMM_VALUE of 50000 gives a limit of 10000, so entering 12000 raises
                ' the prompt while 10000 passes silently.
                If Me.txt_PYR_ASF_EKSOPL_AKSIA.MyValue > (Me.txt_PYR_ASF_COMM_VALUE.MyValue * 0.2) Then
                    If MessageBox.Show("Η αξία για τις Υπάρχουσες κατασκευές  του Ιδιοκτήτη/Κυρίου του Έργου ΔΕΝ μπορεί να ξεπερνάει το 20% των Εργολαβικών Αξιών Σύμβασης!" & vbCrLf & _
                                       "Να υπολογιστεί το 20% ;", "ΟΡΙΟ ΑΠΟΔΟΧΗΣ ΚΙΝΔΥΝΟΥ", MessageBoxButtons.YesNo, MessageBoxIcon.Error) = Windows.Forms.DialogResult.No Then
                        ' Answering No cancels validation, which keeps focus in the field until
                        ' the user changes the amount.
                        e.Cancel = True
                        Exit Sub
                    Else
                        ' Answering Yes replaces the entry with exactly 20% of COMM_VALUE and lets
                        ' focus move on.
                        Me.txt_PYR_ASF_EKSOPL_AKSIA.MyValue = Me.txt_PYR_ASF_COMM_VALUE.MyValue * 0.2
                    End If
                End If
            End If

        End If

    End Sub
End Class

Namespace My.Resources
    ''' <summary>
    ''' Generated strongly typed access to the CALVOVAN05.Resources resource set embedded in this
    ''' assembly.
    ''' </summary>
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
                ' Builds the ResourceManager on first access and caches it in resourceMan, so
                ' later reads return the same instance.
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
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
    End Module
End Namespace
