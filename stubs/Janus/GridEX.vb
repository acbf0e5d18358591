' Stand-in for the Janus GridEX grid (Janus.Windows.GridEX): a read-only DataGridView, selection by
' full row, whose columns come from the design-time layout or RootTable.Columns.Add. Rows are
' added with AddItem (unbound) or come from SetDataBinding; a filter condition hides the rows it
' rejects, and RowCount, RecordCount, Row and GetRow count only the rows shown.
Imports System.Xml

Namespace Janus.Windows.GridEX

    Public Enum BoundMode
        Bound
        Unbound
    End Enum

    Public Enum ConditionOperator
        BeginsWith
        Contains
    End Enum

    Public Enum LogicalOperator
        [And]
        [Or]
    End Enum

    Public Enum EnterKeyBehavior
        None
        NextCell
        NextRow
    End Enum

    Public Enum FilterMode
        None
        Automatic
    End Enum

    Public Enum FilterRowButtonStyle
        None
        ConditionOperatorDropDown
    End Enum

    Public Enum FilterRowUpdateMode
        WhenValueChanges
    End Enum

    Public Enum FitColumnsMode
        SizingColumns
    End Enum

    Public Enum HideSelection
        Highlight
    End Enum

    Public Enum InheritableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum NumericEditValueType
        [Decimal]
        Int32
        Int64
    End Enum

    Public Enum RowCheckState
        Unchecked
        Checked
    End Enum

    Public Enum TextAlignment
        Near
        Center
        Far
    End Enum

    Public Enum VisualStyle
        Office2003
        Office2007
        Office2010
    End Enum

    ''' <summary>The designer's layout: XML with GridEXLayoutData/RootTable/Columns/ColumnN elements
    ''' (Key, Caption, DataMember, Position, Width, Visible, ActAsSelector, ColumnType, FormatString).</summary>
    Public Class GridEXLayout
        Public Property LayoutString As String
    End Class

    Public Class RowActionEventArgs
        Inherits EventArgs
        Public Sub New(row As GridEXRow)
            Me.Row = row
        End Sub
        Public ReadOnly Property Row As GridEXRow
    End Class

    Public Class RowLoadEventArgs
        Inherits EventArgs
        Public Sub New(row As GridEXRow)
            Me.Row = row
        End Sub
        Public ReadOnly Property Row As GridEXRow
    End Class

    Public Class GridEXColumn
        Friend ReadOnly Column As DataGridViewColumn
        Friend ReadOnly ActAsSelector As Boolean
        Friend Sub New(column As DataGridViewColumn, actAsSelector As Boolean)
            Me.Column = column
            Me.ActAsSelector = actAsSelector
        End Sub
        Public Property Visible As Boolean
            Get
                Return Column.Visible
            End Get
            Set(value As Boolean)
                Column.Visible = value
            End Set
        End Property
    End Class

    ''' <summary>The grid's columns, by index (in the order added) or by key (case-insensitive).</summary>
    Public Class GridEXColumnCollection
        Private ReadOnly grid As GridEX
        Private ReadOnly list As New List(Of GridEXColumn)
        Friend Sub New(grid As GridEX)
            Me.grid = grid
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As GridEXColumn
            Get
                Return list(index)
            End Get
        End Property
        Default Public ReadOnly Property Item(key As String) As GridEXColumn
            Get
                For Each c In list
                    If String.Equals(c.Column.Name, key, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
                Throw New ArgumentException("GridEX: no column with key '" & key & "'.")
            End Get
        End Property
        ''' <summary>Adds a text column whose key and caption are <paramref name="key"/>.</summary>
        Public Function Add(key As String) As GridEXColumn
            Return Add(key, key, "", 100, False, False)
        End Function
        Friend Function Add(key As String, caption As String, dataMember As String, width As Integer, checkBox As Boolean, actAsSelector As Boolean) As GridEXColumn
            Dim dc As DataGridViewColumn = If(checkBox OrElse actAsSelector, New DataGridViewCheckBoxColumn(), New DataGridViewTextBoxColumn())
            dc.Name = key
            dc.HeaderText = caption
            dc.DataPropertyName = dataMember
            dc.Width = Math.Max(width, 5)
            dc.FillWeight = dc.Width
            ' In this stub every column except the selector is read-only, whatever AllowEdit
            ' holds, whereas GridEX lets cells be edited when AllowEdit is True.
            dc.ReadOnly = Not actAsSelector
            Dim c As New GridEXColumn(dc, actAsSelector)
            list.Add(c)
            grid.Columns.Add(dc)
            Return c
        End Function
        Public Sub Clear()
            list.Clear()
            grid.Columns.Clear()
        End Sub
    End Class

    Public Class GridEXTable
        Private ReadOnly grid As GridEX
        Private filter As GridEXFilterCondition
        Friend Sub New(grid As GridEX)
            Me.grid = grid
            Columns = New GridEXColumnCollection(grid)
        End Sub
        Public ReadOnly Property Columns As GridEXColumnCollection
        ''' <summary>
        ''' HeaderLines is only stored in this stub, and headers keep the height set by FilterMode
        ''' or AutoSize, whereas GridEX gives column headers that many text lines.
        ''' </summary>
        Public Property HeaderLines As Integer = 1
        ''' <summary>Setting it shows only the rows that the condition accepts (all rows when Nothing).</summary>
        Public Property FilterCondition As GridEXFilterCondition
            Get
                Return filter
            End Get
            Set(value As GridEXFilterCondition)
                filter = value
                grid.ApplyFilter()
            End Set
        End Property
    End Class

    ''' <summary>One test (column, operator, value; text compared without case) or a list of
    ''' conditions joined left to right with And/Or. An empty condition accepts every row.</summary>
    Public Class GridEXFilterCondition
        Private ReadOnly column As GridEXColumn
        Private ReadOnly conditionOperator As ConditionOperator
        Private ReadOnly value1 As Object
        Private ReadOnly parts As New List(Of KeyValuePair(Of LogicalOperator, GridEXFilterCondition))
        Public Sub New()
        End Sub
        Public Sub New(column As GridEXColumn, conditionOperator As ConditionOperator, value1 As Object)
            Me.column = column
            Me.conditionOperator = conditionOperator
            Me.value1 = value1
        End Sub
        Public Sub AddCondition(condition As GridEXFilterCondition)
            AddCondition(LogicalOperator.And, condition)
        End Sub
        Public Sub AddCondition(logicalOperator As LogicalOperator, condition As GridEXFilterCondition)
            parts.Add(New KeyValuePair(Of LogicalOperator, GridEXFilterCondition)(logicalOperator, condition))
        End Sub
        Friend Function Evaluate(row As DataGridViewRow) As Boolean
            Dim result = True
            Dim first = True
            If column IsNot Nothing Then
                result = Test(row)
                first = False
            End If
            For Each p In parts
                Dim r = p.Value.Evaluate(row)
                If first Then
                    result = r
                    first = False
                ElseIf p.Key = LogicalOperator.Or Then
                    result = result OrElse r
                Else
                    result = result AndAlso r
                End If
            Next
            Return result
        End Function
        Private Function Test(row As DataGridViewRow) As Boolean
            If column.ActAsSelector OrElse column.Column.DataGridView Is Nothing Then Return False
            Dim text = Convert.ToString(row.Cells(column.Column.Index).Value)
            Dim v = Convert.ToString(value1)
            If conditionOperator = ConditionOperator.BeginsWith Then Return text.StartsWith(v, StringComparison.CurrentCultureIgnoreCase)
            Return text.IndexOf(v, StringComparison.CurrentCultureIgnoreCase) >= 0
        End Function
    End Class

    Public Class GridEXCell
        Private ReadOnly row As DataGridViewRow
        Private ReadOnly index As Integer
        Friend Sub New(row As DataGridViewRow, index As Integer)
            Me.row = row
            Me.index = index
        End Sub
        Public Property Value As Object
            Get
                Return row.Cells(index).Value
            End Get
            Set(value As Object)
                row.Cells(index).Value = value
            End Set
        End Property
    End Class

    ''' <summary>The cells of a row, by column index or key.</summary>
    Public Class GridEXCellCollection
        Private ReadOnly grid As GridEX
        Private ReadOnly row As DataGridViewRow
        Friend Sub New(grid As GridEX, row As DataGridViewRow)
            Me.grid = grid
            Me.row = row
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As GridEXCell
            Get
                Return New GridEXCell(row, grid.RootTable.Columns(index).Column.Index)
            End Get
        End Property
        Default Public ReadOnly Property Item(key As String) As GridEXCell
            Get
                Return New GridEXCell(row, grid.RootTable.Columns(key).Column.Index)
            End Get
        End Property
    End Class

    Public Class GridEXRow
        Private ReadOnly grid As GridEX
        Friend ReadOnly Row As DataGridViewRow
        Friend Sub New(grid As GridEX, row As DataGridViewRow)
            Me.grid = grid
            Me.Row = row
        End Sub
        Public ReadOnly Property Cells As GridEXCellCollection
            Get
                Return New GridEXCellCollection(grid, Row)
            End Get
        End Property
        ''' <summary>The check box of the layout's ActAsSelector column (Unchecked when there is none).</summary>
        Public ReadOnly Property CheckState As RowCheckState
            Get
                Dim c = grid.SelectorColumn()
                If c Is Nothing Then Return RowCheckState.Unchecked
                Return If(Equals(Row.Cells(c.Column.Index).Value, True), RowCheckState.Checked, RowCheckState.Unchecked)
            End Get
        End Property
        ''' <summary>Cell values are stored as they are set, so editing needs no bracket.</summary>
        Public Sub BeginEdit()
        End Sub
        Public Sub EndEdit()
        End Sub
    End Class

    Public Class GridEXSelectedItem
        Private ReadOnly item As GridEXRow
        Friend Sub New(item As GridEXRow)
            Me.item = item
        End Sub
        Public Function GetRow() As GridEXRow
            Return item
        End Function
    End Class

    Public Class GridEX
        Inherits DataGridView

        Public Event RowDoubleClick As EventHandler(Of RowActionEventArgs)
        Public Event FormattingRow As EventHandler(Of RowLoadEventArgs)

        Private designLayout As GridEXLayout
        Private autoResize As Boolean
        Private alternating As Boolean

        Public Sub New()
            RootTable = New GridEXTable(Me)
            AutoGenerateColumns = False
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            RowHeadersVisible = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            MultiSelect = False
            BackgroundColor = SystemColors.Window
        End Sub

        Public ReadOnly Property RootTable As GridEXTable

        ''' <summary>
        ''' From here down to VisualStyle the properties are only stored in this stub and change
        ''' nothing, whereas in GridEX they drive behaviour such as the group-by box, the record
        ''' navigator, column dragging and editing.
        ''' </summary>
        Public Property AcceptsEscape As Boolean
        Public Property AllowColumnDrag As Boolean
        Public Property AllowEdit As InheritableBoolean
        Public Property BoundMode As BoundMode
        Public Property BuiltInTextsData As String
        Public Property CenterSingleCard As Boolean
        Public Property ColumnSetHeaders As InheritableBoolean
        Public Property DynamicFiltering As Boolean
        Public Property EnterKeyBehavior As EnterKeyBehavior
        Public Property FilterRowButtonStyle As FilterRowButtonStyle
        Public Property FilterRowUpdateMode As FilterRowUpdateMode
        Public Property GroupByBoxVisible As Boolean
        Public Property HideSelection As HideSelection
        Public Property RecordNavigator As Boolean
        Public Property SettingsKey As String
        Public Property UseCompatibleTextRendering As Boolean
        Public Property VisualStyle As VisualStyle

        ''' <summary>Alternate rows get a light back colour.</summary>
        Public Property AlternatingColors As Boolean
            Get
                Return alternating
            End Get
            Set(value As Boolean)
                alternating = value
                AlternatingRowsDefaultCellStyle.BackColor = If(value, Color.FromArgb(238, 243, 250), Color.Empty)
            End Set
        End Property

        ''' <summary>The visible columns share the grid's width in proportion to their layout widths.</summary>
        Public Property ColumnAutoResize As Boolean
            Get
                Return autoResize
            End Get
            Set(value As Boolean)
                autoResize = value
                AutoSizeColumnsMode = If(value, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            End Set
        End Property

        ''' <summary>Setting it replaces RootTable.Columns with the layout's columns.</summary>
        Public Property DesignTimeLayout As GridEXLayout
            Get
                Return designLayout
            End Get
            Set(value As GridEXLayout)
                designLayout = value
                RootTable.Columns.Clear()
                If value Is Nothing OrElse String.IsNullOrEmpty(value.LayoutString) Then Return
                Dim doc As New XmlDocument()
                doc.LoadXml(value.LayoutString)
                Dim cols = doc.SelectSingleNode("/GridEXLayoutData/RootTable/Columns")
                If cols Is Nothing Then Return
                Dim positions As New List(Of KeyValuePair(Of Integer, DataGridViewColumn))
                ' Only the column elements named in the GridEXLayout summary are read in this
                ' stub, and other settings of the layout are ignored, whereas GridEX applies the
                ' whole layout string.
                For Each n As XmlNode In cols.ChildNodes
                    If n.NodeType <> XmlNodeType.Element Then Continue For
                    Dim key = If(Field(n, "Key"), If(n.Attributes("ID")?.Value, n.Name))
                    Dim c = RootTable.Columns.Add(key, If(Field(n, "Caption"), key), If(Field(n, "DataMember"), ""),
                                                  CInt(If(Field(n, "Width"), "100")), Field(n, "ColumnType") = "CheckBox",
                                                  String.Equals(Field(n, "ActAsSelector"), "True", StringComparison.OrdinalIgnoreCase))
                    c.Visible = Not String.Equals(Field(n, "Visible"), "False", StringComparison.OrdinalIgnoreCase)
                    Dim fmt = Field(n, "FormatString")
                    If fmt IsNot Nothing Then c.Column.DefaultCellStyle.Format = fmt
                    positions.Add(New KeyValuePair(Of Integer, DataGridViewColumn)(CInt(If(Field(n, "Position"), positions.Count.ToString())), c.Column))
                Next
                Dim ordered = positions.OrderBy(Function(p) p.Key).ToList()
                For i = 0 To ordered.Count - 1
                    ordered(i).Value.DisplayIndex = i
                Next
            End Set
        End Property

        Private Shared Function Field(n As XmlNode, name As String) As String
            Dim e = n.Item(name)
            Return If(e Is Nothing, Nothing, e.InnerText)
        End Function

        Friend Function SelectorColumn() As GridEXColumn
            For i = 0 To RootTable.Columns.Count - 1
                If RootTable.Columns(i).ActAsSelector Then Return RootTable.Columns(i)
            Next
            Return Nothing
        End Function

        Private Function ShownRows() As List(Of DataGridViewRow)
            Dim list As New List(Of DataGridViewRow)
            For i = 0 To Rows.Count - 1
                Dim r = Rows(i)
                If r.Visible Then list.Add(r)
            Next
            Return list
        End Function

        ''' <summary>Adds an empty row at the end (unbound use) and returns it.</summary>
        Public Function AddItem() As GridEXRow
            Return New GridEXRow(Me, Rows(Rows.Add()))
        End Function

        Public Sub ClearItems()
            Rows.Clear()
        End Sub

        ''' <summary>Fills the grid with the rows of the table <paramref name="dataMember"/> of a DataSet
        ''' (or of a DataTable); each column shows the field named by its DataMember. The rows are
        ''' copied: later changes to the table show at the next SetDataBinding.</summary>
        Public Sub SetDataBinding(dataSource As Object, dataMember As String)
            Dim ds = TryCast(dataSource, DataSet)
            Dim table = If(ds IsNot Nothing, ds.Tables(dataMember), TryCast(dataSource, DataTable))
            Rows.Clear()
            If table Is Nothing Then Return
            For Each rv As DataRowView In table.DefaultView
                Dim values(Columns.Count - 1) As Object
                For Each c As DataGridViewColumn In Columns
                    If c.DataPropertyName <> "" AndAlso table.Columns.Contains(c.DataPropertyName) Then values(c.Index) = rv(c.DataPropertyName)
                Next
                Rows.Add(values)
            Next
            If RootTable.FilterCondition IsNot Nothing Then ApplyFilter()
        End Sub

        ''' <summary>The number of rows shown (those the filter accepts).</summary>
        Public Shadows ReadOnly Property RowCount As Integer
            Get
                Return ShownRows().Count
            End Get
        End Property

        ''' <summary>The same as RowCount: the grid has no group rows.</summary>
        Public ReadOnly Property RecordCount As Integer
            Get
                Return RowCount
            End Get
        End Property

        ''' <summary>The shown row at <paramref name="index"/>, or Nothing.</summary>
        Public Function GetRow(index As Integer) As GridEXRow
            Dim list = ShownRows()
            If index < 0 OrElse index >= list.Count Then Return Nothing
            Return New GridEXRow(Me, list(index))
        End Function

        ''' <summary>Makes the row of that index among the shown rows current and selected.</summary>
        Public WriteOnly Property Row As Integer
            Set(value As Integer)
                Dim list = ShownRows()
                If value < 0 OrElse value >= list.Count Then Return
                For Each c As DataGridViewCell In list(value).Cells
                    If c.Visible Then
                        CurrentCell = c
                        Exit For
                    End If
                Next
                ClearSelection()
                list(value).Selected = True
            End Set
        End Property

        ''' <summary>The selected row (at most one), else the current row.</summary>
        Public ReadOnly Property SelectedItems As GridEXSelectedItem()
            Get
                Dim list As New List(Of GridEXSelectedItem)
                For Each r As DataGridViewRow In SelectedRows
                    If r.Visible Then list.Add(New GridEXSelectedItem(New GridEXRow(Me, r)))
                Next
                If list.Count = 0 AndAlso CurrentRow IsNot Nothing AndAlso CurrentRow.Visible Then list.Add(New GridEXSelectedItem(New GridEXRow(Me, CurrentRow)))
                Return list.ToArray()
            End Get
        End Property

        Friend Sub ApplyFilter()
            Dim f = RootTable.FilterCondition
            CurrentCell = Nothing
            For i = 0 To Rows.Count - 1
                Dim r = Rows(i)
                r.Visible = (f Is Nothing OrElse f.Evaluate(r)) AndAlso filterBoxes.All(Function(b) Convert.ToString(r.Cells(b.Key.Index).Value).IndexOf(b.Value.Text, StringComparison.CurrentCultureIgnoreCase) >= 0)
            Next
            Row = 0
        End Sub

        Private ReadOnly filterBoxes As New Dictionary(Of DataGridViewColumn, TextBox)

        ''' <summary>Other than None, shows a filter row: a box under each text column's header. A row
        ''' is shown only when each column's text contains its box's text (case aside).</summary>
        Public WriteOnly Property FilterMode As FilterMode
            Set(value As FilterMode)
                For Each b In filterBoxes.Values
                    b.Dispose()
                Next
                filterBoxes.Clear()
                ColumnHeadersHeightSizeMode = If(value = Global.Janus.Windows.GridEX.FilterMode.None, DataGridViewColumnHeadersHeightSizeMode.AutoSize, DataGridViewColumnHeadersHeightSizeMode.DisableResizing)
                If value <> Global.Janus.Windows.GridEX.FilterMode.None Then
                    ColumnHeadersHeight = 2 * Font.Height + 14
                    For Each c As DataGridViewColumn In Columns
                        If Not c.Visible OrElse TypeOf c IsNot DataGridViewTextBoxColumn Then Continue For
                        ' In this stub each box always tests "contains", and FilterRowButtonStyle
                        ' is ignored, so no operator drop-down appears beside the box as it does
                        ' in GridEX.
                        filterBoxes.Add(c, New TextBox())
                        AddHandler filterBoxes(c).TextChanged, Sub() ApplyFilter()
                        Controls.Add(filterBoxes(c))
                    Next
                    PlaceFilterBoxes()
                End If
                ApplyFilter()
            End Set
        End Property

        Private Sub PlaceFilterBoxes()
            For Each b In filterBoxes
                Dim r = GetColumnDisplayRectangle(b.Key.Index, False)
                b.Value.SetBounds(r.X, ColumnHeadersHeight - b.Value.Height - 2, r.Width, b.Value.Height)
            Next
        End Sub

        Protected Overrides Sub OnColumnWidthChanged(e As DataGridViewColumnEventArgs)
            MyBase.OnColumnWidthChanged(e)
            PlaceFilterBoxes()
        End Sub

        Protected Overrides Sub OnScroll(e As ScrollEventArgs)
            MyBase.OnScroll(e)
            PlaceFilterBoxes()
        End Sub

        ''' <summary>With the filter row, header captions are written at the top of their cells.</summary>
        Protected Overrides Sub OnCellPainting(e As DataGridViewCellPaintingEventArgs)
            MyBase.OnCellPainting(e)
            If e.RowIndex >= 0 OrElse e.ColumnIndex < 0 OrElse filterBoxes.Count = 0 Then Return
            e.PaintBackground(e.ClipBounds, False)
            TextRenderer.DrawText(e.Graphics, Convert.ToString(e.Value), e.CellStyle.Font, e.CellBounds.Location + New Size(2, 3), e.CellStyle.ForeColor)
            e.Handled = True
        End Sub

        Protected Overrides Sub OnCellDoubleClick(e As DataGridViewCellEventArgs)
            MyBase.OnCellDoubleClick(e)
            If e.RowIndex >= 0 AndAlso e.RowIndex < Rows.Count Then RaiseEvent RowDoubleClick(Me, New RowActionEventArgs(New GridEXRow(Me, Rows(e.RowIndex))))
        End Sub

        Protected Overrides Sub OnRowPrePaint(e As DataGridViewRowPrePaintEventArgs)
            MyBase.OnRowPrePaint(e)
            If e.RowIndex >= 0 AndAlso e.RowIndex < Rows.Count Then RaiseEvent FormattingRow(Me, New RowLoadEventArgs(New GridEXRow(Me, Rows(e.RowIndex))))
        End Sub

        ''' <summary>A click on a row's check box is stored at once.</summary>
        Protected Overrides Sub OnCurrentCellDirtyStateChanged(e As EventArgs)
            MyBase.OnCurrentCellDirtyStateChanged(e)
            If IsCurrentCellDirty Then CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub
    End Class

    ''' <summary>The print settings of a grid (the project never prints it).</summary>
    Public Class GridEXPrintDocument
        Inherits System.Drawing.Printing.PrintDocument
        ''' <summary>
        ''' Nothing in this stub draws the grid, so printing this document gives one blank page,
        ''' whereas the Janus print document prints the grid's rows with these settings.
        ''' </summary>
        Public Property GridEX As GridEX
        Public Property FitColumns As FitColumnsMode
        Public Property CardColumnsPerPage As Integer
        Public Property ExpandFarColumn As Boolean
    End Class

End Namespace
