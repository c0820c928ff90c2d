Imports ADODB
Imports CALRARIA.CALVOVAN3_CLASS
''' <summary>
''' Entry of the health quick quotes. Show_Form copies the caller's connections and settings into the
''' module fields and opens the quote that KinEidos names: 1 the single-insured quote on the covers list
''' (frm_PYRSYNTOMH_NEW), any other value the quote for up to five insured (frm_YGEIASYNTOMH_NEW).
''' The client tables are in the caller's connPR database, so connSELTEVIO and connPROTAS both take it.
''' </summary>
Public Class EVVAVIO_CLASS

    Public Sub Show_Form(ByRef connDB As ADODB.Connection, ByRef connPR As ADODB.Connection, ByVal frmParent As Form, ByVal ASFYSAE As Short, ByVal LicParams As LIC_PARAMS, ByVal KinEidos As Short, Optional ByRef IsMdiChild As Boolean = False, Optional ByRef parClipboard As String = "", Optional ByVal UsrVisStyl As Integer = 0)
        Dim frm As Form
        If KinEidos = 1 Then
            frm = New frm_PYRSYNTOMH_NEW
        Else
            frm = New frm_YGEIASYNTOMH_NEW
        End If
        PROT_COMMON.My_ASFYSAE = ASFYSAE
        EVVAVIO_MODULE.connSERVER = connDB
        EVVAVIO_MODULE.connSELTEVIO = connPR
        EVVAVIO_MODULE.connPROTAS = connPR
        EVVAVIO_MODULE.SelectedVisualStyle = UsrVisStyl
        EVVAVIO_MODULE.LicParameters = LicParams
        If IsMdiChild Then
            EVVAVIO_MODULE.ModalForm = False
            frm.MdiParent = frmParent
            frm.Show()
        Else
            EVVAVIO_MODULE.ModalForm = True
            frm.ShowDialog()
            parClipboard = EVVAVIO_MODULE.varClipboard
            EVVAVIO_MODULE.varClipboard = ""
        End If
    End Sub
End Class
