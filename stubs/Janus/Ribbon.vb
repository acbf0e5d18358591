' Stand-in for the Janus Ribbon pieces (Janus.Windows.Ribbon): the form adorner only keeps its
' settings; RibbonStatusBar is a StatusStrip whose panel commands are ToolStrip items.
Imports Janus.Windows.Common

Namespace Janus.Windows.Ribbon

    Public Enum VisualStyle
        Office2007
        Office2010
    End Enum

    Public Class OfficeFormAdorner
        Inherits Component
        Implements ISupportInitialize
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public Property Form As Form
        Public Property VisualStyle As VisualStyle
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A status bar entry; Item is the ToolStrip item that shows it.</summary>
    Public MustInherit Class CommandBase
        Private _visible As Boolean = True
        Public Property Key As String
        Public Property Name As String
        Friend MustOverride ReadOnly Property Item As ToolStripItem
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If Item IsNot Nothing Then Item.Visible = value
            End Set
        End Property
    End Class

    Public Class LabelCommand
        Inherits CommandBase
        Private ReadOnly label As New ToolStripStatusLabel()
        Friend Overrides ReadOnly Property Item As ToolStripItem
            Get
                Return label
            End Get
        End Property
        Public Property Text As String
            Get
                Return label.Text
            End Get
            Set(value As String)
                label.Text = value
            End Set
        End Property
        Public Property ImageKey As String
            Get
                Return label.ImageKey
            End Get
            Set(value As String)
                label.ImageKey = value
            End Set
        End Property
    End Class

    ''' <summary>Hosts Control in the status bar, ControlWidth pixels wide.</summary>
    Public Class ContainerControlCommand
        Inherits CommandBase
        Private host As ToolStripControlHost
        Private _control As Control
        Private _width As Integer = 100
        Friend Overrides ReadOnly Property Item As ToolStripItem
            Get
                Return host
            End Get
        End Property
        Public Property Control As Control
            Get
                Return _control
            End Get
            Set(value As Control)
                _control = value
                host = New ToolStripControlHost(value) With {.AutoSize = False, .Width = _width, .Visible = Visible}
            End Set
        End Property
        Public Property ControlWidth As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value
                If host IsNot Nothing Then host.Width = value
            End Set
        End Property
    End Class

    Public Class CommandBaseCollection
        Inherits JanusCollection(Of CommandBase)
        Private ReadOnly owner As RibbonStatusBar
        Private ReadOnly alignment As ToolStripItemAlignment
        Friend Sub New(owner As RibbonStatusBar, alignment As ToolStripItemAlignment)
            Me.owner = owner
            Me.alignment = alignment
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As CommandBase)
            MyBase.InsertItem(index, item)
            If item.Item Is Nothing Then Return
            item.Item.Alignment = alignment
            item.Item.Visible = item.Visible
            owner.Items.Add(item.Item)
        End Sub
    End Class

    Public Class RibbonStatusBar
        Inherits StatusStrip
        Public Sub New()
            LeftPanelCommands = New CommandBaseCollection(Me, ToolStripItemAlignment.Left)
            RightPanelCommands = New CommandBaseCollection(Me, ToolStripItemAlignment.Right)
            LayoutStyle = ToolStripLayoutStyle.HorizontalStackWithOverflow
            SizingGrip = False
        End Sub
        Public ReadOnly Property LeftPanelCommands As CommandBaseCollection
        Public ReadOnly Property RightPanelCommands As CommandBaseCollection
        Public ReadOnly Property SuperTipComponent As New JanusSuperTip()
        ''' <summary>
        ''' ShowToolTips is only stored here. The strip's own ShowItemToolTips, which StatusStrip
        ''' leaves off by default, is never set from it, so no command shows a tooltip in this stub.
        ''' The library bar shows command tooltips when this is True.
        ''' </summary>
        Public Property ShowToolTips As Boolean
        Public Property UseCompatibleTextRendering As Boolean
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then SuperTipComponent.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
