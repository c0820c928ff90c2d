''' <summary>
''' A number field. MyValue is the number, kept within MyMin..MyMax and rounded to MyDecimalPlaces;
''' the text shows it in the current culture's number format (as NUMERIC_FUNCTIONS.number_format does),
''' with digit grouping when MyThousandsSeparator is set. Typing takes digits, the culture's decimal
''' separator when there are decimal places and a leading minus when MyMin is below 0; what is typed
''' becomes MyValue at once and is shown formatted when the field loses the focus. With
''' EnableArrowKeys, Up and Down add and take MyIncrement.
''' </summary>
Public Class txtMyNumber
    Inherits txtMyString

    Private m_Value As Decimal
    Private m_Min As Decimal = 0D
    Private m_Max As Decimal = 100D
    Private m_DecimalPlaces As Integer
    Private m_ThousandsSeparator As Boolean
    Private m_Showing As Boolean

    Public Sub New()
        MyBase.New()
        TextAlign = HorizontalAlignment.Right
        ShowValue()
    End Sub

    Public Property MyValue() As Decimal
        Get
            Return m_Value
        End Get
        Set(ByVal value As Decimal)
            m_Value = Fit(value)
            ShowValue()
        End Set
    End Property

    Public Property MyMin() As Decimal
        Get
            Return m_Min
        End Get
        Set(ByVal value As Decimal)
            m_Min = value
            If m_Max < m_Min Then m_Max = m_Min
            MyValue = m_Value
        End Set
    End Property

    Public Property MyMax() As Decimal
        Get
            Return m_Max
        End Get
        Set(ByVal value As Decimal)
            m_Max = value
            If m_Min > m_Max Then m_Min = m_Max
            MyValue = m_Value
        End Set
    End Property

    Public Property MyDecimalPlaces() As Integer
        Get
            Return m_DecimalPlaces
        End Get
        Set(ByVal value As Integer)
            m_DecimalPlaces = Math.Max(0, Math.Min(28, value))
            MyValue = m_Value
        End Set
    End Property

    Public Property MyIncrement() As Decimal = 1D

    Public Property MyThousandsSeparator() As Boolean
        Get
            Return m_ThousandsSeparator
        End Get
        Set(ByVal value As Boolean)
            m_ThousandsSeparator = value
            ShowValue()
        End Set
    End Property

    Public Property EnableArrowKeys() As Boolean

    ''' <summary>Where the up-down buttons of the original stood; kept for the designers.</summary>
    Public Property UpDownAlign() As LeftRightAlignment = LeftRightAlignment.Right

    ' value rounded to the decimal places and brought within MyMin..MyMax
    Private Function Fit(ByVal value As Decimal) As Decimal
        value = Math.Round(value, m_DecimalPlaces, MidpointRounding.AwayFromZero)
        If value < m_Min Then value = m_Min
        If value > m_Max Then value = m_Max
        Return value
    End Function

    Private Sub ShowValue()
        m_Showing = True
        Text = m_Value.ToString(If(m_ThousandsSeparator, "N", "F") & m_DecimalPlaces, CultureInfo.CurrentCulture)
        m_Showing = False
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        If Not m_Showing Then
            Dim typed As Decimal
            Dim t As String = Text.Trim()
            If t = "" OrElse t = NumberFormatInfo.CurrentInfo.NegativeSign Then
                m_Value = Fit(0D)
            ElseIf Decimal.TryParse(t, NumberStyles.Number, CultureInfo.CurrentCulture, typed) Then
                m_Value = Fit(typed)
            End If
        End If
        MyBase.OnTextChanged(e)
    End Sub

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        Dim c As Char = e.KeyChar
        If Not Char.IsControl(c) AndAlso Not Char.IsDigit(c) Then
            Dim nf As NumberFormatInfo = NumberFormatInfo.CurrentInfo
            Dim rest As String = Text.Remove(SelectionStart, SelectionLength)
            Dim ok As Boolean = False
            If c.ToString() = nf.NumberDecimalSeparator Then
                ok = m_DecimalPlaces > 0 AndAlso Not rest.Contains(nf.NumberDecimalSeparator)
            ElseIf c.ToString() = nf.NegativeSign Then
                ok = m_Min < 0 AndAlso SelectionStart = 0 AndAlso Not rest.Contains(nf.NegativeSign)
            End If
            If Not ok Then
                e.Handled = True
                Return
            End If
        End If
        MyBase.OnKeyPress(e)
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        If EnableArrowKeys AndAlso Not [ReadOnly] AndAlso (e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down) Then
            MyValue = m_Value + If(e.KeyCode = Keys.Up, MyIncrement, -MyIncrement)
            SelectionStart = Text.Length
            e.Handled = True
            Return
        End If
        MyBase.OnKeyDown(e)
    End Sub

    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
        ShowValue()
        MyBase.OnLeave(e)
    End Sub
End Class
