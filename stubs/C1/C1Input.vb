' Stand-in for ComponentOne's input controls (C1.Win.C1Input): C1Button is a Button and C1Label a Label
' whose Value is its text, both with the visual-style properties the forms set. Own code, written from
' its callers.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace C1.Win.C1Input

    ' Same numbering as C1.Win.C1Command.VisualStyle and C1.Win.C1FlexGrid.VisualStyle.
    Public Enum VisualStyle
        Custom = 0
        [System] = 1
        Office2007Blue = 2
        Office2007Silver = 3
        Office2007Black = 4
        Office2010Blue = 5
        Office2010Silver = 6
        Office2010Black = 7
        Windows7 = 8
        Office2003 = 9
        Office2003Blue = 10
        Office2003Silver = 11
        Office2003Olive = 12
        OfficeXP = 13
        WindowsXP = 14
        Classic = 15
    End Enum

    Public Class C1Button
        Inherits Button
        Private _foreColor As Color = Color.Empty
        Public Property VisualStyle As VisualStyle = VisualStyle.Custom
        Public Property VisualStyleBaseStyle As VisualStyle = VisualStyle.Custom

        ''' <summary>The button's style gives its text colour: a colour set on the form (some forms set
        ''' Control, the background) is not taken over; one set on the button is.</summary>
        Public Overrides Property ForeColor As Color
            Get
                Return If(_foreColor.IsEmpty, SystemColors.ControlText, _foreColor)
            End Get
            Set(ByVal value As Color)
                _foreColor = value
                MyBase.ForeColor = value
            End Set
        End Property
    End Class

    Public Class C1Label
        Inherits Label
        Implements ISupportInitialize

        Private _value As Object

        Public Property VisualStyle As VisualStyle = VisualStyle.Custom
        Public Property VisualStyleBaseStyle As VisualStyle = VisualStyle.Custom

        ''' <summary>The value shown; the label's text is its string form.</summary>
        Public Property Value As Object
            Get
                Return _value
            End Get
            Set(ByVal v As Object)
                _value = v
                Text = If(v Is Nothing OrElse TypeOf v Is DBNull, "", v.ToString())
            End Set
        End Property

        ' Mono's Label draws no text whose line is taller than the label; the text is drawn here, clipped.
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Using b As New SolidBrush(If(Enabled, ForeColor, SystemColors.GrayText)), f As New StringFormat(StringFormatFlags.NoWrap)
                Dim a As Integer = CInt(Math.Log(CInt(TextAlign), 2))
                f.Alignment = CType(a Mod 4, StringAlignment)
                f.LineAlignment = CType(a \ 4, StringAlignment)
                e.Graphics.DrawString(Text, Font, b, ClientRectangle, f)
            End Using
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
