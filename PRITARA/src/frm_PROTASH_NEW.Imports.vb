Imports C1.Win.C1FlexGrid

Partial Public Class frm_PROTASH_NEW
    Inherits System.Windows.Forms.Form
End Class
