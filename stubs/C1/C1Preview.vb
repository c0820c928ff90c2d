' Stand-in for ComponentOne's print preview (C1.Win.C1Preview) and its document (C1.C1Preview): a panel with
' a small tool bar (print, pages, zoom) over a page view, the same in a dialog, and the text-page document
' that the C1Report stand-in renders to. The page view lays the pages out on bitmaps itself, as Mono's
' PrintPreviewControl needs an installed printer. The outline, thumbnail and search views and the export options are kept as
' set. Own code, written from its callers.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

Namespace C1.C1Preview

    ''' <summary>A report laid out as blocks (a line of text cells or a picture), paged at print time.</summary>
    Public Class ReportPrintDocument
        Inherits PrintDocument

        Public Class Cell
            Public Text As String = ""
            Public Width As Integer
            Public Bold As Boolean
        End Class

        Public Class Block
            Public Indent As Integer
            Public ReadOnly Cells As New List(Of Cell)
            Public Picture As Image
        End Class

        Public ReadOnly PageHeader As New List(Of Block)
        Public ReadOnly Body As New List(Of Block)
        Public ReadOnly PageFooter As New List(Of Block)
        Public Property Font As New Font(FontFamily.GenericSansSerif, 9.0F)

        Private _next As Integer

        ''' <summary>All the text of the body, a line per block (cells separated by tabs).</summary>
        Public Function BodyText() As String
            Dim sb As New System.Text.StringBuilder()
            For Each b As Block In Body
                Dim parts As New List(Of String)
                For Each c As Cell In b.Cells
                    parts.Add(c.Text)
                Next
                sb.AppendLine(If(b.Picture IsNot Nothing, "[picture]", String.Join(vbTab, parts)))
            Next
            Return sb.ToString()
        End Function

        ' An A4 page in 1/100 inch, with half-inch margins: the page the preview shows.
        Private Shared ReadOnly PreviewPage As New Rectangle(0, 0, 827, 1169)

        ''' <summary>Lays the pages out on bitmaps (one pixel = 1/100 inch), without a printer.</summary>
        Public Function RenderPages() As List(Of Bitmap)
            Dim pages As New List(Of Bitmap)
            OnBeginPrint(New PrintEventArgs())
            Do
                Dim more As Boolean
                pages.Add(RenderPage(more))
                If Not more OrElse pages.Count >= 500 Then Exit Do
            Loop
            Return pages
        End Function

        ' The next page on a bitmap; more tells whether pages follow.
        Private Function RenderPage(ByRef more As Boolean) As Bitmap
            Dim bmp As New Bitmap(PreviewPage.Width, PreviewPage.Height)
            bmp.SetResolution(100, 100)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                g.PageUnit = GraphicsUnit.Pixel
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                Dim e As New PrintPageEventArgs(g, Rectangle.Inflate(PreviewPage, -50, -50), PreviewPage, Nothing)
                LayOutPage(e)
                more = e.HasMorePages
            End Using
            Return bmp
        End Function

        Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
            _next = 0
            MyBase.OnBeginPrint(e)
        End Sub

        ' A printed page is the page's bitmap: Mono's printer draws no text that is given a rectangle.
        Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
            Dim more As Boolean
            Using bmp As Bitmap = RenderPage(more)
                e.Graphics.DrawImage(bmp, e.PageBounds)
            End Using
            e.HasMorePages = more
        End Sub

        Private Sub LayOutPage(ByVal e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            Dim area As Rectangle = e.MarginBounds
            Dim g As Graphics = e.Graphics
            Dim y As Single = area.Top
            For Each b As Block In PageHeader
                y += Draw(g, b, area, y)
            Next
            Dim footerHeight As Single = 0
            For Each b As Block In PageFooter
                footerHeight += Measure(g, b, area)
            Next
            Dim bottom As Single = area.Bottom - footerHeight
            Dim firstOnPage As Boolean = True
            Do While _next < Body.Count
                Dim h As Single = Measure(g, Body(_next), area)
                If y + h > bottom AndAlso Not firstOnPage Then Exit Do
                y += Draw(g, Body(_next), area, y)
                firstOnPage = False
                _next += 1
            Loop
            y = bottom
            For Each b As Block In PageFooter
                y += Draw(g, b, area, y)
            Next
            e.HasMorePages = _next < Body.Count
        End Sub

        Private Function CellFont(ByVal c As Cell) As Font
            Return If(c.Bold, New Font(Font, FontStyle.Bold), Font)
        End Function

        Private Function PictureSize(ByVal b As Block, ByVal area As Rectangle) As SizeF
            ' Pictures print at 100 dpi, no wider than the page and no taller than a third of it.
            Dim dpiX As Single = If(b.Picture.HorizontalResolution < 10, 96.0F, b.Picture.HorizontalResolution)
            Dim dpiY As Single = If(b.Picture.VerticalResolution < 10, 96.0F, b.Picture.VerticalResolution)
            Dim w As Single = b.Picture.Width * 100.0F / dpiX
            Dim h As Single = b.Picture.Height * 100.0F / dpiY
            Dim k As Single = Math.Min(1.0F, Math.Min((area.Width - b.Indent) / Math.Max(1.0F, w), area.Height / 3.0F / Math.Max(1.0F, h)))
            Return New SizeF(w * k, h * k)
        End Function

        Private Function Measure(ByVal g As Graphics, ByVal b As Block, ByVal area As Rectangle) As Single
            If b.Picture IsNot Nothing Then Return PictureSize(b, area).Height + 4
            Dim h As Single = Font.GetHeight(g)
            Dim x As Integer = area.Left + b.Indent
            For Each c As Cell In b.Cells
                Dim w As Integer = If(c.Width > 0, c.Width, area.Right - x)
                h = Math.Max(h, g.MeasureString(c.Text, CellFont(c), Math.Max(10, w)).Height)
                x += w
            Next
            Return h + 2
        End Function

        Private Function Draw(ByVal g As Graphics, ByVal b As Block, ByVal area As Rectangle, ByVal y As Single) As Single
            Dim h As Single = Measure(g, b, area)
            If b.Picture IsNot Nothing Then
                Dim sz As SizeF = PictureSize(b, area)
                g.DrawImage(b.Picture, area.Left + b.Indent, y, sz.Width, sz.Height)
                Return h
            End If
            Dim x As Integer = area.Left + b.Indent
            For Each c As Cell In b.Cells
                Dim w As Integer = If(c.Width > 0, c.Width, area.Right - x)
                g.DrawString(c.Text, CellFont(c), Brushes.Black, New RectangleF(x, y, Math.Max(10, w), h))
                x += w
            Next
            Return h
        End Function
    End Class

End Namespace

Namespace C1.Win.C1Preview

    <Flags()> Public Enum C1PreviewActionFlags As Long
        None = 0
        All = -1
    End Enum

    <Flags()> Public Enum ShowRulersFlags
        None = 0
        Horizontal = 1
        Vertical = 2
        Both = 3
    End Enum

    Public Enum ZoomModeEnum
        Custom = 0
        ActualSize = 1
        PageLevel = 2
        FitWidth = 3
        WholePage = 4
    End Enum

    Public Class ExporterOptions
        Public ReadOnly Property ProviderTypeName As String
        Public ReadOnly Property OptionsFormTypeName As String
        Public Property Flag1 As Boolean
        Public Property Flag2 As Boolean
        Public Property Flag3 As Boolean
        Public Sub New(ByVal providerTypeName As String, ByVal optionsFormTypeName As String, ByVal flag1 As Boolean, ByVal flag2 As Boolean, ByVal flag3 As Boolean)
            Me.ProviderTypeName = providerTypeName : Me.OptionsFormTypeName = optionsFormTypeName
            Me.Flag1 = flag1 : Me.Flag2 = flag2 : Me.Flag3 = flag3
        End Sub
    End Class

    Public Class ExportOptionsCollection
        Public Property Content As ExporterOptions() = New ExporterOptions() {}
    End Class

    Public Class PreviewPrintOptions
        ''' <summary>
        ''' AutoPaperSource is only stored in this stub. Printing never reads it.
        ''' </summary>
        Public Property AutoPaperSource As Boolean
    End Class

    ''' <summary>The page view: draws the document's pages one under the other, at the zoom the forms set.
    ''' Pages are laid out on bitmaps here, not through a printer (Mono's own preview needs one).</summary>
    Public Class C1PreviewPane
        Inherits Panel
        Implements ISupportInitialize

        Private _zoomMode As ZoomModeEnum = ZoomModeEnum.PageLevel
        Private _zoomFactor As Double = 1
        Private _document As PrintDocument
        Private ReadOnly _pages As New List(Of Bitmap)
        Private Const Gap As Integer = 10

        Public Sub New()
            AutoScroll = True
            DoubleBuffered = True
            BackColor = SystemColors.AppWorkspace
        End Sub

        Public ReadOnly Property ExportOptions As New ExportOptionsCollection
        Public ReadOnly Property PrintOptions As New PreviewPrintOptions
        Public Property IntegrateExternalTools As Boolean
        Public Property ShowPageOutline As Boolean
        ''' <summary>
        ''' ShowRulers is only stored here, and no rulers are drawn. The ComponentOne pane draws the
        ''' chosen rulers along the page view.
        ''' </summary>
        Public Property ShowRulers As ShowRulersFlags = ShowRulersFlags.None

        Public Property ZoomFactor As Double
            Get
                Return _zoomFactor
            End Get
            Set(ByVal value As Double)
                _zoomFactor = Math.Max(0.05, value) : UpdateLayout()
            End Set
        End Property

        Public Property ZoomMode As ZoomModeEnum
            Get
                Return _zoomMode
            End Get
            Set(ByVal value As ZoomModeEnum)
                _zoomMode = value : UpdateLayout()
            End Set
        End Property

        Public ReadOnly Property PageCount As Integer
            Get
                Return _pages.Count
            End Get
        End Property

        Public Property Document As PrintDocument
            Get
                Return _document
            End Get
            Set(ByVal value As PrintDocument)
                _document = value
                For Each b As Bitmap In _pages
                    b.Dispose()
                Next
                _pages.Clear()
                Dim rd As C1.C1Preview.ReportPrintDocument = TryCast(value, C1.C1Preview.ReportPrintDocument)
                ' Only a ReportPrintDocument is laid out into pages here. Any other PrintDocument
                ' leaves the pane empty, whereas the ComponentOne pane previews any PrintDocument.
                If rd IsNot Nothing Then _pages.AddRange(rd.RenderPages())
                AutoScrollPosition = Point.Empty
                UpdateLayout()
            End Set
        End Property

        ' The scale from page pixels (1/100 inch) to the screen.
        Friend ReadOnly Property Scale As Double
            Get
                If _pages.Count = 0 Then Return 1
                Dim pw As Integer = _pages(0).Width, ph As Integer = _pages(0).Height
                Select Case _zoomMode
                    Case ZoomModeEnum.Custom : Return _zoomFactor
                    Case ZoomModeEnum.ActualSize : Return 0.96
                    Case ZoomModeEnum.FitWidth : Return Math.Max(0.05, (ClientSize.Width - 2 * Gap - SystemInformation.VerticalScrollBarWidth) / CDbl(pw))
                    Case Else : Return Math.Max(0.05, Math.Min((ClientSize.Width - 2 * Gap) / CDbl(pw), (ClientSize.Height - 2 * Gap) / CDbl(ph)))
                End Select
            End Get
        End Property

        Friend Sub UpdateLayout()
            If _pages.Count = 0 Then
                AutoScrollMinSize = Size.Empty
            Else
                Dim k As Double = Scale
                AutoScrollMinSize = New Size(CInt(_pages(0).Width * k) + 2 * Gap, CInt(_pages.Count * (_pages(0).Height * k + Gap)) + Gap)
            End If
            Invalidate()
        End Sub

        ''' <summary>Scrolls page 'index' (0-based) to the top.</summary>
        Public Sub ShowPage(ByVal index As Integer)
            If _pages.Count = 0 Then Exit Sub
            index = Math.Max(0, Math.Min(_pages.Count - 1, index))
            AutoScrollPosition = New Point(-AutoScrollPosition.X, CInt(index * (_pages(0).Height * Scale + Gap)))
            Invalidate()
        End Sub

        Public ReadOnly Property CurrentPage As Integer
            Get
                If _pages.Count = 0 Then Return 0
                Return Math.Min(_pages.Count - 1, CInt(Math.Floor((-AutoScrollPosition.Y + Gap) / (_pages(0).Height * Scale + Gap))))
            End Get
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim k As Double = Scale
            Dim y As Integer = Gap + AutoScrollPosition.Y
            e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBilinear
            For Each p As Bitmap In _pages
                Dim r As New Rectangle(Gap + AutoScrollPosition.X, y, CInt(p.Width * k), CInt(p.Height * k))
                If r.IntersectsWith(e.ClipRectangle) Then
                    e.Graphics.DrawImage(p, r)
                    e.Graphics.DrawRectangle(Pens.Black, r)
                End If
                y += r.Height + Gap
            Next
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            UpdateLayout()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' This outline view stays an empty tree in this stub. The ComponentOne outline view lists the
    ''' document's outline entries.
    ''' </summary>
    Public Class C1PreviewOutlineView
        Inherits TreeView
    End Class

    ''' <summary>
    ''' No page thumbnails are ever added to this list in this stub. ThumbnailSize and
    ''' UseImageAsThumbnail therefore change nothing, unlike in the ComponentOne thumbnail view.
    ''' </summary>
    Public Class C1PreviewThumbnailView
        Inherits ListView
        Public Property ThumbnailSize As Size = New Size(96, 96)
        Public Property UseImageAsThumbnail As Boolean
    End Class

    ''' <summary>
    ''' This search panel is an empty panel here and offers no text search. The ComponentOne panel
    ''' offers text search.
    ''' </summary>
    Public Class C1PreviewTextSearchPanel
        Inherits Panel
    End Class

    ''' <summary>A tool bar (print, pages, zoom) over the page view of Document.</summary>
    Public Class C1PrintPreviewControl
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly _pane As New C1PreviewPane
        Private ReadOnly _bar As New ToolStrip
        Private ReadOnly _pageLabel As New ToolStripLabel
        Private _actions As C1PreviewActionFlags = C1PreviewActionFlags.All

        Public ReadOnly Property PreviewPane As C1PreviewPane
            Get
                Return _pane
            End Get
        End Property
        Public ReadOnly Property PreviewOutlineView As New C1PreviewOutlineView
        Public ReadOnly Property PreviewThumbnailView As New C1PreviewThumbnailView
        Public ReadOnly Property PreviewTextSearchPanel As New C1PreviewTextSearchPanel
        Public Property OutlineViewCaption As String = ""
        Public Property ThumbnailViewCaption As String = ""

        Public Sub New()
            _pane.Dock = DockStyle.Fill
            _bar.GripStyle = ToolStripGripStyle.Hidden
            _bar.Items.Add(New ToolStripButton("Print", Nothing, AddressOf PrintClick))
            _bar.Items.Add(New ToolStripSeparator())
            _bar.Items.Add(New ToolStripButton("<", Nothing, Sub() ShowPage(_pane.CurrentPage - 1)))
            _bar.Items.Add(_pageLabel)
            _bar.Items.Add(New ToolStripButton(">", Nothing, Sub() ShowPage(_pane.CurrentPage + 1)))
            _bar.Items.Add(New ToolStripSeparator())
            _bar.Items.Add(New ToolStripButton("+", Nothing, Sub() SetZoom(_pane.Scale * 1.25)))
            _bar.Items.Add(New ToolStripButton("-", Nothing, Sub() SetZoom(_pane.Scale / 1.25)))
            Controls.Add(_pane)
            Controls.Add(_bar)
            AddHandler _pane.Scroll, Sub() UpdatePageLabel()
        End Sub

        ''' <summary>None hides the tool bar; any other value shows it.</summary>
        Public Property AvailablePreviewActions As C1PreviewActionFlags
            Get
                Return _actions
            End Get
            Set(ByVal value As C1PreviewActionFlags)
                _actions = value
                ' Only None is told apart here: any other value shows every button on the bar.
                ' ComponentOne's control shows or hides each action according to its own flag.
                _bar.Visible = (value <> C1PreviewActionFlags.None)
            End Set
        End Property

        ''' <summary>The PrintDocument shown (C1Report.Document); Nothing clears the view.</summary>
        Public Property Document As Object
            Get
                Return _pane.Document
            End Get
            Set(ByVal value As Object)
                _pane.Document = TryCast(value, PrintDocument)
                UpdatePageLabel()
            End Set
        End Property

        Private Sub ShowPage(ByVal page As Integer)
            _pane.ShowPage(page)
            UpdatePageLabel()
        End Sub

        Private Sub SetZoom(ByVal z As Double)
            _pane.ZoomMode = ZoomModeEnum.Custom
            _pane.ZoomFactor = z
        End Sub

        Private Sub UpdatePageLabel()
            _pageLabel.Text = If(_pane.PageCount = 0, "", (_pane.CurrentPage + 1) & " / " & _pane.PageCount)
        End Sub

        Private Sub PrintClick(ByVal sender As Object, ByVal e As EventArgs)
            If _pane.Document Is Nothing Then Exit Sub
            Using dlg As New PrintDialog()
                dlg.Document = _pane.Document
                dlg.UseEXDialog = True
                If dlg.ShowDialog(Me) = DialogResult.OK Then _pane.Document.Print()
            End Using
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1PrintPreviewDialog
        Inherits Form

        Private ReadOnly _control As New C1PrintPreviewControl

        Public Sub New()
            _control.Dock = DockStyle.Fill
            Controls.Add(_control)
            Size = New Size(800, 600)
        End Sub

        Public ReadOnly Property PrintPreviewControl As C1PrintPreviewControl
            Get
                Return _control
            End Get
        End Property

        Public Property Document As Object
            Get
                Return _control.Document
            End Get
            Set(ByVal value As Object)
                _control.Document = value
            End Set
        End Property
    End Class

End Namespace
