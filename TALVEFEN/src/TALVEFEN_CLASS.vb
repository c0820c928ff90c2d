' Opens the form either as an MDI child or as a modal dialog, after storing the caller's
' connections, visual style and license parameters in shared module fields.
Imports ADODB
Imports System.Windows.Forms
Imports CALRARIA.CALVOVAN3_CLASS
Public Class TALVEFEN_CLASS
    

    Public Sub Show_Form(ByRef connDB As ADODB.Connection, ByRef connPR As ADODB.Connection, ByVal frmParent As Form, ByVal ASFYSAE As Short, ByVal LicParams As LIC_PARAMS, ByVal KinEidos As Short, Optional ByRef IsMdiChild As Boolean = False, Optional ByRef parClipboard As String = "", Optional ByVal UsrVisStyl As Integer = 0)
        Dim frm As New FRM_PYRSYNTOMH_new
        PROT_COMMON.My_ASFYSAE = ASFYSAE
        TALVEFEN_MODULE.connSERVER = connDB
        TALVEFEN_MODULE.connPROTAS = connPR
        TALVEFEN_MODULE.SelectedVisualStyle = UsrVisStyl
        TALVEFEN_MODULE.LicParameters = LicParams
        ' The MDI path returns at once and leaves parClipboard untouched; only the modal path
        ' copies varClipboard back to the caller, then clears it so the next call starts empty.
        If IsMdiChild Then
            TALVEFEN_MODULE.ModalForm = False
            frm.MdiParent = frmParent
            frm.Show()
        Else
            TALVEFEN_MODULE.ModalForm = True
            frm.ShowDialog()
            frm.Dispose()
            parClipboard = TALVEFEN_MODULE.varClipboard
            TALVEFEN_MODULE.varClipboard = ""
        End If
    End Sub
End Class
