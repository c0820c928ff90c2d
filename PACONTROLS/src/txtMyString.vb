''' <summary>
''' The text box that the forms build their fields from. MyText is the text; CharAccept filters the
''' keys typed; the field takes FocusColor while it has the focus and MyBackColor otherwise; F4 (and
''' F8 where F8F4Zoom is set) raises F4Pressed when F4Zoom is set; every change of the text raises
''' Text_Changed. txtMyDate and txtMyNumber build on it.
''' </summary>
Public Class txtMyString
    Inherits TextBox

    ''' <summary>
    ''' The keys a field takes. The forms name the same filters in many spellings; each spelling
    ''' stands here and takes the filter its name says (see Accepts).
    ''' </summary>
    Public Enum CharactersAllowed
        ' every key
        All
        AllCharacters
        ALL_CHARACTERS
        AllKeys
        TOTAL_CHARS
        ''' <summary>
        ''' None, txtMyNONE and NoApplied are not named in Accepts, so they fall to its Case Else
        ''' like All and let every character through.
        ''' </summary>
        None
        txtMyNONE
        NoApplied
        ' every key but the named ones
        AllNoSpecial
        ''' <summary>
        ''' AllNotSpace refuses only the space; NO_NUMS, below, refuses only characters that
        ''' Char.IsDigit counts as digits.
        ''' </summary>
        AllNotSpace
        non_slash_space_no_hyph
        NO_NUMS
        ' letters and digits, letters
        AlphaNumeric
        AlphaOnly
        ALPHA_ONLY
        Letter
        ONLY_LETTERS_AND_SPACE_STRING
        ' digits
        Numeric
        numeric_Renamed
        NumericOnly
        NUMERIC_ONLY
        Numerics
        NUMERICS_ONLY
        OnlyNumeric
        Number
        Numbers
        NumbersOnly
        Numbers_only
        OnlyNumbers
        ONLY_NUMBERS
        ONLY_NUMS
        ALL_NUMBERS
        Digits
        OnlyNumKeyb
        txtMyNUM
        ' digits and a separator
        NUM_DOT
        NUM_SLASH
        SLASH_ALLOWED
        ''' <summary>
        ''' txtMyDate tests its keys with Accepts(CharAccept, c), so a date field needs one of these
        ''' three kinds before typing "/" can move on to the next part.
        ''' </summary>
        txtMyDATE
    End Enum

    ''' <summary>
    ''' Until CharAccept is set, the filter lets every key through.
    ''' </summary>
    Private m_CharAccept As CharactersAllowed = CharactersAllowed.All
    ''' <summary>
    ''' Color.Empty means no focus color: OnEnter then leaves BackColor as it is.
    ''' </summary>
    Private m_FocusColor As Color = Color.Empty
    Private m_BackColor As Color = SystemColors.Window
    Private m_ToolTipText As String = ""
    ''' <summary>
    ''' Made on the first non-empty ToolTipText and disposed with the control.
    ''' </summary>
    Private m_ToolTip As ToolTip

    Public Event F4Pressed()
    Public Event Text_Changed(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>True when the filter kind lets the character c be typed.</summary>
    Public Shared Function Accepts(ByVal kind As CharactersAllowed, ByVal c As Char) As Boolean
        ' Each kind not listed below, and any value outside the enum, reaches Case Else and
        ' accepts the character.
        Select Case kind
            Case CharactersAllowed.AllNoSpecial
                ' Letters, digits and the space pass; punctuation does not, so "-" or "." is
                ' refused.
                Return Char.IsLetterOrDigit(c) OrElse c = " "c
            Case CharactersAllowed.AllNotSpace
                Return c <> " "c
            Case CharactersAllowed.non_slash_space_no_hyph
                Return c <> "/"c AndAlso c <> " "c AndAlso c <> "-"c
            Case CharactersAllowed.NO_NUMS
                Return Not Char.IsDigit(c)
            Case CharactersAllowed.AlphaNumeric
                Return Char.IsLetterOrDigit(c)
            Case CharactersAllowed.AlphaOnly, CharactersAllowed.ALPHA_ONLY, CharactersAllowed.Letter
                Return Char.IsLetter(c)
            Case CharactersAllowed.ONLY_LETTERS_AND_SPACE_STRING
                Return Char.IsLetter(c) OrElse c = " "c
            Case CharactersAllowed.Numeric, CharactersAllowed.numeric_Renamed, CharactersAllowed.NumericOnly,
                 CharactersAllowed.NUMERIC_ONLY, CharactersAllowed.Numerics, CharactersAllowed.NUMERICS_ONLY,
                 CharactersAllowed.OnlyNumeric, CharactersAllowed.Number, CharactersAllowed.Numbers,
                 CharactersAllowed.NumbersOnly, CharactersAllowed.Numbers_only, CharactersAllowed.OnlyNumbers,
                 CharactersAllowed.ONLY_NUMBERS, CharactersAllowed.ONLY_NUMS, CharactersAllowed.ALL_NUMBERS,
                 CharactersAllowed.Digits, CharactersAllowed.OnlyNumKeyb, CharactersAllowed.txtMyNUM
                ' The test is the "0" to "9" range, not Char.IsDigit, so digits from other
                ' scripts, such as full-width ones, are refused.
                Return c >= "0"c AndAlso c <= "9"c
            Case CharactersAllowed.NUM_DOT
                Return (c >= "0"c AndAlso c <= "9"c) OrElse c = "."c
            Case CharactersAllowed.NUM_SLASH, CharactersAllowed.SLASH_ALLOWED, CharactersAllowed.txtMyDATE
                Return (c >= "0"c AndAlso c <= "9"c) OrElse c = "/"c
            Case Else
                Return True
        End Select
    End Function

    ''' <summary>
    ''' Setting MyText sets Text, so it goes through OnTextChanged and raises Text_Changed like
    ''' typing does.
    ''' </summary>
    Public Property MyText() As String
        Get
            Return Text
        End Get
        Set(ByVal value As String)
            Text = value
        End Set
    End Property

    Public Property CharAccept() As CharactersAllowed
        Get
            Return m_CharAccept
        End Get
        Set(ByVal value As CharactersAllowed)
            m_CharAccept = value
        End Set
    End Property

    ''' <summary>F4 raises F4Pressed.</summary>
    Public Property F4Zoom() As Boolean

    ''' <summary>F8 raises F4Pressed too.</summary>
    Public Property F8F4Zoom() As Boolean

    Public Property FocusColor() As Color
        Get
            Return m_FocusColor
        End Get
        Set(ByVal value As Color)
            m_FocusColor = value
            ' Out of focus the color is only stored; OnEnter applies it when the field next gets
            ' the focus.
            If Focused AndAlso Not value.IsEmpty Then BackColor = value
        End Set
    End Property

    Public Property MyBackColor() As Color
        Get
            Return m_BackColor
        End Get
        Set(ByVal value As Color)
            m_BackColor = value
            ' While the field has the focus and a focus color, the new color is only stored;
            ' OnLeave applies it.
            If Not Focused OrElse m_FocusColor.IsEmpty Then BackColor = value
        End Set
    End Property

    Public Property MyForeColor() As Color
        Get
            Return ForeColor
        End Get
        Set(ByVal value As Color)
            ForeColor = value
        End Set
    End Property

    Public Property MyFont() As Font
        Get
            Return Font
        End Get
        Set(ByVal value As Font)
            Font = value
        End Set
    End Property

    Public Property MyCharacterCasing() As CharacterCasing
        Get
            Return CharacterCasing
        End Get
        Set(ByVal value As CharacterCasing)
            CharacterCasing = value
        End Set
    End Property

    Public Property MyMultiLine() As Boolean
        Get
            Return Multiline
        End Get
        Set(ByVal value As Boolean)
            Multiline = value
        End Set
    End Property

    Public Property Alignment() As HorizontalAlignment
        Get
            Return TextAlign
        End Get
        Set(ByVal value As HorizontalAlignment)
            TextAlign = value
        End Set
    End Property

    Public Property Appearance() As BorderStyle
        Get
            Return BorderStyle
        End Get
        Set(ByVal value As BorderStyle)
            BorderStyle = value
        End Set
    End Property

    Public Property Read_Only() As Boolean
        Get
            Return [ReadOnly]
        End Get
        Set(ByVal value As Boolean)
            [ReadOnly] = value
        End Set
    End Property

    Public Property ToolTipText() As String
        Get
            Return m_ToolTipText
        End Get
        Set(ByVal value As String)
            ' Nothing is kept as "".
            m_ToolTipText = If(value, "")
            ' No ToolTip is made for an empty text; once one exists, setting "" passes the empty
            ' text on to SetToolTip.
            If m_ToolTip Is Nothing AndAlso m_ToolTipText = "" Then Return
            If m_ToolTip Is Nothing Then m_ToolTip = New ToolTip()
            m_ToolTip.SetToolTip(Me, m_ToolTipText)
        End Set
    End Property

    Protected Overrides Sub OnEnter(ByVal e As EventArgs)
        ' With an empty focus color the field keeps its current back color while focused.
        If Not m_FocusColor.IsEmpty Then BackColor = m_FocusColor
        MyBase.OnEnter(e)
    End Sub

    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
        ' MyBackColor comes back on every leave, whether or not a focus color was shown.
        BackColor = m_BackColor
        MyBase.OnLeave(e)
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        ' With Shift held, F4 and F8 go on to the base. F8 raises the event when F8F4Zoom alone is
        ' set, without F4Zoom.
        If Not e.Shift AndAlso ((e.KeyCode = Keys.F4 AndAlso F4Zoom) OrElse (e.KeyCode = Keys.F8 AndAlso F8F4Zoom)) Then
            e.Handled = True
            RaiseEvent F4Pressed()
            Return
        End If
        MyBase.OnKeyDown(e)
    End Sub

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        ' Control characters such as Backspace skip the filter. txtMyNumber passes its allowed
        ' digits and separators on to this method, so CharAccept can still refuse them there.
        ' txtMyDate handles printable keys itself and does not call this method for them.
        If Not Char.IsControl(e.KeyChar) AndAlso Not Accepts(m_CharAccept, e.KeyChar) Then
            e.Handled = True
            Return
        End If
        MyBase.OnKeyPress(e)
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        ' The base runs first, so TextChanged handlers run before Text_Changed. txtMyNumber
        ' updates MyValue before calling this, so Text_Changed handlers see the new value.
        MyBase.OnTextChanged(e)
        RaiseEvent Text_Changed(Me, e)
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The ToolTip is disposed only when disposing is True and only if one was made.
        If disposing AndAlso m_ToolTip IsNot Nothing Then m_ToolTip.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
