' Stand-in for ComponentOne's report engine (C1.Win.C1Report): a plain renderer. Load reads a report from a
' definition file; the rows come from DataSource.Recordset (an IC1ReportRecordset, as every caller hands
' in); Sections and Fields can be hidden, pictures set, subreports given their own rows; Document lays
' the report out as text pages (C1.C1Preview.ReportPrintDocument). Own code, written from its callers.
' The definition file format is described at the top of C1ReportDefinition.vb.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO
Imports System.Xml
Imports PageDoc = C1.C1Preview.ReportPrintDocument

Namespace C1.Win.C1Report

    ''' <summary>The rows a report reads: a cursor over named fields.</summary>
    Public Interface IC1ReportRecordset
        Function GetFieldNames() As String()
        Function GetFieldTypes() As Type()
        Function GetFieldValue(ByVal fieldIndex As Integer) As Object
        Sub ApplyFilter(ByVal filter As String)
        Sub ApplySort(ByVal sort As String)
        Function BOF() As Boolean
        Function EOF() As Boolean
        Function GetBookmark() As Integer
        Sub SetBookmark(ByVal bkmk As Integer)
        Sub MoveFirst()
        Sub MoveLast()
        Sub MovePrevious()
        Sub MoveNext()
    End Interface

    Public Class DataSource
        Public Property ConnectionString As String = ""
        Public Property RecordSource As String = ""
        ''' <summary>An IC1ReportRecordset (or a DataTable) that gives the report its rows.</summary>
        Public Property Recordset As Object

        ' Reads every row, from the first; the recordset is left after its last row.
        Friend Function ReadRows() As List(Of Dictionary(Of String, Object))
            Dim rows As New List(Of Dictionary(Of String, Object))
            Dim rs As IC1ReportRecordset = TryCast(Recordset, IC1ReportRecordset)
            If rs IsNot Nothing Then
                Dim names() As String = rs.GetFieldNames()
                rs.MoveFirst()
                Do While Not rs.EOF()
                    Dim row As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                    For i As Integer = 0 To names.Length - 1
                        row(names(i)) = rs.GetFieldValue(i)
                    Next
                    rows.Add(row)
                    rs.MoveNext()
                Loop
            ElseIf TypeOf Recordset Is DataTable Then
                Dim t As DataTable = CType(Recordset, DataTable)
                For Each dr As DataRow In t.Rows
                    If dr.RowState = DataRowState.Deleted Then Continue For
                    Dim row As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                    For Each c As DataColumn In t.Columns
                        row(c.ColumnName) = dr(c)
                    Next
                    rows.Add(row)
                Next
            End If
            Return rows
        End Function
    End Class

    Public Enum SectionTypeEnum
        Header = 0
        Detail = 1
        Footer = 2
        PageHeader = 3
        PageFooter = 4
    End Enum

    Public Class Section
        Friend ReadOnly FieldList As New List(Of Field)
        Public Property Name As String = ""
        Public Property Type As SectionTypeEnum = SectionTypeEnum.Detail
        Public Property Visible As Boolean = True
    End Class

    Public Class Field
        Public Property Name As String = ""
        ''' <summary>Fixed text, printed when there is no Calculated expression.</summary>
        Public Property Text As String = ""
        ''' <summary>An expression over the row: column names, "quoted text" and numbers joined with &amp;.</summary>
        Public Property Calculated As String = ""
        Public Property Label As String = ""
        Public Property Format As String = ""
        Public Property Bold As Boolean
        ''' <summary>Width in hundredths of an inch; fields with a width share a line, others take a line each.</summary>
        Public Property Width As Integer
        Public Property Visible As Boolean = True
        ''' <summary>A picture file name (or an Image).</summary>
        Public Property Picture As Object
        Public Property Subreport As C1Report
        Public Property Section As Section
    End Class

    Public Class SectionCollection
        Friend ReadOnly List As New List(Of Section)

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        ''' <summary>A section by its position (a number) or by its name.</summary>
        Default Public ReadOnly Property Item(ByVal key As Object) As Section
            Get
                If TypeOf key Is String Then
                    For Each s As Section In List
                        If String.Equals(s.Name, CStr(key), StringComparison.OrdinalIgnoreCase) Then Return s
                    Next
                    Throw New ArgumentException("The report has no section '" & CStr(key) & "'.")
                End If
                Return List(CInt(key))
            End Get
        End Property
    End Class

    Public Class FieldCollection
        Friend ReadOnly List As New List(Of Field)

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal key As Object) As Field
            Get
                If TypeOf key Is String Then
                    For Each f As Field In List
                        If String.Equals(f.Name, CStr(key), StringComparison.OrdinalIgnoreCase) Then Return f
                    Next
                    Throw New ArgumentException("The report has no field '" & CStr(key) & "'.")
                End If
                Return List(CInt(key))
            End Get
        End Property
    End Class

    Public Class C1Report
        Inherits Component
        Implements ISupportInitialize

        Private _sections As New SectionCollection
        Private _fields As New FieldCollection
        Private _dataSource As New DataSource

        Public Property ReportName As String = ""
        ''' <summary>The definition (the report's XML element) of the loaded report.</summary>
        Public Property ReportDefinition As String = ""
        ''' <summary>The folder that relative picture names are taken from (the definition file's).</summary>
        Public Property BaseFolder As String = ""

        Public ReadOnly Property DataSource As DataSource
            Get
                Return _dataSource
            End Get
        End Property

        Public ReadOnly Property Sections As SectionCollection
            Get
                Return _sections
            End Get
        End Property

        Public ReadOnly Property Fields As FieldCollection
            Get
                Return _fields
            End Get
        End Property

        ''' <summary>Reads report 'reportName' from a definition file, replacing what was loaded before.</summary>
        Public Sub Load(ByVal fileName As String, ByVal reportName As String)
            Dim doc As New XmlDocument()
            doc.Load(fileName)
            LoadFrom(doc, reportName, Path.GetDirectoryName(Path.GetFullPath(fileName)))
        End Sub

        Friend Sub LoadFrom(ByVal doc As XmlDocument, ByVal name As String, ByVal folder As String)
            Dim el As XmlElement = C1ReportProxy.ReportDefinitionFile.FindReport(doc, name)
            _sections = New SectionCollection
            _fields = New FieldCollection
            _dataSource = New DataSource
            ReportName = name
            ReportDefinition = el.OuterXml
            BaseFolder = folder
            C1ReportProxy.ReportDefinitionFile.Read(el, Me, doc, folder)
        End Sub

        ''' <summary>The report laid out as text pages, from the rows and settings as they are now.</summary>
        Public ReadOnly Property Document As PrintDocument
            Get
                Dim d As New PageDoc()
                d.DocumentName = ReportName
                Render(d, 0)
                Return d
            End Get
        End Property

        ' Adds this report's blocks (subreports indented) to the document.
        Friend Sub Render(ByVal d As PageDoc, ByVal indent As Integer)
            Dim rows As List(Of Dictionary(Of String, Object)) = _dataSource.ReadRows()
            Dim first As Dictionary(Of String, Object) = If(rows.Count > 0, rows(0), New Dictionary(Of String, Object))
            For Each s As Section In _sections.List
                If Not s.Visible Then Continue For
                Select Case s.Type
                    Case SectionTypeEnum.Detail
                        For Each r As Dictionary(Of String, Object) In rows
                            RenderSection(d, d.Body, s, r, indent)
                        Next
                    Case SectionTypeEnum.PageHeader
                        If indent = 0 Then RenderSection(d, d.PageHeader, s, first, indent)
                    Case SectionTypeEnum.PageFooter
                        If indent = 0 Then RenderSection(d, d.PageFooter, s, first, indent)
                    Case Else
                        RenderSection(d, d.Body, s, first, indent)
                End Select
            Next
        End Sub

        Private Sub RenderSection(ByVal d As PageDoc, ByVal target As List(Of PageDoc.Block),
                                  ByVal s As Section, ByVal row As Dictionary(Of String, Object), ByVal indent As Integer)
            Dim line As PageDoc.Block = Nothing
            For Each f As Field In s.FieldList
                If Not f.Visible Then Continue For
                If f.Subreport IsNot Nothing Then
                    line = Nothing
                    ' The subreport reads and prints every row of its own recordset each time it
                    ' is reached, with nothing tying it to the current master row. C1Report,
                    ' unlike this stub, can limit a subreport's rows to the master row through the
                    ' field's LinkTarget and LinkValue.
                    If target Is d.Body Then f.Subreport.Render(d, indent + 25)
                    Continue For
                End If
                Dim pic As Image = PictureOf(f)
                If pic IsNot Nothing Then
                    line = Nothing
                    target.Add(New PageDoc.Block With {.Indent = indent, .Picture = pic})
                    Continue For
                End If
                If f.Picture IsNot Nothing AndAlso f.Text = "" AndAlso f.Calculated = "" Then Continue For
                ' Calculated here is itself the expression, and only column names, quoted text and
                ' numbers joined with & are evaluated. C1Report instead keeps the expression in
                ' Text, uses a Boolean Calculated to mark it as one, and evaluates it as VBScript.
                Dim text As String = If(f.Calculated <> "", Evaluate(f.Calculated, f.Format, row), f.Text)
                If f.Label <> "" Then text = f.Label & ": " & text
                If line Is Nothing OrElse f.Width <= 0 Then
                    line = New PageDoc.Block With {.Indent = indent}
                    target.Add(line)
                End If
                line.Cells.Add(New PageDoc.Cell With {.Text = text, .Width = f.Width, .Bold = f.Bold})
                If f.Width <= 0 Then line = Nothing
            Next
        End Sub

        Private Function PictureOf(ByVal f As Field) As Image
            If TypeOf f.Picture Is Image Then Return CType(f.Picture, Image)
            Dim name As String = TryCast(f.Picture, String)
            If String.IsNullOrEmpty(name) Then Return Nothing
            If Not Path.IsPathRooted(name) Then name = Path.Combine(BaseFolder, name)
            If Not File.Exists(name) Then Return Nothing
            Try
                Using img As Image = Image.FromFile(name)
                    Return New Bitmap(img)
                End Using
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ' expression: parts joined with &; a part is "text", a number, or a column of the row.
        Private Function Evaluate(ByVal expr As String, ByVal fmt As String, ByVal row As Dictionary(Of String, Object)) As String
            Dim sb As New System.Text.StringBuilder()
            For Each part As String In SplitParts(expr)
                Dim p As String = part.Trim()
                If p.Length >= 2 AndAlso p.StartsWith("""") AndAlso p.EndsWith("""") Then
                    sb.Append(p.Substring(1, p.Length - 2).Replace("""""", """"))
                ElseIf p <> "" AndAlso IsNumeric(p) Then
                    sb.Append(p)
                ElseIf p <> "" Then
                    If Not row.ContainsKey(p) Then
                        If row.Count = 0 Then Continue For
                        Throw New ArgumentException("Report '" & ReportName & "': the rows have no column '" & p & "'.")
                    End If
                    Dim v As Object = row(p)
                    If v Is Nothing OrElse TypeOf v Is DBNull Then Continue For
                    If fmt <> "" AndAlso TypeOf v Is IFormattable Then
                        sb.Append(CType(v, IFormattable).ToString(fmt, Nothing))
                    Else
                        sb.Append(v.ToString())
                    End If
                End If
            Next
            Return sb.ToString()
        End Function

        Private Shared Function SplitParts(ByVal expr As String) As List(Of String)
            Dim parts As New List(Of String)
            Dim inQuote As Boolean = False
            Dim start As Integer = 0
            For i As Integer = 0 To expr.Length - 1
                If expr(i) = """"c Then
                    inQuote = Not inQuote
                ElseIf expr(i) = "&"c AndAlso Not inQuote Then
                    parts.Add(expr.Substring(start, i - start))
                    start = i + 1
                End If
            Next
            parts.Add(expr.Substring(start))
            Return parts
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
