' Stand-in for the Janus UI controls (Janus.Windows.UI.*): UITab is a TabControl, UIStatusBar a
' StatusStrip, and the command manager builds ToolStrip menus and tool bars from its commands.
Imports Janus.Windows.Common

Namespace Janus.Windows.UI

    Public Enum VisualStyle
        Office2003
        Office2007
        VS2005
    End Enum

    Public Enum InheritableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum TriState
        [Default]
        [True]
        [False]
    End Enum

    Public Enum DropDownAnimation
        System
    End Enum

    Public Class FormatStyle
        Public Property Alpha As Integer
        Public Property FontBold As TriState
        Public Property ForeColor As Color
    End Class

End Namespace

Namespace Janus.Windows.UI.Dock

    Public Enum PanelVisualStyle
        Office2003
        Office2007
    End Enum

End Namespace

Namespace Janus.Windows.UI.Tab

    Public Enum TabVisualStyle
        Office2007
    End Enum

    Public Class UITabPage
        Inherits TabPage
        Public Property Key As String = ""
        ''' <summary>Setting True selects it in its tab control.</summary>
        Public WriteOnly Property Selected As Boolean
            Set(value As Boolean)
                Dim t = TryCast(Parent, TabControl)
                If value AndAlso t IsNot Nothing Then t.SelectedTab = Me
            End Set
        End Property
    End Class

    Public Class UITabPageCollection
        Private ReadOnly owner As UITab
        Friend Sub New(owner As UITab)
            Me.owner = owner
        End Sub
        Public Sub AddRange(pages As UITabPage())
            owner.BasePages.AddRange(pages)
        End Sub
        ''' <summary>The page whose Key is <paramref name="key"/>.</summary>
        Default Public ReadOnly Property Item(key As String) As UITabPage
            Get
                For Each p As UITabPage In owner.BasePages
                    If p.Key = key Then Return p
                Next
                Throw New ArgumentException("UITab: no page with key '" & key & "'.")
            End Get
        End Property
    End Class

    Public Class UITab
        Inherits TabControl
        Implements ISupportInitialize
        Private ReadOnly pages As UITabPageCollection
        Public Sub New()
            pages = New UITabPageCollection(Me)
        End Sub
        Friend ReadOnly Property BasePages As TabPageCollection
            Get
                Return MyBase.TabPages
            End Get
        End Property
        Public Shadows ReadOnly Property TabPages As UITabPageCollection
            Get
                Return pages
            End Get
        End Property
        ''' <summary>
        ''' VisualStyle and FirstTabOffset are only stored here. The tabs keep the plain TabControl
        ''' look and position, whereas the library control draws its tabs in the chosen style and
        ''' moves the first tab by the offset.
        ''' </summary>
        Public Property VisualStyle As TabVisualStyle
        Public Property FirstTabOffset As Integer
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace Janus.Windows.UI.StatusBar

    Public Enum StatusBarPanelType
        Item
        ProgressBar
    End Enum

    ''' <summary>A status bar panel: a label, or a progress bar when PanelType is ProgressBar.</summary>
    Public Class UIStatusBarPanel
        Private item As ToolStripItem
        Private _text As String = ""
        Private _visible As Boolean = True
        Private _width As Integer = 100
        Private _autoSize As StatusBarPanelAutoSize = StatusBarPanelAutoSize.None
        Private _min As Integer
        Private _max As Integer = 100
        Private _value As Integer

        Public Property Key As String = ""
        ''' <summary>
        ''' BorderColor is only stored and FormatStyle.Alpha is never read. GetItem copies only
        ''' FontBold and ForeColor to the label, and only when it first makes the item, so later
        ''' FormatStyle changes are not shown. The library panel draws with these settings.
        ''' </summary>
        Public Property BorderColor As Color
        Public Property PanelType As StatusBarPanelType
        Public ReadOnly Property FormatStyle As New FormatStyle()

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                Apply()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Apply()
            End Set
        End Property
        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value
                Apply()
            End Set
        End Property
        Public Property AutoSize As StatusBarPanelAutoSize
            Get
                Return _autoSize
            End Get
            Set(value As StatusBarPanelAutoSize)
                _autoSize = value
                Apply()
            End Set
        End Property
        Public Property ProgressBarMinValue As Integer
            Get
                Return _min
            End Get
            Set(value As Integer)
                _min = value
                Apply()
            End Set
        End Property
        Public Property ProgressBarMaxValue As Integer
            Get
                Return _max
            End Get
            Set(value As Integer)
                _max = value
                Apply()
            End Set
        End Property
        ''' <summary>Kept between ProgressBarMinValue and ProgressBarMaxValue.</summary>
        Public Property ProgressBarValue As Integer
            Get
                Return _value
            End Get
            Set(value As Integer)
                _value = value
                Apply()
            End Set
        End Property

        Friend Function GetItem() As ToolStripItem
            If item Is Nothing Then
                If PanelType = StatusBarPanelType.ProgressBar Then
                    item = New ToolStripProgressBar()
                Else
                    Dim l As New ToolStripStatusLabel() With {.TextAlign = ContentAlignment.MiddleLeft}
                    If FormatStyle.FontBold = TriState.True Then l.Font = New Font(l.Font, FontStyle.Bold)
                    If Not FormatStyle.ForeColor.IsEmpty Then l.ForeColor = FormatStyle.ForeColor
                    item = l
                End If
            End If
            Apply()
            Return item
        End Function

        Private Sub Apply()
            If item Is Nothing Then Return
            item.Visible = _visible
            Dim p = TryCast(item, ToolStripProgressBar)
            If p IsNot Nothing Then
                _max = Math.Max(_max, _min)
                _value = Math.Max(_min, Math.Min(_max, _value))
                p.Minimum = 0
                p.Maximum = _max
                p.Minimum = _min
                p.Value = _value
                p.Size = New Size(If(_autoSize = StatusBarPanelAutoSize.Spring, 250, _width), p.Height)
            Else
                Dim l = CType(item, ToolStripStatusLabel)
                l.Text = _text
                l.Spring = _autoSize = StatusBarPanelAutoSize.Spring
                l.AutoSize = _autoSize <> StatusBarPanelAutoSize.None
                If Not l.AutoSize Then l.Width = _width
            End If
        End Sub
    End Class

    ''' <summary>The panels of a status bar, by index or by Key.</summary>
    Public Class UIStatusBarPanelCollection
        Private ReadOnly owner As UIStatusBar
        Private ReadOnly list As New List(Of UIStatusBarPanel)
        Friend Sub New(owner As UIStatusBar)
            Me.owner = owner
        End Sub
        Public Sub AddRange(panels As UIStatusBarPanel())
            For Each p In panels
                list.Add(p)
                owner.Items.Add(p.GetItem())
            Next
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As UIStatusBarPanel
            Get
                Return list(index)
            End Get
        End Property
        Default Public ReadOnly Property Item(key As String) As UIStatusBarPanel
            Get
                For Each p In list
                    If p.Key = key Then Return p
                Next
                Throw New ArgumentException("UIStatusBar: no panel with key '" & key & "'.")
            End Get
        End Property
    End Class

    Public Class UIStatusBar
        Inherits StatusStrip
        Public Sub New()
            Panels = New UIStatusBarPanelCollection(Me)
            SizingGrip = False
        End Sub
        Public ReadOnly Property Panels As UIStatusBarPanelCollection
        ''' <summary>
        ''' VisualStyle is only stored here, so the strip keeps the StatusStrip look, whereas the
        ''' library status bar paints itself in the chosen style.
        ''' </summary>
        Public Property VisualStyle As VisualStyle
    End Class

End Namespace

Namespace Janus.Windows.UI.CommandBars

    Public Enum CommandType
        Command
        Separator
    End Enum

    Public Enum CommandBarType
        ToolBar
        Menu
    End Enum

    Public Enum CommandStyle
        [Default]
        Image
    End Enum

    Public Class CommandEventArgs
        Inherits EventArgs
        Public Sub New(command As UICommand)
            Me.Command = command
        End Sub
        Public ReadOnly Property Command As UICommand
    End Class

    ''' <summary>A command. The manager's Commands define Text, ImageIndex and sub-commands; a bar's
    ''' or a menu's commands refer to them by Key.</summary>
    Public Class UICommand
        Public Sub New()
        End Sub
        Public Sub New(key As String)
            Me.Key = key
        End Sub
        Public Property Key As String = ""
        Public Property Name As String
        Public Property Text As String
        Public Property ToolTipText As String
        Public Property ImageIndex As Integer = -1
        Public Property CommandType As CommandType
        Public ReadOnly Property Commands As New JanusCollection(Of UICommand)
    End Class

    Public Class UIContextMenu
        Public Property Key As String
    End Class

    ''' <summary>Holds the commands; raises CommandClick when a command of one of its bars is clicked.</summary>
    Public Class UICommandManager
        Inherits Component
        Implements ISupportInitialize

        Public Event CommandClick As EventHandler(Of CommandEventArgs)

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property Commands As New JanusCollection(Of UICommand)
        Public ReadOnly Property CommandBars As New JanusCollection(Of UICommandBar)
        Public ReadOnly Property EditContextMenu As New UIContextMenu()
        Public Property TopRebar As UIRebar
        Public Property BottomRebar As UIRebar
        Public Property LeftRebar As UIRebar
        Public Property RightRebar As UIRebar
        Public Property ContainerControl As Control
        Public Property ImageList As ImageList
        Public Property BuiltInTextsData As String
        Public Property Id As Guid
        ''' <summary>
        ''' ShowAddRemoveButton, ShowCustomizeButton and VisualStyle are only stored here, and
        ''' nothing in this stub reads them. So no customize or add/remove button appears and the
        ''' bars keep the ToolStrip look, whereas the library manager uses these settings for its
        ''' bars.
        ''' </summary>
        Public Property ShowAddRemoveButton As InheritableBoolean
        Public Property ShowCustomizeButton As InheritableBoolean
        Public Property VisualStyle As VisualStyle

        Friend Function Find(key As String) As UICommand
            For Each c In Commands
                If c.Key = key Then Return c
            Next
            Return Nothing
        End Function

        Friend Sub OnCommandClick(command As UICommand)
            RaiseEvent CommandClick(Me, New CommandEventArgs(command))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A menu bar (CommandBarType Menu) or tool bar, built at EndInit from its commands.</summary>
    Public Class UICommandBar
        Inherits ToolStrip
        Implements ISupportInitialize

        Public Sub New()
            MyBase.New(New ToolStripItem() {})
            Dock = DockStyle.Top
            GripStyle = ToolStripGripStyle.Hidden
        End Sub

        Public ReadOnly Property Commands As New JanusCollection(Of UICommand)
        Public Property CommandManager As UICommandManager
        Public Property CommandBarType As CommandBarType
        Public Property CommandsStyle As CommandStyle
        Public Property Key As String
        Public Property RowIndex As Integer
        Public Property FullRow As Boolean
        ''' <summary>
        ''' AllowClose, Animation, LockCommandBar, ShowCustomizeButton and VisualStyle are only
        ''' stored, and EndInit reads only ShowToolTips. None of them changes this bar, whereas the
        ''' library bar uses them for its close button, drop-down animation, locking, customize
        ''' button and style.
        ''' </summary>
        Public Property AllowClose As InheritableBoolean
        Public Property Animation As DropDownAnimation
        Public Property LockCommandBar As InheritableBoolean
        Public Property ShowCustomizeButton As InheritableBoolean
        Public Property ShowToolTips As InheritableBoolean
        Public Property VisualStyle As VisualStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Items.Clear()
            ShowItemToolTips = ShowToolTips <> InheritableBoolean.False
            For Each c In Commands
                Items.Add(MakeItem(c, True))
            Next
        End Sub

        Private Function MakeItem(c As UICommand, topLevel As Boolean) As ToolStripItem
            If c.CommandType = CommandType.Separator Then Return New ToolStripSeparator()
            Dim def = If(CommandManager Is Nothing, Nothing, CommandManager.Find(c.Key))
            If def Is Nothing Then def = c
            Dim subs = If(c.Commands.Count > 0, c.Commands, def.Commands)
            Dim item As ToolStripItem
            If subs.Count > 0 Then
                Dim m As ToolStripDropDownItem = If(topLevel AndAlso CommandBarType <> CommandBarType.Menu, New ToolStripDropDownButton(), New ToolStripMenuItem())
                For Each s In subs
                    m.DropDownItems.Add(MakeItem(s, False))
                Next
                item = m
            ElseIf topLevel AndAlso CommandBarType <> CommandBarType.Menu Then
                item = New ToolStripButton()
            Else
                item = New ToolStripMenuItem()
            End If
            item.Text = If(c.Text, def.Text)
            item.ToolTipText = If(c.ToolTipText, def.ToolTipText)
            Dim index = If(c.ImageIndex >= 0, c.ImageIndex, def.ImageIndex)
            Dim images = If(CommandManager Is Nothing, Nothing, CommandManager.ImageList)
            If images IsNot Nothing AndAlso index >= 0 AndAlso index < images.Images.Count Then item.Image = images.Images(index)
            If topLevel AndAlso CommandsStyle = CommandStyle.Image AndAlso item.Image IsNot Nothing Then item.DisplayStyle = ToolStripItemDisplayStyle.Image
            If subs.Count = 0 Then AddHandler item.Click, Sub() If CommandManager IsNot Nothing Then CommandManager.OnCommandClick(c)
            Return item
        End Function
    End Class

    ''' <summary>The strip along one side of the form that holds command bars, stacked by RowIndex.</summary>
    Public Class UIRebar
        Inherits Panel
        Implements ISupportInitialize
        Public ReadOnly Property CommandBars As New JanusCollection(Of UICommandBar)
        Public Property CommandManager As UICommandManager
        ''' <summary>
        ''' VisualStyle is only stored here, so the rebar keeps the plain Panel look, unlike the
        ''' library rebar, which paints itself in the chosen style.
        ''' </summary>
        Public Property VisualStyle As VisualStyle
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each b In CommandBars.OrderBy(Function(x) x.RowIndex)
                b.BringToFront()
            Next
        End Sub
    End Class

End Namespace
