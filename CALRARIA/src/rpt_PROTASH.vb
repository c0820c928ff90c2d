Imports CrystalDecisions.CrystalReports.Engine
''' <summary>
''' The car proposal report (typed report of the Crystal stand-in). Its data is the REP_PROTMAS
''' row that SaveReportData writes, its covers in REP_PROTKAL and its discounts and surcharges in
''' REP_PROTEKPEPI. The print forms switch its sections and objects by name: the agency's or the
''' insurer's heading, the receipt (SectEksofil), the discounts (SectEkp) and surcharges (SectEpi).
''' </summary>
Public Class rpt_PROTASH
    Inherits ReportDocument

    Public Sub New()
        AddTable("REP_PROTMAS")
        AddTable("REP_PROTKAL")
        AddTable("REP_PROTEKPEPI")
        AddSection("SectRepHeader", "lblPROSFTITLE", "lblAITTITLE", "lblKATOXOS", "lblPROTID", "fldPROTID", _
                   "lblYDROGDIEYTH", "lblYDROGTO", "picYDROG", "picLANRATIX")
        AddDetails("SectDetails")
        AddSection("SectEkp")
        AddSection("SectEpi")
        AddSection("SectEksofil", "picYDROG2", "picLANRATIX2")
        AddSection("SectRepFooter")
    End Sub
End Class
