Partial Public Class frm_SKAFSYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The boat branch (klados). The designer holds it where its value, 15, stands (MaxLength, label
    ''' heights …), as 007's form of the same shape does with DIAFKLADOS.
    ''' </summary>
    Private Const SKAFKLADOS As Integer = 15

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdEXIT.Click
        Me.Close()
    End Sub

    ''' <summary>Prints the quick quote that the REP_PYR_* tables hold.</summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmdPRINT.Click
        Dim F As New frm_PRINT_PROTASH
        F.ShowDialog()
    End Sub

End Class
