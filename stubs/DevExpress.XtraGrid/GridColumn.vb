' Stand-in for DevExpress.XtraGrid.Columns (grid columns): called members only.
Namespace DevExpress.XtraGrid.Columns
    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property ShowCaption As Boolean = True
    End Class

    Public Class GridColumn
        Private _vi As Integer = -1, _edit As DevExpress.XtraEditors.Repository.RepositoryItem
        Private _group As Integer = -1, _sort As ColumnSortOrder, _caption As String, _field As String
        Friend View As GridView
        Public Property Name As String
        Public Property Width As Integer = 75
        Public Property MaxWidth As Integer
        Public Property UnboundType As UnboundColumnType
        Public ReadOnly Property OptionsColumn As New OptionsColumn

        Public Property Caption As String
            Get
                Return If(String.IsNullOrEmpty(_caption), _field, _caption)
            End Get
            Set(value As String)
                _caption = value : Changed(False)
            End Set
        End Property
        Public Property FieldName As String
            Get
                Return _field
            End Get
            Set(value As String)
                _field = value : Changed(False)
            End Set
        End Property
        Public Property ColumnEdit As DevExpress.XtraEditors.Repository.RepositoryItem
            Get
                Return _edit
            End Get
            Set(value As DevExpress.XtraEditors.Repository.RepositoryItem)
                _edit = value : Changed(False)
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _vi >= 0
            End Get
            Set(value As Boolean)
                If value = Visible Then Return
                _vi = If(value, If(View Is Nothing, 0, View.Columns.Where(Function(c) c.Visible).Select(Function(c) c._vi + 1).DefaultIfEmpty(0).Max()), -1)
                Changed(False)
            End Set
        End Property
        Public Property VisibleIndex As Integer
            Get
                Return _vi
            End Get
            Set(value As Integer)
                ' Only this column's index changes, so two columns can end up with the same
                ' VisibleIndex; DevExpress instead shifts the other visible columns to make room.
                _vi = Math.Max(-1, value) : Changed(False)
            End Set
        End Property
        Public Property GroupIndex As Integer
            Get
                Return _group
            End Get
            Set(value As Integer)
                _group = value : Changed(True)
            End Set
        End Property
        Public Property SortOrder As ColumnSortOrder
            Get
                Return _sort
            End Get
            Set(value As ColumnSortOrder)
                _sort = value : Changed(True)
            End Set
        End Property
        Private Sub Changed(data As Boolean)
            If View IsNot Nothing Then View.LayoutChanged(data)
        End Sub
    End Class

    Public Class GridColumnCollection
        Inherits Collection(Of GridColumn)
        Private ReadOnly view As GridView
        Friend Sub New(view As GridView)
            Me.view = view
        End Sub
        Default Public Overloads ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                Return ColumnByFieldName(fieldName)
            End Get
        End Property
        Public Function ColumnByFieldName(fieldName As String) As GridColumn
            Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
        End Function
        Public Sub AddRange(columns As GridColumn())
            For Each c In columns : Add(c) : Next
        End Sub
        Public Function AddVisible(fieldName As String) As GridColumn
            Dim c As New GridColumn With {.FieldName = fieldName}
            Add(c) : c.Visible = True
            Return c
        End Function
        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            item.View = view : MyBase.InsertItem(index, item) : view.LayoutChanged(False)
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As GridColumn)
            item.View = view : MyBase.SetItem(index, item) : view.LayoutChanged(False)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index) : view.LayoutChanged(False)
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : view.LayoutChanged(False)
        End Sub
    End Class

    Public Class GridColumnSortInfo
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property SortOrder As ColumnSortOrder
        Public Sub New(column As GridColumn, sortOrder As ColumnSortOrder)
            Me.Column = column : Me.SortOrder = sortOrder
        End Sub
    End Class
    Public Class GridColumnSortInfoCollection
        ''' <summary>
        ''' This stub stores no sort info items: AddRange only sets each column's SortOrder, so
        ''' nothing can be read back or cleared from the collection, unlike the DevExpress
        ''' collection, which keeps the items it is given.
        ''' </summary>
        Public Sub AddRange(infos As GridColumnSortInfo())
            For Each i In infos : i.Column.SortOrder = i.SortOrder : Next
        End Sub
    End Class
End Namespace
