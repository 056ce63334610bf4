' Stand-in for DevExpress.XtraEditors.Repository, .Controls, .Mask and .Calendar (WinForms suite): the settings objects of the editors; called members only.
Namespace DevExpress.XtraEditors.Controls
    Public Enum ButtonPredefines
        Glyph
        Ellipsis
        Delete
        OK
        Plus
        Minus
        Redo
        Undo
        Down
        Up
        Left
        Right
        SpinUp
        SpinDown
        SpinLeft
        SpinRight
        Combo
        DropDown
        Close
        Search
        Clear
        Separator
    End Enum
    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum
    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
        Flat
        HotFlat
        UltraFlat
        Style3D
        Office2003
    End Enum
    Public Enum PictureSizeMode
        Clip
        Stretch
        Zoom
        StretchHorizontal
        StretchVertical
        Squeeze
    End Enum
    Public Enum EditValueChangedFiringMode
        [Default]
        Buffered
    End Enum

    ''' Items lists that tell their owner when they change.
    Public Class NotifyCollection(Of T)
        Inherits Collection(Of T)
        Public Event Changed As EventHandler
        Public Overridable Sub AddRange(list As IEnumerable(Of T))
            For Each i In list
                Items.Add(i)
            Next
            OnChanged()
        End Sub
        Protected Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item) : OnChanged()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index) : OnChanged()
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As T)
            MyBase.SetItem(index, item) : OnChanged()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : OnChanged()
        End Sub
    End Class

    Public Class EditorButton
        Public Property Kind As ButtonPredefines = ButtonPredefines.Ellipsis
        Public Property Caption As String
        Public Property Image As Image
        Public Property Visible As Boolean = True
        Public Property Enabled As Boolean = True
        Public Property IsLeft As Boolean
        Public Property Width As Integer = -1
        Public Sub New()
        End Sub
        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
        ''' What the stand-in button shows.
        Public Function DisplayText() As String
            Select Case Kind
                Case ButtonPredefines.Combo, ButtonPredefines.DropDown, ButtonPredefines.Down, ButtonPredefines.SpinDown : Return "▼"
                Case ButtonPredefines.Delete, ButtonPredefines.Close, ButtonPredefines.Clear : Return "✕"
                Case ButtonPredefines.Glyph : Return If(Caption, "")
                Case ButtonPredefines.Plus : Return "+"
                Case ButtonPredefines.Minus : Return "-"
                Case ButtonPredefines.OK : Return "OK"
                Case Else : Return If(Caption, "...")
            End Select
        End Function
    End Class
    ''' The first AddRange (the designer's) replaces the default button.
    Public Class EditorButtonCollection
        Inherits NotifyCollection(Of EditorButton)
        Friend HasDefault As Boolean
        Public Overrides Sub AddRange(list As IEnumerable(Of EditorButton))
            If HasDefault Then Items.Clear() : HasDefault = False
            MyBase.AddRange(list)
        End Sub
    End Class
    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As EditorButton
        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub
    End Class
    Public Delegate Sub ButtonPressedEventHandler(sender As Object, e As ButtonPressedEventArgs)

    Public Class ChangingEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property OldValue As Object
        Public Property NewValue As Object
        Public Sub New(oldValue As Object, newValue As Object)
            Me.OldValue = oldValue : Me.NewValue = newValue
        End Sub
    End Class
    Public Delegate Sub ChangingEventHandler(sender As Object, e As ChangingEventArgs)

    Public Class ComboBoxItemCollection
        Inherits NotifyCollection(Of Object)
    End Class

    Public Class RadioGroupItem
        Public Property Value As Object
        Public Property Description As String
        Public Property Enabled As Boolean = True
        Public Sub New()
        End Sub
        Public Sub New(value As Object, description As String)
            Me.Value = value : Me.Description = description
        End Sub
    End Class
    Public Class RadioGroupItemCollection
        Inherits NotifyCollection(Of RadioGroupItem)
    End Class

    Public Class CheckedListBoxItem
        Public Property Value As Object
        Public Property Description As String
        Friend Zustand As CheckState
        Friend Owner As CheckedListBox
        ''' Setting it checks the item in its list, as the list box shows it.
        Public Property CheckState As CheckState
            Get
                Return Zustand
            End Get
            Set(value As CheckState)
                Zustand = value
                Dim i = If(Owner Is Nothing, -1, Owner.Items.IndexOf(Me))
                If i >= 0 AndAlso Owner.GetItemCheckState(i) <> value Then Owner.SetItemCheckState(i, value)
            End Set
        End Property
        Public Property Enabled As Boolean = True
        Public Sub New()
        End Sub
        Public Sub New(value As Object, Optional description As String = Nothing, Optional checkState As CheckState = CheckState.Unchecked)
            Me.Value = value : Me.Description = description : Me.CheckState = checkState
        End Sub
        Public Sub New(value As Object, isChecked As Boolean)
            Me.New(value, Nothing, If(isChecked, CheckState.Checked, CheckState.Unchecked))
        End Sub
        Public Overrides Function ToString() As String
            Return If(Description, If(Value, "").ToString())
        End Function
    End Class

    ''' Items of a CheckedListBoxControl; plain values are wrapped in CheckedListBoxItems.
    Public Class CheckedListBoxItemCollection
        Inherits NotifyCollection(Of CheckedListBoxItem)
        Public Shadows Sub AddRange(items As Object())
            MyBase.AddRange(items.Select(Function(i) If(TryCast(i, CheckedListBoxItem), New CheckedListBoxItem(i))))
        End Sub
    End Class

    Public Class LookUpColumnInfo
        Public Property FieldName As String
        Public Property Caption As String
        Public Property Visible As Boolean = True
        Public Property Width As Integer
        Public Sub New()
        End Sub
        Public Sub New(fieldName As String, Optional caption As String = Nothing)
            Me.FieldName = fieldName : Me.Caption = caption
        End Sub
    End Class
    Public Class LookUpColumnInfoCollection
        Inherits NotifyCollection(Of LookUpColumnInfo)
    End Class

    Public Class DateRange
        Public Property StartDate As DateTime
        Public Property EndDate As DateTime
        Public Sub New(d As DateTime)
            Me.New(d.Date, d.Date.AddDays(1))
        End Sub
        Public Sub New(startDate As DateTime, endDate As DateTime)
            Me.StartDate = startDate : Me.EndDate = endDate
        End Sub
        Public Function Contains(d As DateTime) As Boolean
            Return d >= StartDate AndAlso d < EndDate
        End Function
    End Class
    Public Class DateRangeCollection
        Inherits NotifyCollection(Of DateRange)
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Calendar
    ''' Raised by calendars for each day cell they paint; Handled skips the default painting.
    Public Class CustomDrawDayNumberCellEventArgs
        Inherits EventArgs
        Public ReadOnly Property [Date] As DateTime
        Public ReadOnly Property Bounds As Rectangle
        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property Cache As GraphicsCache
        Public ReadOnly Property Style As AppearanceObject
        Public ReadOnly Property Selected As Boolean
        Public Property Handled As Boolean
        Public Sub New(g As Graphics, d As DateTime, bounds As Rectangle, style As AppearanceObject, selected As Boolean)
            Graphics = g : [Date] = d : Me.Bounds = bounds : Me.Style = style : Me.Selected = selected
            Cache = New GraphicsCache(g)
        End Sub
    End Class
    Public Delegate Sub CustomDrawDayNumberCellEventHandler(sender As Object, e As CustomDrawDayNumberCellEventArgs)
End Namespace

Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType
        None
        DateTime
        DateTimeAdvancingCaret
        Numeric
        RegEx
        Regular
        Simple
        Custom
        TimeSpan
    End Enum
    Public Class MaskProperties
        Public Property EditMask As String = ""
        Public Property MaskType As MaskType
        Public Property IgnoreMaskBlank As Boolean = True
        Public Property ShowPlaceHolders As Boolean = True
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    Public Enum CalendarSelectionMode
        [Single]
        Multiple
    End Enum

    ''' Settings shared by an editor (its Properties) or by grid columns (ColumnEdit). Changed tells the editor to re-read them.
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize
        Public Event Changed As EventHandler
        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler
        Public Event Click As EventHandler
        Public Property Name As String
        Public Property AutoHeight As Boolean = True
        Public Property AllowNullInput As DefaultBoolean = DefaultBoolean.Default
        Public Property BorderStyle As BorderStyles
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property AppearanceFocused As New AppearanceObject
        Public ReadOnly Property AppearanceReadOnly As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Private _readOnly As Boolean
        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value : OnChanged()
            End Set
        End Property
        ''' The editor that shows these settings; grids call this for their ColumnEdit.
        Public Overridable Function CreateEditor() As BaseEdit
            Return Nothing
        End Function
        Public Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Sub ListChanged(sender As Object, e As EventArgs)
            OnChanged()
        End Sub
        Public Sub RaiseClick(sender As Object, e As EventArgs)
            RaiseEvent Click(sender, e)
        End Sub
        Public Sub RaiseEditValueChanged(sender As Object, e As EventArgs)
            RaiseEvent EditValueChanged(sender, e)
        End Sub
        Public Sub RaiseEditValueChanging(sender As Object, e As ChangingEventArgs)
            RaiseEvent EditValueChanging(sender, e)
        End Sub
        ''' Between the designer's BeginInit and EndInit the editor raises no value events.
        Public ReadOnly Property IsLoading As Boolean
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _IsLoading = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _IsLoading = False
            OnChanged()
        End Sub
    End Class


    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Public ReadOnly Property Mask As New DevExpress.XtraEditors.Mask.MaskProperties
        Public Property EditValueChangedFiringMode As EditValueChangedFiringMode
        Private _pw As Boolean
        Public Property UseSystemPasswordChar As Boolean
            Get
                Return _pw
            End Get
            Set(value As Boolean)
                _pw = value : OnChanged()
            End Set
        End Property
        Public Overrides Function CreateEditor() As BaseEdit
            Return New TextEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit
        Public Property ScrollBars As ScrollBars = ScrollBars.Vertical
        Public Property WordWrap As Boolean = True
        Public Overrides Function CreateEditor() As BaseEdit
            Return New MemoEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Public ReadOnly Property Buttons As New EditorButtonCollection
        Public Event ButtonClick As ButtonPressedEventHandler
        Private _style As TextEditStyles
        Public Sub New()
            Buttons.Add(New EditorButton) : Buttons.HasDefault = True
            AddHandler Buttons.Changed, AddressOf ListChanged
        End Sub
        Public Property TextEditStyle As TextEditStyles
            Get
                Return _style
            End Get
            Set(value As TextEditStyles)
                _style = value : OnChanged()
            End Set
        End Property
        Public Sub RaiseButtonClick(sender As Object, e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(sender, e)
        End Sub
        Public Overrides Function CreateEditor() As BaseEdit
            Return New ButtonEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property Items As New ComboBoxItemCollection
        Public Sub New()
            Buttons(0).Kind = ButtonPredefines.Combo
            AddHandler Items.Changed, AddressOf ListChanged
        End Sub
        Public Overrides Function CreateEditor() As BaseEdit
            Return New ComboBoxEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property CalendarTimeProperties As New RepositoryItemTimeEdit
        Public Property MinValue As DateTime
        Public Property MaxValue As DateTime
        Public Sub New()
            Buttons(0).Kind = ButtonPredefines.Combo
        End Sub
        Public Overrides Function CreateEditor() As BaseEdit
            Return New DateEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit
        Public Overrides Function CreateEditor() As BaseEdit
            Return New TimeEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit
        Private _min, _max As Decimal
        Public Property MinValue As Decimal
            Get
                Return _min
            End Get
            Set(value As Decimal)
                _min = value : OnChanged()
            End Set
        End Property
        Public Property MaxValue As Decimal
            Get
                Return _max
            End Get
            Set(value As Decimal)
                _max = value : OnChanged()
            End Set
        End Property
        Public Overrides Function CreateEditor() As BaseEdit
            Return New SpinEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property Columns As New LookUpColumnInfoCollection
        Private _ds As Object, _dm As String = "", _vm As String = ""
        Public Sub New()
            Buttons(0).Kind = ButtonPredefines.Combo
        End Sub
        Public Property DataSource As Object
            Get
                Return _ds
            End Get
            Set(value As Object)
                _ds = value : OnChanged()
            End Set
        End Property
        Public Property DisplayMember As String
            Get
                Return _dm
            End Get
            Set(value As String)
                _dm = value : OnChanged()
            End Set
        End Property
        Public Property ValueMember As String
            Get
                Return _vm
            End Get
            Set(value As String)
                _vm = value : OnChanged()
            End Set
        End Property
        ''' The row (DataRowView or list item) of DataSource whose ValueMember equals the key.
        Public Function GetDataSourceRowByKeyValue(key As Object) As Object
            Dim list = ListBindingHelper.GetList(DataSource)
            If TypeOf list Is IEnumerable AndAlso key IsNot Nothing Then
                For Each row In CType(list, IEnumerable)
                    If Object.Equals(GetMember(row, ValueMember), key) OrElse String.Equals(GetMember(row, ValueMember)?.ToString(), key.ToString()) Then Return row
                Next
            End If
            Return Nothing
        End Function
        Friend Shared Function GetMember(row As Object, member As String) As Object
            If row Is Nothing Then Return Nothing
            If String.IsNullOrEmpty(member) Then Return row
            Dim p = TypeDescriptor.GetProperties(row).Find(member, True)
            Return p?.GetValue(row)
        End Function
        Public Overrides Function CreateEditor() As BaseEdit
            Return New LookUpEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemColorEdit
        Inherits RepositoryItemButtonEdit
        Public Property StoreColorAsInteger As Boolean
        Public Property AutomaticColor As Color = Color.Black
        Public Sub New()
            Buttons(0).Kind = ButtonPredefines.Combo
        End Sub
        ''' <summary>
        ''' Returns a ColorPickEdit here, whereas in the DevExpress library
        ''' RepositoryItemColorEdit.CreateEditor creates a ColorEdit; only
        ''' RepositoryItemColorPickEdit gets a ColorPickEdit there.
        ''' </summary>
        Public Overrides Function CreateEditor() As BaseEdit
            Return New ColorPickEdit(Me)
        End Function
    End Class
    Public Class RepositoryItemColorPickEdit
        Inherits RepositoryItemColorEdit
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Private _caption As String = ""
        Public Property GlyphAlignment As HorzAlignment
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value : OnChanged()
            End Set
        End Property
        Public Overrides Function CreateEditor() As BaseEdit
            Return New CheckEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemToggleSwitch
        Inherits RepositoryItemCheckEdit
        Private _on As String = "On", _off As String = "Off"
        Public Property OnText As String
            Get
                Return _on
            End Get
            Set(value As String)
                _on = value : OnChanged()
            End Set
        End Property
        Public Property OffText As String
            Get
                Return _off
            End Get
            Set(value As String)
                _off = value : OnChanged()
            End Set
        End Property
        Public Overrides Function CreateEditor() As BaseEdit
            Return New ToggleSwitch(Me)
        End Function
    End Class

    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem
        Public ReadOnly Property Items As New RadioGroupItemCollection
        Public Property Columns As Integer
        Public Sub New()
            AddHandler Items.Changed, AddressOf ListChanged
        End Sub
        Public Overrides Function CreateEditor() As BaseEdit
            Return New RadioGroup(Me)
        End Function
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem
        Private _mode As PictureSizeMode
        Public Property ZoomAccelerationFactor As Double = 1
        Public Property SizeMode As PictureSizeMode
            Get
                Return _mode
            End Get
            Set(value As PictureSizeMode)
                _mode = value : OnChanged()
            End Set
        End Property
        Public Overrides Function CreateEditor() As BaseEdit
            Return New PictureEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemCollection
        Inherits NotifyCollection(Of RepositoryItem)
    End Class
End Namespace

