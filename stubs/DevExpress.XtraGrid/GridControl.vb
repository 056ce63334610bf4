' Stand-in for DevExpress.XtraGrid (WinForms grid control): called members only. The grid is a
' DataGridView in virtual mode; its MainView (GridView) supplies rows, columns, text and styles.
Namespace DevExpress.XtraGrid
    Public Class GridControl
        Inherits DataGridView
        Public Const InvalidRowHandle As Integer = Integer.MinValue
        Private _view As BaseView, _src As Object

        Public Sub New()
            VirtualMode = True : AllowUserToAddRows = False : AllowUserToDeleteRows = False
            RowHeadersVisible = False : SelectionMode = DataGridViewSelectionMode.FullRowSelect
            MultiSelect = False : AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            BackgroundColor = SystemColors.Window
        End Sub

        Public Shadows Property DataSource As Object
            Get
                Return _src
            End Get
            Set(value As Object)
                _src = value
                If _view IsNot Nothing Then _view.src = value : _view.RefreshData()
            End Set
        End Property

        Public Property MainView As BaseView
            Get
                Return _view
            End Get
            Set(value As BaseView)
                _view = value
                If value Is Nothing Then Return
                value.GridControl = Me
                If _src IsNot Nothing Then value.src = _src
                value.RefreshData()
            End Set
        End Property

        Public ReadOnly Property FocusedView As BaseView
            Get
                ' Always the main view in this stub, whereas DevExpress returns the detail view
                ' that holds focus when one does.
                Return _view
            End Get
        End Property
        Public ReadOnly Property ViewCollection As New List(Of BaseView)
        Public ReadOnly Property RepositoryItems As New DevExpress.XtraEditors.Repository.RepositoryItemCollection
        Public ReadOnly Property LevelTree As New GridLevelNode
        Public ReadOnly Property EmbeddedNavigator As New GridControlNavigator
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel

        Public Sub ForceInitialize()
            If _view IsNot Nothing Then _view.RefreshData()
        End Sub
        Public Sub RefreshDataSource()
            ForceInitialize()
        End Sub

        Private ReadOnly Property View As GridView
            Get
                Return TryCast(_view, GridView)
            End Get
        End Property
        Protected Overrides Sub OnCellValueNeeded(e As DataGridViewCellValueEventArgs)
            View?.CellValueNeeded(e)
            MyBase.OnCellValueNeeded(e)
        End Sub
        Protected Overrides Sub OnCellValuePushed(e As DataGridViewCellValueEventArgs)
            View?.CellValuePushed(e)
            MyBase.OnCellValuePushed(e)
        End Sub
        Protected Overrides Sub OnCellFormatting(e As DataGridViewCellFormattingEventArgs)
            View?.CellFormatting(e)
            MyBase.OnCellFormatting(e)
        End Sub
        Protected Overrides Sub OnCellBeginEdit(e As DataGridViewCellCancelEventArgs)
            If View IsNot Nothing AndAlso Not View.CanEdit(e.RowIndex, e.ColumnIndex) Then e.Cancel = True
            MyBase.OnCellBeginEdit(e)
        End Sub
        Protected Overrides Sub OnCurrentCellChanged(e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            View?.CurrentRowChanged()
        End Sub
        Protected Overrides Sub OnCurrentCellDirtyStateChanged(e As EventArgs)
            MyBase.OnCurrentCellDirtyStateChanged(e)
            If IsCurrentCellDirty AndAlso TypeOf CurrentCell Is DataGridViewCheckBoxCell Then CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub
        Protected Overrides Sub OnCellClick(e As DataGridViewCellEventArgs)
            MyBase.OnCellClick(e)
            View?.CellClick(e)
        End Sub
        Protected Overrides Sub OnColumnHeaderMouseClick(e As DataGridViewCellMouseEventArgs)
            MyBase.OnColumnHeaderMouseClick(e)
            View?.HeaderClick(e.ColumnIndex)
        End Sub
        Protected Overrides Sub OnRowPrePaint(e As DataGridViewRowPrePaintEventArgs)
            MyBase.OnRowPrePaint(e)
            View?.RowPrePaint(e)
        End Sub
        Protected Overrides Sub OnDataError(displayErrorDialogIfNoHandler As Boolean, e As DataGridViewDataErrorEventArgs)
            e.ThrowException = False
            MyBase.OnDataError(False, e)
        End Sub
        Protected Overrides Sub OnLeave(e As EventArgs)
            EndEdit()
            MyBase.OnLeave(e)
        End Sub
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            View?.RaiseKeyDown(e)
        End Sub
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            View?.RaiseClick(False)
        End Sub
        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            View?.RaiseClick(True)
        End Sub
    End Class

    Public Class GridControlNavigator
        Public Property Margin As Padding
    End Class

    ''' A detail level: RelationName names the DataRelation whose child rows LevelTemplate shows.
    Public Class GridLevelNode
        Public Property RelationName As String
        Public Property LevelTemplate As BaseView
        Public ReadOnly Property Nodes As New GridLevelNodeCollection
    End Class
    Public Class GridLevelNodeCollection
        Inherits List(Of GridLevelNode)
        Public Overloads Function Add(relationName As String, template As BaseView) As GridLevelNode
            Dim n = Find(Function(x) x.RelationName = relationName)
            If n Is Nothing Then n = New GridLevelNode With {.RelationName = relationName} : Add(n)
            n.LevelTemplate = template
            Return n
        End Function
    End Class

    Public Class GridSummaryItem
        Public Property FieldName As String
        Public Property SummaryType As DevExpress.Data.SummaryItemType = DevExpress.Data.SummaryItemType.None
        Public Property DisplayFormat As String
        Public Property Tag As Object
    End Class
    Public Class GridGroupSummaryItem
        Inherits GridSummaryItem
        Public Property ShowInGroupColumnFooter As DevExpress.XtraGrid.Columns.GridColumn
        Public Sub New()
        End Sub
        Public Sub New(summaryType As DevExpress.Data.SummaryItemType, fieldName As String, showInGroupColumnFooter As DevExpress.XtraGrid.Columns.GridColumn, displayFormat As String, tag As Object)
            Me.SummaryType = summaryType : Me.FieldName = fieldName : Me.ShowInGroupColumnFooter = showInGroupColumnFooter
            Me.DisplayFormat = displayFormat : Me.Tag = tag
        End Sub
    End Class
End Namespace
