' Stand-in for DevComponents DotNetBar: the SuperGrid (a grid whose columns the user can reorder), built on WinForms controls.

Namespace DevComponents.DotNetBar.SuperGrid

    Public Enum ColumnSortMode
        None
        [Single]
    End Enum
    Public Enum ColumnResizeMode
        None
        Disabled
        MoveFollowingElements
    End Enum
    Public Enum RelativeSelection
        None
    End Enum
    Public Enum RelativeRow
        None
    End Enum

    ''' <summary>A column; on screen a DataGridView column of the grid it was added to.</summary>
    Public Class GridColumn
        Friend ReadOnly View As New DataGridViewTextBoxColumn() With {.SortMode = DataGridViewColumnSortMode.NotSortable}
        Private _displayIndex As Integer = -1
        Public Sub New()
        End Sub
        Public Property ColumnSortMode As ColumnSortMode
        Public Property ResizeMode As ColumnResizeMode
        Public Property HeaderStyles As New Style.HeaderStyles()
        Public Property Name As String
            Get
                Return View.Name
            End Get
            Set(value As String)
                View.Name = value
                If String.IsNullOrEmpty(View.HeaderText) OrElse View.Tag Is Nothing Then View.HeaderText = value
            End Set
        End Property
        Public Property HeaderText As String
            Get
                Return View.HeaderText
            End Get
            Set(value As String)
                View.HeaderText = value : View.Tag = True
            End Set
        End Property
        Public Property Width As Integer
            Get
                Return View.Width
            End Get
            Set(value As Integer)
                View.Width = Math.Max(value, 2)
            End Set
        End Property
        Public Property [ReadOnly] As Boolean
            Get
                Return View.ReadOnly
            End Get
            Set(value As Boolean)
                View.ReadOnly = value
            End Set
        End Property
        Public Property DisplayIndex As Integer
            Get
                Return If(View.DataGridView Is Nothing, _displayIndex, View.DisplayIndex)
            End Get
            Set(value As Integer)
                _displayIndex = value
                If View.DataGridView IsNot Nothing AndAlso value >= 0 AndAlso value < View.DataGridView.Columns.Count Then View.DisplayIndex = value
            End Set
        End Property
        Friend Sub ApplyStyle()
            Dim s = HeaderStyles.Default
            View.HeaderCell.Style.BackColor = If(s.Background IsNot Nothing, s.Background.Color1, Color.Empty)
            View.HeaderCell.Style.ForeColor = s.TextColor
            If s.Font IsNot Nothing Then View.HeaderCell.Style.Font = s.Font
        End Sub
    End Class

    Public Class GridColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumn)
        Private ReadOnly _grid As DataGridView
        Friend Sub New(grid As DataGridView)
            _grid = grid
        End Sub
        Public Function ColumnAtDisplayIndex(index As Integer) As GridColumn
            Return Me.FirstOrDefault(Function(c) c.DisplayIndex = index)
        End Function
        ''' <summary>Display order becomes collection order.</summary>
        Public Sub InvalidateDisplayIndexes()
            For i = 0 To Count - 1
                Me(i).DisplayIndex = i
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            MyBase.InsertItem(index, item)
            If item.View.DataGridView IsNot Nothing Then item.View.DataGridView.Columns.Remove(item.View)
            item.ApplyStyle()
            _grid.Columns.Insert(index, item.View)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            _grid.Columns.Remove(Me(index).View)
            MyBase.RemoveItem(index)
        End Sub
        Protected Overrides Sub ClearItems()
            _grid.Columns.Clear()
            MyBase.ClearItems()
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As GridColumn)
            RemoveItem(index) : InsertItem(index, item)
        End Sub
    End Class

    Public Class GridColumnHeader
        Private ReadOnly _grid As DataGridView
        Friend Sub New(grid As DataGridView)
            _grid = grid
        End Sub
        Public Property RowHeight As Integer
            Get
                Return _grid.ColumnHeadersHeight
            End Get
            Set(value As Integer)
                _grid.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                _grid.ColumnHeadersHeight = value
            End Set
        End Property
    End Class

    Public Class GridRowCollection
        Inherits List(Of Object)
    End Class

    ''' <summary>The grid's columns and rows.</summary>
    Public Class GridPanel
        Private ReadOnly _grid As DataGridView
        Friend Sub New(grid As DataGridView)
            _grid = grid
            Columns = New GridColumnCollection(grid)
            ColumnHeader = New GridColumnHeader(grid)
        End Sub
        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property ColumnHeader As GridColumnHeader
        Public ReadOnly Property Rows As New GridRowCollection()
        Public Property DefaultRowHeight As Integer
        Public Property InitialActiveRow As RelativeRow
        Public Property InitialSelection As RelativeSelection
        Public Property SizingStyle As Style.StyleType
        Public Property MultiSelect As Boolean
            Get
                Return _grid.MultiSelect
            End Get
            Set(value As Boolean)
                _grid.MultiSelect = value
            End Set
        End Property
        Public Property ShowRowHeaders As Boolean
            Get
                Return _grid.RowHeadersVisible
            End Get
            Set(value As Boolean)
                _grid.RowHeadersVisible = value
            End Set
        End Property
        Public Property Visible As Boolean = True
    End Class

    Public Class GridColumnEventArgs
        Inherits EventArgs
        Public Sub New(column As GridColumn)
            GridColumn = column
        End Sub
        Public ReadOnly Property GridColumn As GridColumn
    End Class

    Public Class FilterColorTable
        Public Property SysFunction As Color
    End Class

    Public Class DefaultVisualStyles
        Public Property ColumnHeaderStyles As New Style.HeaderStyles()
    End Class

    ''' <summary>A grid of column headers that the user can drag into a new order (ColumnMoved).</summary>
    Public Class SuperGridControl
        Inherits DataGridView
        Public Event ColumnMoved As EventHandler(Of GridColumnEventArgs)
        Public Sub New()
            AllowUserToOrderColumns = True
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            RowHeadersVisible = False
            Me.ReadOnly = True
            EnableHeadersVisualStyles = False
            PrimaryGrid = New GridPanel(Me)
        End Sub
        Public ReadOnly Property PrimaryGrid As GridPanel
        Public Property DefaultVisualStyles As New DefaultVisualStyles()
        Public Property FilterExprColors As New FilterColorTable()
        Public Property HScrollBarVisible As Boolean
        Public Property VScrollBarVisible As Boolean
        Public Property LicenseKey As String
        Public Property SizingStyle As Style.StyleType
        Public Property TouchEnabled As Boolean

        Private _moved As GridColumn

        Protected Overrides Sub OnColumnDisplayIndexChanged(e As DataGridViewColumnEventArgs)
            MyBase.OnColumnDisplayIndexChanged(e)
            If MouseButtons.HasFlag(MouseButtons.Left) AndAlso _moved Is Nothing Then _moved = PrimaryGrid.Columns.FirstOrDefault(Function(g) g.View Is e.Column)
        End Sub

        ''' <summary>After a drag that changed the order, ColumnMoved is raised once.</summary>
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dim c = _moved : _moved = Nothing
            If c IsNot Nothing Then BeginInvoke(New MethodInvoker(Sub() RaiseEvent ColumnMoved(Me, New GridColumnEventArgs(c))))
        End Sub
    End Class

End Namespace

Namespace DevComponents.DotNetBar.SuperGrid.Style

    Public Enum StyleType
        [Default]
        None
    End Enum

    Public Class Background
        Public Sub New()
        End Sub
        Public Property Color1 As Color
        Public Property Color2 As Color
    End Class

    Public Class CellVisualStyle
        Public Property Background As New Background()
        Public Property TextColor As Color
        Public Property Font As Font
    End Class

    Public Class HeaderStyles
        Public Property [Default] As New CellVisualStyle()
        Public Property [ReadOnly] As New CellVisualStyle()
        Public Property ReadOnlyMouseOver As New CellVisualStyle()
        Public Property ReadOnlySelected As New CellVisualStyle()
    End Class

End Namespace
