' Stands in for Crystal Reports (CrystalDecisions.ReportSource): what a viewer shows. A plain
' stand-in: a report source hands over its text pages.
Namespace CrystalDecisions.ReportSource

    Public Interface IReportSource
        ''' <summary>The report laid out as pages of text lines.</summary>
        Function RenderPages() As List(Of List(Of String))
    End Interface

End Namespace
