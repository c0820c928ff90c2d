Imports CrystalDecisions.CrystalReports.Engine
''' <summary>
''' The car quick quote report (typed report of the Crystal stand-in). Its data is the REP_PROTMAS
''' row that cmdPrint_Click writes, with the quote's covers in REP_PROTKAL and its discounts and
''' surcharges in REP_PROTEKPEPI.
''' </summary>
Public Class rpt_SYNTOMH
    Inherits ReportDocument

    Public Sub New()
        AddTable("REP_PROTMAS")
        AddTable("REP_PROTKAL")
        AddTable("REP_PROTEKPEPI")
        AddSection("SectRepHeader")
        AddDetails("SectDetails")
        AddSection("SectRepFooter")
    End Sub
End Class
