' Stand-in for DevExpress.XtraGrid.Views.Base and .Views.Grid (grid views): called members only.
' A GridView reads its rows from the data source list, sorts and groups them and feeds the
' GridControl (a virtual-mode DataGridView). Row handles: 0..n-1 data rows in view order, -1,-2,..
' group rows. Edits are written to the list item (DataRowView -> DataRow) at once.
Namespace DevExpress.XtraGrid.Views.Base
    Public Enum ScrollVisibility
        Never
        Always
        Auto
    End Enum

    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize
        Friend src As Object, initializing As Boolean
        Public Property Name As String
        Public Property ViewCaption As String
        Public Property GridControl As GridControl
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            initializing = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            initializing = False : RefreshData()
        End Sub
        Public MustOverride Sub RefreshData()
        ''' Shows the view alone in a dialog (the zoomed detail view).
        Public Sub ZoomView()
            ' DevExpress zooms the detail view to fill its own grid control; this stub instead
            ' shows the view in a separate modal 900 by 550 form, blocks until the form closes,
            ' and then points GridControl back at the previous owner.
            Dim owner = GridControl
            Using f As New Form With {.Text = ViewCaption, .Size = New Size(900, 550), .StartPosition = FormStartPosition.CenterParent}
                Dim g As New GridControl With {.Dock = DockStyle.Fill}
                f.Controls.Add(g)
                g.MainView = Me
                f.ShowDialog(owner?.FindForm())
            End Using
            GridControl = owner
        End Sub
    End Class

    Public MustInherit Class ColumnView
        Inherits BaseView
    End Class

    Public Class CustomColumnDisplayTextEventArgs
        Inherits EventArgs
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
        Public ReadOnly Property ListSourceRowIndex As Integer
        Public ReadOnly Property GroupRowHandle As Integer
        Public Property DisplayText As String
        Public Sub New(column As GridColumn, value As Object, displayText As String, listSourceRowIndex As Integer, groupRowHandle As Integer)
            Me.Column = column : Me.Value = value : Me.DisplayText = displayText
            Me.ListSourceRowIndex = listSourceRowIndex : Me.GroupRowHandle = groupRowHandle
        End Sub
        Public ReadOnly Property IsForGroupRow As Boolean
            Get
                Return GroupRowHandle < 0
            End Get
        End Property
    End Class

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
        Public Sub New(prevFocusedRowHandle As Integer, focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle : Me.FocusedRowHandle = focusedRowHandle
        End Sub
    End Class

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
        Public Sub New(rowHandle As Integer, column As GridColumn, value As Object)
            Me.RowHandle = rowHandle : Me.Column = column : Me.Value = value
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    Public Class RowStyleEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Sub New(rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub
    End Class
    Public Class RowCellStyleEventArgs
        Inherits RowStyleEventArgs
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue As Object
        Public Sub New(rowHandle As Integer, column As GridColumn, cellValue As Object)
            MyBase.New(rowHandle)
            Me.Column = column : Me.CellValue = cellValue
        End Sub
    End Class

    Public Class GridOptionsBehavior
        ''' <summary>
        ''' Stored only: this stub never reads it, so it has no effect on scrolling, unlike
        ''' DevExpress, where it switches on pixel scrolling.
        ''' </summary>
        Public Property AllowPixelScrolling As DefaultBoolean = DefaultBoolean.Default
        Public Property Editable As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AutoExpandAllGroups As Boolean
    End Class
    Public Class GridOptionsDetail
        Public Property EnableMasterViewMode As Boolean = True
    End Class
    Public Class GridOptionsSelection
        ''' <summary>
        ''' Stored only and never read here; DevExpress uses it to paint the focused cell
        ''' differently from the rest of the focused row.
        ''' </summary>
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceFocusedRow As Boolean = True
        Public Property MultiSelect As Boolean
    End Class
    Public Class GridOptionsView
        ''' <summary>
        ''' Stored only: this stub draws no group panel, while DevExpress shows one above the column
        ''' headers by default; grouping here comes only from GroupIndex set in code.
        ''' </summary>
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowColumnHeaders As Boolean = True
    End Class

    Public Class GridView
        Inherits ColumnView
        Private Class GroupRow
            Public Column As GridColumn, Value As Object, Key As String, Parent As GroupRow, Text As String
            Public ReadOnly Rows As New List(Of Integer)
        End Class
        Private list As IList, bl As IBindingList, props As PropertyDescriptorCollection
        Private order As New List(Of Integer), disp As New List(Of Integer)
        Private ReadOnly groups As New List(Of GroupRow)
        Private focus As Integer = GridControl.InvalidRowHandle, sortLock As Integer
        Private syncing, busy, pushing, expandAll As Boolean
        Private ReadOnly toggled As New HashSet(Of String), masters As New Dictionary(Of Object, Integer)

        Public Sub New()
            Columns = New GridColumnCollection(Me)
        End Sub
        Public Sub New(grid As GridControl)
            Me.New()
            GridControl = grid
        End Sub

        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property GroupSummary As New List(Of GridSummaryItem)
        Public ReadOnly Property SortInfo As New GridColumnSortInfoCollection
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsDetail As New GridOptionsDetail
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public ReadOnly Property OptionsView As New GridOptionsView
        Public Property VertScrollVisibility As ScrollVisibility = ScrollVisibility.Auto

        Public Event RowStyle As EventHandler(Of RowStyleEventArgs)
        Public Event RowCellStyle As EventHandler(Of RowCellStyleEventArgs)
        Public Event FocusedRowChanged As EventHandler(Of FocusedRowChangedEventArgs)
        Public Event CellValueChanged As EventHandler(Of CellValueChangedEventArgs)
        Public Event CustomColumnDisplayText As EventHandler(Of CustomColumnDisplayTextEventArgs)
        Public Event CustomSummaryCalculate As EventHandler(Of CustomSummaryEventArgs)
        Public Event KeyDown As KeyEventHandler
        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler

        Private ReadOnly Property Attached As Boolean
            Get
                Return Not initializing AndAlso GridControl IsNot Nothing AndAlso GridControl.MainView Is Me
            End Get
        End Property

#Region "Data"
        ''' Reads the list again, sorts (grouped columns first) and builds the group rows.
        Public Overrides Sub RefreshData()
            If initializing OrElse busy OrElse sortLock > 0 Then Return
            busy = True
            Dim item = GetRow(focus)
            Dim l = If(src Is Nothing, Nothing, TryCast(ListBindingHelper.GetList(src), IList))
            If l IsNot list Then
                If bl IsNot Nothing Then RemoveHandler bl.ListChanged, AddressOf OnListChanged
                list = l : bl = TryCast(l, IBindingList) : masters.Clear()
                If bl IsNot Nothing Then AddHandler bl.ListChanged, AddressOf OnListChanged
            End If
            props = If(list Is Nothing, Nothing, ListBindingHelper.GetListItemProperties(list))
            If Columns.Count = 0 AndAlso props IsNot Nothing AndAlso GridControl IsNot Nothing Then PopulateColumns()
            order = Enumerable.Range(0, If(list Is Nothing, 0, list.Count)).ToList()
            Dim grp = Columns.Where(Function(c) c.GroupIndex >= 0).OrderBy(Function(c) c.GroupIndex).ToList()
            Dim keys = grp.Concat(Columns.Where(Function(c) c.GroupIndex < 0 AndAlso c.SortOrder <> ColumnSortOrder.None)).ToList()
            If keys.Count > 0 Then
                order.Sort(Function(a, b)
                               For Each k In keys
                                   Dim r = CompareValues(ListValue(a, k), ListValue(b, k))
                                   If r <> 0 Then Return If(k.SortOrder = ColumnSortOrder.Descending, -r, r)
                               Next
                               Return a.CompareTo(b)
                           End Function)
            End If
            groups.Clear()
            Dim seq As New List(Of Integer), parent As New List(Of GroupRow), open As New List(Of GroupRow)
            For h = 0 To order.Count - 1
                Dim key = ""
                For lv = 0 To grp.Count - 1
                    Dim v = ListValue(order(h), grp(lv))
                    key &= ChrW(1) & Convert.ToString(v)
                    If open.Count > lv AndAlso open(lv).Key = key Then Continue For
                    open.RemoveRange(lv, open.Count - lv)
                    Dim g As New GroupRow With {.Column = grp(lv), .Value = v, .Key = key, .Parent = If(lv > 0, open(lv - 1), Nothing)}
                    groups.Add(g) : open.Add(g) : seq.Add(-groups.Count) : parent.Add(g.Parent)
                Next
                For Each g In open : g.Rows.Add(h) : Next
                seq.Add(h) : parent.Add(open.LastOrDefault())
            Next
            disp = Enumerable.Range(0, seq.Count).Where(Function(i) Shown(parent(i))).Select(Function(i) seq(i)).ToList()
            Dim nf = focus
            If item IsNot Nothing Then nf = order.FindIndex(Function(i) list(i) Is item)
            If Not disp.Contains(nf) Then nf = If(disp.Count > 0, disp(0), GridControl.InvalidRowHandle)
            busy = False
            SyncColumns()
            ChangeFocus(nf, item, True)
        End Sub

        Private Function Expanded(g As GroupRow) As Boolean
            Return (OptionsBehavior.AutoExpandAllGroups OrElse expandAll) Xor toggled.Contains(g.Key)
        End Function
        Private Function Shown(g As GroupRow) As Boolean
            Return g Is Nothing OrElse (Expanded(g) AndAlso Shown(g.Parent))
        End Function
        Private Shared Function CompareValues(a As Object, b As Object) As Integer
            Dim na = a Is Nothing OrElse IsDBNull(a), nb = b Is Nothing OrElse IsDBNull(b)
            If na OrElse nb Then Return If(na, 0, 1) - If(nb, 0, 1)
            Try
                Return Comparer.Default.Compare(a, b)
            Catch ex As ArgumentException
                Return String.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCulture)
            End Try
        End Function

        Private Sub OnListChanged(sender As Object, e As ListChangedEventArgs)
            If e.ListChangedType = ListChangedType.ItemChanged Then
                If Attached Then GridControl.Invalidate()
            ElseIf pushing AndAlso Attached AndAlso GridControl.IsHandleCreated Then
                GridControl.BeginInvoke(New MethodInvoker(AddressOf RefreshData))
            Else
                RefreshData()
            End If
        End Sub

        Private Function Prop(fieldName As String) As PropertyDescriptor
            Return If(props Is Nothing OrElse fieldName Is Nothing, Nothing, props.Find(fieldName, True))
        End Function
        Private Function ListValue(index As Integer, c As GridColumn) As Object
            Dim p = Prop(c.FieldName)
            Return If(p Is Nothing, Nothing, p.GetValue(list(index)))
        End Function

        Public Sub PopulateColumns(Optional dataSource As Object = Nothing)
            Dim ps = If(dataSource Is Nothing, props, ListBindingHelper.GetListItemProperties(dataSource))
            Dim was = busy
            busy = True
            Columns.Clear()
            If ps IsNot Nothing Then
                For Each p As PropertyDescriptor In ps : Columns.AddVisible(p.Name) : Next
            End If
            busy = was
            If Not was Then SyncColumns()
        End Sub

        Friend Sub LayoutChanged(data As Boolean)
            If busy Then Return
            If data Then RefreshData() Else SyncColumns()
        End Sub

        Public Sub BeginSort()
            sortLock += 1
        End Sub
        Public Sub EndSort()
            sortLock -= 1
            If sortLock = 0 Then RefreshData()
        End Sub
        Public Sub ClearSorting()
            BeginSort()
            For Each c In Columns.Where(Function(x) x.GroupIndex < 0) : c.SortOrder = ColumnSortOrder.None : Next
            EndSort()
        End Sub
        Public Sub ExpandAllGroups()
            expandAll = True : toggled.Clear() : RefreshData()
        End Sub
#End Region

#Region "Rows"
        Public ReadOnly Property RowCount As Integer
            Get
                Return order.Count
            End Get
        End Property
        Public Function IsDataRow(rowHandle As Integer) As Boolean
            Return rowHandle >= 0 AndAlso rowHandle < order.Count AndAlso order(rowHandle) < list.Count
        End Function
        Public Function GetRow(rowHandle As Integer) As Object
            Return If(IsDataRow(rowHandle), list(order(rowHandle)), Nothing)
        End Function
        Public Function GetFocusedRow() As Object
            Return GetRow(focus)
        End Function
        Public Function GetDataRow(rowHandle As Integer) As DataRow
            Return TryCast(GetRow(rowHandle), DataRowView)?.Row
        End Function
        Public Function GetFocusedDataRow() As DataRow
            Return GetDataRow(focus)
        End Function
        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            Dim r = GetRow(rowHandle), p = Prop(fieldName)
            Return If(r Is Nothing OrElse p Is Nothing, Nothing, p.GetValue(r))
        End Function
        Public Function GetRowCellValue(rowHandle As Integer, column As GridColumn) As Object
            Return GetRowCellValue(rowHandle, column?.FieldName)
        End Function
        Public Function GetFocusedRowCellValue(fieldName As String) As Object
            Return GetRowCellValue(focus, fieldName)
        End Function
        Public Function GetFocusedRowCellValue(column As GridColumn) As Object
            Return GetRowCellValue(focus, column)
        End Function
        Public Function GetRowCellDisplayText(rowHandle As Integer, column As GridColumn) As String
            Return DisplayText(column, GetRowCellValue(rowHandle, column), If(IsDataRow(rowHandle), order(rowHandle), -1), 0)
        End Function
        Public Function GetRowCellDisplayText(rowHandle As Integer, fieldName As String) As String
            Return GetRowCellDisplayText(rowHandle, Columns.ColumnByFieldName(fieldName))
        End Function

        ''' Writes the value into the row (DataRowView edits end at once, so the DataTable holds it).
        Public Sub SetRowCellValue(rowHandle As Integer, fieldName As String, value As Object)
            Dim r = GetRow(rowHandle), p = Prop(fieldName)
            If r Is Nothing OrElse p Is Nothing OrElse p.IsReadOnly Then Return
            If (value Is Nothing OrElse TypeOf value Is String AndAlso value = "" AndAlso p.PropertyType IsNot GetType(String)) AndAlso TypeOf r Is DataRowView Then value = DBNull.Value
            p.SetValue(r, value)
            TryCast(r, IEditableObject)?.EndEdit()
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, Columns.ColumnByFieldName(fieldName), value))
            If Attached Then GridControl.Invalidate()
        End Sub
        Public Sub SetRowCellValue(rowHandle As Integer, column As GridColumn, value As Object)
            SetRowCellValue(rowHandle, column.FieldName, value)
        End Sub
        Public Sub SetFocusedRowCellValue(fieldName As String, value As Object)
            SetRowCellValue(focus, fieldName, value)
        End Sub

        Public Sub AddNewRow()
            ' DevExpress adds a new item row with its own special row handle and focuses it; this
            ' stub adds the item straight to the binding list, rebuilds the view, and focuses the
            ' item's ordinary data row handle. It does nothing when the list cannot add items.
            If bl Is Nothing OrElse Not bl.AllowNew Then Return
            Dim item = bl.AddNew()
            RefreshData()
            FocusedRowHandle = order.FindIndex(Function(i) list(i) Is item)
        End Sub
        Public Sub UpdateCurrentRow()
            CloseEditor()
            TryCast(GetFocusedRow(), IEditableObject)?.EndEdit()
        End Sub
        Public Sub DeleteRow(rowHandle As Integer)
            If Not IsDataRow(rowHandle) Then Return
            list.RemoveAt(order(rowHandle))
            If bl Is Nothing Then RefreshData()
        End Sub
        Public Sub DeleteSelectedRows()
            For Each item In GetSelectedRows().Select(Function(h) GetRow(h)).Where(Function(x) x IsNot Nothing).ToList()
                DeleteRow(order.FindIndex(Function(i) list(i) Is item))
            Next
        End Sub
        Public Sub CloseEditor()
            If Attached Then GridControl.EndEdit()
        End Sub
        Public Function PostEditor() As Boolean
            Return Not Attached OrElse GridControl.EndEdit()
        End Function

        Public Property FocusedRowHandle As Integer
            Get
                Return focus
            End Get
            Set(value As Integer)
                ChangeFocus(value, GetRow(focus), True)
            End Set
        End Property
        Private Sub ChangeFocus(h As Integer, oldItem As Object, moveGrid As Boolean)
            Dim prev = focus
            focus = h
            If moveGrid AndAlso Attached Then
                Dim r = disp.IndexOf(h), g = GridControl
                If r >= 0 AndAlso r < g.RowCount AndAlso g.ColumnCount > 0 Then
                    syncing = True
                    Try
                        g.CurrentCell = g.Rows(r).Cells(0)
                    Catch ex As InvalidOperationException
                    End Try
                    syncing = False
                End If
            End If
            If IsDataRow(h) AndAlso GridControl?.BindingContext IsNot Nothing AndAlso src IsNot Nothing Then
                GridControl.BindingContext(src).Position = order(h)
            End If
            If prev <> h OrElse GetRow(h) IsNot oldItem Then RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prev, h))
        End Sub
        Public Function GetSelectedRows() As Integer()
            If Attached AndAlso GridControl.SelectedRows.Count > 0 Then
                Return GridControl.SelectedRows.Cast(Of DataGridViewRow)().Select(Function(r) HandleAt(r.Index)).OrderBy(Function(h) h).ToArray()
            End If
            Return If(disp.Contains(focus), {focus}, New Integer() {})
        End Function
        Public Sub SelectRow(rowHandle As Integer)
            Dim r = disp.IndexOf(rowHandle)
            If Attached AndAlso r >= 0 AndAlso r < GridControl.RowCount Then GridControl.Rows(r).Selected = True
        End Sub

        Public Function IsMasterRow(rowHandle As Integer) As Boolean
            Dim r = TryCast(GetRow(rowHandle), DataRowView)
            Return OptionsDetail.EnableMasterViewMode AndAlso r IsNot Nothing AndAlso r.Row.Table.ChildRelations.Count > 0
        End Function
        Public Sub SetMasterRowExpandedEx(rowHandle As Integer, relationIndex As Integer, expand As Boolean)
            ' Only records the relation index for the item, which GetDetailView later reads; the
            ' grid shows no detail rows and no expand button, unlike DevExpress, which expands the
            ' master row in place.
            Dim r = GetRow(rowHandle)
            If r Is Nothing Then Return
            If expand Then masters(r) = relationIndex Else masters.Remove(r)
        End Sub
        ''' The level template of an expanded master row, bound to that row's child rows.
        Public Function GetDetailView(rowHandle As Integer, relationIndex As Integer) As BaseView
            ' The template view itself is rebound and returned, so every expanded master row
            ' shares one view and the last call decides its rows, while DevExpress gives each
            ' detail its own copy of the pattern view.
            Dim r = TryCast(GetRow(rowHandle), DataRowView), ri As Integer
            If r Is Nothing OrElse GridControl Is Nothing OrElse Not masters.TryGetValue(r, ri) OrElse ri <> relationIndex Then Return Nothing
            Dim rel = r.Row.Table.ChildRelations(relationIndex)
            Dim n = GridControl.LevelTree.Nodes.Find(Function(x) x.RelationName = rel.RelationName)
            If n Is Nothing OrElse n.LevelTemplate Is Nothing Then Return Nothing
            n.LevelTemplate.src = r.CreateChildView(rel)
            n.LevelTemplate.RefreshData()
            Return n.LevelTemplate
        End Function
#End Region

#Region "Text and summaries"
        Private Function DisplayText(c As GridColumn, v As Object, listIndex As Integer, groupHandle As Integer) As String
            Dim t As String
            If v Is Nothing OrElse IsDBNull(v) OrElse TypeOf v Is Byte() Then
                t = ""
            ElseIf TypeOf v Is Date Then
                t = If(CDate(v).TimeOfDay = TimeSpan.Zero, CDate(v).ToShortDateString(), CDate(v).ToString("g"))
            Else
                t = Convert.ToString(v)
            End If
            If c Is Nothing Then Return t
            Dim e As New CustomColumnDisplayTextEventArgs(c, v, t, listIndex, groupHandle)
            RaiseEvent CustomColumnDisplayText(Me, e)
            Return e.DisplayText
        End Function

        Private Function GroupText(h As Integer) As String
            Dim g = groups(-h - 1)
            If g.Text Is Nothing Then
                g.Text = g.Column.Caption & ": " & DisplayText(g.Column, g.Value, -1, h)
                For Each it In GroupSummary.Where(Function(x) x.SummaryType <> SummaryItemType.None)
                    Dim fmt = If(String.IsNullOrEmpty(it.DisplayFormat), "(" & it.SummaryType.ToString() & "={0})", it.DisplayFormat)
                    g.Text &= " " & String.Format(fmt, Summary(it, g.Rows, h))
                Next
            End If
            Return g.Text
        End Function

        Private Function Summary(it As GridSummaryItem, rows As List(Of Integer), groupHandle As Integer) As Object
            Dim vals = rows.Select(Function(r) GetRowCellValue(r, it.FieldName)).Where(Function(v) v IsNot Nothing AndAlso Not IsDBNull(v)).ToList()
            Select Case it.SummaryType
                Case SummaryItemType.Count : Return rows.Count
                Case SummaryItemType.Sum : Return vals.Sum(Function(v) Convert.ToDecimal(v))
                Case SummaryItemType.Average : Return If(vals.Count = 0, Nothing, CObj(vals.Average(Function(v) Convert.ToDecimal(v))))
                Case SummaryItemType.Min : Return vals.Min()
                Case SummaryItemType.Max : Return vals.Max()
                Case SummaryItemType.Custom
                    Dim e As New CustomSummaryEventArgs With {.Item = it, .IsGroupSummary = True, .GroupRowHandle = groupHandle, .SummaryProcess = CustomSummaryProcess.Start}
                    RaiseEvent CustomSummaryCalculate(Me, e)
                    e.SummaryProcess = CustomSummaryProcess.Calculate
                    For Each r In rows
                        e.RowHandle = r : e.FieldValue = GetRowCellValue(r, it.FieldName)
                        RaiseEvent CustomSummaryCalculate(Me, e)
                    Next
                    e.SummaryProcess = CustomSummaryProcess.Finalize
                    RaiseEvent CustomSummaryCalculate(Me, e)
                    Return e.TotalValue
            End Select
            Return Nothing
        End Function
#End Region

#Region "GridControl side"
        Private Function HandleAt(gridRow As Integer) As Integer
            Return If(gridRow >= 0 AndAlso gridRow < disp.Count, disp(gridRow), GridControl.InvalidRowHandle)
        End Function
        Private Function ColAt(index As Integer) As GridColumn
            Return If(index >= 0 AndAlso index < GridControl.ColumnCount, TryCast(GridControl.Columns(index).Tag, GridColumn), Nothing)
        End Function
        Private Function ColumnEditable(c As GridColumn) As Boolean
            Dim p = Prop(c.FieldName)
            Return OptionsBehavior.Editable AndAlso Not OptionsBehavior.ReadOnly AndAlso c.OptionsColumn.AllowEdit AndAlso Not c.OptionsColumn.ReadOnly AndAlso p IsNot Nothing AndAlso Not p.IsReadOnly
        End Function
        Friend Function CanEdit(gridRow As Integer, index As Integer) As Boolean
            Dim c = ColAt(index)
            Return IsDataRow(HandleAt(gridRow)) AndAlso c IsNot Nothing AndAlso ColumnEditable(c) AndAlso Not TypeOf c.ColumnEdit Is RepositoryItemColorEdit
        End Function

        ''' Rebuilds the DataGridView columns from the visible, ungrouped GridColumns.
        Private Sub SyncColumns()
            If Not Attached OrElse busy Then Return
            Dim g = GridControl
            syncing = True
            Try
                g.RowCount = 0
                g.Columns.Clear()
                For Each c In Columns.Where(Function(x) x.Visible AndAlso x.GroupIndex < 0).OrderBy(Function(x) x.VisibleIndex).ToList()
                    Dim p = Prop(c.FieldName), dc As DataGridViewColumn
                    If IsButtonColumn(c) Then
                        dc = New DataGridViewButtonColumn With {.Text = c.Caption, .UseColumnTextForButtonValue = True}
                    ElseIf TypeOf c.ColumnEdit Is RepositoryItemCheckEdit OrElse (p IsNot Nothing AndAlso p.PropertyType Is GetType(Boolean)) Then
                        dc = New DataGridViewCheckBoxColumn
                    Else
                        dc = New DataGridViewTextBoxColumn
                    End If
                    dc.Tag = c : dc.HeaderText = If(c.OptionsColumn.ShowCaption, c.Caption, "")
                    dc.FillWeight = Math.Max(1, If(c.MaxWidth > 0, Math.Min(c.Width, c.MaxWidth), c.Width))
                    dc.SortMode = DataGridViewColumnSortMode.Programmatic
                    dc.ReadOnly = Not ColumnEditable(c)
                    If p IsNot Nothing Then dc.ValueType = If(Nullable.GetUnderlyingType(p.PropertyType), p.PropertyType)
                    g.Columns.Add(dc)
                    dc.HeaderCell.SortGlyphDirection = CType(If(c.SortOrder = ColumnSortOrder.Descending, 2, If(c.SortOrder = ColumnSortOrder.Ascending, 1, 0)), SortOrder)
                Next
                g.ColumnHeadersVisible = OptionsView.ShowColumnHeaders
                g.MultiSelect = OptionsSelection.MultiSelect
                g.ScrollBars = If(VertScrollVisibility = ScrollVisibility.Never, ScrollBars.Horizontal, ScrollBars.Both)
                If g.ColumnCount > 0 Then g.RowCount = disp.Count
            Finally
                syncing = False
            End Try
        End Sub

        Friend Sub CellValueNeeded(e As DataGridViewCellValueEventArgs)
            Dim h = HandleAt(e.RowIndex), c = ColAt(e.ColumnIndex)
            If Not IsDataRow(h) OrElse c Is Nothing Then Return
            Dim v = GetRowCellValue(h, c)
            If TypeOf GridControl.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then v = TypeOf v Is Boolean AndAlso CBool(v)
            e.Value = v
        End Sub

        Friend Sub CellValuePushed(e As DataGridViewCellValueEventArgs)
            Dim h = HandleAt(e.RowIndex), c = ColAt(e.ColumnIndex)
            If Not IsDataRow(h) OrElse c Is Nothing Then Return
            pushing = True
            Try
                SetRowCellValue(h, c.FieldName, e.Value)
            Finally
                pushing = False
            End Try
        End Sub

        Friend Sub CellFormatting(e As DataGridViewCellFormattingEventArgs)
            Dim h = HandleAt(e.RowIndex), c = ColAt(e.ColumnIndex)
            If Not IsDataRow(h) OrElse c Is Nothing Then Return
            If TypeOf GridControl.Columns(e.ColumnIndex) Is DataGridViewTextBoxColumn Then
                e.Value = GetRowCellDisplayText(h, c) : e.FormattingApplied = True
            End If
            Dim rs As New RowStyleEventArgs(h)
            RaiseEvent RowStyle(Me, rs)
            Dim cs As New RowCellStyleEventArgs(h, c, GetRowCellValue(h, c))
            RaiseEvent RowCellStyle(Me, cs)
            For Each a In {rs.Appearance, cs.Appearance}
                If Not a.BackColor.IsEmpty Then e.CellStyle.BackColor = a.BackColor
                If Not a.ForeColor.IsEmpty Then e.CellStyle.ForeColor = a.ForeColor
                If a.Font IsNot Nothing Then e.CellStyle.Font = a.Font
            Next
            If TypeOf c.ColumnEdit Is RepositoryItemColorEdit Then
                Dim farbe = DevExpress.XtraEditors.ColorEdit.ColorOf(cs.CellValue)
                If Not farbe.IsEmpty Then e.CellStyle.BackColor = farbe
                e.Value = ""
            End If
            If Not OptionsSelection.EnableAppearanceFocusedRow OrElse TypeOf c.ColumnEdit Is RepositoryItemColorEdit Then
                e.CellStyle.SelectionBackColor = e.CellStyle.BackColor : e.CellStyle.SelectionForeColor = e.CellStyle.ForeColor
            End If
        End Sub

        Friend Sub RowPrePaint(e As DataGridViewRowPrePaintEventArgs)
            Dim h = HandleAt(e.RowIndex)
            If h >= 0 OrElse h = GridControl.InvalidRowHandle Then Return
            Dim g = groups(-h - 1), lv = 0, p = g.Parent, b = e.RowBounds
            While p IsNot Nothing : lv += 1 : p = p.Parent : End While
            Dim sel = (e.State And DataGridViewElementStates.Selected) <> 0
            e.Graphics.FillRectangle(If(sel, SystemBrushes.Highlight, SystemBrushes.Control), b)
            TextRenderer.DrawText(e.Graphics, If(Expanded(g), "[-] ", "[+] ") & GroupText(h), GridControl.Font,
                                  New Rectangle(b.X + 4 + lv * 16, b.Y, b.Width, b.Height), If(sel, SystemColors.HighlightText, SystemColors.ControlText),
                                  TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
            e.Handled = True
        End Sub

        Friend Sub CurrentRowChanged()
            If syncing OrElse GridControl.CurrentCell Is Nothing Then Return
            Dim h = HandleAt(GridControl.CurrentCell.RowIndex)
            If h <> focus AndAlso h <> GridControl.InvalidRowHandle Then ChangeFocus(h, GetRow(focus), False)
        End Sub

        Friend Sub CellClick(e As DataGridViewCellEventArgs)
            Dim h = HandleAt(e.RowIndex), c = ColAt(e.ColumnIndex)
            If h < 0 AndAlso h <> GridControl.InvalidRowHandle Then
                Dim g = groups(-h - 1)
                If Not toggled.Remove(g.Key) Then toggled.Add(g.Key)
                RefreshData()
            ElseIf Not IsDataRow(h) OrElse c Is Nothing Then
            ElseIf IsButtonColumn(c) Then
                Dim be = CType(c.ColumnEdit, RepositoryItemButtonEdit)
                Fire(be, "Click")
                If be.Buttons.Count > 0 Then be.RaiseButtonClick(be, New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(be.Buttons(0)))
            ElseIf TypeOf c.ColumnEdit Is RepositoryItemColorEdit AndAlso ColumnEditable(c) Then
                Dim ce = CType(c.ColumnEdit, RepositoryItemColorEdit), farbe = DevExpress.XtraEditors.ColorEdit.ColorOf(GetRowCellValue(h, c))
                Using d As New ColorDialog With {.Color = If(farbe.IsEmpty, Color.White, farbe)}
                    If d.ShowDialog(GridControl.FindForm()) = DialogResult.OK Then SetRowCellValue(h, c, If(ce.StoreColorAsInteger, CObj(d.Color.ToArgb()), d.Color))
                End Using
            End If
        End Sub
        Private Shared Function IsButtonColumn(c As GridColumn) As Boolean
            Return c.ColumnEdit IsNot Nothing AndAlso c.ColumnEdit.GetType() Is GetType(RepositoryItemButtonEdit)
        End Function
        ''' Raises an event of a repository item that has no public raise method.
        Private Shared Sub Fire(item As Object, name As String)
            Dim t = item.GetType()
            While t IsNot Nothing
                Dim f = t.GetField(name & "Event", BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
                If f IsNot Nothing Then TryCast(f.GetValue(item), [Delegate])?.DynamicInvoke(item, EventArgs.Empty) : Return
                t = t.BaseType
            End While
        End Sub

        Friend Sub HeaderClick(index As Integer)
            Dim c = ColAt(index)
            If c Is Nothing Then Return
            Dim o = If(c.SortOrder = ColumnSortOrder.Ascending, ColumnSortOrder.Descending, ColumnSortOrder.Ascending)
            BeginSort() : ClearSorting() : c.SortOrder = o : EndSort()
        End Sub
        Friend Sub RaiseKeyDown(e As KeyEventArgs)
            RaiseEvent KeyDown(Me, e)
        End Sub
        Friend Sub RaiseClick(twice As Boolean)
            Dim p = GridControl.PointToClient(Cursor.Position)
            Dim e As New MouseEventArgs(MouseButtons.Left, If(twice, 2, 1), p.X, p.Y, 0)
            If twice Then RaiseEvent DoubleClick(Me, e) Else RaiseEvent Click(Me, e)
        End Sub
#End Region
    End Class
End Namespace
