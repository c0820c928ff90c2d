Imports ADODB
Partial Public Class frm_PELCIF_NEW
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
#End Region
End Class
