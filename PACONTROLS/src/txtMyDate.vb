''' <summary>
''' A date field whose text is always dd/MM/yyyy ("00/00/0000" for no date): typed digits overwrite
''' the digit places from the caret on and the slashes stay where they are; "/" (where CharAccept
''' takes it) moves on to the next part, putting a 0 before a single digit of day or month;
''' other characters are not taken; Backspace and Delete put 0 back. With Force_Input_Date the
''' focus does not leave the field until it holds a real date.
''' </summary>
Public Class txtMyDate
    Inherits txtMyString

    Private Const EMPTY_DATE As String = "00/00/0000"

    Public Property Force_Input_Date() As Boolean

    ''' <summary>True when the text is a real date in dd/MM/yyyy.</summary>
    Public ReadOnly Property IsValidDate() As Boolean
        Get
            Dim d As Date
            Return Date.TryParseExact(Text, "dd/MM/yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, d)
        End Get
    End Property

    ' The text in dd/MM/yyyy shape: a text of another shape gives its digits, padded with 0.
    Private Function Shaped() As String
        Dim t As String = Text
        If t.Length = 10 AndAlso t(2) = "/"c AndAlso t(5) = "/"c Then Return t
        Dim digits As String = ""
        For Each c As Char In t
            If Char.IsDigit(c) AndAlso digits.Length < 8 Then digits &= c
        Next
        digits = digits.PadRight(8, "0"c)
        Return digits.Substring(0, 2) & "/" & digits.Substring(2, 2) & "/" & digits.Substring(4, 4)
    End Function

    ' Puts c at position p of the shaped text and leaves the caret at caret.
    Private Sub PutAt(ByVal p As Integer, ByVal c As Char, ByVal caret As Integer)
        Dim t As Char() = Shaped().ToCharArray()
        t(p) = c
        Text = New String(t)
        SelectionLength = 0
        SelectionStart = caret
    End Sub

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        If [ReadOnly] Then
            MyBase.OnKeyPress(e)
            Return
        End If
        Dim c As Char = e.KeyChar
        Dim p As Integer = SelectionStart
        If c = ChrW(Keys.Back) Then
            e.Handled = True
            If p = 3 OrElse p = 6 Then p -= 1
            If p > 0 Then PutAt(p - 1, "0"c, p - 1)
            Return
        End If
        If Char.IsControl(c) Then
            MyBase.OnKeyPress(e)
            Return
        End If
        e.Handled = True
        If Not Accepts(CharAccept, c) Then Return
        If c = "/"c Then
            ' after one digit of the day or month, that digit becomes the part's second one: 7/ gives 07/
            If p = 1 OrElse p = 4 Then
                Dim t As String = Shaped()
                PutAt(p, t(p - 1), p)
                PutAt(p - 1, "0"c, p)
            End If
            SelectionLength = 0
            SelectionStart = If(p < 3, 3, If(p < 6, 6, p))
        ElseIf Char.IsDigit(c) Then
            If p = 2 OrElse p = 5 Then p += 1
            If p >= 10 Then Return
            PutAt(p, c, If(p = 1 OrElse p = 4, p + 2, p + 1))
        End If
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Delete AndAlso Not [ReadOnly] Then
            Dim p As Integer = SelectionStart
            If p = 2 OrElse p = 5 Then p += 1
            If p < 10 Then PutAt(p, "0"c, p)
            e.Handled = True
            Return
        End If
        MyBase.OnKeyDown(e)
    End Sub

    Protected Overrides Sub OnEnter(ByVal e As EventArgs)
        MyBase.OnEnter(e)
        SelectionStart = 0
        SelectionLength = 0
    End Sub

    Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
        If Force_Input_Date AndAlso Not IsValidDate Then e.Cancel = True
        MyBase.OnValidating(e)
    End Sub
End Class
