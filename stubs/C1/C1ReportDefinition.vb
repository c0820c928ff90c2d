' Reads the report-definition files of the C1Report stand-in (C1Report.vb). Own format, plain XML; a part
' ships its file beside PROTNET.exe and calls C1Report.Load(file, reportName):
'
' <Reports>
'   <Report Name="Protmas">                          the name that Load asks for
'     <DataSource ConnectionString="" RecordSource="REP_PROTMAS" />
'                                                     optional, kept only: the rows come from the
'                                                     DataSource.Recordset that the code sets
'     <Section Name="SectHeader" Type="Header">       Type: Header (printed once, before the rows),
'                                                     Detail (once per row), Footer (once, after the rows),
'                                                     PageHeader / PageFooter (on every page; main report
'                                                     only). Sections print in file order; the ones that
'                                                     are not Detail read the first row. Visible="False"
'                                                     hides a section until the code shows it.
'       <Field Name="lblTitle" Text="ΠΡΟΤΑΣΗ" Bold="True" />          fixed text
'       <Field Name="fldID" Label="Αρ." Calculated="PROT_ID" />       a value of the row ("Label: value")
'       <Field Name="fldCar" Calculated="MARKA &amp; &quot; / &quot; &amp; MODEL" Width="300" />
'           Calculated: column names, "quoted text" and numbers joined with &; Format=".NET format" for
'           numbers and dates; Width (1/100 inch) puts the fields that have one side by side on one line,
'           a field without Width takes a line of its own.
'       <Field Name="Logo1" Picture="logo.bmp" Visible="False" />     a picture file (relative to this file's
'                                                                     folder; the code may set Picture to a path);
'                                                                     a missing file prints nothing
'       <Field Name="subKAL" Subreport="REP_PROTKAL" />               another Report of this file, printed
'                                                                     here, indented, with all the rows of its
'                                                                     own DataSource.Recordset
'     </Section>
'   </Report>
'   <Report Name="REP_PROTKAL"> ... </Report>
' </Reports>
'
' Every field and section that the code names must be in the file (an unknown name is an error).
Imports System.Xml

Namespace C1.Win.C1ReportProxy

    Public NotInheritable Class ReportDefinitionFile

        Private Sub New()
        End Sub

        Public Shared Function FindReport(ByVal doc As XmlDocument, ByVal name As String) As XmlElement
            For Each el As XmlElement In doc.GetElementsByTagName("Report")
                If String.Equals(el.GetAttribute("Name"), name, StringComparison.OrdinalIgnoreCase) Then Return el
            Next
            Throw New ArgumentException("The definition file has no report '" & name & "'.")
        End Function

        Friend Shared Sub Read(ByVal el As XmlElement, ByVal report As C1.Win.C1Report.C1Report, ByVal doc As XmlDocument, ByVal folder As String)
            Dim ds As XmlElement = TryCast(el.SelectSingleNode("DataSource"), XmlElement)
            If ds IsNot Nothing Then
                report.DataSource.ConnectionString = ds.GetAttribute("ConnectionString")
                report.DataSource.RecordSource = ds.GetAttribute("RecordSource")
            End If
            For Each se As XmlElement In el.SelectNodes("Section")
                Dim s As New C1.Win.C1Report.Section With {.Name = se.GetAttribute("Name"), .Visible = Flag(se, "Visible", True)}
                If se.HasAttribute("Type") Then s.Type = CType([Enum].Parse(GetType(C1.Win.C1Report.SectionTypeEnum), se.GetAttribute("Type"), True), C1.Win.C1Report.SectionTypeEnum)
                report.Sections.List.Add(s)
                For Each fe As XmlElement In se.SelectNodes("Field")
                    Dim f As New C1.Win.C1Report.Field With {
                        .Name = fe.GetAttribute("Name"), .Text = fe.GetAttribute("Text"), .Calculated = fe.GetAttribute("Calculated"),
                        .Label = fe.GetAttribute("Label"), .Format = fe.GetAttribute("Format"), .Bold = Flag(fe, "Bold", False),
                        .Visible = Flag(fe, "Visible", True), .Section = s}
                    If fe.HasAttribute("Width") Then f.Width = CInt(fe.GetAttribute("Width"))
                    If fe.HasAttribute("Picture") Then f.Picture = fe.GetAttribute("Picture")
                    If fe.HasAttribute("Subreport") Then
                        f.Subreport = New C1.Win.C1Report.C1Report()
                        f.Subreport.LoadFrom(doc, fe.GetAttribute("Subreport"), folder)
                    End If
                    s.FieldList.Add(f)
                    report.Fields.List.Add(f)
                Next
            Next
        End Sub

        Private Shared Function Flag(ByVal el As XmlElement, ByVal name As String, ByVal deflt As Boolean) As Boolean
            If Not el.HasAttribute(name) Then Return deflt
            Return Boolean.Parse(el.GetAttribute(name))
        End Function
    End Class

End Namespace
