' Stand-in for DevExpress.XtraLayout: the LayoutControl places the controls of its items by the
' designer's item rectangles. Each group is cut into rows or columns where no item crosses; space
' beyond the designed size goes to the parts that can grow (grids, lists, empty space), so every
' control stays visible when the form is resized. Captions, group frames and tab headers are drawn.

Namespace DevExpress.XtraLayout.Utils
    Public Structure Padding
        Public Sub New(all As Integer)
            Me.New(all, all, all, all)
        End Sub
        Public Sub New(left As Integer, right As Integer, top As Integer, bottom As Integer)
            Me.Left = left : Me.Right = right : Me.Top = top : Me.Bottom = bottom
        End Sub
        Public Property Left As Integer
        Public Property Right As Integer
        Public Property Top As Integer
        Public Property Bottom As Integer
        Friend Function Deflate(r As Rectangle) As Rectangle
            Return New Rectangle(r.X + Left, r.Y + Top, Math.Max(0, r.Width - Left - Right), Math.Max(0, r.Height - Top - Bottom))
        End Function
    End Structure
    Public Enum LayoutVisibility
        Always
        Never
        OnlyInCustomization
        OnlyInRuntime
    End Enum
    Public Enum InsertType
        Left
        Right
        Top
        Bottom
    End Enum
End Namespace

Namespace DevExpress.XtraLayout
    Public Enum TextAlignModeItem
        UseParentOptions
        AutoSize
        CustomSize
        UseParentOptions2
    End Enum
    Public Enum SizeConstraintsType
        [Default]
        SupportHorzAlignment
        Custom
    End Enum

    Public Class ItemImageOptions
        Public Property Image As Image
    End Class
    Public Class LayoutTabPageAppearance
        Public ReadOnly Property Header As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property HeaderActive As New DevExpress.Utils.AppearanceObject
    End Class

    Public MustInherit Class BaseLayoutItem
        Inherits Component
        Implements ISupportInitialize
        Private _loc As Point, _size As Size, _text As String, _textVisible As Boolean = True
        Private _vis As Utils.LayoutVisibility
        Friend Bounds As Rectangle
        Friend Shown As Boolean
        Public Property Parent As LayoutControlGroup
        Public Property Name As String
        Public Property CustomizationFormText As String
        ''' <summary>
        ''' AllowHotTrack is never read, so no item is highlighted under the mouse as it is in
        ''' DevExpress.
        ''' </summary>
        Public Property AllowHotTrack As Boolean
        Public Property ShowInCustomizationForm As Boolean = True
        Public Property Tag As Object
        Public Property Spacing As Utils.Padding
        Public Property Padding As Utils.Padding = New Utils.Padding(2)
        Public Property TextSize As Size
        Public Property TextLocation As DevExpress.Utils.Locations
        Public Property TextAlignMode As TextAlignModeItem
        Public Property TextToControlDistance As Integer = 5
        Public Property MinSize As Size
        Public Property MaxSize As Size
        Public Property SizeConstraintsType As SizeConstraintsType
        ''' <summary>
        ''' Neither Image nor ImageOptions.Image is ever drawn in this stub, whereas DevExpress
        ''' shows an item's image beside its caption.
        ''' </summary>
        Public Property Image As Image
        Public ReadOnly Property ImageOptions As New ItemImageOptions
        Public ReadOnly Property AppearanceItemCaption As New DevExpress.Utils.AppearanceObject
        Public Property Location As Point
            Get
                Return _loc
            End Get
            Set(v As Point)
                _loc = v : Changed()
            End Set
        End Property
        Public Property Size As Size
            Get
                Return _size
            End Get
            Set(v As Size)
                _size = v : Changed()
            End Set
        End Property
        Public Property Width As Integer
            Get
                Return _size.Width
            End Get
            Set(v As Integer)
                Size = New Size(v, _size.Height)
            End Set
        End Property
        Public Property Height As Integer
            Get
                Return _size.Height
            End Get
            Set(v As Integer)
                Size = New Size(_size.Width, v)
            End Set
        End Property
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(v As String)
                _text = v : Changed()
            End Set
        End Property
        Public Property TextVisible As Boolean
            Get
                Return _textVisible
            End Get
            Set(v As Boolean)
                _textVisible = v : Changed()
            End Set
        End Property
        Public Property Visibility As Utils.LayoutVisibility
            Get
                Return _vis
            End Get
            Set(v As Utils.LayoutVisibility)
                _vis = v : Changed()
            End Set
        End Property
        Public Overridable ReadOnly Property Owner As LayoutControl
            Get
                Return If(Parent Is Nothing, Nothing, Parent.Owner)
            End Get
        End Property
        Friend ReadOnly Property DesignRect As Rectangle
            Get
                Return New Rectangle(_loc, _size)
            End Get
        End Property
        Protected Sub Changed()
            Dim o = Owner
            If o IsNot Nothing Then o.Relayout()
        End Sub
        ''' Puts this item beside the target item (into the target's group), splitting its space.
        Public Sub Move(target As BaseLayoutItem, type As Utils.InsertType)
            If Parent IsNot Nothing Then Parent.Items.Remove(Me)
            Dim r = target.DesignRect
            Select Case type
                Case Utils.InsertType.Left, Utils.InsertType.Right
                    Dim w = r.Width \ 2
                    target._size.Width = r.Width - w
                    _size = New Size(w, r.Height)
                    If type = Utils.InsertType.Left Then target._loc.X += w : _loc = r.Location Else _loc = New Point(r.X + r.Width - w, r.Y)
                Case Else
                    Dim h = r.Height \ 2
                    target._size.Height = r.Height - h
                    _size = New Size(r.Width, h)
                    If type = Utils.InsertType.Top Then target._loc.Y += h : _loc = r.Location Else _loc = New Point(r.X, r.Y + r.Height - h)
            End Select
            target.Parent.Items.Add(Me)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Friend Overridable Function CanGrow(vert As Boolean) As Boolean
            If SizeConstraintsType = SizeConstraintsType.Custom Then Return If(vert, MaxSize.Height, MaxSize.Width) = 0
            Return True
        End Function
        Friend Overridable Function MinLen(vert As Boolean) As Integer
            Dim d = If(vert, _size.Height, _size.Width)
            If SizeConstraintsType = SizeConstraintsType.Custom AndAlso If(vert, MinSize.Height, MinSize.Width) > 0 Then Return If(vert, MinSize.Height, MinSize.Width)
            Return If(CanGrow(vert), Math.Min(d, 20), d)
        End Function
        Friend Overridable Sub Arrange(r As Rectangle)
            Bounds = r : Shown = True
        End Sub
        Friend Overridable Sub Hide()
            Bounds = Rectangle.Empty : Shown = False
        End Sub
        Friend Overridable Sub Paint(g As Graphics, lc As LayoutControl)
        End Sub
    End Class

    Public Class LayoutControlItem
        Inherits BaseLayoutItem
        Private _control As Control
        Private visibleState As Integer = -1
        Private ctlHeight As Integer = -1
        Friend LabelRect As Rectangle
        Public Sub New()
        End Sub
        Public Sub New(lc As LayoutControl, control As Control)
            Size = New Size(Math.Max(control.Width, 50) + 4, control.Height + 4)
            lc.Root.AddItem(Me)
            Me.Control = control
        End Sub
        Public Property Control As Control
            Get
                Return _control
            End Get
            Set(v As Control)
                _control = v : visibleState = -1 : ctlHeight = -1 : Changed()
            End Set
        End Property
        Private Function LabelWidth(lc As LayoutControl) As Integer
            Return TextRenderer.MeasureText(Text, If(AppearanceItemCaption.Font, lc.Font)).Width
        End Function
        Private ReadOnly Property IsLeft As Boolean
            Get
                Return TextLocation = DevExpress.Utils.Locations.Default OrElse TextLocation = DevExpress.Utils.Locations.Left
            End Get
        End Property
        Private ReadOnly Property HasLabel As Boolean
            Get
                Return TextVisible AndAlso Not String.IsNullOrEmpty(Text)
            End Get
        End Property
        Friend Overrides Function CanGrow(vert As Boolean) As Boolean
            If SizeConstraintsType = SizeConstraintsType.Custom OrElse Not vert OrElse _control Is Nothing Then Return MyBase.CanGrow(vert)
            Return If(ctlHeight < 0, _control.Height, ctlHeight) > 30
        End Function
        Friend Overrides Sub Arrange(r As Rectangle)
            MyBase.Arrange(r)
            If _control Is Nothing Then Return
            Dim lc = Owner
            If _control.Parent IsNot lc Then lc.Controls.Add(_control)
            If ctlHeight < 0 Then ctlHeight = _control.Height
            Dim c = Padding.Deflate(Spacing.Deflate(r))
            LabelRect = Rectangle.Empty
            If HasLabel Then
                Dim ts = TextSize
                If ts.Width <= 0 OrElse ts.Height <= 0 Then ts = New Size(LabelWidth(lc), TextRenderer.MeasureText(Text, lc.Font).Height)
                If TextAlignMode = TextAlignModeItem.AutoSize Then ts.Width = LabelWidth(lc)
                ' Labels on the left of one group share the width of the widest caption.
                If TextAlignMode = TextAlignModeItem.UseParentOptions AndAlso IsLeft Then ts.Width = Parent.Items.OfType(Of LayoutControlItem).Where(Function(i) i.HasLabel AndAlso i.IsLeft AndAlso i.TextAlignMode = TextAlignModeItem.UseParentOptions).Max(Function(i) i.LabelWidth(lc))
                Dim d = TextToControlDistance
                ' A label above or below its control is one line high; the designer's TextSize of a form laid out at a
                ' larger font (AutoScaleMode.Font scales the items, not TextSize) would cover the control.
                If Not IsLeft AndAlso TextLocation <> DevExpress.Utils.Locations.Right Then ts.Height = Math.Min(ts.Height, TextRenderer.MeasureText(Text, lc.Font).Height)
                Select Case TextLocation
                    Case DevExpress.Utils.Locations.Top
                        LabelRect = New Rectangle(c.X, c.Y, c.Width, ts.Height) : c = New Rectangle(c.X, c.Y + ts.Height + d, c.Width, Math.Max(0, c.Height - ts.Height - d))
                    Case DevExpress.Utils.Locations.Right
                        LabelRect = New Rectangle(c.Right - ts.Width, c.Y, ts.Width, c.Height) : c.Width = Math.Max(0, c.Width - ts.Width - d)
                    Case DevExpress.Utils.Locations.Bottom
                        LabelRect = New Rectangle(c.X, c.Bottom - ts.Height, c.Width, ts.Height) : c.Height = Math.Max(0, c.Height - ts.Height - d)
                    Case Else
                        LabelRect = New Rectangle(c.X, c.Y, ts.Width, c.Height) : c = New Rectangle(c.X + ts.Width + d, c.Y, Math.Max(0, c.Width - ts.Width - d), c.Height)
                End Select
                If TextLocation <> DevExpress.Utils.Locations.Top AndAlso TextLocation <> DevExpress.Utils.Locations.Bottom AndAlso Not CanGrow(True) Then LabelRect.Height = Math.Min(LabelRect.Height, ctlHeight)
            End If
            If Not CanGrow(True) Then c.Height = Math.Min(c.Height, ctlHeight)
            _control.Bounds = c
            SetVisible(True)
        End Sub
        Friend Overrides Sub Hide()
            MyBase.Hide()
            If _control IsNot Nothing Then SetVisible(False)
        End Sub
        Private Sub SetVisible(v As Boolean)
            If visibleState = If(v, 1, 0) Then Return
            visibleState = If(v, 1, 0)
            _control.Visible = v
        End Sub
        Friend Overrides Sub Paint(g As Graphics, lc As LayoutControl)
            If HasLabel AndAlso Not LabelRect.IsEmpty Then
                Dim vc = If(TextLocation = DevExpress.Utils.Locations.Top OrElse TextLocation = DevExpress.Utils.Locations.Bottom, TextFormatFlags.Top, TextFormatFlags.VerticalCenter)
                TextRenderer.DrawText(g, Text, If(AppearanceItemCaption.Font, lc.Font), LabelRect, lc.ForeColor, vc Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
            End If
        End Sub
    End Class

    Public Class EmptySpaceItem
        Inherits BaseLayoutItem
    End Class

    ''' Splitter and separator keep their thin side; the splitter is drawn as a gap, the separator as a line.
    Public Class SplitterItem
        Inherits BaseLayoutItem
        ''' <summary>
        ''' The splitter here is only a gap that keeps its thin side; it cannot be dragged, unlike
        ''' DevExpress, where dragging a SplitterItem resizes the items beside it.
        ''' </summary>
        Friend Overrides Function CanGrow(vert As Boolean) As Boolean
            Return If(vert, Size.Height > Size.Width, Size.Width > Size.Height)
        End Function
    End Class

    Public Class SimpleSeparator
        Inherits SplitterItem
        Friend Overrides Sub Paint(g As Graphics, lc As LayoutControl)
            g.FillRectangle(SystemBrushes.ControlDark, If(Bounds.Width > Bounds.Height, New Rectangle(Bounds.X, Bounds.Y + Bounds.Height \ 2, Bounds.Width, 1), New Rectangle(Bounds.X + Bounds.Width \ 2, Bounds.Y, 1, Bounds.Height)))
        End Sub
    End Class

    Public Class SimpleLabelItem
        Inherits BaseLayoutItem
        Friend Overrides Function CanGrow(vert As Boolean) As Boolean
            Return Not vert
        End Function
        Friend Overrides Sub Paint(g As Graphics, lc As LayoutControl)
            Dim fl = TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak
            If AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center Then fl = fl Or TextFormatFlags.HorizontalCenter
            If AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far Then fl = fl Or TextFormatFlags.Right
            TextRenderer.DrawText(g, Text, If(AppearanceItemCaption.Font, lc.Font), Padding.Deflate(Bounds), lc.ForeColor, fl)
        End Sub
    End Class

    Public Class LayoutGroupItemCollection
        Inherits Collection(Of BaseLayoutItem)
        Private ReadOnly owner As LayoutControlGroup
        Friend Sub New(o As LayoutControlGroup)
            owner = o
        End Sub
        Public Sub AddRange(items As BaseLayoutItem())
            For Each i In items
                Add(i)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As BaseLayoutItem)
            MyBase.InsertItem(index, item)
            item.Parent = owner
            owner.ChildChanged()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Hide()
            MyBase.RemoveItem(index)
            owner.ChildChanged()
        End Sub
        Protected Overrides Sub ClearItems()
            For Each i In Me
                i.Hide()
            Next
            MyBase.ClearItems()
            owner.ChildChanged()
        End Sub
    End Class

    Public Class LayoutControlGroup
        Inherits BaseLayoutItem
        Friend RootOf As LayoutControl
        Private padCache As Utils.Padding?
        Private _expanded As Boolean = True
        Private _enabled As Boolean = True
        Public Sub New()
            Items = New LayoutGroupItemCollection(Me)
            Padding = New Utils.Padding(0)
        End Sub
        Public ReadOnly Property Items As LayoutGroupItemCollection
        Public Property GroupBordersVisible As Boolean = True
        Public Property ExpandButtonVisible As Boolean
        Public Property EnableIndentsWithoutBorders As DevExpress.Utils.DefaultBoolean
        ''' <summary>
        ''' CaptionImage and CaptionImageOptions are never drawn here, while DevExpress shows the
        ''' image in the group's caption.
        ''' </summary>
        Public Property CaptionImage As Image
        Public ReadOnly Property CaptionImageOptions As New ItemImageOptions
        Public ReadOnly Property AppearanceGroup As New DevExpress.Utils.AppearanceObject
        ''' <summary>
        ''' AppearanceTabPage is never read: headers use the control's font, bold for the selected
        ''' page, instead of the Header and HeaderActive appearances that DevExpress applies.
        ''' </summary>
        Public ReadOnly Property AppearanceTabPage As New LayoutTabPageAppearance
        Public Overrides ReadOnly Property Owner As LayoutControl
            Get
                Return If(RootOf, MyBase.Owner)
            End Get
        End Property
        Public Property Expanded As Boolean
            Get
                Return _expanded
            End Get
            Set(v As Boolean)
                _expanded = v : Changed()
            End Set
        End Property
        ''' Enables or disables the controls of all items in the group.
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(v As Boolean)
                _enabled = v
                For Each i In AllItems().OfType(Of LayoutControlItem)()
                    If i.Control IsNot Nothing Then i.Control.Enabled = v
                Next
            End Set
        End Property
        Friend Function AllItems() As IEnumerable(Of BaseLayoutItem)
            Return Items.SelectMany(Function(i) If(TypeOf i Is LayoutControlGroup, DirectCast(i, LayoutControlGroup).AllItems().Concat({i}), {i}))
        End Function
        ''' Adds a new item below the present ones.
        Public Function AddItem() As LayoutControlItem
            Dim i As New LayoutControlItem()
            AddItem(i)
            Return i
        End Function
        Public Function AddItem(item As BaseLayoutItem) As BaseLayoutItem
            Dim b = Bottom()
            Dim w = If(Items.Count = 0, Math.Max(100, Size.Width - 24), Items.Max(Function(x) x.DesignRect.Right))
            If item.Width = 0 OrElse item.Height = 0 Then item.Size = New Size(w, 24)
            item.Location = New Point(0, b)
            item.Size = New Size(w, item.Height)
            Items.Add(item)
            Return item
        End Function
        Public Function Add(item As BaseLayoutItem) As BaseLayoutItem
            If item.Parent Is Me Then Return item
            If item.Parent IsNot Nothing Then item.Parent.Items.Remove(item)
            Return AddItem(item)
        End Function
        Public Function AddGroup() As LayoutControlGroup
            Return DirectCast(AddItem(New LayoutControlGroup()), LayoutControlGroup)
        End Function
        ''' Removes all items; their controls leave the layout control.
        Public Sub Clear()
            For Each i In AllItems().OfType(Of LayoutControlItem)().ToList()
                If i.Control IsNot Nothing AndAlso i.Control.Parent IsNot Nothing Then i.Control.Parent.Controls.Remove(i.Control)
            Next
            Items.Clear()
        End Sub
        Private Function Bottom() As Integer
            Return If(Items.Count = 0, 0, Items.Max(Function(x) x.DesignRect.Bottom))
        End Function
        Friend Sub ChildChanged()
            Changed()
        End Sub
        Friend Function Kids() As List(Of BaseLayoutItem)
            Return Items.Where(Function(i) i.Visibility <> Utils.LayoutVisibility.Never AndAlso i.Visibility <> Utils.LayoutVisibility.OnlyInCustomization).ToList()
        End Function
        Friend ReadOnly Property ShowsCaption As Boolean
            Get
                Return GroupBordersVisible AndAlso TextVisible AndAlso Not IsTabPage
            End Get
        End Property
        Friend ReadOnly Property IsTabPage As Boolean
            Get
                Return TypeOf Parent Is TabbedControlGroup
            End Get
        End Property
        ''' Room between the group's edge and its items: taken from the designer's sizes where they
        ''' tell it, else the usual frame (10 for the root, 12 around framed groups, 31 above a caption).
        Friend Overridable Function Pads() As Utils.Padding
            If padCache.HasValue Then Return padCache.Value
            Dim p As Utils.Padding
            If RootOf IsNot Nothing Then
                p = New Utils.Padding(10)
            ElseIf IsTabPage OrElse Not GroupBordersVisible Then
                p = New Utils.Padding(0)
            Else
                p = New Utils.Padding(12, 12, If(ShowsCaption OrElse TypeOf Me Is TabbedControlGroup, 31, 12), 12)
            End If
            Dim k = DesignKids()
            If k.Count > 0 AndAlso Expanded Then
                Dim dw = Size.Width - k.Max(Function(i) i.DesignRect.Right), dh = Size.Height - k.Max(Function(i) i.DesignRect.Bottom)
                If dw >= 0 AndAlso dw <= 40 AndAlso dh - dw \ 2 >= 0 AndAlso dh - dw \ 2 <= 80 Then p = New Utils.Padding(dw \ 2, dw - dw \ 2, dh - dw \ 2, dw \ 2)
                padCache = p
            End If
            Return p
        End Function
        Friend Overridable Function DesignKids() As List(Of BaseLayoutItem)
            Return Items.ToList()
        End Function
        Friend Overrides Function CanGrow(vert As Boolean) As Boolean
            If vert AndAlso Not Expanded Then Return False
            Dim k = Kids()
            Return k.Count = 0 OrElse k.Any(Function(i) i.CanGrow(vert))
        End Function
        Friend Overrides Function MinLen(vert As Boolean) As Integer
            Dim p = Pads()
            If vert AndAlso Not Expanded Then Return Math.Min(Height, p.Top)
            Return If(vert, p.Top + p.Bottom, p.Left + p.Right) + Measure(Kids(), vert) + If(vert, Spacing.Top + Spacing.Bottom, Spacing.Left + Spacing.Right)
        End Function
        Friend Overrides Sub Arrange(r As Rectangle)
            MyBase.Arrange(r)
            If Not Expanded Then
                Hide() : Bounds = r : Shown = True
                Return
            End If
            For Each i In Items.Except(Kids())
                i.Hide()
            Next
            Place(Kids(), Pads().Deflate(Spacing.Deflate(r)))
        End Sub
        Friend Overrides Sub Hide()
            MyBase.Hide()
            For Each i In Items
                i.Hide()
            Next
        End Sub
        Friend Overrides Sub Paint(g As Graphics, lc As LayoutControl)
            Dim r = Spacing.Deflate(Bounds)
            If GroupBordersVisible AndAlso RootOf Is Nothing AndAlso Not IsTabPage Then
                Using pen As New Pen(SystemColors.ControlDark)
                    g.DrawRectangle(pen, r.X + 1, r.Y + 1, r.Width - 3, r.Height - 3)
                End Using
                If ShowsCaption Then
                    Dim cap = New Rectangle(r.X + 2, r.Y + 2, r.Width - 4, Math.Min(Pads().Top - 8, r.Height - 4))
                    g.FillRectangle(SystemBrushes.ControlLight, cap)
                    TextRenderer.DrawText(g, If(ExpandButtonVisible, If(Expanded, "▾ ", "▸ "), "") & Text, If(AppearanceGroup.Font, New Font(lc.Font, FontStyle.Bold)), New Rectangle(cap.X + 6, cap.Y, cap.Width - 8, cap.Height), lc.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
                End If
            End If
            For Each i In Items.Where(Function(x) x.Shown)
                i.Paint(g, lc)
            Next
        End Sub
        Friend Overridable Function Click(p As Point) As Boolean
            If ExpandButtonVisible AndAlso ShowsCaption AndAlso Bounds.Contains(p) AndAlso p.Y < Bounds.Y + Math.Min(Pads().Top, 28) Then
                Expanded = Not Expanded : Return True
            End If
            Return Items.OfType(Of LayoutControlGroup)().Where(Function(x) x.Shown).Any(Function(x) x.Click(p))
        End Function

        ''' Lays items out in r: cuts them into rows (or columns) that no item crosses and shares the
        ''' length; items that cannot be cut are scaled from their designed rectangles.
        Friend Shared Sub Place(items As List(Of BaseLayoutItem), r As Rectangle)
            If items.Count = 0 Then Return
            If items.Count = 1 Then items(0).Arrange(r) : Return
            For Each vert In {True, False}
                Dim bands = Cut(items, vert)
                If bands.Count < 2 Then Continue For
                Dim lens = Share(bands, vert, If(vert, r.Height, r.Width))
                Dim pos = If(vert, r.Y, r.X)
                For b = 0 To bands.Count - 1
                    Place(bands(b), If(vert, New Rectangle(r.X, pos, r.Width, lens(b)), New Rectangle(pos, r.Y, lens(b), r.Height)))
                    pos += lens(b)
                Next
                Return
            Next
            Dim box = items.Select(Function(i) i.DesignRect).Aggregate(AddressOf Rectangle.Union)
            Dim sx = r.Width / Math.Max(1, box.Width), sy = r.Height / Math.Max(1, box.Height)
            For Each i In items
                Dim d = i.DesignRect
                i.Arrange(New Rectangle(r.X + CInt((d.X - box.X) * sx), r.Y + CInt((d.Y - box.Y) * sy), CInt(d.Width * sx), CInt(d.Height * sy)))
            Next
        End Sub
        Private Shared Function Cut(items As List(Of BaseLayoutItem), vert As Boolean) As List(Of List(Of BaseLayoutItem))
            Dim res As New List(Of List(Of BaseLayoutItem))
            Dim endPos = Integer.MinValue
            For Each i In items.OrderBy(Function(x) If(vert, x.Location.Y, x.Location.X))
                Dim s = If(vert, i.Location.Y, i.Location.X), e = s + If(vert, i.Height, i.Width)
                If res.Count = 0 OrElse s >= endPos Then res.Add(New List(Of BaseLayoutItem))
                res(res.Count - 1).Add(i)
                endPos = Math.Max(endPos, e)
            Next
            Return res
        End Function
        Private Shared Function DesignLen(band As List(Of BaseLayoutItem), vert As Boolean) As Integer
            Return If(vert, band.Max(Function(i) i.DesignRect.Bottom) - band.Min(Function(i) i.Location.Y), band.Max(Function(i) i.DesignRect.Right) - band.Min(Function(i) i.Location.X))
        End Function
        Friend Shared Function Measure(items As List(Of BaseLayoutItem), vert As Boolean) As Integer
            If items.Count = 0 Then Return 0
            If items.Count = 1 Then Return items(0).MinLen(vert)
            For Each cutVert In {True, False}
                Dim bands = Cut(items, cutVert)
                If bands.Count < 2 Then Continue For
                Dim m = bands.Select(Function(b) Measure(b, vert))
                Return If(cutVert = vert, m.Sum(), m.Max())
            Next
            Return DesignLen(items, vert)
        End Function
        Private Shared Function Share(bands As List(Of List(Of BaseLayoutItem)), vert As Boolean, total As Integer) As Integer()
            Dim n = bands.Count
            Dim mins = bands.Select(Function(b) Measure(b, vert)).ToArray()
            Dim s = bands.Select(Function(b, k) CDbl(Math.Max(DesignLen(b, vert), mins(k)))).ToArray()
            Dim extra = total - s.Sum()
            If extra > 0 Then
                Dim grow = Enumerable.Range(0, n).Where(Function(k) bands(k).Any(Function(i) i.CanGrow(vert))).ToList()
                Dim gs = grow.Sum(Function(k) s(k))
                For Each k In grow
                    s(k) += If(gs > 0, extra * s(k) / gs, extra / grow.Count)
                Next
            ElseIf extra < 0 Then
                Dim cap = s.Select(Function(v, k) v - mins(k)).ToArray(), cs = cap.Sum()
                If cs > 0 Then
                    Dim cut = Math.Min(-extra, cs)
                    For k = 0 To n - 1
                        s(k) -= cut * cap(k) / cs
                    Next
                End If
            End If
            Dim res(n - 1) As Integer, acc = 0.0, prev = 0
            For k = 0 To n - 1
                acc += s(k)
                res(k) = CInt(Math.Round(acc)) - prev : prev += res(k)
            Next
            Return res
        End Function
    End Class

    ''' Tab pages (groups); only the selected page is laid out, the headers are drawn above it.
    Public Class TabbedControlGroup
        Inherits LayoutControlGroup
        Private _sel As LayoutControlGroup, _idx As Integer
        Friend Headers As New List(Of KeyValuePair(Of Rectangle, LayoutControlGroup))
        Public Event SelectedPageChanged As EventHandler
        Public ReadOnly Property TabPages As LayoutGroupItemCollection
            Get
                Return Items
            End Get
        End Property
        Public Property SelectedTabPage As LayoutControlGroup
            Get
                Dim vis = Kids()
                If _sel IsNot Nothing AndAlso vis.Contains(_sel) Then Return _sel
                If _idx >= 0 AndAlso _idx < Items.Count AndAlso vis.Contains(Items(_idx)) Then Return DirectCast(Items(_idx), LayoutControlGroup)
                Return vis.OfType(Of LayoutControlGroup).FirstOrDefault()
            End Get
            Set(v As LayoutControlGroup)
                _sel = v : _idx = Items.IndexOf(v)
                PageChanged()
            End Set
        End Property
        Public Property SelectedTabPageIndex As Integer
            Get
                Return Items.IndexOf(SelectedTabPage)
            End Get
            Set(v As Integer)
                _idx = v : _sel = Nothing
                PageChanged()
            End Set
        End Property
        Private Sub PageChanged()
            Changed()
            RaiseEvent SelectedPageChanged(Me, EventArgs.Empty)
        End Sub
        Friend Overrides Function DesignKids() As List(Of BaseLayoutItem)
            Return Items.Take(1).ToList()
        End Function
        Friend Overrides Function CanGrow(vert As Boolean) As Boolean
            Return SelectedTabPage Is Nothing OrElse SelectedTabPage.CanGrow(vert)
        End Function
        Friend Overrides Function MinLen(vert As Boolean) As Integer
            Dim p = Pads()
            Return If(vert, p.Top + p.Bottom, p.Left + p.Right) + If(SelectedTabPage Is Nothing, 0, SelectedTabPage.MinLen(vert))
        End Function
        Friend Overrides Sub Arrange(r As Rectangle)
            Bounds = r : Shown = True
            Dim sel = SelectedTabPage
            For Each i In Items.Where(Function(x) x IsNot sel)
                i.Hide()
            Next
            Dim inner = Pads().Deflate(Spacing.Deflate(r))
            If sel IsNot Nothing Then sel.Arrange(inner)
            Headers.Clear()
            Dim hx = inner.X, f = If(Owner Is Nothing, SystemFonts.DefaultFont, Owner.Font)
            For Each pg In Kids().OfType(Of LayoutControlGroup)()
                Dim w = TextRenderer.MeasureText(If(pg.Text, ""), f).Width + 16
                Headers.Add(New KeyValuePair(Of Rectangle, LayoutControlGroup)(New Rectangle(hx, inner.Y - 26, w, 24), pg))
                hx += w + 2
            Next
        End Sub
        Friend Overrides Sub Paint(g As Graphics, lc As LayoutControl)
            Dim sel = SelectedTabPage
            Using pen As New Pen(SystemColors.ControlDark)
                If sel IsNot Nothing Then g.DrawRectangle(pen, Rectangle.Inflate(sel.Bounds, 2, 2))
                For Each h In Headers
                    g.FillRectangle(If(h.Value Is sel, SystemBrushes.Window, SystemBrushes.ControlLight), h.Key)
                    g.DrawRectangle(pen, h.Key)
                    TextRenderer.DrawText(g, h.Value.Text, If(h.Value Is sel, New Font(lc.Font, FontStyle.Bold), lc.Font), h.Key, lc.ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                Next
            End Using
            If sel IsNot Nothing Then sel.Paint(g, lc)
        End Sub
        Friend Overrides Function Click(p As Point) As Boolean
            For Each h In Headers
                If h.Key.Contains(p) Then SelectedTabPage = h.Value : Return True
            Next
            Return MyBase.Click(p)
        End Function
    End Class

    Public Class OptionsView
        Public Property UseDefaultDragAndDropRendering As Boolean = True
    End Class
    Public Class OptionsCustomizationForm
        Public Property DesignTimeCustomizationFormPositionAndSize As Rectangle
    End Class

    Public Class LayoutControl
        Inherits Panel
        Implements ISupportInitialize
        Private _root As LayoutControlGroup
        Private updating As Integer
        Public Sub New()
            DoubleBuffered = True
            AutoScroll = True
            Root = New LayoutControlGroup() With {.Name = "Root", .GroupBordersVisible = False, .TextVisible = False}
        End Sub
        Public ReadOnly Property OptionsView As New OptionsView
        Public ReadOnly Property OptionsCustomizationForm As New OptionsCustomizationForm
        ''' <summary>
        ''' LookAndFeel is never read here; frames, captions and headers are drawn with system
        ''' colors rather than a DevExpress skin.
        ''' </summary>
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel()
        Public Property Root As LayoutControlGroup
            Get
                Return _root
            End Get
            Set(v As LayoutControlGroup)
                If _root IsNot Nothing Then _root.RootOf = Nothing
                _root = v : v.RootOf = Me : Relayout()
            End Set
        End Property
        Public Sub BeginUpdate()
            updating += 1
        End Sub
        Public Sub EndUpdate()
            updating = Math.Max(0, updating - 1) : Relayout()
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            BeginUpdate()
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            EndUpdate()
        End Sub
        Friend Sub Relayout()
            If updating = 0 AndAlso IsHandleCreated Then PerformLayout()
            Invalidate()
        End Sub
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            PerformLayout()
        End Sub
        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If updating > 0 OrElse _root Is Nothing Then Return
            updating += 1
            Try
                Dim m = New Size(_root.MinLen(False), _root.MinLen(True))
                AutoScrollMinSize = If(m.Width > ClientSize.Width OrElse m.Height > ClientSize.Height, m, Size.Empty)
                Dim cs = ClientSize
                _root.Arrange(New Rectangle(AutoScrollPosition, New Size(Math.Max(cs.Width, m.Width), Math.Max(cs.Height, m.Height))))
            Finally
                updating -= 1
            End Try
            Invalidate()
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _root IsNot Nothing AndAlso _root.Shown Then _root.Paint(e.Graphics, Me)
        End Sub
        Protected Overrides Sub OnScroll(se As ScrollEventArgs)
            MyBase.OnScroll(se)
            PerformLayout()
        End Sub
        ''' <summary>
        ''' A mouse click here only toggles a group's expand button or selects a tab. There is no
        ''' run-time customization menu, drag and drop or customization form as in DevExpress, so
        ''' CustomizationFormText, ShowInCustomizationForm, OptionsView and OptionsCustomizationForm
        ''' have no effect.
        ''' </summary>
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If _root IsNot Nothing Then _root.Click(e.Location)
        End Sub
    End Class
End Namespace
