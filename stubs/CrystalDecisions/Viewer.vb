' Stands in for Crystal Reports (CrystalDecisions.Windows.Forms): the report viewer. A plain
' stand-in: it shows the report source's text pages in a read-only text box.
Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly m_Pages As New TextBox()
        Private m_Source As Object

        Public Sub New()
            m_Pages.Multiline = True
            m_Pages.ReadOnly = True
            m_Pages.WordWrap = False
            m_Pages.ScrollBars = ScrollBars.Both
            m_Pages.BackColor = Color.White
            m_Pages.Font = New Font(FontFamily.GenericMonospace, 9.0F)
            m_Pages.Dock = DockStyle.Fill
            Controls.Add(m_Pages)
        End Sub

        Public Property ReportSource() As Object
            Get
                Return m_Source
            End Get
            Set(ByVal value As Object)
                m_Source = value
                RefreshReport()
            End Set
        End Property

        ''' <summary>Lays the report source out again and shows its pages.</summary>
        Public Sub RefreshReport()
            Dim source As IReportSource = TryCast(m_Source, IReportSource)
            If source Is Nothing Then
                m_Pages.Text = ""
                Return
            End If
            Dim pages As List(Of List(Of String)) = source.RenderPages()
            Dim text As New System.Text.StringBuilder()
            For i As Integer = 0 To pages.Count - 1
                If i > 0 Then text.AppendLine().AppendLine(New String("="c, 40) & " " & (i + 1) & " / " & pages.Count).AppendLine()
                For Each line As String In pages(i)
                    text.AppendLine(line)
                Next
            Next
            m_Pages.Text = text.ToString()
            m_Pages.Select(0, 0)
        End Sub

        ''' <summary>
        ''' The properties from here down are only stored, and nothing in this stub reads them. The
        ''' Crystal Reports viewer uses them to set its toolbar, its group tree and the records it
        ''' shows.
        ''' </summary>
        Public Property ActiveViewIndex() As Integer = -1
        Public Property DisplayGroupTree() As Boolean
        Public Property ShowCloseButton() As Boolean = True
        Public Property ShowGroupTreeButton() As Boolean = True
        Public Property ShowRefreshButton() As Boolean = True
        Public Property SelectionFormula() As String = ""
        Public Property ViewTimeSelectionFormula() As String = ""
    End Class

End Namespace
