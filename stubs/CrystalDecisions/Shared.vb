' Stands in for Crystal Reports (CrystalDecisions.Shared): the log-on settings a report's tables
' take and the export format. A plain stand-in: the report reads its rows from SetDataSource.
Namespace CrystalDecisions.[Shared]

    Public Enum ExportFormatType
        PortableDocFormat = 5
    End Enum

    ''' <summary>Where a report table's data lives (here the database file in ServerName).</summary>
    Public Class ConnectionInfo
        Public Property ServerName() As String = ""
        Public Property DatabaseName() As String = ""
        Public Property UserID() As String = ""
        Public Property Password() As String = ""
    End Class

    Public Class TableLogOnInfo
        Public Property ConnectionInfo() As ConnectionInfo = New ConnectionInfo()
        Public Property TableName() As String = ""
    End Class

End Namespace
