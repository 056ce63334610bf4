' Stand-in for the DevExpress.XtraEditors editors (WinForms suite): each editor hosts the nearest WinForms control; called members only.
Namespace DevExpress.XtraEditors
    ''' An editor: its settings (Properties) and value (EditValue); Inner is the WinForms control that shows and edits it.
    Public Class BaseEdit
        Inherits UserControl
        Implements ISupportInitialize
        Protected repo As RepositoryItem
        Protected Inner As Control
        Private _value As Object
        Private syncing As Boolean
        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler
        Public Property StyleController As Object

        Public Sub New(r As RepositoryItem)
            repo = r
            Inner = CreateInner()
            Inner.Dock = DockStyle.Fill
            Controls.Add(Inner)
            AddHandler Inner.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler Inner.KeyUp, Sub(s, e) OnKeyUp(e)
            AddHandler Inner.KeyPress, Sub(s, e) OnKeyPress(e)
            AddHandler Inner.Click, Sub(s, e) OnClick(e)
            AddHandler Inner.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler Inner.MouseUp, Sub(s, e) OnMouseUp(e)
            AddHandler r.Changed, Sub() ApplyProperties()
            Size = New Size(100, 20)
            ApplyProperties()
        End Sub

        Protected Overridable Function CreateInner() As Control
            Return New TextBox
        End Function
        ''' Re-reads Properties into the inner control.
        Protected Overridable Sub ApplyProperties()
            repo.Appearance.ApplyTo(Inner)
        End Sub
        ''' Shows a value in the inner control.
        Protected Overridable Sub ValueToInner(v As Object)
            Inner.Text = DisplayOf(v)
        End Sub
        Protected Function DisplayOf(v As Object) As String
            Return If(v Is Nothing OrElse IsDBNull(v), "", v.ToString())
        End Function

        <Bindable(True)>
        Public Property EditValue As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                SetValue(value, True)
            End Set
        End Property
        Private Sub SetValue(v As Object, push As Boolean)
            If Object.Equals(v, _value) AndAlso (v Is Nothing OrElse v.GetType() Is _value.GetType()) Then Return
            Dim e As New ChangingEventArgs(_value, v)
            If Not repo.IsLoading Then RaiseEvent EditValueChanging(Me, e) : repo.RaiseEditValueChanging(Me, e)
            If e.Cancel Then push = True : v = _value Else v = e.NewValue : _value = v
            If push Then
                syncing = True
                Try
                    ValueToInner(v)
                Finally
                    syncing = False
                End Try
            End If
            If Not e.Cancel AndAlso Not repo.IsLoading Then OnEditValueChanged()
        End Sub
        ''' The user changed the inner control.
        Protected Sub FromInner(v As Object)
            If Not syncing Then SetValue(v, False)
        End Sub
        ''' Runs a change of the inner control that must not count as user input.
        Protected Sub Sync(a As Action)
            Dim was = syncing
            syncing = True
            Try
                a()
            Finally
                syncing = was
            End Try
        End Sub
        Protected ReadOnly Property IsSyncing As Boolean
            Get
                Return syncing
            End Get
        End Property
        Protected Overridable Sub OnEditValueChanged()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            repo.RaiseEditValueChanged(Me, EventArgs.Empty)
            OnTextChanged(EventArgs.Empty)
        End Sub

        <Bindable(True), Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return If(Inner Is Nothing, MyBase.Text, Inner.Text)
            End Get
            Set(value As String)
                If Inner Is Nothing Then MyBase.Text = value Else EditValue = value
            End Set
        End Property
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            repo.RaiseClick(Me, e)
        End Sub
        Protected Overrides Sub OnCreateControl()
            ApplyProperties()
            MyBase.OnCreateControl()
        End Sub
        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            If Inner.CanFocus Then Inner.Focus()
        End Sub
        ''' <summary>
        ''' BeginInit does nothing in this stub, so each change made before EndInit is applied at
        ''' once, and EndInit only re-reads Properties into the inner control. In DevExpress,
        ''' BeginInit starts an initialization period and the editor defers its updates until
        ''' EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ApplyProperties()
        End Sub
    End Class

    Public Class TextEdit
        Inherits BaseEdit
        Public Sub New()
            Me.New(New RepositoryItemTextEdit)
        End Sub
        Public Sub New(r As RepositoryItemTextEdit)
            MyBase.New(r)
        End Sub
        Public ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return repo
            End Get
        End Property
        Protected ReadOnly Property Box As TextBox
            Get
                Return TryCast(Inner, TextBox)
            End Get
        End Property
        Protected Overrides Function CreateInner() As Control
            Dim tb As New TextBox
            AddHandler tb.TextChanged, Sub() FromInner(tb.Text)
            AddHandler tb.KeyPress, AddressOf MaskKeyPress
            Return tb
        End Function
        ''' Numeric masks take digits, separators and the sign only.
        Private Sub MaskKeyPress(sender As Object, e As KeyPressEventArgs)
            Dim r = TryCast(repo, RepositoryItemTextEdit)
            If r IsNot Nothing AndAlso r.Mask.MaskType = Mask.MaskType.Numeric AndAlso Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse
                (Not r.Mask.EditMask.StartsWith("d") AndAlso (e.KeyChar = ","c OrElse e.KeyChar = "."c)) OrElse e.KeyChar = "-"c) Then e.Handled = True
        End Sub
        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            Dim r = TryCast(repo, RepositoryItemTextEdit)
            If Box Is Nothing OrElse r Is Nothing Then Return
            Box.ReadOnly = r.ReadOnly
            Box.UseSystemPasswordChar = r.UseSystemPasswordChar
        End Sub
        Public Property SelectionStart As Integer
            Get
                Return Box.SelectionStart
            End Get
            Set(value As Integer)
                Box.SelectionStart = value
            End Set
        End Property
        Public Property SelectionLength As Integer
            Get
                Return Box.SelectionLength
            End Get
            Set(value As Integer)
                Box.SelectionLength = value
            End Set
        End Property
        Public Overloads Sub [Select](start As Integer, length As Integer)
            Box.Select(start, length)
        End Sub
        Public Sub ScrollToCaret()
            Box.ScrollToCaret()
        End Sub
    End Class

    Public Class MemoEdit
        Inherits TextEdit
        Public Sub New()
            Me.New(New RepositoryItemMemoEdit)
        End Sub
        Public Sub New(r As RepositoryItemMemoEdit)
            MyBase.New(r)
        End Sub
        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return repo
            End Get
        End Property
        Protected Overrides Function CreateInner() As Control
            Dim tb = MyBase.CreateInner()
            CType(tb, TextBox).Multiline = True
            CType(tb, TextBox).ScrollBars = ScrollBars.Vertical
            CType(tb, TextBox).AcceptsReturn = True
            Return tb
        End Function
    End Class

    ''' A text edit with Properties.Buttons shown at its right; a click raises ButtonClick.
    Public Class ButtonEdit
        Inherits TextEdit
        Private ReadOnly shown As New List(Of Control)
        Public Event ButtonClick As ButtonPressedEventHandler
        Public Sub New()
            Me.New(New RepositoryItemButtonEdit)
        End Sub
        Public Sub New(r As RepositoryItemButtonEdit)
            MyBase.New(r)
        End Sub
        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return repo
            End Get
        End Property
        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            Dim r = TryCast(repo, RepositoryItemButtonEdit)
            If Box Is Nothing OrElse r Is Nothing OrElse shown Is Nothing Then Return
            If r.TextEditStyle <> TextEditStyles.Standard Then Box.ReadOnly = True
            Box.Visible = r.TextEditStyle <> TextEditStyles.HideTextEditor
            For Each c In shown
                Controls.Remove(c) : c.Dispose()
            Next
            shown.Clear()
            For Each b In r.Buttons.Where(Function(x) x.Visible).Reverse()
                Dim img = b.Image
                Dim btn As New Button With {.Dock = If(b.IsLeft, DockStyle.Left, DockStyle.Right), .Width = If(b.Width > 0, b.Width, 22),
                    .Text = If(img Is Nothing, b.DisplayText(), ""), .Image = img, .Enabled = b.Enabled, .TabStop = False, .FlatStyle = FlatStyle.Flat}
                Dim eb = b
                AddHandler btn.Click, Sub() PerformClick(eb)
                shown.Add(btn) : Controls.Add(btn)
            Next
        End Sub
        Public Sub PerformClick(b As EditorButton)
            Dim e As New ButtonPressedEventArgs(b)
            OnButtonClick(e)
        End Sub
        Protected Overridable Sub OnButtonClick(e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(Me, e)
            Properties.RaiseButtonClick(Me, e)
        End Sub
    End Class

    ''' Text edit with a drop-down list of Properties.Items (a ComboBox).
    Public Class ComboBoxEdit
        Inherits ButtonEdit
        Public Event SelectedIndexChanged As EventHandler
        Public Sub New()
            Me.New(New RepositoryItemComboBox)
        End Sub
        Public Sub New(r As RepositoryItemComboBox)
            MyBase.New(r)
        End Sub
        Public Shadows ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return repo
            End Get
        End Property
        Protected ReadOnly Property Combo As ComboBox
            Get
                Return Inner
            End Get
        End Property
        Private lastIdx As Integer, reloading As Boolean ' lastIdx: index + 1 of the last reported selection
        Protected Overrides Function CreateInner() As Control
            Dim cb As New ComboBox
            AddHandler cb.SelectedIndexChanged, Sub()
                                                    If cb.SelectedIndex >= 0 Then FromInner(cb.SelectedItem)
                                                    ReportIndex()
                                                End Sub
            AddHandler cb.TextUpdate, Sub() FromInner(cb.Text)
            Return cb
        End Function
        Private Sub ReportIndex()
            If reloading OrElse Combo.SelectedIndex + 1 = lastIdx Then Return
            lastIdx = Combo.SelectedIndex + 1
            If Not repo.IsLoading Then RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            Dim r = TryCast(repo, RepositoryItemComboBox)
            If r Is Nothing Then Return
            Combo.DropDownStyle = If(r.TextEditStyle = TextEditStyles.Standard, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
            ' In this stub, ReadOnly disables the whole combo box, so it greys out and cannot take
            ' focus. The LookUpEdit and DateEdit below do the same. A read-only DevExpress editor
            ' keeps its normal look and can still be focused; only editing is blocked.
            Combo.Enabled = Not r.ReadOnly
            Dim items = r.Items.ToArray()
            If items.SequenceEqual(Combo.Items.Cast(Of Object)()) Then Return
            reloading = True
            Sync(Sub()
                     Combo.Items.Clear()
                     Combo.Items.AddRange(items)
                     ValueToInner(EditValue)
                 End Sub)
            reloading = False
            ReportIndex()
        End Sub
        Protected Overrides Sub ValueToInner(v As Object)
            Dim i = If(v Is Nothing, -1, Combo.Items.IndexOf(v))
            If i < 0 AndAlso v IsNot Nothing Then i = Combo.FindStringExact(v.ToString())
            Combo.SelectedIndex = i
            If i < 0 AndAlso Combo.DropDownStyle = ComboBoxStyle.DropDown Then Combo.Text = DisplayOf(v)
        End Sub
        Public Property SelectedIndex As Integer
            Get
                Return Combo.SelectedIndex
            End Get
            Set(value As Integer)
                EditValue = If(value < 0, Nothing, Properties.Items(value))
            End Set
        End Property
        Public Property SelectedItem As Object
            Get
                Return Combo.SelectedItem
            End Get
            Set(value As Object)
                EditValue = value
            End Set
        End Property
    End Class

    ''' Drop-down list of the rows of Properties.DataSource; EditValue is the ValueMember of the chosen row.
    Public Class LookUpEdit
        Inherits ButtonEdit
        Public Sub New()
            Me.New(New RepositoryItemLookUpEdit)
        End Sub
        Public Sub New(r As RepositoryItemLookUpEdit)
            MyBase.New(r)
        End Sub
        Public Shadows ReadOnly Property Properties As RepositoryItemLookUpEdit
            Get
                Return repo
            End Get
        End Property
        Protected ReadOnly Property Combo As ComboBox
            Get
                Return Inner
            End Get
        End Property
        Protected Overrides Function CreateInner() As Control
            Dim cb As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .BindingContext = New BindingContext}
            AddHandler cb.SelectionChangeCommitted, Sub() FromInner(ValueAt(cb.SelectedIndex))
            Return cb
        End Function
        Private Function Rows() As IList
            Return TryCast(ListBindingHelper.GetList(Properties.DataSource), IList)
        End Function
        Private Function ValueAt(i As Integer) As Object
            Dim l = Rows()
            If l Is Nothing OrElse i < 0 OrElse i >= l.Count Then Return Nothing
            Return RepositoryItemLookUpEdit.GetMember(l(i), Properties.ValueMember)
        End Function
        Private shownValueMember As String
        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            Dim r = TryCast(repo, RepositoryItemLookUpEdit)
            If r Is Nothing OrElse Combo.DataSource Is r.DataSource AndAlso Combo.DisplayMember = r.DisplayMember AndAlso shownValueMember = r.ValueMember Then Return
            shownValueMember = r.ValueMember
            Dim dm = r.DisplayMember
            ' The list shows a single column: DisplayMember, or else the FieldName of the first
            ' entry in Properties.Columns. A DevExpress LookUpEdit opens a popup that shows every
            ' column in Properties.Columns.
            If dm = "" AndAlso r.Columns.Count > 0 Then dm = r.Columns(0).FieldName
            Combo.DataSource = Nothing
            Combo.DisplayMember = dm
            If r.DataSource IsNot Nothing Then Combo.DataSource = r.DataSource
            Combo.Enabled = Not r.ReadOnly
            Sync(Sub() ValueToInner(EditValue))
        End Sub
        Protected Overrides Sub ValueToInner(v As Object)
            Dim l = Rows(), idx = -1
            If l IsNot Nothing AndAlso v IsNot Nothing AndAlso Not IsDBNull(v) Then
                Dim row = Properties.GetDataSourceRowByKeyValue(v)
                If row IsNot Nothing Then idx = l.IndexOf(row)
            End If
            If Combo.Items.Count > idx Then Combo.SelectedIndex = idx
        End Sub
        Public Property ItemIndex As Integer
            Get
                Return Combo.SelectedIndex
            End Get
            Set(value As Integer)
                EditValue = ValueAt(value)
            End Set
        End Property
    End Class

    ''' Date picker; an empty EditValue shows a blank field.
    Public Class DateEdit
        Inherits ButtonEdit
        Public Sub New()
            Me.New(New RepositoryItemDateEdit)
        End Sub
        Public Sub New(r As RepositoryItemButtonEdit)
            MyBase.New(r)
        End Sub
        Public Shadows ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return repo
            End Get
        End Property
        Protected ReadOnly Property Picker As DateTimePicker
            Get
                Return Inner
            End Get
        End Property
        ''' A picker left empty (blank format) shows its fields again when it is clicked or typed into; what they show is then its value.
        Private Class Picker0
            Inherits DateTimePicker
            Public Fields As Func(Of String)
            Private Sub ShowFields()
                CustomFormat = Fields() : Refresh()
                OnValueChanged(EventArgs.Empty)
            End Sub
            Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
                If CustomFormat = " " Then ShowFields()
                MyBase.OnMouseDown(e)
            End Sub
            Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
                Dim k = e.KeyCode, digit = k >= Keys.D0 AndAlso k <= Keys.D9 OrElse k >= Keys.NumPad0 AndAlso k <= Keys.NumPad9
                If CustomFormat = " " AndAlso (digit OrElse {Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.F4}.Contains(k)) Then
                    ShowFields()
                    ' Mono selects no field after a format change; the first one takes the digits (Left/Right select one themselves).
                    If k <> Keys.Left AndAlso k <> Keys.Right Then MyBase.OnKeyDown(New KeyEventArgs(Keys.Right))
                End If
                MyBase.OnKeyDown(e)
            End Sub
            ' Mono's picker stays in a field whose digits are complete (it ends the edit); like Windows' it moves on to the next one.
            Private Shared ReadOnly EditingPart As Reflection.FieldInfo = GetType(DateTimePicker).GetField("editing_part_index", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
                MyBase.OnKeyPress(e)
                If Char.IsDigit(e.KeyChar) AndAlso EditingPart IsNot Nothing AndAlso CInt(EditingPart.GetValue(Me)) = -1 Then MyBase.OnKeyDown(New KeyEventArgs(Keys.Right))
            End Sub
        End Class
        Protected Overrides Function CreateInner() As Control
            Dim p As New Picker0 With {.Format = DateTimePickerFormat.Custom, .Fields = AddressOf DisplayFormat}
            ' Mono's month calendar draws no day whose text line is taller than its font's Height, as with 8.25 pt here; 8 pt fits.
            p.CalendarFont = New Font(p.Font.FontFamily, 8)
            AddHandler p.ValueChanged, Sub() FromInner(PickerToValue())
            AddHandler p.CloseUp, Sub() FromInner(PickerToValue())
            AddHandler p.DropDown, Sub() Sync(Sub() ApplyRange(ToDate(EditValue)))
            AddHandler p.KeyDown, Sub(s, e)
                                      If e.KeyCode = Keys.Delete AndAlso Not TryCast(repo, RepositoryItemTextEdit).ReadOnly Then EditValue = Nothing
                                  End Sub
            Return p
        End Function
        Protected Overridable Function PickerToValue() As Object
            Return Picker.Value.Date
        End Function
        Protected Overridable Function DisplayFormat() As String
            Dim m = TryCast(repo, RepositoryItemTextEdit).Mask.EditMask
            Dim f = CultureInfo.CurrentCulture.DateTimeFormat
            Select Case m
                Case "", "d" : Return f.ShortDatePattern
                Case "D" : Return f.LongDatePattern
                Case "g" : Return f.ShortDatePattern & " " & f.ShortTimePattern
                Case "G" : Return f.ShortDatePattern & " " & f.LongTimePattern
                Case "t" : Return f.ShortTimePattern
                Case "T" : Return f.LongTimePattern
                Case Else : Return m
            End Select
        End Function
        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            Picker.Enabled = Not CType(repo, RepositoryItemTextEdit).ReadOnly
            Sync(Sub() ValueToInner(EditValue))
        End Sub
        ' The user picks within Properties.MinValue..MaxValue; a value set by code is shown even outside.
        Private Sub ApplyRange(d As DateTime?)
            Dim r = TryCast(repo, RepositoryItemDateEdit), lo = DateTimePicker.MinimumDateTime, hi = DateTimePicker.MaximumDateTime
            If r IsNot Nothing AndAlso r.MinValue > lo Then lo = r.MinValue
            If r IsNot Nothing AndAlso r.MaxValue > lo Then hi = r.MaxValue
            If d.HasValue AndAlso d.Value < lo Then lo = d.Value
            If d.HasValue AndAlso d.Value > hi Then hi = d.Value
            Picker.MinDate = DateTimePicker.MinimumDateTime : Picker.MaxDate = DateTimePicker.MaximumDateTime
            Picker.MinDate = lo : Picker.MaxDate = If(hi < lo, lo, hi)
        End Sub
        Protected Overrides Sub ValueToInner(v As Object)
            Dim d = ToDate(v)
            If d.HasValue AndAlso (d.Value < DateTimePicker.MinimumDateTime OrElse d.Value > DateTimePicker.MaximumDateTime) Then d = Nothing
            Sync(Sub() ApplyRange(d))
            If d.HasValue Then
                Picker.CustomFormat = DisplayFormat()
                Picker.Value = d.Value
            Else
                Picker.CustomFormat = " "
            End If
            Picker.Invalidate()
        End Sub
        Protected Overridable Function ToDate(v As Object) As DateTime?
            If TypeOf v Is DateTime Then Return CDate(v)
            If TypeOf v Is String AndAlso IsDate(v) Then Return CDate(v)
            Return Nothing
        End Function
        Public Overrides Property Text As String
            Get
                Return If(Inner Is Nothing OrElse Picker.CustomFormat = " ", "", Picker.Text)
            End Get
            Set(value As String)
                If Inner Is Nothing Then Return
                EditValue = If(IsDate(value), CType(CDate(value), Object), Nothing)
            End Set
        End Property
        Public Property DateTime As DateTime
            Get
                Return If(ToDate(EditValue), DateTime.MinValue)
            End Get
            Set(value As DateTime)
                EditValue = value
            End Set
        End Property
    End Class

    ''' Time picker (up/down); keeps the type of a bound TimeSpan value.
    Public Class TimeEdit
        Inherits DateEdit
        Public Sub New()
            Me.New(New RepositoryItemTimeEdit)
        End Sub
        Public Sub New(r As RepositoryItemTimeEdit)
            MyBase.New(r)
            Picker.ShowUpDown = True
        End Sub
        Public Shadows ReadOnly Property Properties As RepositoryItemTimeEdit
            Get
                Return repo
            End Get
        End Property
        Protected Overrides Function DisplayFormat() As String
            Return If(Properties.Mask.EditMask = "", CultureInfo.CurrentCulture.DateTimeFormat.LongTimePattern, MyBase.DisplayFormat())
        End Function
        Protected Overrides Function ToDate(v As Object) As DateTime?
            If TypeOf v Is TimeSpan Then Return Date.Today.Add(CType(v, TimeSpan))
            Dim d = MyBase.ToDate(v)
            Return If(d.HasValue AndAlso d.Value < DateTimePicker.MinimumDateTime, Date.Today.Add(d.Value.TimeOfDay), d)
        End Function
        Protected Overrides Function PickerToValue() As Object
            Dim t = Picker.Value.TimeOfDay
            If TypeOf EditValue Is TimeSpan Then Return t
            If TypeOf EditValue Is DateTime Then Return CDate(EditValue).Date.Add(t)
            Return Date.Today.Add(t)
        End Function
        Public Property Time As DateTime
            Get
                Return DateTime
            End Get
            Set(value As DateTime)
                EditValue = value
            End Set
        End Property
    End Class

    ''' Number edit with up/down buttons (NumericUpDown); Value is Decimal.
    Public Class SpinEdit
        Inherits ButtonEdit
        Public Sub New()
            Me.New(New RepositoryItemSpinEdit)
        End Sub
        Public Sub New(r As RepositoryItemSpinEdit)
            MyBase.New(r)
        End Sub
        Public Shadows ReadOnly Property Properties As RepositoryItemSpinEdit
            Get
                Return repo
            End Get
        End Property
        Protected ReadOnly Property Spin As NumericUpDown
            Get
                Return Inner
            End Get
        End Property
        Protected Overrides Function CreateInner() As Control
            Dim n As New NumericUpDown With {.Minimum = -1000000000D, .Maximum = 1000000000D}
            AddHandler n.ValueChanged, Sub() FromInner(n.Value)
            Return n
        End Function
        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            Dim r = TryCast(repo, RepositoryItemSpinEdit)
            If r Is Nothing Then Return
            ' A MinValue and MaxValue that are both zero mean no limit, as in DevExpress. Here,
            ' though, the NumericUpDown still caps the value at minus and plus 1,000,000,000,
            ' while DevExpress allows the full Decimal range.
            Dim noLimit = r.MinValue = 0 AndAlso r.MaxValue = 0
            Spin.Minimum = If(noLimit, -1000000000D, r.MinValue)
            Spin.Maximum = If(noLimit, 1000000000D, Math.Max(r.MinValue, r.MaxValue))
            ' NumericUpDown.ReadOnly only blocks typing. Its up/down buttons and arrow keys still
            ' change the value and so reach EditValue. A read-only DevExpress SpinEdit keeps its
            ' value.
            Spin.ReadOnly = r.ReadOnly
            Dim m = System.Text.RegularExpressions.Regex.Match(r.Mask.EditMask, "^[nNfF](\d*)$")
            Spin.DecimalPlaces = If(m.Success, If(m.Groups(1).Value = "", 2, CInt(m.Groups(1).Value)), 0)
        End Sub
        Protected Overrides Sub ValueToInner(v As Object)
            Spin.Value = Math.Min(Spin.Maximum, Math.Max(Spin.Minimum, Value))
        End Sub
        Public Property Value As Decimal
            Get
                Return If(EditValue Is Nothing OrElse IsDBNull(EditValue) OrElse Not IsNumeric(EditValue), 0D, CDec(EditValue))
            End Get
            Set(value As Decimal)
                EditValue = value
            End Set
        End Property
    End Class

    ''' Color field; the button opens a ColorDialog. EditValue is a Color, or its ARGB Integer with StoreColorAsInteger.
    Public Class ColorEdit
        Inherits ButtonEdit
        Public Sub New()
            Me.New(New RepositoryItemColorEdit)
        End Sub
        Public Sub New(r As RepositoryItemColorEdit)
            MyBase.New(r)
            Box.ReadOnly = True
            AddHandler Box.Click, Sub() PickColor()
        End Sub
        Public Shadows ReadOnly Property Properties As RepositoryItemColorEdit
            Get
                Return repo
            End Get
        End Property
        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            If Box IsNot Nothing Then Box.ReadOnly = True
        End Sub
        Protected Overrides Sub OnButtonClick(e As ButtonPressedEventArgs)
            MyBase.OnButtonClick(e)
            PickColor()
        End Sub
        Private Sub PickColor()
            If Properties.ReadOnly Then Return
            Using d As New ColorDialog With {.Color = Color, .FullOpen = True}
                If d.ShowDialog(Me) = DialogResult.OK Then Color = d.Color
            End Using
        End Sub
        Protected Overrides Sub ValueToInner(v As Object)
            Dim c = Color
            Box.BackColor = If(c.IsEmpty, SystemColors.Window, Color.FromArgb(255, c))
            Box.Text = If(c.IsEmpty, "", $"{c.R}, {c.G}, {c.B}")
        End Sub
        ''' The colour a value stands for: a Color, or an ARGB integer (also as text); Color.Empty otherwise.
        Public Shared Function ColorOf(v As Object) As Color
            If TypeOf v Is Color Then Return CType(v, Color)
            If v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso IsNumeric(v) Then Return Color.FromArgb(CInt(v))
            Return Color.Empty
        End Function
        Public Property Color As Color
            Get
                Return ColorOf(EditValue)
            End Get
            Set(value As Color)
                EditValue = If(Properties.StoreColorAsInteger, CObj(value.ToArgb()), value)
            End Set
        End Property
    End Class
    Public Class ColorPickEdit
        Inherits ColorEdit
        Public Sub New()
            Me.New(New RepositoryItemColorPickEdit)
        End Sub
        Public Sub New(r As RepositoryItemColorPickEdit)
            MyBase.New(r)
        End Sub
        Public Shadows ReadOnly Property Properties As RepositoryItemColorPickEdit
            Get
                Return repo
            End Get
        End Property
    End Class

    ''' Check box; EditValue is a Boolean.
    Public Class CheckEdit
        Inherits BaseEdit
        Public Event CheckedChanged As EventHandler
        Public Sub New()
            Me.New(New RepositoryItemCheckEdit)
        End Sub
        Public Sub New(r As RepositoryItemCheckEdit)
            MyBase.New(r)
            EditValue = False
        End Sub
        Public ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return repo
            End Get
        End Property
        Protected ReadOnly Property Box As CheckBox
            Get
                Return Inner
            End Get
        End Property
        Protected Overrides Function CreateInner() As Control
            Dim c As New CheckBox
            AddHandler c.CheckedChanged, Sub() FromInner(c.Checked)
            Return c
        End Function
        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            Box.AutoCheck = Not repo.ReadOnly
            Box.Text = CaptionText()
        End Sub
        Protected Overridable Function CaptionText() As String
            Return Properties.Caption
        End Function
        Protected Overrides Sub ValueToInner(v As Object)
            Box.Checked = Checked
        End Sub
        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            RaiseEvent CheckedChanged(Me, EventArgs.Empty)
        End Sub
        Public Overrides Property Text As String
            Get
                Return If(Inner Is Nothing, "", Properties.Caption)
            End Get
            Set(value As String)
                If Inner IsNot Nothing Then Properties.Caption = value
            End Set
        End Property
        Public Property Checked As Boolean
            Get
                Dim v = EditValue
                ' In this stub, Checked converts the value with CBool, treats any string as
                ' unchecked, and has no third, grayed state. DevExpress instead compares EditValue
                ' with Properties.ValueChecked, ValueUnchecked and ValueGrayed.
                Return v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso TypeOf v IsNot String AndAlso CBool(v)
            End Get
            Set(value As Boolean)
                EditValue = value
            End Set
        End Property
    End Class

    ''' On/off switch (a check box reading OnText/OffText); raises Toggled.
    Public Class ToggleSwitch
        Inherits CheckEdit
        Public Event Toggled As EventHandler
        Public Sub New()
            Me.New(New RepositoryItemToggleSwitch)
        End Sub
        Public Sub New(r As RepositoryItemToggleSwitch)
            MyBase.New(r)
        End Sub
        Public Shadows ReadOnly Property Properties As RepositoryItemToggleSwitch
            Get
                Return repo
            End Get
        End Property
        Protected Overrides Function CaptionText() As String
            Return If(IsOn, Properties.OnText, Properties.OffText)
        End Function
        Protected Overrides Sub OnEditValueChanged()
            Box.Text = CaptionText()
            MyBase.OnEditValueChanged()
            RaiseEvent Toggled(Me, EventArgs.Empty)
        End Sub
        <Bindable(True)>
        Public Property IsOn As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property
    End Class

    ''' Radio buttons for Properties.Items side by side; EditValue is the Value of the chosen item.
    Public Class RadioGroup
        Inherits BaseEdit
        Public Event SelectedIndexChanged As EventHandler
        Public Sub New()
            Me.New(New RepositoryItemRadioGroup)
        End Sub
        Public Sub New(r As RepositoryItemRadioGroup)
            MyBase.New(r)
        End Sub
        Public ReadOnly Property Properties As RepositoryItemRadioGroup
            Get
                Return repo
            End Get
        End Property
        Protected Overrides Function CreateInner() As Control
            Return New TableLayoutPanel With {.RowCount = 1}
        End Function
        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            Dim t = CType(Inner, TableLayoutPanel), items = Properties.Items
            t.Controls.Clear() : t.ColumnStyles.Clear()
            t.ColumnCount = Math.Max(1, items.Count)
            For i = 0 To items.Count - 1
                t.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0F / items.Count))
                Dim rb As New RadioButton With {.Text = items(i).Description, .Enabled = items(i).Enabled AndAlso Not repo.ReadOnly, .AutoSize = True, .Tag = items(i).Value}
                AddHandler rb.CheckedChanged, Sub(s, e)
                                                  If CType(s, RadioButton).Checked Then FromInner(CType(s, RadioButton).Tag)
                                              End Sub
                t.Controls.Add(rb, i, 0)
            Next
            Sync(Sub() ValueToInner(EditValue))
        End Sub
        Protected Overrides Sub ValueToInner(v As Object)
            Dim i = SelectedIndex
            For Each rb As RadioButton In Inner.Controls
                rb.Checked = Inner.Controls.IndexOf(rb) = i
            Next
        End Sub
        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
        End Sub
        Public Property SelectedIndex As Integer
            Get
                Dim v = EditValue
                If v Is Nothing OrElse IsDBNull(v) Then Return -1
                For i = 0 To Properties.Items.Count - 1
                    Dim iv = Properties.Items(i).Value
                    If Object.Equals(iv, v) OrElse (iv IsNot Nothing AndAlso iv.ToString() = v.ToString()) Then Return i
                Next
                Return -1
            End Get
            Set(value As Integer)
                EditValue = If(value < 0, Nothing, Properties.Items(value).Value)
            End Set
        End Property
        Public Overrides Property Text As String
            Get
                Dim i = SelectedIndex
                Return If(i < 0, "", Properties.Items(i).Description)
            End Get
            Set(value As String)
            End Set
        End Property
    End Class

    ''' Picture box; EditValue is an Image or the image bytes.
    Public Class PictureEdit
        Inherits BaseEdit
        Public Sub New()
            Me.New(New RepositoryItemPictureEdit)
        End Sub
        Public Sub New(r As RepositoryItemPictureEdit)
            MyBase.New(r)
        End Sub
        Public ReadOnly Property Properties As RepositoryItemPictureEdit
            Get
                Return repo
            End Get
        End Property
        Protected Overrides Function CreateInner() As Control
            Return New PictureBox With {.SizeMode = PictureBoxSizeMode.Zoom}
        End Function
        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            Dim modes = {PictureBoxSizeMode.Normal, PictureBoxSizeMode.StretchImage, PictureBoxSizeMode.Zoom, PictureBoxSizeMode.StretchImage, PictureBoxSizeMode.StretchImage, PictureBoxSizeMode.Zoom}
            CType(Inner, PictureBox).SizeMode = modes(Properties.SizeMode)
        End Sub
        Protected Overrides Sub ValueToInner(v As Object)
            CType(Inner, PictureBox).Image = Image
        End Sub
        <Bindable(True)>
        Public Property Image As Image
            Get
                Dim v = EditValue
                If TypeOf v Is Byte() AndAlso CType(v, Byte()).Length > 0 Then
                    Try
                        Return Image.FromStream(New IO.MemoryStream(CType(v, Byte())))
                    Catch ex As ArgumentException
                        Return Nothing
                    End Try
                End If
                Return TryCast(v, Image)
            End Get
            Set(value As Image)
                EditValue = value
            End Set
        End Property
    End Class
End Namespace
