''' <summary>
''' Shows a confirm/reject choice and stores the answer in the shared ClipConfReg before closing:
''' "1" for confirm, and "2" for reject or Escape.
''' </summary>
Public Class ConfirmReject

    Private Sub ConfirmReject_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape counts as a rejection and writes the same "2" as cmdReject.
        If e.KeyCode = Keys.Escape Then
            ClipConfReg = "2"
            e.Handled = True
            Me.Close()
            Exit Sub
        End If

    End Sub
    Private Sub ConfirmReject_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starting with confirm focused makes it the button the keyboard acts on first.
        cmdConfirm.Focus()
        cmdConfirm.Select()
    End Sub
    Private Sub cmdConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfirm.Click
        ClipConfReg = "1"
        Me.Close()
    End Sub

    Private Sub cmdReject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReject.Click
        ClipConfReg = "2"
        Me.Close()
    End Sub
End Class
