' Stands in for the DevExpress 14.1 grid (XtraGrid): GridControl hosting a DataGridView in
' virtual mode, GridView with columns made from the bound list's item properties, display
' formats, ActiveFilterString (System.Data expression syntax), sorting, grouping (rows sorted by the
' group column, shown first, its value written on the first row of each group), format conditions
' (cell colours), focus, row values, events and a column layout file.
Imports System.ComponentModel
Imports System.Xml.Linq
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid

    Public Enum FormatConditionEnum
        None
        Equal
        NotEqual
        Between
        NotBetween
        Less
        Greater
        GreaterOrEqual
        LessOrEqual
        Expression
    End Enum

    Public Class StyleFormatCondition
        Public Property Column As GridColumn
        Public Property Condition As FormatConditionEnum
        Public Property Value1 As Object
        Public Property Value2 As Object
        Public Property Expression As String
        Public Property ApplyToRow As Boolean
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Sub New()
        End Sub
        Public Sub New(ByVal condition As FormatConditionEnum, ByVal column As GridColumn, ByVal tag As Object, ByVal val1 As Object)
            Me.Condition = condition : Me.Column = column : Value1 = val1
        End Sub
    End Class

    Public Class StyleFormatConditionCollection
        Inherits List(Of StyleFormatCondition)
    End Class

    ''' <summary>Shows its main view's rows in a DataGridView.</summary>
    Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize

        Public Event DataSourceChanged As EventHandler
        Friend ReadOnly Grid As New DataGridView
        Private _ds As Object, _main As Views.Base.BaseView

        Public Sub New()
            Grid.Dock = DockStyle.Fill
            Grid.VirtualMode = True
            Grid.AutoGenerateColumns = False
            Grid.AllowUserToAddRows = False
            Grid.AllowUserToDeleteRows = False
            Grid.AllowUserToResizeRows = False
            Grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Grid.MultiSelect = False
            Grid.RowHeadersWidth = 24
            Grid.BackgroundColor = SystemColors.Window
            Controls.Add(Grid)
        End Sub

        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property ViewCollection As New List(Of Views.Base.BaseView)
        Public ReadOnly Property RepositoryItems As New DevExpress.XtraEditors.Repository.RepositoryItemCollection
        Public Property UseEmbeddedNavigator As Boolean

        Public Property MainView As Views.Base.BaseView
            Get
                Return _main
            End Get
            Set(value As Views.Base.BaseView)
                _main = value
                Dim gv = TryCast(value, GridView)
                If gv IsNot Nothing Then gv.Attach(Me)
            End Set
        End Property

        Public ReadOnly Property DefaultView As Views.Base.BaseView
            Get
                Return _main
            End Get
        End Property

        Public Property DataSource As Object
            Get
                Return _ds
            End Get
            Set(value As Object)
                _ds = value
                Dim gv = TryCast(_main, GridView)
                If gv IsNot Nothing Then gv.SetDataSource(value)
                RaiseEvent DataSourceChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>Re-reads the bound list into the main view.</summary>
        Public Sub RefreshDataSource()
            Dim gv = TryCast(_main, GridView)
            If gv IsNot Nothing Then gv.RefreshData()
        End Sub

        ''' <summary>
        ''' This does nothing here, so changes made during initialization take effect at once.
        ''' DevExpress instead defers the grid's layout and data updates until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AllowFocus As Boolean = True
        Public Property AllowSort As DefaultBoolean
        Public Property AllowMove As Boolean = True
        Public Property AllowSize As Boolean = True
        Public Property FixedWidth As Boolean
    End Class

    Public Class GridColumn
        Inherits Component
        Friend Owner As GridView
        Friend Prop As PropertyDescriptor
        ''' <summary>
        ''' A column created in code starts visible in this stub. In DevExpress a new GridColumn
        ''' stays hidden, with VisibleIndex -1, until Visible is set.
        ''' </summary>
        Private _visible As Boolean = True, _caption As String, _visibleIndex As Integer = -1, _width As Integer = 75

        Public Property Name As String
        Public Property FieldName As String = ""
        Public Property ColumnEdit As DevExpress.XtraEditors.Repository.RepositoryItem
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public ReadOnly Property AppearanceHeader As New AppearanceObject
        Public Property MinWidth As Integer
        Public Property MaxWidth As Integer
        Private _sortOrder As DevExpress.Data.ColumnSortOrder, _groupIndex As Integer = -1
        Public Property SortOrder As DevExpress.Data.ColumnSortOrder
            Get
                Return _sortOrder
            End Get
            Set(value As DevExpress.Data.ColumnSortOrder)
                _sortOrder = value
                If Owner IsNot Nothing Then Owner.RefreshData()
            End Set
        End Property
        Public Property GroupIndex As Integer
            Get
                Return _groupIndex
            End Get
            Set(value As Integer)
                _groupIndex = value
                Changed()
                If Owner IsNot Nothing Then Owner.RefreshData()
            End Set
        End Property
        Public Property UnboundType As DevExpress.Data.UnboundColumnType
        Public Property Tag As Object

        Public Sub New()
            AddHandler AppearanceCell.Changed, Sub() Changed()
        End Sub

        Public ReadOnly Property View As GridView
            Get
                Return Owner
            End Get
        End Property

        Public ReadOnly Property AbsoluteIndex As Integer
            Get
                Return If(Owner Is Nothing, -1, Owner.Columns.IndexOf(Me))
            End Get
        End Property

        Public Property Caption As String
            Get
                ' An unset caption shows the FieldName exactly as written. DevExpress splits a
                ' Pascal-case field name into words, so FirstName is shown as First Name.
                Return If(_caption, FieldName)
            End Get
            Set(value As String)
                _caption = value : Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                If _visible = value Then Exit Property
                _visible = value
                If value AndAlso _visibleIndex < 0 AndAlso Owner IsNot Nothing Then _visibleIndex = Owner.Columns.Count
                Changed()
            End Set
        End Property

        Public Property VisibleIndex As Integer
            Get
                Return If(_visible, _visibleIndex, -1)
            End Get
            Set(value As Integer)
                _visibleIndex = value
                _visible = value >= 0
                Changed()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value : Changed()
            End Set
        End Property

        ''' <summary>Groups the view by this column: its rows sorted by it, the column shown first.</summary>
        Public Sub Group()
            If GroupIndex < 0 Then GroupIndex = 0
        End Sub

        Private Sub Changed()
            If Owner IsNot Nothing Then Owner.LayoutColumns()
        End Sub
    End Class

    Public Class GridColumnCollection
        Inherits ObjectModel.Collection(Of GridColumn)
        Private ReadOnly _view As GridView

        Friend Sub New(ByVal view As GridView)
            _view = view
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal fieldName As String) As GridColumn
            Get
                For Each c In Me
                    If String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) OrElse c.Name = fieldName Then Return c
                Next
                Return Nothing
            End Get
        End Property

        Public Sub AddRange(ByVal cols As GridColumn())
            For Each c In cols
                Add(c)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            item.Owner = _view
            MyBase.InsertItem(index, item)
            _view.LayoutColumns()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            _view.LayoutColumns()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _view.LayoutColumns()
        End Sub
    End Class
End Namespace

Namespace DevExpress.Data
    Public Class CurrencyDataController
        ''' <summary>
        ''' Setting this has no effect in this stub. In DevExpress it turns off the check that
        ''' detects data changes made from a thread other than the grid's.
        ''' </summary>
        Public Shared Property DisableThreadingProblemsDetection As Boolean
    End Class

    Public Enum ColumnSortOrder
        None
        Ascending
        Descending
    End Enum
    Public Enum UnboundColumnType
        Bound
        [Integer]
        [Decimal]
        DateTime
        [String]
        [Boolean]
        [Object]
    End Enum
End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    Public Enum ShowFilterPanelMode
        [Default]
        ShowAlways
        Never
    End Enum

    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize
        Public Property Name As String
        Public Property Tag As Object
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ColumnView
        Inherits BaseView
    End Class

    Public Class CustomColumnDisplayTextEventArgs
        Inherits EventArgs
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
        Public ReadOnly Property ListSourceRowIndex As Integer
        Public Property DisplayText As String
        Public Sub New(ByVal column As GridColumn, ByVal value As Object, ByVal text As String, ByVal listIndex As Integer)
            Me.Column = column : Me.Value = value : DisplayText = text : ListSourceRowIndex = listIndex
        End Sub
    End Class
    Public Delegate Sub CustomColumnDisplayTextEventHandler(ByVal sender As Object, ByVal e As CustomColumnDisplayTextEventArgs)

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
        Public Sub New(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal value As Object)
            Me.RowHandle = rowHandle : Me.Column = column : Me.Value = value
        End Sub
    End Class
    Public Delegate Sub CellValueChangedEventHandler(ByVal sender As Object, ByVal e As CellValueChangedEventArgs)

    Public Class FocusedColumnChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property PrevFocusedColumn As GridColumn
        Public ReadOnly Property FocusedColumn As GridColumn
        Public Sub New(ByVal prev As GridColumn, ByVal focused As GridColumn)
            PrevFocusedColumn = prev : FocusedColumn = focused
        End Sub
    End Class
    Public Delegate Sub FocusedColumnChangedEventHandler(ByVal sender As Object, ByVal e As FocusedColumnChangedEventArgs)

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
        Public Sub New(ByVal prev As Integer, ByVal focused As Integer)
            PrevFocusedRowHandle = prev : FocusedRowHandle = focused
        End Sub
    End Class
    Public Delegate Sub FocusedRowChangedEventHandler(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs)

    Public Class RowCellCustomDrawEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue As Object
        Public Property DisplayText As String
        Public ReadOnly Property Appearance As AppearanceObject
        Public Property Handled As Boolean
        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property Bounds As Rectangle
        Public Sub New(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal value As Object, ByVal text As String, ByVal appearance As AppearanceObject)
            Me.RowHandle = rowHandle : Me.Column = column : CellValue = value : DisplayText = text : Me.Appearance = appearance
        End Sub
    End Class
    Public Delegate Sub RowCellCustomDrawEventHandler(ByVal sender As Object, ByVal e As RowCellCustomDrawEventArgs)

    Public Class ValidateRowEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Row As Object
        Public Property Valid As Boolean = True
        Public Property ErrorText As String = ""
        Public Sub New(ByVal rowHandle As Integer, ByVal row As Object)
            Me.RowHandle = rowHandle : Me.Row = row
        End Sub
    End Class
    Public Delegate Sub ValidateRowEventHandler(ByVal sender As Object, ByVal e As ValidateRowEventArgs)

    Public Class CustomDrawEventArgs
        Inherits EventArgs
        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property Bounds As Rectangle
        Public ReadOnly Property Appearance As AppearanceObject
        Public Property Handled As Boolean
        Public Sub New(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal appearance As AppearanceObject)
            Graphics = g : Me.Bounds = bounds : Me.Appearance = appearance
        End Sub
    End Class
    Public Delegate Sub CustomDrawEventHandler(ByVal sender As Object, ByVal e As CustomDrawEventArgs)
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum DrawFocusRectStyle
        [Default]
        None
        CellFocus
        RowFocus
        RowFullFocus
    End Enum

    ''' <summary>
    ''' ApplyOptions reads only ShowColumnHeaders, ShowIndicator and ColumnAutoWidth. The other
    ''' options are stored and ignored, so no group panel, footer, preview or auto filter row ever
    ''' appears, unlike in DevExpress.
    ''' </summary>
    Public Class GridOptionsView
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowIndicator As Boolean = True
        Public Property ShowColumnHeaders As Boolean = True
        Public Property ColumnAutoWidth As Boolean = True
        Public Property ShowPreview As Boolean
        Public Property AutoCalcPreviewLineCount As Boolean
        Public Property ShowPreviewRowLines As DefaultBoolean
        Public Property ShowHorizontalLines As DefaultBoolean
        Public Property ShowVerticalLines As DefaultBoolean
        Public Property ShowFilterPanelMode As ShowFilterPanelMode
        Public Property ShowAutoFilterRow As Boolean
        Public Property ShowFooter As Boolean
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
    End Class

    Public Class GridOptionsBehavior
        Public Property Editable As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AutoExpandAllGroups As Boolean
    End Class

    Public Class GridOptionsSelection
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceFocusedRow As Boolean = True
        Public Property EnableAppearanceHideSelection As Boolean = True
        Public Property MultiSelect As Boolean
    End Class

    Public Class RowCellStyleEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue As Object
        Public ReadOnly Property Appearance As AppearanceObject
        Public Sub New(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal value As Object, ByVal appearance As AppearanceObject)
            Me.RowHandle = rowHandle : Me.Column = column : CellValue = value : Me.Appearance = appearance
        End Sub
    End Class
    Public Delegate Sub RowCellStyleEventHandler(ByVal sender As Object, ByVal e As RowCellStyleEventArgs)

    Public Class GridViewAppearances
        Public ReadOnly Property Row As New AppearanceObject
        Public ReadOnly Property HeaderPanel As New AppearanceObject
        Public ReadOnly Property FocusedRow As New AppearanceObject
        Public ReadOnly Property Empty As New AppearanceObject
    End Class

    ''' <summary>
    ''' The rows of the bound list (only those passing ActiveFilterString), shown through its
    ''' GridControl's DataGridView. A row handle is the row's position among the shown rows.
    ''' </summary>
    Public Class GridView
        Inherits ColumnView

        Public Const InvalidRowHandle As Integer = Integer.MinValue + 1

        Public Event CustomColumnDisplayText As CustomColumnDisplayTextEventHandler
        Public Event CellValueChanged As CellValueChangedEventHandler
        Public Event DataSourceChanged As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event FocusedColumnChanged As FocusedColumnChangedEventHandler
        Public Event FocusedRowChanged As FocusedRowChangedEventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event MouseDown As MouseEventHandler
        Public Event CustomDrawCell As RowCellCustomDrawEventHandler
        Public Event RowCellStyle As RowCellStyleEventHandler
        Public Event ValidateRow As ValidateRowEventHandler
        Public Event CustomDrawEmptyForeground As CustomDrawEventHandler

        Private _grid As GridControl
        Private _list As IList
        Private _props As PropertyDescriptorCollection
        Private _rows As New List(Of Integer)
        Private _filter As String = ""
        Private _focused As Integer = InvalidRowHandle
        Private _focusedCol As GridColumn
        Private _layingOut As Boolean
        Private _bindingList As IBindingList

        Public Sub New()
            _columns = New GridColumnCollection(Me)
        End Sub

        Private ReadOnly _columns As GridColumnCollection
        Public ReadOnly Property Columns As GridColumnCollection
            Get
                Return _columns
            End Get
        End Property
        Public ReadOnly Property OptionsView As New GridOptionsView
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public ReadOnly Property FormatConditions As New StyleFormatConditionCollection
        Public ReadOnly Property Appearance As New GridViewAppearances
        Public Property FocusRectStyle As DrawFocusRectStyle
        Public Property GroupFormat As String
        Public Property PreviewFieldName As String
        Public Property LevelIndent As Integer
        Public Property ViewCaption As String

        ''' <summary>The first shown row; setting it scrolls the DataGridView.</summary>
        Public Property TopRowIndex As Integer
            Get
                Return If(Dgv Is Nothing, 0, Math.Max(0, Dgv.FirstDisplayedScrollingRowIndex))
            End Get
            Set(value As Integer)
                If Dgv Is Nothing OrElse _rows.Count = 0 Then Exit Property
                Try
                    Dgv.FirstDisplayedScrollingRowIndex = Math.Max(0, Math.Min(_rows.Count - 1, value))
                Catch ex As InvalidOperationException
                End Try
            End Set
        End Property

        Public Property GridControl As GridControl
            Get
                Return _grid
            End Get
            Set(value As GridControl)
                _grid = value
                If value IsNot Nothing AndAlso value.MainView Is Nothing Then value.MainView = Me
            End Set
        End Property

        Friend Sub Attach(ByVal grid As GridControl)
            If _grid Is grid AndAlso _attached Then Exit Sub
            _grid = grid
            _attached = True
            Dim g = grid.Grid
            AddHandler g.CellValueNeeded, AddressOf OnCellValueNeeded
            AddHandler g.CellValuePushed, AddressOf OnCellValuePushed
            AddHandler g.CellFormatting, AddressOf OnCellFormatting
            AddHandler g.CurrentCellChanged, AddressOf OnCurrentCellChanged
            AddHandler g.KeyDown, Sub(s, e) RaiseEvent KeyDown(Me, e)
            AddHandler g.MouseDown, Sub(s, e)
                                        If e.Button = MouseButtons.Right Then
                                            Dim hit = g.HitTest(e.X, e.Y)
                                            If hit.RowIndex >= 0 Then FocusedRowHandle = hit.RowIndex
                                        End If
                                        RaiseEvent MouseDown(Me, e)
                                    End Sub
            AddHandler g.CellDoubleClick, Sub(s, e) RaiseEvent DoubleClick(Me, EventArgs.Empty)
            AddHandler g.RowValidating, AddressOf OnRowValidating
            AddHandler g.Paint, AddressOf OnGridPaint
            AddHandler g.CellBeginEdit, AddressOf OnCellBeginEdit
            AddHandler g.CurrentCellDirtyStateChanged, Sub()
                                                           If TypeOf g.CurrentCell Is DataGridViewCheckBoxCell AndAlso g.IsCurrentCellDirty Then g.CommitEdit(DataGridViewDataErrorContexts.Commit)
                                                       End Sub
            LayoutColumns()
        End Sub
        Private _attached As Boolean

        Private ReadOnly Property Dgv As DataGridView
            Get
                Return If(_grid Is Nothing, Nothing, _grid.Grid)
            End Get
        End Property

        ' ---- data ----

        Friend Sub SetDataSource(ByVal ds As Object)
            If _bindingList IsNot Nothing Then RemoveHandler _bindingList.ListChanged, AddressOf OnListChanged
            _list = Nothing
            _props = Nothing
            If ds IsNot Nothing Then
                _list = TryCast(ListBindingHelper.GetList(ds), IList)
                ' Every public property, browsable or not, so a filter can use hidden ones too.
                If TypeOf _list Is ITypedList Then
                    _props = ListBindingHelper.GetListItemProperties(ds)
                Else
                    _props = TypeDescriptor.GetProperties(ListBindingHelper.GetListItemType(ds))
                End If
            End If
            _bindingList = TryCast(_list, IBindingList)
            If _bindingList IsNot Nothing Then AddHandler _bindingList.ListChanged, AddressOf OnListChanged
            ' Columns are rebuilt on every data source change, and any columns defined beforehand
            ' are dropped. DevExpress creates columns automatically only when the view has none.
            PopulateColumns()
            RaiseEvent DataSourceChanged(Me, EventArgs.Empty)
        End Sub

        Public ReadOnly Property DataSource As Object
            Get
                Return If(_grid Is Nothing, Nothing, _grid.DataSource)
            End Get
        End Property

        Private Sub OnListChanged(sender As Object, e As ListChangedEventArgs)
            Dim g = Dgv
            If g Is Nothing OrElse g.IsDisposed Then Exit Sub
            If g.InvokeRequired Then
                If g.IsHandleCreated Then g.BeginInvoke(New MethodInvoker(AddressOf RefreshData))
            ElseIf e.ListChangedType = ListChangedType.ItemChanged Then
                g.Invalidate()
            Else
                RefreshData()
            End If
        End Sub

        ''' <summary>Makes one column per public browsable property of the list's items.</summary>
        Public Sub PopulateColumns()
            _layingOut = True
            Columns.Clear()
            If _props IsNot Nothing Then
                Dim i = 0
                For Each p As PropertyDescriptor In _props
                    If Not p.IsBrowsable Then Continue For
                    Dim c As New GridColumn With {.FieldName = p.Name, .Name = "col" & p.Name, .Caption = p.DisplayName, .VisibleIndex = i}
                    c.OptionsColumn.AllowEdit = Not p.IsReadOnly
                    Columns.Add(c)
                    i += 1
                Next
            End If
            _layingOut = False
            LayoutColumns()
            RefreshData()
        End Sub

        Private Function Prop(ByVal fieldName As String) As PropertyDescriptor
            If _props Is Nothing OrElse fieldName Is Nothing Then Return Nothing
            Return _props.Find(fieldName, True)
        End Function

        ''' <summary>Re-reads the list, applies the filter, keeps the focused row object when it can.</summary>
        Public Sub RefreshData()
            Dim focusedRow = GetFocusedRow()
            _rows = SortRows(FilterRows())
            Dim g = Dgv
            If g IsNot Nothing Then
                Dim n = If(g.ColumnCount = 0, 0, _rows.Count)
                If g.RowCount <> n Then
                    _layingOut = True
                    g.RowCount = 0
                    g.RowCount = n
                    _layingOut = False
                End If
                ApplyOptions()
                g.Invalidate()
            End If
            Dim newHandle = If(focusedRow Is Nothing, -1, GetRowHandleOf(focusedRow))
            If newHandle < 0 AndAlso _rows.Count > 0 Then newHandle = 0
            SetFocus(If(newHandle < 0, InvalidRowHandle, newHandle), False)
        End Sub

        Private Function GetRowHandleOf(ByVal row As Object) As Integer
            If _list Is Nothing Then Return -1
            For h = 0 To _rows.Count - 1
                If _list(_rows(h)) Is row Then Return h
            Next
            Return -1
        End Function

        ' ---- filter ----

        Public Property ActiveFilterString As String
            Get
                Return _filter
            End Get
            Set(value As String)
                _filter = If(value, "")
                RefreshData()
            End Set
        End Property

        ''' <summary>
        ''' The list indexes of the rows passing the filter: a DataTable holds every property
        ''' value (browsable or not) and DataTable.Select evaluates the expression.
        ''' </summary>
        Private Function FilterRows() As List(Of Integer)
            Dim result As New List(Of Integer)
            If _list Is Nothing Then Return result
            If String.IsNullOrWhiteSpace(_filter) OrElse _props Is Nothing Then
                For i = 0 To _list.Count - 1
                    result.Add(i)
                Next
                Return result
            End If
            Dim t As New DataTable
            Dim usable As New List(Of PropertyDescriptor)
            For Each p As PropertyDescriptor In _props
                Dim ty = If(Nullable.GetUnderlyingType(p.PropertyType), p.PropertyType)
                If ty.IsEnum Then ty = [Enum].GetUnderlyingType(ty)
                If Not (ty.IsPrimitive OrElse ty Is GetType(String) OrElse ty Is GetType(Decimal) OrElse ty Is GetType(DateTime) OrElse ty Is GetType(TimeSpan)) Then ty = GetType(String)
                If t.Columns.Contains(p.Name) Then Continue For
                t.Columns.Add(p.Name, ty)
                usable.Add(p)
            Next
            t.Columns.Add("__row", GetType(Integer))
            For i = 0 To _list.Count - 1
                Dim r = t.NewRow()
                For Each p In usable
                    Dim v As Object = Nothing
                    Try
                        v = p.GetValue(_list(i))
                    Catch ex As Exception
                    End Try
                    If v Is Nothing Then
                        r(p.Name) = DBNull.Value
                    ElseIf t.Columns(p.Name).DataType Is GetType(String) Then
                        r(p.Name) = v.ToString()
                    Else
                        r(p.Name) = Convert.ChangeType(v, t.Columns(p.Name).DataType)
                    End If
                Next
                r("__row") = i
                t.Rows.Add(r)
            Next
            Try
                For Each r As DataRow In t.Select(_filter)
                    result.Add(CInt(r("__row")))
                Next
            Catch ex As Exception When TypeOf ex Is EvaluateException OrElse TypeOf ex Is SyntaxErrorException
                ' A filter that does not apply to these rows leaves them all shown.
                result.Clear()
                For i = 0 To _list.Count - 1
                    result.Add(i)
                Next
            End Try
            result.Sort()
            Return result
        End Function

        ''' <summary>Orders the rows by the grouped columns, then by the columns with a SortOrder.</summary>
        Private Function SortRows(ByVal rows As List(Of Integer)) As List(Of Integer)
            Dim keys = Columns.Where(Function(c) c.GroupIndex >= 0).OrderBy(Function(c) c.GroupIndex).Concat(
                Columns.Where(Function(c) c.GroupIndex < 0 AndAlso c.SortOrder <> DevExpress.Data.ColumnSortOrder.None)).ToList()
            If keys.Count = 0 OrElse _list Is Nothing Then Return rows
            Dim sorted As IOrderedEnumerable(Of Integer) = Nothing
            For Each c In keys
                Dim p = Prop(c.FieldName)
                If p Is Nothing Then Continue For
                Dim key As Func(Of Integer, Object) = Function(i) p.GetValue(_list(i))
                Dim desc = c.SortOrder = DevExpress.Data.ColumnSortOrder.Descending
                If sorted Is Nothing Then
                    sorted = If(desc, rows.OrderByDescending(key, Comparer(Of Object).Default), rows.OrderBy(key, Comparer(Of Object).Default))
                Else
                    sorted = If(desc, sorted.ThenByDescending(key, Comparer(Of Object).Default), sorted.ThenBy(key, Comparer(Of Object).Default))
                End If
            Next
            Return If(sorted Is Nothing, rows, sorted.ToList())
        End Function

        ''' <summary>True when a format condition holds for the cell (or, with ApplyToRow, for the row).</summary>
        Private Function ConditionHolds(ByVal s As StyleFormatCondition, ByVal rowHandle As Integer) As Boolean
            If s.Column Is Nothing Then Return False
            Dim v = GetRowCellValue(rowHandle, s.Column.FieldName)
            Dim cmp = Function(o As Object) As Integer
                          Dim a As Decimal, b As Decimal
                          If Decimal.TryParse(CStr(If(v, "")), a) AndAlso Decimal.TryParse(CStr(If(o, "")), b) Then Return a.CompareTo(b)
                          Return String.Compare(CStr(If(v, "")), CStr(If(o, "")), StringComparison.OrdinalIgnoreCase)
                      End Function
            ' The Expression and None conditions fall through to False here, so such conditions
            ' never colour a cell. DevExpress evaluates the Expression string of an Expression
            ' condition.
            Select Case s.Condition
                Case FormatConditionEnum.Equal : Return cmp(s.Value1) = 0
                Case FormatConditionEnum.NotEqual : Return cmp(s.Value1) <> 0
                Case FormatConditionEnum.Less : Return cmp(s.Value1) < 0
                Case FormatConditionEnum.Greater : Return cmp(s.Value1) > 0
                Case FormatConditionEnum.LessOrEqual : Return cmp(s.Value1) <= 0
                Case FormatConditionEnum.GreaterOrEqual : Return cmp(s.Value1) >= 0
                Case FormatConditionEnum.Between : Return cmp(s.Value1) >= 0 AndAlso cmp(s.Value2) <= 0
                Case FormatConditionEnum.NotBetween : Return cmp(s.Value1) < 0 OrElse cmp(s.Value2) > 0
            End Select
            Return False
        End Function

        ' ---- rows and focus ----

        Public ReadOnly Property RowCount As Integer
            Get
                Return _rows.Count
            End Get
        End Property

        Private Function IsValidRowHandle(ByVal rowHandle As Integer) As Boolean
            Return rowHandle >= 0 AndAlso rowHandle < _rows.Count
        End Function

        Public Function GetRow(ByVal rowHandle As Integer) As Object
            If _list Is Nothing OrElse Not IsValidRowHandle(rowHandle) Then Return Nothing
            Dim i = _rows(rowHandle)
            Return If(i < _list.Count, _list(i), Nothing)
        End Function

        Public Function GetDataSourceRowIndex(ByVal rowHandle As Integer) As Integer
            Return If(IsValidRowHandle(rowHandle), _rows(rowHandle), -1)
        End Function

        Public Function GetFocusedRow() As Object
            Return GetRow(_focused)
        End Function

        Public Function GetRowCellValue(ByVal rowHandle As Integer, ByVal fieldName As String) As Object
            Dim row = GetRow(rowHandle)
            Dim p = Prop(fieldName)
            If row Is Nothing OrElse p Is Nothing Then Return Nothing
            Return p.GetValue(row)
        End Function

        Public Function GetRowCellValue(ByVal rowHandle As Integer, ByVal column As GridColumn) As Object
            Return GetRowCellValue(rowHandle, column.FieldName)
        End Function

        Public Sub SetRowCellValue(ByVal rowHandle As Integer, ByVal fieldName As String, ByVal value As Object)
            Dim row = GetRow(rowHandle)
            Dim p = Prop(fieldName)
            If row Is Nothing OrElse p Is Nothing OrElse p.IsReadOnly Then Exit Sub
            p.SetValue(row, ConvertTo(value, p.PropertyType))
            If Dgv IsNot Nothing Then Dgv.InvalidateRow(rowHandle)
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, Columns(fieldName), value))
        End Sub

        Public Property FocusedRowHandle As Integer
            Get
                Return _focused
            End Get
            Set(value As Integer)
                SetFocus(value, True)
            End Set
        End Property

        Public Property FocusedColumn As GridColumn
            Get
                Return _focusedCol
            End Get
            Set(value As GridColumn)
                Dim g = Dgv
                If g IsNot Nothing AndAlso value IsNot Nothing AndAlso IsValidRowHandle(_focused) Then
                    Dim dc = ColumnCell(value)
                    If dc IsNot Nothing Then g.CurrentCell = g.Rows(_focused).Cells(dc.Index) : Exit Property
                End If
                ChangeFocusedColumn(value)
            End Set
        End Property

        Private Sub ChangeFocusedColumn(ByVal value As GridColumn)
            If value Is _focusedCol Then Exit Sub
            Dim prev = _focusedCol
            _focusedCol = value
            RaiseEvent FocusedColumnChanged(Me, New FocusedColumnChangedEventArgs(prev, value))
        End Sub

        Private _settingFocus As Boolean
        Private Sub SetFocus(ByVal handle As Integer, ByVal moveGrid As Boolean)
            If Not IsValidRowHandle(handle) Then handle = If(_rows.Count > 0 AndAlso handle >= 0, _rows.Count - 1, InvalidRowHandle)
            Dim g = Dgv
            If g IsNot Nothing AndAlso IsValidRowHandle(handle) AndAlso (g.CurrentCell Is Nothing OrElse g.CurrentCell.RowIndex <> handle) AndAlso g.ColumnCount > 0 Then
                _settingFocus = True
                Try
                    Dim col = If(g.CurrentCell IsNot Nothing, g.CurrentCell.ColumnIndex, FirstVisibleColumnIndex(g))
                    If col >= 0 Then g.CurrentCell = g.Rows(handle).Cells(col)
                Catch ex As InvalidOperationException
                End Try
                _settingFocus = False
            End If
            If handle <> _focused Then
                Dim prev = _focused
                _focused = handle
                RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prev, handle))
            End If
        End Sub

        Private Shared Function FirstVisibleColumnIndex(ByVal g As DataGridView) As Integer
            Dim c = g.Columns.GetFirstColumn(DataGridViewElementStates.Visible)
            Return If(c Is Nothing, -1, c.Index)
        End Function

        Private Sub OnCurrentCellChanged(sender As Object, e As EventArgs)
            Dim g = Dgv
            If g.CurrentCell Is Nothing OrElse _layingOut Then Exit Sub
            ChangeFocusedColumn(TryCast(g.Columns(g.CurrentCell.ColumnIndex).Tag, GridColumn))
            If Not _settingFocus Then SetFocus(g.CurrentCell.RowIndex, False)
        End Sub

        ''' <summary>
        ''' Only the focused row is removed. DevExpress removes every selected row; the two coincide
        ''' only when one row at most is selected.
        ''' </summary>
        Public Sub DeleteSelectedRows()
            Dim row = GetFocusedRow()
            If row IsNot Nothing AndAlso _list IsNot Nothing AndAlso Not _list.IsReadOnly AndAlso Not _list.IsFixedSize Then
                _list.Remove(row)
                If _bindingList Is Nothing Then RefreshData()
            End If
        End Sub

        ''' <summary>
        ''' This does nothing, since the stub has no group rows to expand. DevExpress expands every
        ''' group row in the view.
        ''' </summary>
        Public Sub ExpandAllGroups()
        End Sub

        Public Sub BestFitColumns()
            If Dgv IsNot Nothing Then Dgv.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
        End Sub

        ' ---- columns in the DataGridView ----

        Private Function ColumnCell(ByVal c As GridColumn) As DataGridViewColumn
            If Dgv Is Nothing Then Return Nothing
            For Each dc As DataGridViewColumn In Dgv.Columns
                If dc.Tag Is c Then Return dc
            Next
            Return Nothing
        End Function

        ''' <summary>Rebuilds the DataGridView's columns from the visible GridColumns in VisibleIndex order.</summary>
        Friend Sub LayoutColumns()
            Dim g = Dgv
            If g Is Nothing OrElse _layingOut Then Exit Sub
            _layingOut = True
            Try
                g.Columns.Clear()
                Dim shown = Columns.Where(Function(c) c.Visible).OrderBy(Function(c) If(c.GroupIndex < 0, Integer.MaxValue, c.GroupIndex)).ThenBy(Function(c) If(c.VisibleIndex < 0, Integer.MaxValue, c.VisibleIndex)).ToList()
                For Each c In shown
                    Dim dc As DataGridViewColumn
                    Dim p = Prop(c.FieldName)
                    Dim ty = If(p Is Nothing, GetType(Object), If(Nullable.GetUnderlyingType(p.PropertyType), p.PropertyType))
                    If ty Is GetType(Boolean) Then
                        dc = New DataGridViewCheckBoxColumn
                    Else
                        dc = New DataGridViewTextBoxColumn
                    End If
                    dc.HeaderText = c.Caption
                    dc.Name = If(c.Name, c.FieldName)
                    dc.Tag = c
                    dc.Width = Math.Max(20, c.Width)
                    dc.ReadOnly = p Is Nothing OrElse p.IsReadOnly
                    If Not c.AppearanceCell.ForeColor.IsEmpty Then dc.DefaultCellStyle.ForeColor = c.AppearanceCell.ForeColor
                    If Not c.AppearanceCell.BackColor.IsEmpty Then dc.DefaultCellStyle.BackColor = c.AppearanceCell.BackColor
                    If c.AppearanceCell.HasFont Then dc.DefaultCellStyle.Font = c.AppearanceCell.Font
                    Select Case c.AppearanceCell.TextOptions.HAlignment
                        Case HorzAlignment.Far : dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Case HorzAlignment.Center : dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End Select
                    g.Columns.Add(dc)
                Next
                ApplyOptions()
                g.RowCount = If(g.ColumnCount = 0, 0, _rows.Count)
            Finally
                _layingOut = False
            End Try
            ' The rebuilt grid keeps the view's focused row.
            If IsValidRowHandle(_focused) AndAlso g.ColumnCount > 0 Then
                _settingFocus = True
                Try
                    Dim col = FirstVisibleColumnIndex(g)
                    If col >= 0 Then g.CurrentCell = g.Rows(_focused).Cells(col)
                Catch ex As InvalidOperationException
                End Try
                _settingFocus = False
            End If
        End Sub

        ''' <summary>Applies the view options that may be set after the data source.</summary>
        Private Sub ApplyOptions()
            Dim g = Dgv
            If g Is Nothing Then Exit Sub
            If g.ColumnHeadersVisible <> OptionsView.ShowColumnHeaders Then g.ColumnHeadersVisible = OptionsView.ShowColumnHeaders
            If g.RowHeadersVisible <> OptionsView.ShowIndicator Then g.RowHeadersVisible = OptionsView.ShowIndicator
            Dim mode = If(OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            If g.AutoSizeColumnsMode <> mode Then g.AutoSizeColumnsMode = mode
        End Sub

        ''' <summary>Editing is allowed only when the view and the column allow it.</summary>
        Private Sub OnCellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs)
            Dim c = TryCast(Dgv.Columns(e.ColumnIndex).Tag, GridColumn)
            If c Is Nothing OrElse Not OptionsBehavior.Editable OrElse OptionsBehavior.ReadOnly OrElse Not c.OptionsColumn.AllowEdit OrElse c.OptionsColumn.ReadOnly Then e.Cancel = True
        End Sub

        ' ---- cell values and display ----

        Private Function DisplayText(ByVal rowHandle As Integer, ByVal c As GridColumn, ByVal v As Object) As String
            Dim text As String = c.DisplayFormat.GetDisplayText(v)
            Dim lu = TryCast(c.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit)
            ' Only a lookup editor with a data source changes the text. Any other ColumnEdit is
            ' ignored, whereas DevExpress formats the cell through whatever repository item is
            ' assigned.
            If lu IsNot Nothing AndAlso lu.DataSource IsNot Nothing Then text = lu.GetDisplayText(v)
            Dim e As New CustomColumnDisplayTextEventArgs(c, v, text, GetDataSourceRowIndex(rowHandle))
            RaiseEvent CustomColumnDisplayText(Me, e)
            Return e.DisplayText
        End Function

        Private Sub OnCellValueNeeded(sender As Object, e As DataGridViewCellValueEventArgs)
            Dim c = TryCast(Dgv.Columns(e.ColumnIndex).Tag, GridColumn)
            If c Is Nothing Then Exit Sub
            Dim v = GetRowCellValue(e.RowIndex, c.FieldName)
            If c.GroupIndex >= 0 AndAlso e.RowIndex > 0 AndAlso Equals(v, GetRowCellValue(e.RowIndex - 1, c.FieldName)) Then e.Value = "" : Exit Sub
            If TypeOf Dgv.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then
                e.Value = v
            Else
                e.Value = DisplayText(e.RowIndex, c, v)
            End If
        End Sub

        Private Sub OnCellValuePushed(sender As Object, e As DataGridViewCellValueEventArgs)
            Dim c = TryCast(Dgv.Columns(e.ColumnIndex).Tag, GridColumn)
            If c Is Nothing Then Exit Sub
            Try
                SetRowCellValue(e.RowIndex, c.FieldName, e.Value)
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
            End Try
        End Sub

        Private Shared Function ConvertTo(ByVal value As Object, ByVal t As Type) As Object
            If value Is Nothing OrElse IsDBNull(value) Then Return Nothing
            Dim u = If(Nullable.GetUnderlyingType(t), t)
            If u.IsInstanceOfType(value) Then Return value
            If u.IsEnum Then Return [Enum].Parse(u, value.ToString())
            Return Convert.ChangeType(value, u)
        End Function

        ''' <summary>Cell colours: the column's appearance, then RowCellStyle, then CustomDrawCell.</summary>
        Private Sub OnCellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
            Dim c = TryCast(Dgv.Columns(e.ColumnIndex).Tag, GridColumn)
            If c Is Nothing Then Exit Sub
            Dim a As New AppearanceObject
            Dim v = GetRowCellValue(e.RowIndex, c.FieldName)
            For Each s In FormatConditions
                If (s.ApplyToRow OrElse s.Column Is c) AndAlso ConditionHolds(s, e.RowIndex) Then
                    If Not s.Appearance.ForeColor.IsEmpty Then a.ForeColor = s.Appearance.ForeColor
                    If Not s.Appearance.BackColor.IsEmpty Then a.BackColor = s.Appearance.BackColor
                End If
            Next
            RaiseEvent RowCellStyle(Me, New RowCellStyleEventArgs(e.RowIndex, c, v, a))
            ' Graphics and Bounds are never set and Handled is never read, so a handler can change
            ' only colours, font and DisplayText. In DevExpress a handler paints with e.Graphics
            ' inside e.Bounds and sets Handled to skip default drawing.
            Dim d As New RowCellCustomDrawEventArgs(e.RowIndex, c, v, TryCast(e.Value, String), a)
            RaiseEvent CustomDrawCell(Me, d)
            If Not a.ForeColor.IsEmpty Then e.CellStyle.ForeColor = a.ForeColor
            If Not a.BackColor.IsEmpty Then e.CellStyle.BackColor = a.BackColor
            If a.HasFont Then e.CellStyle.Font = a.Font
            If a.FontStyleDelta <> FontStyle.Regular Then
                Dim f = If(e.CellStyle.Font, Dgv.Font)
                e.CellStyle.Font = New Font(f, f.Style Or a.FontStyleDelta)
            End If
            If d.DisplayText IsNot Nothing AndAlso TypeOf e.Value Is String Then e.Value = d.DisplayText : e.FormattingApplied = True
        End Sub

        Private Sub OnRowValidating(sender As Object, e As DataGridViewCellCancelEventArgs)
            If Not Dgv.IsCurrentRowDirty Then Exit Sub
            Dim v As New ValidateRowEventArgs(e.RowIndex, GetRow(e.RowIndex))
            RaiseEvent ValidateRow(Me, v)
            If Not v.Valid Then
                e.Cancel = True
                If v.ErrorText <> "" Then MessageBox.Show(v.ErrorText)
            End If
        End Sub

        Private Sub OnGridPaint(sender As Object, e As PaintEventArgs)
            If _rows.Count > 0 Then Exit Sub
            Dim g = Dgv
            Dim top = If(g.ColumnHeadersVisible, g.ColumnHeadersHeight, 0)
            Dim a As New AppearanceObject With {.Font = g.Font}
            RaiseEvent CustomDrawEmptyForeground(Me, New CustomDrawEventArgs(e.Graphics, New Rectangle(0, top, g.ClientSize.Width, Math.Max(0, g.ClientSize.Height - top)), a))
        End Sub

        ' ---- layout file ----

        ''' <summary>Writes each column's FieldName, Caption, Visible, VisibleIndex and Width, and the filter.</summary>
        Public Sub SaveLayoutToXml(ByVal fileName As String, Optional ByVal options As OptionsLayoutBase = Nothing)
            Dim g = Dgv
            If g IsNot Nothing Then
                For Each dc As DataGridViewColumn In g.Columns
                    Dim c = TryCast(dc.Tag, GridColumn)
                    If c IsNot Nothing Then
                        _layingOut = True
                        c.Width = dc.Width
                        c.VisibleIndex = dc.DisplayIndex
                        _layingOut = False
                    End If
                Next
            End If
            Dim root As New XElement("GridLayout", New XAttribute("Filter", _filter))
            For Each c In Columns
                root.Add(New XElement("Column", New XAttribute("FieldName", c.FieldName), New XAttribute("Caption", c.Caption),
                                      New XAttribute("Visible", c.Visible), New XAttribute("VisibleIndex", c.VisibleIndex), New XAttribute("Width", c.Width)))
            Next
            root.Save(fileName)
        End Sub

        ''' <summary>
        ''' The options argument is ignored here too. Elements whose FieldName matches no column are
        ''' skipped, and the saved filter replaces the current one.
        ''' </summary>
        Public Sub RestoreLayoutFromXml(ByVal fileName As String, Optional ByVal options As OptionsLayoutBase = Nothing)
            Dim root = XElement.Load(fileName)
            _layingOut = True
            For Each x In root.Elements("Column")
                Dim c = Columns(CStr(x.@FieldName))
                If c Is Nothing Then Continue For
                c.Caption = CStr(x.@Caption)
                c.Width = CInt(x.@Width)
                c.VisibleIndex = CInt(x.@VisibleIndex)
                c.Visible = CBool(x.@Visible)
            Next
            _layingOut = False
            LayoutColumns()
            _filter = If(CStr(root.@Filter), "")
            RefreshData()
        End Sub
    End Class
End Namespace

