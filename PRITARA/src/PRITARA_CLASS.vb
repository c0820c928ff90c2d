' Opens frm_PROTASH_NEW for a host program, either modally or as an MDI child. Each Show method
' first copies its arguments into shared variables declared outside this class (connSERVER,
' connPROTAS, My_ASFYSAE, LicParameters, SelectedVisualStyle and the rest), and only then shows
' the form. Show_Form_With_Values also stores a VALUES_FROM_SYNTOMH structure and sets
' UseSynValues, while Show_Form clears that flag. In modal use the form's varClipboard result is
' handed back through parClipboard once the dialog closes.
Imports PRITARA.PROT_COMMON
Public Class PRITARA_CLASS
    Public LBL_SPA_PERIGR As String

    ''' <summary>
    ''' Passed by value into both Show methods and copied into LicParameters, so later changes the
    ''' caller makes to its own copy do not reach the stored one.
    ''' </summary>
    Public Structure LIC_PARAMS
        Dim ASFCODE As String
        Dim ASFTITLE As String
        Dim ASFIDIOT As String
        Dim ASFEPON As String
        Dim ASFONOM As String
        Dim ASFDIEYTH As String
        Dim ASFTAXKO As String
        Dim ASFPOLH As String
        Dim ASFPERIOX As String
        Dim ASFEDRA As String
        Dim ASFTHLGRAF As String
        Dim ASFTHLHOME As String
        Dim ASFFAX As String
        Dim ASFMOBILE As String
        Dim ASFEMAIL As String
        Dim ASFETAIR_EMAIL As String
        Dim ASFEDRAKEY As String
        Dim METAV_DIKEO As Boolean
        Dim MIN_METAV_DIKEO As Short
        Dim MAX_METAV_DIKEO As Short
        Dim AUT_METAV_DIKEO As Short
        Dim PRA_OVER_DIKEO As Decimal
        Dim PRA_OVER_EKPT As Decimal
    End Structure

    ''' <summary>
    ''' Of the ByRef parameters, only parClipboard is written back, and only in the modal path;
    ''' connDB, connPR and IsMdiChild are just read.
    ''' </summary>
    Public Sub Show_Form(ByRef connDB As ADODB.Connection, ByRef connPR As ADODB.Connection, ByVal frmParent As System.Windows.Forms.Form, ByVal ASFYSAE As Short, ByVal LicParams As PRITARA_CLASS.LIC_PARAMS, Optional ByRef IsMdiChild As Boolean = False, Optional ByRef parClipboard As String = "", Optional ByVal UsrVisStyl As Integer = 0)
        Dim FRM02 As New frm_PROTASH_NEW
        My_ASFYSAE = ASFYSAE
        connSERVER = connDB
        connPROTAS = connPR
        SelectedVisualStyle = UsrVisStyl
        LicParameters = LicParams
        ' Cleared here because Show_Form_With_Values sets this shared flag to True, and it would
        ' otherwise keep that value into this call.
        UseSynValues = False
        ' As an MDI child, Show returns at once, so parClipboard is left unchanged and the form
        ' stays open under frmParent.
        If IsMdiChild Then
            ModalForm = False
            FRM02.MdiParent = frmParent
            FRM02.Show()
        Else
            ' ShowDialog blocks until the form closes; only then is varClipboard read, copied to
            ' parClipboard and reset, so the next modal call starts without the old text.
            ModalForm = True
            FRM02.ShowDialog()
            FRM02.Dispose()
            parClipboard = varClipboard
            varClipboard = ""
        End If
    End Sub

    ''' <summary>
    ''' Values used to fill the form when it is opened through Show_Form_With_Values; array members
    ''' have no declared bounds, so each is Nothing until the caller sizes and fills it.
    ''' </summary>
    Public Structure VALUES_FROM_SYNTOMH
        Dim DIARKEIA As String
        Dim HM_ENARKS As String
        Dim HM_LHKS As String
        Dim HM_GENN As String
        Dim HM_ADEIAS As String
        Dim BM_BATH_INDEX As Short
        Dim EDRA_INDEX As Short
        Dim XRHSH_INDEX As Integer
        Dim IPPOI As String
        Dim KYBIKA As String
        Dim THESEIS As String
        Dim AKSIA As Decimal
        Dim ARITH_KYKL As String
        Dim MARKA As String
        Dim MODEL As String
        Dim XROMA_INDEX As Short
        Dim ADASM As Boolean
        Dim ASF_KEFALAIO As Decimal
        Dim DIKEO_INDEX As Short
        Dim PAKET_SELECTED As Boolean
        Dim PAKET_INDEX As Short
        Dim PLHTH_KALYPS As String 'Gia OXHMA Basik PAKETO
        Dim TOTAL_KATH As String 'Gia OXHMA Basik PAKETO
        Dim TOTAL_OLIKA As String 'Gia OXHMA Basik PAKETO
        Dim Kal_Code() As String 'Gia OLIKH Kalypsh oxhmatos
        Dim Kal_Perigr() As String
        Dim Kal_Kefal() As String
        Dim Kal_Kath() As String
        Dim Kal_Paket() As String
        Dim Kal_Tag() As String
        Dim Kal_Checked() As Boolean
        Dim AnalCol0() As String 'Anal_code
        Dim AnalCol1() As String 'Anal_type_code
        Dim AnalCol2() As String 'Anal_mpur
        Dim AnalCol3() As String 'Anal_amount (within parenthesis)
        Dim AnalCol4() As String 'Anal_total (without parenthesis)
        Dim AnalCol5() As String 'Anal_typos
        Dim AnalCol6() As String 'Anal_Ekptvsh
        Dim AnalCol7() As String 'CoveredAmount
        Dim Ekpt_Code() As String
        Dim Ekpt_Perigr() As String
        Dim Ekpt_Pososto() As String
        Dim Ekpt_Poso() As String
        Dim Ekpt_Checked() As Boolean
        Dim Epiv_Code() As String
        Dim Epiv_Perigr() As String
        Dim Epiv_Pososto() As String
        Dim Epiv_Poso() As String
        Dim Epiv_Checked() As Boolean
        Dim Prosf_Code As Integer
    End Structure

    Public Sub Show_Form_With_Values(ByRef connDB As ADODB.Connection, ByRef connPR As ADODB.Connection, ByVal frmParent As System.Windows.Forms.Form, ByVal ASFYSAE As Short, ByVal LicParams As PRITARA_CLASS.LIC_PARAMS, ByVal SynValues As PRITARA_CLASS.VALUES_FROM_SYNTOMH, Optional ByRef IsMdiChild As Boolean = False, Optional ByRef parClipboard As String = "", Optional ByVal UsrVisStyl As Integer = 0)
        Dim FRM02 As New frm_PROTASH_NEW
        My_ASFYSAE = ASFYSAE
        connSERVER = connDB
        connPROTAS = connPR
        SelectedVisualStyle = UsrVisStyl
        LicParameters = LicParams
        ' The structure itself is copied, but its array members still point at the caller's
        ' arrays, since arrays are reference types.
        SyntomhValues = SynValues
        UseSynValues = True
        ' The display branch matches Show_Form, including handing back the clipboard text only in
        ' modal use.
        If IsMdiChild Then
            ModalForm = False
            FRM02.MdiParent = frmParent
            FRM02.Show()
        Else
            ModalForm = True
            FRM02.ShowDialog()
            FRM02.Dispose()
            parClipboard = varClipboard
            varClipboard = ""
        End If
    End Sub

End Class
