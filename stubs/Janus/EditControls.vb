' Stand-in for the Janus Windows Forms controls (Janus.Windows.*): each control is the nearest
' System.Windows.Forms control, with the members this project's forms use. This file: the
' shared pieces (Janus.Windows.Common) and the edit controls.
Imports System.Collections.ObjectModel
Imports System.Globalization

Namespace Janus.Windows.Common

    ''' <summary>A list that the designer fills with AddRange.</summary>
    Public Class JanusCollection(Of T)
        Inherits Collection(Of T)
        Public Sub AddRange(items As T())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    Public Class SuperTipSettings
        Public Property HeaderImage As Image
        Public Property HeaderText As String
        Public Property ImageListProvider As Object
    End Class

    ''' <summary>Shows a settings' header text as the control's tool tip.</summary>
    Public Class JanusSuperTip
        Inherits Component
        Private ReadOnly tip As New ToolTip() With {.ShowAlways = True}
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public Property AutoPopDelay As Integer
            Get
                Return tip.AutoPopDelay
            End Get
            Set(value As Integer)
                tip.AutoPopDelay = value
            End Set
        End Property
        Public Property ImageList As ImageList
        Public Sub SetSuperTip(control As Control, settings As SuperTipSettings)
            ' Only HeaderText reaches the tool tip in this stub, and HeaderImage,
            ' ImageListProvider and the ImageList property are ignored, whereas a Janus super tip
            ' draws the header image too.
            tip.SetToolTip(control, If(settings Is Nothing, Nothing, settings.HeaderText))
        End Sub
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace

Namespace Janus.Windows.EditControls

    Public Enum ComboStyle
        Combo
        DropDownList
    End Enum

    Public Class UIButton
        Inherits Button
        Private ReadOnly tip As New ToolTip() With {.ShowAlways = True}
        Private tipText As String
        Public Sub New()
            TextImageRelation = TextImageRelation.ImageBeforeText
        End Sub
        ''' <summary>
        ''' The VisualStyle properties of these controls are only stored in this stub and change
        ''' nothing drawn, whereas in Janus they select the Office look of the control.
        ''' </summary>
        Public Property VisualStyle As Global.Janus.Windows.UI.VisualStyle
        Public Property ToolTipText As String
            Get
                Return tipText
            End Get
            Set(value As String)
                tipText = value
                tip.SetToolTip(Me, value)
            End Set
        End Property
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class UICheckBox
        Inherits CheckBox
        Public Property VisualStyle As Global.Janus.Windows.UI.VisualStyle
    End Class

    Public Class UIRadioButton
        Inherits RadioButton
        Public Property VisualStyle As Global.Janus.Windows.UI.VisualStyle
    End Class

    Public Class UIGroupBox
        Inherits GroupBox
        Implements ISupportInitialize
        Public Property VisualStyle As Global.Janus.Windows.UI.Dock.PanelVisualStyle
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>An entry of a UIComboBox: shown Text, returned Value.</summary>
    Public Class UIComboBoxItem
        Public Sub New()
        End Sub
        Public Sub New(text As String, value As Object)
            Me.Text = text
            Me.Value = value
        End Sub
        Public Property Text As String = ""
        Public Property Value As Object
        ''' <summary>
        ''' IsSeparator and FormatStyle are only stored in this stub, so a separator item shows as
        ''' an ordinary entry with its text, whereas the Janus combo draws it as a separator.
        ''' </summary>
        Public Property IsSeparator As Boolean
        Public ReadOnly Property FormatStyle As New Global.Janus.Windows.UI.FormatStyle()
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Class UIComboBoxItemCollection
        Private ReadOnly owner As UIComboBox
        Friend Sub New(owner As UIComboBox)
            Me.owner = owner
        End Sub
        Public Function Add(text As String, value As Object) As UIComboBoxItem
            Dim item As New UIComboBoxItem(text, value)
            owner.BaseItems.Add(item)
            Return item
        End Function
        Public Sub AddRange(items As UIComboBoxItem())
            owner.BaseItems.AddRange(items)
        End Sub
        Public Sub Clear()
            owner.BaseItems.Clear()
        End Sub
    End Class

    ''' <summary>A ComboBox of UIComboBoxItem; SelectedValue is the chosen item's Value, and setting it
    ''' picks the item whose Value has the same text (none when no item has it).</summary>
    Public Class UIComboBox
        Inherits ComboBox
        Private ReadOnly itemList As UIComboBoxItemCollection
        Public Sub New()
            itemList = New UIComboBoxItemCollection(Me)
        End Sub
        Friend ReadOnly Property BaseItems As ObjectCollection
            Get
                Return MyBase.Items
            End Get
        End Property
        Public Shadows ReadOnly Property Items As UIComboBoxItemCollection
            Get
                Return itemList
            End Get
        End Property
        Public Property VisualStyle As Global.Janus.Windows.UI.VisualStyle
        Public Property ComboStyle As ComboStyle
            Get
                Return If(DropDownStyle = ComboBoxStyle.DropDownList, ComboStyle.DropDownList, ComboStyle.Combo)
            End Get
            Set(value As ComboStyle)
                DropDownStyle = If(value = ComboStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            End Set
        End Property
        Public Shadows Property SelectedValue As Object
            Get
                Dim item = TryCast(SelectedItem, UIComboBoxItem)
                Return If(item Is Nothing, Nothing, item.Value)
            End Get
            Set(value As Object)
                For i = 0 To MyBase.Items.Count - 1
                    Dim item = CType(MyBase.Items(i), UIComboBoxItem)
                    If value IsNot Nothing AndAlso Convert.ToString(item.Value) = Convert.ToString(value) Then
                        SelectedIndex = i
                        Return
                    End If
                Next
                SelectedIndex = -1
            End Set
        End Property
    End Class

End Namespace

Namespace Janus.Windows.GridEX.EditControls

    Public Class EditBox
        Inherits TextBox
        Public Property VisualStyle As VisualStyle
        Public Property TextAlignment As TextAlignment
            Get
                Return Alignment.ToJanus(TextAlign)
            End Get
            Set(value As TextAlignment)
                TextAlign = Alignment.ToForms(value)
            End Set
        End Property
    End Class

    ''' <summary>A MaskedTextBox whose Text is "" while nothing has been typed.</summary>
    Public Class MaskedEditBox
        Inherits MaskedTextBox
        Public Property VisualStyle As VisualStyle
        Public Property Numeric As Boolean
        Public Property TextAlignment As TextAlignment
            Get
                Return Alignment.ToJanus(TextAlign)
            End Get
            Set(value As TextAlignment)
                TextAlign = Alignment.ToForms(value)
            End Set
        End Property
        Public Overrides Property Text As String
            Get
                Dim t = MyBase.Text
                If Mask <> "" AndAlso t.Trim(" "c, "/"c, "-"c, "."c, ":"c, ","c, "_"c) = "" Then Return ""
                Return t
            End Get
            Set(value As String)
                MyBase.Text = value
            End Set
        End Property
        ''' <summary>Text typed before the mask is set is kept (Mono's MaskedTextBox drops it).</summary>
        Public Shadows Property Mask As String
            Get
                Return MyBase.Mask
            End Get
            Set(value As String)
                Dim t = Text
                MyBase.Mask = value
                If t <> "" Then MyBase.Text = t
            End Set
        End Property
    End Class

    ''' <summary>A TextBox holding a number: Value parses Text in the current culture (0 when empty)
    ''' as ValueType; setting Value writes it with DecimalDigits decimals.</summary>
    Public Class NumericEditBox
        Inherits TextBox
        Public Property VisualStyle As VisualStyle
        Public Property DecimalDigits As Integer
        Public Property ValueType As NumericEditValueType = NumericEditValueType.Decimal
        Public Property TextAlignment As TextAlignment
            Get
                Return Alignment.ToJanus(TextAlign)
            End Get
            Set(value As TextAlignment)
                TextAlign = Alignment.ToForms(value)
            End Set
        End Property
        Public Property Value As Object
            Get
                Dim d As Decimal
                Decimal.TryParse(Text, NumberStyles.Number, CultureInfo.CurrentCulture, d)
                Select Case ValueType
                    Case NumericEditValueType.Int32 : Return CInt(Math.Truncate(d))
                    Case NumericEditValueType.Int64 : Return CLng(Math.Truncate(d))
                    Case Else : Return d
                End Select
            End Get
            Set(value As Object)
                Dim d = If(value Is Nothing OrElse IsDBNull(value), 0D, Convert.ToDecimal(value))
                Text = If(ValueType = NumericEditValueType.Decimal, d.ToString("N" & DecimalDigits), Math.Truncate(d).ToString())
            End Set
        End Property
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Dim sep = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            If Not (Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) OrElse e.KeyChar = "-"c OrElse
                    (ValueType = NumericEditValueType.Decimal AndAlso sep.Contains(e.KeyChar))) Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub
        Protected Overrides Sub OnValidated(e As EventArgs)
            Value = Value
            MyBase.OnValidated(e)
        End Sub
    End Class

    Friend Module Alignment
        Function ToForms(a As TextAlignment) As HorizontalAlignment
            Return If(a = TextAlignment.Far, HorizontalAlignment.Right, If(a = TextAlignment.Center, HorizontalAlignment.Center, HorizontalAlignment.Left))
        End Function
        Function ToJanus(a As HorizontalAlignment) As TextAlignment
            Return If(a = HorizontalAlignment.Right, TextAlignment.Far, If(a = HorizontalAlignment.Center, TextAlignment.Center, TextAlignment.Near))
        End Function
    End Module

End Namespace
