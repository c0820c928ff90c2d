' Stand-in for ComponentOne's command controls (C1.Win.C1Command): commands with a click event and a
' shortcut key, the holder that owns them on a form, command links, tool bars and context menus built
' from the links, a docking panel and a docking tab over TabControl. Own code, written from its callers.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace C1.Win.C1Command

    ' One numbering for the VisualStyle enums of C1Command, C1Input and C1FlexGrid: the forms assign
    ' one to another by value.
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

    <Flags()> Public Enum ButtonLookFlags
        [Default] = 0
        Text = 1
        Image = 2
        TextAndImage = 3
    End Enum

    Public Enum ButtonLayoutEnum
        TextOnRight = 0
        TextOnLeft = 1
        TextBelow = 2
        TextAbove = 3
    End Enum

    Public Enum TabSizeModeEnum
        [Default] = 0
        Normal = 1
        Fit = 2
        FillToEnd = 3
        User = 4
    End Enum

    Public Enum TabStyleEnum
        [Default] = 0
        Classic = 1
        Rounded = 2
        Sloping = 3
        Office2003 = 4
        Office2007 = 5
        Office2010 = 6
    End Enum

    Public Class ClickEventArgs
        Inherits EventArgs
        Private ReadOnly _link As C1CommandLink
        Public Sub New(ByVal link As C1CommandLink)
            _link = link
        End Sub
        ''' <summary>The link (tool bar button or menu item) that was clicked; Nothing for a shortcut key.</summary>
        Public ReadOnly Property CallerLink As C1CommandLink
            Get
                Return _link
            End Get
        End Property
    End Class

    Public Delegate Sub ClickEventHandler(ByVal sender As Object, ByVal e As ClickEventArgs)

    ''' <summary>An action with its text, image and shortcut; links on tool bars and menus raise its Click.</summary>
    Public Class C1Command
        Inherits Component

        Private _text As String = ""
        Private _image As Image
        Private _enabled As Boolean = True
        Private _visible As Boolean = True
        Private _toolTip As String = ""

        Public Event Click As ClickEventHandler
        Friend Event Changed As EventHandler

        Public Property Name As String = ""
        Public Property Shortcut As Shortcut = Shortcut.None

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = value : OnChanged()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(ByVal value As Image)
                _image = value : OnChanged()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                _enabled = value : OnChanged()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value : OnChanged()
            End Set
        End Property

        Public Property ToolTipText As String
            Get
                Return _toolTip
            End Get
            Set(ByVal value As String)
                _toolTip = value : OnChanged()
            End Set
        End Property

        Protected Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Raises Click, as a click on one of its links or its shortcut key does, when enabled.</summary>
        Public Sub Invoke(Optional ByVal link As C1CommandLink = Nothing)
            If _enabled Then RaiseEvent Click(Me, New ClickEventArgs(link))
        End Sub
    End Class

    ''' <summary>Places a command on a tool bar or a menu.</summary>
    Public Class C1CommandLink
        Inherits Component

        Private _command As C1Command
        Private _text As String = ""
        Private _look As ButtonLookFlags = ButtonLookFlags.Default
        Friend Event Changed As EventHandler

        Public Property SortOrder As Integer

        Public Property Command As C1Command
            Get
                Return _command
            End Get
            Set(ByVal value As C1Command)
                If _command IsNot Nothing Then RemoveHandler _command.Changed, AddressOf OnCommandChanged
                _command = value
                If _command IsNot Nothing Then AddHandler _command.Changed, AddressOf OnCommandChanged
                OnCommandChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>The link's own caption; empty shows the command's text.</summary>
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = value : OnCommandChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property ButtonLook As ButtonLookFlags
            Get
                Return _look
            End Get
            Set(ByVal value As ButtonLookFlags)
                _look = value : OnCommandChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Friend ReadOnly Property Caption As String
            Get
                If Not String.IsNullOrEmpty(_text) Then Return _text
                If _command Is Nothing Then Return ""
                Return _command.Text
            End Get
        End Property

        Private Sub OnCommandChanged(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class C1CommandLinks
        Inherits Collection(Of C1CommandLink)
        Friend Event Changed As EventHandler

        Public Sub AddRange(ByVal links() As C1CommandLink)
            For Each l As C1CommandLink In links
                Add(l)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As C1CommandLink)
            MyBase.InsertItem(index, item)
            AddHandler item.Changed, AddressOf OnLinkChanged
            OnLinkChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            RemoveHandler Me(index).Changed, AddressOf OnLinkChanged
            MyBase.RemoveItem(index)
            OnLinkChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            For Each l As C1CommandLink In Me
                RemoveHandler l.Changed, AddressOf OnLinkChanged
            Next
            MyBase.ClearItems()
            OnLinkChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub OnLinkChanged(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class C1Commands
        Inherits Collection(Of C1Command)
    End Class

    ''' <summary>Owns a form's commands: their shortcut keys work while the owning form has the keyboard.</summary>
    Public Class C1CommandHolder
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly _commands As New C1Commands
        Private _owner As Control

        Public ReadOnly Property Commands As C1Commands
            Get
                Return _commands
            End Get
        End Property

        Public Property SmoothImages As Boolean = True
        Public Property VisualStyle As VisualStyle = VisualStyle.Custom

        Public Property Owner As Control
            Get
                Return _owner
            End Get
            Set(ByVal value As Control)
                If _owner IsNot Nothing Then RemoveHandler _owner.KeyDown, AddressOf OwnerKeyDown
                _owner = value
                If _owner IsNot Nothing Then
                    If TypeOf _owner Is Form Then CType(_owner, Form).KeyPreview = True
                    AddHandler _owner.KeyDown, AddressOf OwnerKeyDown
                End If
            End Set
        End Property

        Private Sub OwnerKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.KeyData = Keys.None Then Exit Sub
            For Each c As C1Command In _commands
                If c.Shortcut <> Shortcut.None AndAlso CType(c.Shortcut, Keys) = e.KeyData AndAlso c.Enabled Then
                    e.Handled = True
                    e.SuppressKeyPress = True
                    c.Invoke()
                    Exit Sub
                End If
            Next
        End Sub

        ''' <summary>Gives the control the menu as its right-click menu.</summary>
        Public Sub SetC1ContextMenu(ByVal control As Control, ByVal menu As C1ContextMenu)
            control.ContextMenuStrip = If(menu Is Nothing, Nothing, menu.MenuStrip)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A right-click menu of command links; each item raises its command's Click.</summary>
    Public Class C1ContextMenu
        Inherits C1Command

        Private ReadOnly _links As New C1CommandLinks
        Friend ReadOnly MenuStrip As New ContextMenuStrip

        Public Sub New()
            AddHandler MenuStrip.Opening, AddressOf MenuOpening
        End Sub

        Public ReadOnly Property CommandLinks As C1CommandLinks
            Get
                Return _links
            End Get
        End Property

        Private Sub MenuOpening(ByVal sender As Object, ByVal e As CancelEventArgs)
            MenuStrip.Items.Clear()
            For Each l As C1CommandLink In _links
                If l.Command Is Nothing OrElse Not l.Command.Visible Then Continue For
                Dim link As C1CommandLink = l
                Dim item As New ToolStripMenuItem(link.Caption, link.Command.Image)
                item.Enabled = link.Command.Enabled
                item.ShortcutKeyDisplayString = If(link.Command.Shortcut = Shortcut.None, "", TypeDescriptor.GetConverter(GetType(Keys)).ConvertToString(CType(link.Command.Shortcut, Keys)))
                AddHandler item.Click, Sub() link.Command.Invoke(link)
                MenuStrip.Items.Add(item)
            Next
            e.Cancel = (MenuStrip.Items.Count = 0)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then MenuStrip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A bar of buttons, one for each command link; a button raises its command's Click and shows
    ''' the command's Enabled and Visible. A button shows its image unless the link asks for text; a command
    ''' without an image (or with a 1x1 placeholder) shows its text.</summary>
    Public Class C1ToolBar
        Inherits ToolStrip

        Private ReadOnly _links As New C1CommandLinks
        Private _layout As ButtonLayoutEnum = ButtonLayoutEnum.TextOnRight
        Private _look As ButtonLookFlags = ButtonLookFlags.Default

        Public Sub New()
            MyBase.New(New ToolStripItem() {})
            Dock = DockStyle.None
            GripStyle = ToolStripGripStyle.Hidden
            AutoSize = False
            Font = Control.DefaultFont
            AddHandler _links.Changed, Sub() RebuildButtons()
        End Sub

        Public ReadOnly Property CommandLinks As C1CommandLinks
            Get
                Return _links
            End Get
        End Property

        Public Property CommandHolder As C1CommandHolder
        Public Property Movable As Boolean = True
        Public Property VisualStyle As VisualStyle = VisualStyle.Custom
        Public Property MinButtonSize As Integer

        Public Property ButtonLayoutHorz As ButtonLayoutEnum
            Get
                Return _layout
            End Get
            Set(ByVal value As ButtonLayoutEnum)
                _layout = value : RebuildButtons()
            End Set
        End Property

        Public Property ButtonLookHorz As ButtonLookFlags
            Get
                Return _look
            End Get
            Set(ByVal value As ButtonLookFlags)
                _look = value : RebuildButtons()
            End Set
        End Property

        Private Sub RebuildButtons()
            SuspendLayout()
            Items.Clear()
            For Each l As C1CommandLink In _links
                If l.Command Is Nothing Then Continue For
                Dim link As C1CommandLink = l
                Dim cmd As C1Command = link.Command
                ' A placeholder image (1x1, as the forms' resources hold) counts as none: the text shows.
                Dim img As Image = cmd.Image
                If img IsNot Nothing AndAlso img.Width <= 1 AndAlso img.Height <= 1 Then img = Nothing
                Dim b As New ToolStripButton(link.Caption, img)
                Dim look As ButtonLookFlags = If(link.ButtonLook <> ButtonLookFlags.Default, link.ButtonLook, _look)
                If look = ButtonLookFlags.Default Then look = ButtonLookFlags.Image
                If img Is Nothing Then look = ButtonLookFlags.Text
                Select Case look
                    Case ButtonLookFlags.Text : b.DisplayStyle = ToolStripItemDisplayStyle.Text
                    Case ButtonLookFlags.Image : b.DisplayStyle = ToolStripItemDisplayStyle.Image
                    Case Else : b.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
                End Select
                Select Case _layout
                    Case ButtonLayoutEnum.TextBelow
                        b.TextImageRelation = TextImageRelation.ImageAboveText
                    Case ButtonLayoutEnum.TextAbove : b.TextImageRelation = TextImageRelation.TextAboveImage
                    Case ButtonLayoutEnum.TextOnLeft : b.TextImageRelation = TextImageRelation.TextBeforeImage
                    Case Else : b.TextImageRelation = TextImageRelation.ImageBeforeText
                End Select
                b.Enabled = cmd.Enabled
                b.Available = cmd.Visible
                b.ToolTipText = If(String.IsNullOrEmpty(cmd.ToolTipText), link.Caption, cmd.ToolTipText)
                b.Tag = link
                AddHandler b.Click, Sub() link.Command.Invoke(link)
                Items.Add(b)
            Next
            ResumeLayout()
        End Sub

        ' Mono's layout brings a button back from the overflow when the bar has grown but leaves it where the
        ' overflow list had it, over the first buttons; a second pass places it.
        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            MyBase.OnLayout(e)
        End Sub
    End Class

    ''' <summary>The panel that tool bars and grids are docked into.</summary>
    Public Class C1CommandDock
        Inherits Panel
        Implements ISupportInitialize

        Public Property Id As Integer

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A TabControl whose pages can hide their tab (TabVisible).</summary>
    Public Class C1DockingTab
        Inherits TabControl
        Implements ISupportInitialize

        Private _sizeMode As TabSizeModeEnum = TabSizeModeEnum.Default

        Public Property TabAreaBackColor As Color = SystemColors.Control
        Public Property SelectedTabBold As Boolean
        Public Property TabsSpacing As Integer
        Public Property TabStyle As TabStyleEnum = TabStyleEnum.Default
        Public Property VisualStyle As VisualStyle = VisualStyle.Custom
        Public Property VisualStyleBase As VisualStyle = VisualStyle.Custom

        Public Property TabSizeMode As TabSizeModeEnum
            Get
                Return _sizeMode
            End Get
            Set(ByVal value As TabSizeModeEnum)
                _sizeMode = value
                Select Case value
                    Case TabSizeModeEnum.FillToEnd
                        SizeMode = Windows.Forms.TabSizeMode.FillToRight
                    Case Else
                        ' The code gives no tab size, and Mono's fixed default is narrower than a caption,
                        ' whose text then runs over the next tabs. Each tab takes its caption's width.
                        SizeMode = Windows.Forms.TabSizeMode.Normal
                End Select
            End Set
        End Property

        ''' <summary>Selecting a page whose tab is hidden (not in TabPages) leaves the selection as it is.</summary>
        Public Shadows Property SelectedTab As TabPage
            Get
                Return MyBase.SelectedTab
            End Get
            Set(ByVal value As TabPage)
                If value Is Nothing OrElse TabPages.Contains(value) Then MyBase.SelectedTab = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1DockingTabPage
        Inherits TabPage

        Private _tabVisible As Boolean = True
        Private _hiddenIn As TabControl
        Private _hiddenAt As Integer

        Public Property VisualStyle As VisualStyle = VisualStyle.Custom

        ''' <summary>A caption for the page; shown as the tab's tool tip.</summary>
        Public Property CaptionText As String
            Get
                Return ToolTipText
            End Get
            Set(ByVal value As String)
                ToolTipText = value
            End Set
        End Property

        ''' <summary>False takes the page's tab out of its TabControl; True puts it back where it was.</summary>
        Public Property TabVisible As Boolean
            Get
                Return _tabVisible
            End Get
            Set(ByVal value As Boolean)
                If value = _tabVisible Then Exit Property
                _tabVisible = value
                If Not value Then
                    Dim tc As TabControl = TryCast(Parent, TabControl)
                    If tc IsNot Nothing Then
                        _hiddenIn = tc
                        _hiddenAt = tc.TabPages.IndexOf(Me)
                        tc.TabPages.Remove(Me)
                    End If
                ElseIf _hiddenIn IsNot Nothing Then
                    If Not _hiddenIn.TabPages.Contains(Me) Then _hiddenIn.TabPages.Insert(Math.Min(_hiddenAt, _hiddenIn.TabPages.Count), Me)
                    _hiddenIn = Nothing
                End If
            End Set
        End Property
    End Class

End Namespace
