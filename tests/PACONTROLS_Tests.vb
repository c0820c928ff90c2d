' The rules the forms rest on in the PACONTROLS text boxes: the key filter, the number limits and
' decimals, the dd/MM/yyyy date places. Keys are sent through the controls' own key handling.
Public Class PACONTROLS_Tests

    ''' <summary>
    ''' Calling the protected OnKeyPress runs the control's own key filter without a window or
    ''' keyboard. Press returns True when the control leaves the key unhandled, so the key would
    ''' reach the text, and False when the filter swallows it.
    ''' </summary>
    Private Class StringBox
        Inherits PACONTROLS.txtMyString
        Public Function Press(ByVal c As Char) As Boolean
            Dim e As New System.Windows.Forms.KeyPressEventArgs(c)
            OnKeyPress(e)
            Return Not e.Handled
        End Function
    End Class

    Private Class NumberBox
        Inherits PACONTROLS.txtMyNumber
        Public Function Press(ByVal c As Char) As Boolean
            Dim e As New System.Windows.Forms.KeyPressEventArgs(c)
            OnKeyPress(e)
            Return Not e.Handled
        End Function
        ''' <summary>
        ''' Key raises KeyDown, which is where arrow keys arrive, rather than KeyPress.
        ''' </summary>
        Public Sub Key(ByVal k As System.Windows.Forms.Keys)
            OnKeyDown(New System.Windows.Forms.KeyEventArgs(k))
        End Sub
    End Class

    Private Class DateBox
        Inherits PACONTROLS.txtMyDate
        ''' <summary>
        ''' Each character goes through OnKeyPress in order. This helper inserts no text itself, so
        ''' any change to MyText afterwards comes from the control's own key handling.
        ''' </summary>
        Public Sub Type(ByVal s As String)
            For Each c As Char In s
                OnKeyPress(New System.Windows.Forms.KeyPressEventArgs(c))
            Next
        End Sub
        ''' <summary>
        ''' Runs the Validating handlers as when focus leaves. True means the control cancelled, so
        ''' focus would stay in the box.
        ''' </summary>
        Public Function LeaveCancelled() As Boolean
            Dim e As New System.ComponentModel.CancelEventArgs()
            OnValidating(e)
            Return e.Cancel
        End Function
    End Class

    <Xunit.Fact>
    Public Sub KeyFilter_TakesOnlyWhatTheFilterNames()
        ' Back (character 8) passes under NUMERIC_ONLY, so digits-only boxes can still be edited.
        Dim box As New StringBox With {.CharAccept = PACONTROLS.txtMyString.CharactersAllowed.NUMERIC_ONLY}
        Xunit.Assert.True(box.Press("7"c))
        Xunit.Assert.False(box.Press("a"c))
        Xunit.Assert.True(box.Press(ChrW(System.Windows.Forms.Keys.Back)))

        ' ok keeps, in order, the characters of s that the shared Accepts allows for kind. This
        ' shows each filter's cut of the same input without a control.
        Dim ok = Function(kind As PACONTROLS.txtMyString.CharactersAllowed, s As String) As String
                     Dim r As String = ""
                     For Each c As Char In s
                         If PACONTROLS.txtMyString.Accepts(kind, c) Then r &= c
                     Next
                     Return r
                 End Function
        ' One Latin letter, one Greek letter, a digit, a space and the four marks / - . , so each
        ' result below shows exactly which of these classes a filter admits.
        Const KEYS_TYPED As String = "aΩ5 /-.,"
        ' txtMyNONE filters nothing: all eight characters come back.
        Xunit.Assert.Equal(KEYS_TYPED, ok(PACONTROLS.txtMyString.CharactersAllowed.txtMyNONE, KEYS_TYPED))
        Xunit.Assert.Equal("5", ok(PACONTROLS.txtMyString.CharactersAllowed.OnlyNumbers, KEYS_TYPED))
        Xunit.Assert.Equal("5.", ok(PACONTROLS.txtMyString.CharactersAllowed.NUM_DOT, KEYS_TYPED))
        Xunit.Assert.Equal("5/", ok(PACONTROLS.txtMyDate.CharactersAllowed.NUM_SLASH, KEYS_TYPED))
        Xunit.Assert.Equal("aΩ5", ok(PACONTROLS.txtMyString.CharactersAllowed.AlphaNumeric, KEYS_TYPED))
        Xunit.Assert.Equal("aΩ", ok(PACONTROLS.txtMyString.CharactersAllowed.Letter, KEYS_TYPED))
        Xunit.Assert.Equal("aΩ ", ok(PACONTROLS.txtMyString.CharactersAllowed.ONLY_LETTERS_AND_SPACE_STRING, KEYS_TYPED))
        ' The last four filters differ only in what they drop. AllNoSpecial drops the four marks,
        ' AllNotSpace only the space, non_slash_space_no_hyph the slash, space and hyphen, and
        ' NO_NUMS the digit.
        Xunit.Assert.Equal("aΩ5 ", ok(PACONTROLS.txtMyString.CharactersAllowed.AllNoSpecial, KEYS_TYPED))
        Xunit.Assert.Equal("aΩ5/-.,", ok(PACONTROLS.txtMyString.CharactersAllowed.AllNotSpace, KEYS_TYPED))
        Xunit.Assert.Equal("aΩ5.,", ok(PACONTROLS.txtMyString.CharactersAllowed.non_slash_space_no_hyph, KEYS_TYPED))
        Xunit.Assert.Equal("aΩ /-.,", ok(PACONTROLS.txtMyString.CharactersAllowed.NO_NUMS, KEYS_TYPED))
    End Sub

    <Xunit.Fact>
    Public Sub Number_StaysWithinLimitsAndDecimals()
        ' The increment of 1000 is far larger than the 0 to 999.99 range, so a single arrow press
        ' must be clamped.
        Dim box As New NumberBox With {.MyMax = 999.99D, .MyDecimalPlaces = 2, .MyIncrement = 1000, .EnableArrowKeys = True}
        ' 12.345 stored with two places reads back 12.35, so a half here rounds up, not to the
        ' even 12.34.
        box.MyValue = 12.345D
        Xunit.Assert.Equal(12.35D, box.MyValue)
        ' A negative is stored as 0, so 0 works as the lower limit with no minimum set.
        box.MyValue = -5
        Xunit.Assert.Equal(0D, box.MyValue)
        ' Up from 0 gives 0 + 1000 = 1000, clamped to 999.99. Down then gives 999.99 - 1000 =
        ' -0.01, clamped to 0.
        box.Key(System.Windows.Forms.Keys.Up)
        Xunit.Assert.Equal(999.99D, box.MyValue)
        box.Key(System.Windows.Forms.Keys.Down)
        Xunit.Assert.Equal(0D, box.MyValue)
        ' With the floor at 0 the minus key is refused.
        Xunit.Assert.False(box.Press("-"c))
    End Sub

    <Xunit.Fact>
    Public Sub Number_ShowsAndReadsTheCultureFormat()
        ' The thread culture is swapped for el-GR and put back in Finally, so a failing assert
        ' cannot leave other tests in Greek format.
        Dim was As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("el-GR")
        Try
            Dim box As New NumberBox With {.MyMax = 9999999, .MyDecimalPlaces = 2, .MyThousandsSeparator = True}
            box.MyValue = 1234.5D
            ' el-GR groups with "." and marks decimals with ",", so 1234.5 at two places with
            ' grouping shows as 1.234,50.
            Xunit.Assert.Equal("1.234,50", box.MyText)
            ' A second decimal comma is refused while the text already has one. After SelectAll
            ' the typed key replaces the whole text, so the comma is accepted.
            Xunit.Assert.False(box.Press(","c))
            box.SelectAll()
            Xunit.Assert.True(box.Press(","c))
            ' The text is read in the current culture and rounded to two places: 2.345,678 gives
            ' 2345.68.
            box.MyText = "2.345,678"
            Xunit.Assert.Equal(2345.68D, box.MyValue)
        Finally
            System.Threading.Thread.CurrentThread.CurrentCulture = was
        End Try
    End Sub

    <Xunit.Fact>
    Public Sub Date_TypingFillsTheDatePlaces()
        ' The date starts as the all-zero mask with the caret at the first place, so typing
        ' overwrites places instead of inserting.
        Dim box As New DateBox With {.CharAccept = PACONTROLS.txtMyDate.CharactersAllowed.NUM_SLASH, .MyText = "00/00/0000"}
        box.SelectionStart = 0
        ' A slash after a single digit pads it: "7/" fills 07 and "3/" fills 03, then 2024 fills
        ' the year places.
        box.Type("7/3/2024")
        Xunit.Assert.Equal("07/03/2024", box.MyText)
        ' Back does not shorten the text. It turns the place before the caret, the year's last
        ' digit, back to 0, so 2024 becomes 2020.
        box.Type(ChrW(System.Windows.Forms.Keys.Back))
        Xunit.Assert.Equal("07/03/2020", box.MyText)
        ' With Force_Input_Date the Validating check tests the date. 07/03/2020 passes, while
        ' 31/02/2024 is refused because February 2024 has 29 days, so leaving is cancelled.
        box.Force_Input_Date = True
        Xunit.Assert.False(box.LeaveCancelled())
        box.MyText = "31/02/2024"
        Xunit.Assert.True(box.LeaveCancelled())
    End Sub
End Class
