' Stands in for Crystal Reports (CrystalDecisions.CrystalReports.Engine). A plain stand-in
' renderer: a report lays out the rows of its data source, field by field, as text pages, leaving
' out suppressed sections and objects; it previews them in CrystalReportViewer, prints them through
' System.Drawing.Printing and exports them as a minimal PDF.
'
' A typed report inherits ReportDocument and names its parts in its constructor:
'   AddTable("REP_PROTMAS")                              a table of the report (Database.Tables)
'   AddSection("SectRepHeader", "lblPROTID", "fldPROTID") a section and its report objects
'   AddDetails("SectDetails", "fldNAME")                 the section laid out once for each row
' Sections are laid out in the order they are added; without a details section the rows follow
' the last section. A recordset given to SetDataSource is the first table's data; the report's
' other tables are read through that recordset's connection and laid out after its rows.

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Implements IReportSource

        Private Const LINES_PER_PAGE As Integer = 60
        Private Const CHARS_PER_LINE As Integer = 90

        Private ReadOnly m_Database As New Database()
        Private ReadOnly m_Definition As New ReportDefinition()
        Private ReadOnly m_PrintOptions As New PrintOptions()
        Private m_Details As Section
        Private m_Columns As New List(Of String)
        Private m_Rows As New List(Of Object())
        Private m_Linked As New List(Of String)

        Public ReadOnly Property Database() As Database
            Get
                Return m_Database
            End Get
        End Property

        Public ReadOnly Property ReportDefinition() As ReportDefinition
            Get
                Return m_Definition
            End Get
        End Property

        Public ReadOnly Property PrintOptions() As PrintOptions
            Get
                Return m_PrintOptions
            End Get
        End Property

        ''' <summary>Adds a table of the report, whose log-on info the caller can set.</summary>
        Protected Sub AddTable(ByVal name As String)
            m_Database.Tables.Add(New Table(name))
        End Sub

        ''' <summary>Adds a section with its report objects, laid out once.</summary>
        Protected Function AddSection(ByVal name As String, ByVal ParamArray objectNames() As String) As Section
            Dim s As New Section(name, objectNames)
            m_Definition.Sections.Add(s)
            Return s
        End Function

        ''' <summary>Adds the section that is laid out once for each row of the data.</summary>
        Protected Function AddDetails(ByVal name As String, ByVal ParamArray objectNames() As String) As Section
            m_Details = AddSection(name, objectNames)
            Return m_Details
        End Function

        ''' <summary>
        ''' Takes the report's rows: from a DataSet (its first table), a DataTable, or a recordset
        ''' read from its first row to EOF through Fields(i).Name and .Value. With a recordset, the
        ''' report's other tables are read whole through its ActiveConnection, a line a row.
        ''' </summary>
        Public Sub SetDataSource(ByVal dataSource As Object)
            m_Columns = New List(Of String)
            m_Rows = New List(Of Object())
            m_Linked = New List(Of String)
            If TypeOf dataSource Is DataSet Then dataSource = CType(dataSource, DataSet).Tables(0)
            If TypeOf dataSource Is DataTable Then
                Dim table As DataTable = CType(dataSource, DataTable)
                For Each c As DataColumn In table.Columns
                    m_Columns.Add(c.ColumnName)
                Next
                For Each r As DataRow In table.Rows
                    If r.RowState <> DataRowState.Deleted Then m_Rows.Add(r.ItemArray)
                Next
                Return
            End If
            ReadRows(dataSource, m_Columns, m_Rows)
            For t As Integer = 1 To m_Database.Tables.Count - 1
                Dim name As String = m_Database.Tables(t).Name
                Dim columns As New List(Of String)
                Dim rows As New List(Of Object())
                Dim rs As Object = dataSource.ActiveConnection.Execute("SELECT * FROM " & name)
                ReadRows(rs, columns, rows)
                rs.Close()
                m_Linked.Add("[" & name & "] " & rows.Count)
                m_Linked.Add("  " & String.Join(" | ", columns.ToArray()))
                For Each row As Object() In rows
                    m_Linked.Add("  " & String.Join(" | ", Array.ConvertAll(row, AddressOf FieldText)))
                Next
                m_Linked.Add("")
            Next
        End Sub

        ' The rows of a recordset, from its first row to EOF, through Fields(i).Name and .Value.
        Private Shared Sub ReadRows(ByVal rs As Object, ByVal columns As List(Of String), ByVal rows As List(Of Object()))
            Try
                rs.MoveFirst()
            Catch ex As Exception
                ' a forward-only recordset that was just opened already stands on its first row
            End Try
            Dim fields As Object = rs.Fields
            Dim count As Integer = fields.Count
            For i As Integer = 0 To count - 1
                columns.Add(CStr(fields.Item(i).Name))
            Next
            Do While Not CBool(rs.EOF)
                fields = rs.Fields
                Dim values(count - 1) As Object
                For i As Integer = 0 To count - 1
                    values(i) = fields.Item(i).Value
                Next
                rows.Add(values)
                rs.MoveNext()
            Loop
        End Sub

        ''' <summary>The rows were read by SetDataSource; the next layout shows the sections as set now.</summary>
        Public Sub Refresh()
        End Sub

        ''' <summary>Lets go of the rows that SetDataSource read.</summary>
        Public Sub Close()
            m_Columns = New List(Of String)
            m_Rows = New List(Of Object())
            m_Linked = New List(Of String)
        End Sub

        Public Sub Dispose()
            Close()
        End Sub

        ''' <summary>The report as pages of text lines.</summary>
        Public Function RenderPages() As List(Of List(Of String)) Implements IReportSource.RenderPages
            Dim lines As New List(Of String)
            lines.Add(Me.GetType().Name)
            lines.Add("")
            For Each s As Section In m_Definition.Sections
                If s Is m_Details Then
                    For r As Integer = 0 To m_Rows.Count - 1
                        LayOutSection(lines, s, m_Rows(r), r)
                    Next
                    lines.AddRange(m_Linked)
                Else
                    LayOutSection(lines, s, Nothing, -1)
                End If
            Next
            If m_Details Is Nothing Then
                For r As Integer = 0 To m_Rows.Count - 1
                    LayOutRow(lines, m_Rows(r), r)
                Next
                lines.AddRange(m_Linked)
            End If

            Dim pages As New List(Of List(Of String))
            Dim page As List(Of String) = Nothing
            For Each full As String In lines
                Dim rest As String = full
                Do
                    If page Is Nothing OrElse page.Count = LINES_PER_PAGE Then
                        page = New List(Of String)
                        pages.Add(page)
                    End If
                    Dim piece As String = If(rest.Length > CHARS_PER_LINE, rest.Substring(0, CHARS_PER_LINE), rest)
                    page.Add(piece)
                    rest = rest.Substring(piece.Length)
                Loop While rest.Length > 0
            Next
            Return pages
        End Function

        Private Sub LayOutSection(ByVal lines As List(Of String), ByVal s As Section, ByVal row As Object(), ByVal index As Integer)
            If s.SectionFormat.EnableSuppress Then Return
            Dim shown As New List(Of String)
            For Each o As ReportObject In s.ReportObjects
                If Not o.ObjectFormat.EnableSuppress Then shown.Add(o.Name)
            Next
            lines.Add("[" & s.Name & "] " & String.Join("  ", shown.ToArray()))
            If row IsNot Nothing Then LayOutRow(lines, row, index)
            lines.Add("")
        End Sub

        Private Sub LayOutRow(ByVal lines As List(Of String), ByVal row As Object(), ByVal index As Integer)
            lines.Add("  " & (index + 1) & " / " & m_Rows.Count)
            For i As Integer = 0 To m_Columns.Count - 1
                lines.Add("  " & m_Columns(i) & ": " & FieldText(row(i)))
            Next
        End Sub

        Private Shared Function FieldText(ByVal v As Object) As String
            Dim text As String = If(v Is Nothing OrElse TypeOf v Is DBNull, "", Convert.ToString(v, CultureInfo.CurrentCulture))
            Return text.Replace(vbCr, "").Replace(vbLf, " ")
        End Function

        ''' <summary>Prints the pages startPage..endPage (0 for the first and last) on PrintOptions.PrinterName.</summary>
        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPage As Integer, ByVal endPage As Integer)
            Dim pages As List(Of List(Of String)) = RenderPages()
            Dim first As Integer = Math.Max(1, startPage)
            Dim last As Integer = If(endPage < 1 OrElse endPage > pages.Count, pages.Count, endPage)
            Dim current As Integer = first
            Using doc As New PrintDocument(), font As New Font(FontFamily.GenericMonospace, 9.0F)
                If m_PrintOptions.PrinterName <> "" Then doc.PrinterSettings.PrinterName = m_PrintOptions.PrinterName
                doc.PrinterSettings.Copies = CShort(Math.Max(1, nCopies))
                doc.PrinterSettings.Collate = collated
                doc.DocumentName = Me.GetType().Name
                AddHandler doc.PrintPage,
                    Sub(sender As Object, e As PrintPageEventArgs)
                        ' Laid out in points, the margins' hundredths of an inch converted (Mono's
                        ' printer places text in points whatever the page unit), in a font made
                        ' smaller where a line of CHARS_PER_LINE would pass the margins.
                        e.Graphics.PageUnit = GraphicsUnit.Point
                        Dim y As Single = e.MarginBounds.Top * 0.72F
                        Dim full As Single = e.Graphics.MeasureString(New String("X"c, CHARS_PER_LINE), font).Width
                        Using fitted As New Font(font.FontFamily, font.Size * Math.Min(1.0F, e.MarginBounds.Width * 0.72F / full))
                            For Each line As String In pages(current - 1)
                                e.Graphics.DrawString(line, fitted, Brushes.Black, e.MarginBounds.Left * 0.72F, y)
                                y += fitted.GetHeight(e.Graphics)
                            Next
                        End Using
                        current += 1
                        e.HasMorePages = current <= last
                    End Sub
                doc.Print()
            End Using
        End Sub

        ''' <summary>Writes the pages to fileName; PortableDocFormat is the one format there is.</summary>
        Public Sub ExportToDisk(ByVal formatType As ExportFormatType, ByVal fileName As String)
            If formatType <> ExportFormatType.PortableDocFormat Then Throw New NotSupportedException(formatType.ToString())
            File.WriteAllBytes(fileName, TextPdf.Write(RenderPages()))
        End Sub
    End Class

    ''' <summary>
    ''' Text pages as a PDF: A4 pages of 9 pt lines in DejaVu Sans Mono (not embedded). Characters
    ''' beyond ASCII take the codes 128-255 in the order they first appear, named uniXXXX in the
    ''' font's encoding.
    ''' </summary>
    Friend Module TextPdf
        Public Function Write(ByVal pages As List(Of List(Of String))) As Byte()
            Dim codes As New Dictionary(Of Char, Integer)
            Dim objects As New List(Of String)
            ' 1 catalog, 2 page tree, 3 font, 4 font descriptor, then a content stream and a page each
            Dim kids As New StringBuilder()
            Dim bodies As New List(Of String)
            For p As Integer = 0 To pages.Count - 1
                Dim content As New StringBuilder("BT /F1 9 Tf 11 TL 50 792 Td" & vbLf)
                For Each line As String In pages(p)
                    content.Append("<").Append(Encode(line, codes)).Append("> Tj T*").Append(vbLf)
                Next
                content.Append("ET")
                bodies.Add("<< /Length " & content.Length & " >>" & vbLf & "stream" & vbLf & content.ToString() & vbLf & "endstream")
                bodies.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 3 0 R >> >> /Contents " & (5 + 2 * p) & " 0 R >>")
                kids.Append(6 + 2 * p).Append(" 0 R ")
            Next
            Dim differences As New StringBuilder()
            For Each pair As KeyValuePair(Of Char, Integer) In codes
                differences.Append(" ").Append(pair.Value).Append(" /uni").Append(AscW(pair.Key).ToString("X4"))
            Next
            objects.Add("<< /Type /Catalog /Pages 2 0 R >>")
            objects.Add("<< /Type /Pages /Kids [" & kids.ToString() & "] /Count " & pages.Count & " >>")
            objects.Add("<< /Type /Font /Subtype /TrueType /BaseFont /DejaVuSansMono /FirstChar 32 /LastChar 255 /Widths [" &
                        String.Join(" ", Linq.Enumerable.Repeat("600", 224)) & "] /FontDescriptor 4 0 R " &
                        "/Encoding << /Type /Encoding /BaseEncoding /WinAnsiEncoding /Differences [" & differences.ToString() & " ] >> >>")
            objects.Add("<< /Type /FontDescriptor /FontName /DejaVuSansMono /Flags 33 /FontBBox [-21 -680 638 1021] " &
                        "/ItalicAngle 0 /Ascent 833 /Descent -300 /CapHeight 571 /StemV 80 >>")
            objects.AddRange(bodies)

            Dim pdf As New StringBuilder("%PDF-1.4" & vbLf)
            Dim offsets As New List(Of Integer)
            For i As Integer = 0 To objects.Count - 1
                offsets.Add(pdf.Length)
                pdf.Append(i + 1).Append(" 0 obj").Append(vbLf).Append(objects(i)).Append(vbLf).Append("endobj").Append(vbLf)
            Next
            Dim xref As Integer = pdf.Length
            pdf.Append("xref").Append(vbLf).Append("0 ").Append(objects.Count + 1).Append(vbLf)
            pdf.Append("0000000000 65535 f ").Append(vbLf)
            For Each o As Integer In offsets
                pdf.Append(o.ToString("D10")).Append(" 00000 n ").Append(vbLf)
            Next
            pdf.Append("trailer").Append(vbLf).Append("<< /Size ").Append(objects.Count + 1).Append(" /Root 1 0 R >>").Append(vbLf)
            pdf.Append("startxref").Append(vbLf).Append(xref).Append(vbLf).Append("%%EOF").Append(vbLf)
            Return Encoding.ASCII.GetBytes(pdf.ToString())
        End Function

        ' The line as hex codes: ASCII as it is, other characters by their place in codes ("?" past 128 of them).
        Private Function Encode(ByVal line As String, ByVal codes As Dictionary(Of Char, Integer)) As String
            Dim hex As New StringBuilder()
            For Each c As Char In line
                Dim code As Integer = AscW(c)
                If code < 32 Then
                    code = 32
                ElseIf code > 126 Then
                    If Not codes.ContainsKey(c) AndAlso codes.Count < 128 Then codes.Add(c, 128 + codes.Count)
                    code = If(codes.ContainsKey(c), codes(c), AscW("?"c))
                End If
                hex.Append(code.ToString("X2"))
            Next
            Return hex.ToString()
        End Function
    End Module

    Public Class Database
        Public ReadOnly Property Tables() As New Tables()
    End Class

    Public Class Tables
        Implements IEnumerable

        Private ReadOnly m_Items As New List(Of Table)

        Friend Sub Add(ByVal t As Table)
            m_Items.Add(t)
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return m_Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Object) As Table
            Get
                If TypeOf index Is String Then
                    For Each t As Table In m_Items
                        If String.Equals(t.Name, CStr(index), StringComparison.OrdinalIgnoreCase) Then Return t
                    Next
                    Throw New ArgumentException("The report has no table " & CStr(index) & ".")
                End If
                Return m_Items(CInt(index))
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_Items.GetEnumerator()
        End Function
    End Class

    Public Class Table
        Private m_LogOnInfo As New TableLogOnInfo()

        Friend Sub New(ByVal name As String)
            Me.Name = name
            m_LogOnInfo.TableName = name
        End Sub

        Public ReadOnly Property Name() As String

        ''' <summary>A copy of the table's log-on info, to change and hand back to ApplyLogOnInfo.</summary>
        Public ReadOnly Property LogOnInfo() As TableLogOnInfo
            Get
                Dim copy As New TableLogOnInfo() With {.TableName = m_LogOnInfo.TableName}
                Dim c As ConnectionInfo = m_LogOnInfo.ConnectionInfo
                copy.ConnectionInfo = New ConnectionInfo() With {.ServerName = c.ServerName, .DatabaseName = c.DatabaseName, .UserID = c.UserID, .Password = c.Password}
                Return copy
            End Get
        End Property

        Public Sub ApplyLogOnInfo(ByVal logOnInfo As TableLogOnInfo)
            m_LogOnInfo = logOnInfo
        End Sub
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections() As New Sections()
    End Class

    Public Class Sections
        Implements IEnumerable

        Private ReadOnly m_Items As New List(Of Section)

        Friend Sub Add(ByVal s As Section)
            m_Items.Add(s)
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return m_Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Object) As Section
            Get
                If TypeOf index Is String Then
                    For Each s As Section In m_Items
                        If String.Equals(s.Name, CStr(index), StringComparison.OrdinalIgnoreCase) Then Return s
                    Next
                    Throw New ArgumentException("The report has no section " & CStr(index) & ".")
                End If
                Return m_Items(CInt(index))
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_Items.GetEnumerator()
        End Function
    End Class

    Public Class Section
        Friend Sub New(ByVal name As String, ByVal objectNames() As String)
            Me.Name = name
            For Each o As String In objectNames
                ReportObjects.Add(New ReportObject(o))
            Next
        End Sub

        Public ReadOnly Property Name() As String
        Public ReadOnly Property SectionFormat() As New SectionFormat()
        Public ReadOnly Property ReportObjects() As New ReportObjects()
    End Class

    Public Class SectionFormat
        Public Property EnableSuppress() As Boolean
    End Class

    Public Class ReportObjects
        Implements IEnumerable

        Private ReadOnly m_Items As New List(Of ReportObject)

        Friend Sub Add(ByVal o As ReportObject)
            m_Items.Add(o)
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return m_Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Object) As ReportObject
            Get
                If TypeOf index Is String Then
                    For Each o As ReportObject In m_Items
                        If String.Equals(o.Name, CStr(index), StringComparison.OrdinalIgnoreCase) Then Return o
                    Next
                    Throw New ArgumentException("The section has no report object " & CStr(index) & ".")
                End If
                Return m_Items(CInt(index))
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_Items.GetEnumerator()
        End Function
    End Class

    Public Class ReportObject
        Friend Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Name() As String
        Public ReadOnly Property ObjectFormat() As New ObjectFormat()
    End Class

    Public Class ObjectFormat
        Public Property EnableSuppress() As Boolean
    End Class

    Public Class PrintOptions
        Public Property PrinterName() As String = ""
    End Class

End Namespace
