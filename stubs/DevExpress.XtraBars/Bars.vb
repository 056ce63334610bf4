' Stand-in for DevExpress.XtraBars (bar items, links, popup menus, bar manager): items are shown as
' WinForms ToolStrip items and raise ItemClick.

Namespace DevExpress.XtraBars
    Public Enum BarItemVisibility
        Always
        Never
        OnlyInCustomizing
        OnlyInRuntime
    End Enum
    Public Enum BarItemPaintStyle
        Standard
        Caption
        CaptionInMenu
        CaptionGlyph
    End Enum
    <Flags> Public Enum BarLinkUserDefines
        None = 0
        Caption = 1
        Glyph = 2
        PaintStyle = 4
        Width = 8
        KeyTip = 16
    End Enum
    Public Enum BarButtonStyle
        [Default]
        Check
        DropDown
        CheckDropDown
    End Enum
    Public Enum BarItemLinkAlignment
        [Default]
        Left
        Right
    End Enum
    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
        Standalone
    End Enum

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public Sub New(item As BarItem, link As BarItemLink)
            Me.Item = item : Me.Link = link
        End Sub
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As BarItemLink
    End Class
    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    Public Class BarItemImageOptions
        Private ReadOnly owner As BarItem
        Private img, large As Image
        Friend Sub New(o As BarItem)
            owner = o
        End Sub
        Public Property Image As Image
            Get
                Return img
            End Get
            Set(v As Image)
                img = v : owner.Sync()
            End Set
        End Property
        Public Property LargeImage As Image
            Get
                Return large
            End Get
            Set(v As Image)
                large = v : owner.Sync()
            End Set
        End Property
        ''' <summary>
        ''' Stored only and never read here, whereas DevExpress tints the glyph with the skin's
        ''' colors when this is enabled.
        ''' </summary>
        Public Property AllowGlyphSkinning As DevExpress.Utils.DefaultBoolean
    End Class

    ''' Base of all bar items. Every ToolStripItem shown for one of its links is kept in Shown and
    ''' follows Caption, Enabled, Visibility and the image.
    Public Class BarItem
        Inherits Component
        Private _caption As String = ""
        Private _enabled As Boolean = True
        Private _vis As BarItemVisibility
        Friend ReadOnly Shown As New List(Of ToolStripItem)
        Public Sub New()
            ImageOptions = New BarItemImageOptions(Me)
        End Sub
        Public Event ItemClick As ItemClickEventHandler
        Public Property Id As Integer
        Public Property Name As String
        Public Property Tag As Object
        ''' <summary>
        ''' The hint is never shown in this stub, unlike DevExpress, which shows it as the item's
        ''' tooltip.
        ''' </summary>
        Public Property Hint As String
        ''' <summary>
        ''' SyncOne never reads PaintStyle here. It always shows the text, plus the image whenever
        ''' one is set, while DevExpress uses this setting to choose between caption, glyph or both.
        ''' </summary>
        Public Property PaintStyle As BarItemPaintStyle
        Public Property Alignment As BarItemLinkAlignment
        Public ReadOnly Property ImageOptions As BarItemImageOptions
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(v As String)
                _caption = v : Sync()
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(v As Boolean)
                _enabled = v : Sync()
            End Set
        End Property
        Public Property Visibility As BarItemVisibility
            Get
                Return _vis
            End Get
            Set(v As BarItemVisibility)
                _vis = v : Sync()
            End Set
        End Property
        Public Sub PerformClick()
            OnClick(Nothing)
        End Sub
        Protected Overridable Sub OnClick(link As BarItemLink)
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me, link))
        End Sub
        ''' Builds the ToolStripItem for one link: a button on a bar/ribbon, a menu item in a menu.
        Protected Overridable Function CreateToolStripItem(inMenu As Boolean) As ToolStripItem
            If inMenu Then Return New ToolStripMenuItem()
            Return New ToolStripButton()
        End Function
        Friend Function Show(link As BarItemLink, inMenu As Boolean, large As Boolean) As ToolStripItem
            Dim t = CreateToolStripItem(inMenu)
            t.Tag = link
            If large AndAlso Not inMenu Then t.TextImageRelation = TextImageRelation.ImageAboveText
            If Alignment = BarItemLinkAlignment.Right Then t.Alignment = ToolStripItemAlignment.Right
            AddHandler t.Click, Sub() If Not (TypeOf t Is ToolStripDropDownButton OrElse TypeOf t Is ToolStripSplitButton OrElse (TypeOf t Is ToolStripMenuItem AndAlso DirectCast(t, ToolStripMenuItem).HasDropDownItems)) Then OnClick(link)
            Shown.Add(t)
            SyncOne(t, large)
            Return t
        End Function
        Friend Sub Sync()
            For Each t In Shown
                SyncOne(t, t.TextImageRelation = TextImageRelation.ImageAboveText)
            Next
        End Sub
        Protected Overridable Sub SyncOne(t As ToolStripItem, large As Boolean)
            Dim link = TryCast(t.Tag, BarItemLink)
            t.Text = If(link IsNot Nothing AndAlso link.UserCaption IsNot Nothing, link.UserCaption, Caption)
            t.Enabled = Enabled
            ' Only Never hides an item here, so an OnlyInCustomizing item still shows at run time,
            ' unlike DevExpress, which shows such items only while the bars are being customized.
            t.Visible = Visibility <> BarItemVisibility.Never AndAlso (link Is Nothing OrElse link.Visible)
            t.Image = If(large AndAlso ImageOptions.LargeImage IsNot Nothing, ImageOptions.LargeImage, ImageOptions.Image)
            t.ImageScaling = If(t.Image Is ImageOptions.LargeImage, ToolStripItemImageScaling.SizeToFit, ToolStripItemImageScaling.None)
            t.DisplayStyle = If(t.Image Is Nothing, ToolStripItemDisplayStyle.Text, ToolStripItemDisplayStyle.ImageAndText)
        End Sub
        ''' Fills a ToolStrip item list with the links (separators for BeginGroup).
        Friend Shared Sub Fill(items As ToolStripItemCollection, links As BarItemLinkCollection, inMenu As Boolean, large As Boolean)
            Forget(items)
            items.Clear()
            For Each l In links
                If l.BeginGroup AndAlso items.Count > 0 Then items.Add(New ToolStripSeparator())
                items.Add(l.Item.Show(l, inMenu, large))
            Next
        End Sub
        Friend Shared Sub Forget(items As ToolStripItemCollection)
            For Each t As ToolStripItem In items
                Dim l = TryCast(t.Tag, BarItemLink)
                If l IsNot Nothing Then l.Item.Shown.Remove(t)
                If TypeOf t Is ToolStripDropDownItem Then Forget(DirectCast(t, ToolStripDropDownItem).DropDownItems)
            Next
        End Sub
    End Class

    Public Class BarItemLink
        Friend Sub New(item As BarItem, beginGroup As Boolean)
            Me.Item = item : Me.BeginGroup = beginGroup
        End Sub
        Public ReadOnly Property Item As BarItem
        Public Property BeginGroup As Boolean
        Public Property Visible As Boolean = True
        Public Property UserCaption As String
        Public Property UserPaintStyle As BarItemPaintStyle
        Public ReadOnly Property Caption As String
            Get
                Return If(UserCaption, Item.Caption)
            End Get
        End Property
    End Class

    ''' Links of a page group, status bar, sub item or popup menu; every change calls back the owner
    ''' so the shown ToolStrip items are rebuilt.
    Public Class BarItemLinkCollection
        Inherits Collection(Of BarItemLink)
        Private ReadOnly changed As Action
        Friend Sub New(onChanged As Action)
            changed = onChanged
        End Sub
        Public Overloads Function Add(item As BarItem) As BarItemLink
            Return Add(item, False)
        End Function
        Public Overloads Function Add(item As BarItem, beginGroup As Boolean) As BarItemLink
            Dim l As New BarItemLink(item, beginGroup)
            MyBase.Add(l)
            Return l
        End Function
        Protected Overrides Sub InsertItem(index As Integer, item As BarItemLink)
            MyBase.InsertItem(index, item) : changed()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index) : changed()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : changed()
        End Sub
    End Class

    ''' Designer form of a link: LinksPersistInfo.AddRange turns these into links.
    Public Class LinkPersistInfo
        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
        Public Sub New(item As BarItem, beginGroup As Boolean)
            Me.Item = item : Me.BeginGroup = beginGroup
        End Sub
        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, paintStyle As BarItemPaintStyle)
            Me.Item = item : Me.PaintStyle = paintStyle
        End Sub
        ''' <summary>
        ''' Width, keyTip and mostRecentlyUsed are dropped here, and userDefine only decides whether
        ''' the caption is kept, while DevExpress keeps those settings on the link.
        ''' </summary>
        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, caption As String, beginGroup As Boolean, Optional visible As Boolean = True, Optional mostRecentlyUsed As Boolean = True, Optional width As Integer = 0, Optional keyTip As String = Nothing, Optional paintStyle As BarItemPaintStyle = BarItemPaintStyle.Standard)
            Me.Item = item : Me.BeginGroup = beginGroup : Me.Visible = visible : Me.PaintStyle = paintStyle
            If (userDefine And BarLinkUserDefines.Caption) <> 0 Then Me.Caption = caption
        End Sub
        Public Property Item As BarItem
        Public Property BeginGroup As Boolean
        Public Property Visible As Boolean = True
        Public Property Caption As String
        Public Property PaintStyle As BarItemPaintStyle
    End Class

    Public Class LinksInfo
        Inherits List(Of LinkPersistInfo)
        Private ReadOnly links As BarItemLinkCollection
        Friend Sub New(l As BarItemLinkCollection)
            links = l
        End Sub
        Public Overloads Sub AddRange(infos As LinkPersistInfo())
            MyBase.AddRange(infos)
            For Each i In infos
                Dim l = links.Add(i.Item, i.BeginGroup)
                l.UserCaption = i.Caption : l.Visible = i.Visible : l.UserPaintStyle = i.PaintStyle
            Next
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
        ''' <summary>
        ''' ButtonStyle Check and Down are never acted on here, so clicking never toggles Down,
        ''' unlike DevExpress, where a Check-style button flips Down on each click.
        ''' </summary>
        Public Property ButtonStyle As BarButtonStyle
        Public Property ActAsDropDown As Boolean
        Public Property DropDownControl As Object
        Public Property Down As Boolean
        Protected Overrides Function CreateToolStripItem(inMenu As Boolean) As ToolStripItem
            If ButtonStyle <> BarButtonStyle.DropDown OrElse DropDownControl Is Nothing Then Return MyBase.CreateToolStripItem(inMenu)
            Dim t As ToolStripDropDownItem
            If inMenu Then
                t = New ToolStripMenuItem()
            ElseIf ActAsDropDown Then
                t = New ToolStripDropDownButton()
            Else
                t = New ToolStripSplitButton()
                AddHandler DirectCast(t, ToolStripSplitButton).ButtonClick, Sub() OnClick(TryCast(t.Tag, BarItemLink))
            End If
            t.DropDownItems.Add(New ToolStripMenuItem(""))
            AddHandler t.DropDownOpening, Sub()
                                              Dim p = TryCast(DropDownControl, PopupMenu)
                                              Dim g = TryCast(DropDownControl, Ribbon.GalleryDropDown)
                                              If p IsNot Nothing Then Fill(t.DropDownItems, p.ItemLinks, True, False)
                                              If g IsNot Nothing Then g.Gallery.Fill(t.DropDownItems)
                                          End Sub
            Return t
        End Function
    End Class

    Public Class BarCheckItem
        Inherits BarItem
        Private _checked As Boolean
        Public Event CheckedChanged As ItemClickEventHandler
        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(v As Boolean)
                If v = _checked Then Return
                _checked = v : Sync()
                RaiseEvent CheckedChanged(Me, New ItemClickEventArgs(Me, Nothing))
            End Set
        End Property
        Protected Overrides Sub OnClick(link As BarItemLink)
            Checked = Not Checked
            MyBase.OnClick(link)
        End Sub
        Protected Overrides Sub SyncOne(t As ToolStripItem, large As Boolean)
            MyBase.SyncOne(t, large)
            If TypeOf t Is ToolStripButton Then DirectCast(t, ToolStripButton).Checked = Checked
            If TypeOf t Is ToolStripMenuItem Then DirectCast(t, ToolStripMenuItem).Checked = Checked
        End Sub
    End Class

    Public Class BarStaticItem
        Inherits BarItem
        Protected Overrides Function CreateToolStripItem(inMenu As Boolean) As ToolStripItem
            Return New ToolStripLabel()
        End Function
    End Class

    ''' Shows its editor as a text box; EditValue follows what is typed.
    Public Class BarEditItem
        Inherits BarItem
        Private _value As Object
        Public Event EditValueChanged As EventHandler
        Public Property Edit As DevExpress.XtraEditors.Repository.RepositoryItem
        Public Property EditWidth As Integer = 100
        Public Property EditValue As Object
            Get
                Return _value
            End Get
            Set(v As Object)
                _value = v
                For Each t In Shown.OfType(Of ToolStripTextBox)
                    t.Text = If(v Is Nothing, "", v.ToString())
                Next
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property
        ''' <summary>
        ''' Whatever Edit holds, the editor is shown as a plain text box, and typing stores the text
        ''' as a String in EditValue. DevExpress instead shows the kind of editor the repository
        ''' item describes and keeps that editor's value type.
        ''' </summary>
        Protected Overrides Function CreateToolStripItem(inMenu As Boolean) As ToolStripItem
            Dim t As New ToolStripTextBox() With {.Width = EditWidth}
            AddHandler t.TextChanged, Sub() If Not Equals(t.Text, If(_value, "").ToString()) Then EditValue = t.Text
            Return t
        End Function
        Protected Overrides Sub SyncOne(t As ToolStripItem, large As Boolean)
            t.Enabled = Enabled : t.Visible = Visibility <> BarItemVisibility.Never
            t.ToolTipText = Caption
            If TypeOf t Is ToolStripTextBox Then t.Text = If(_value, "").ToString()
        End Sub
    End Class

    ''' Opens a menu of its links; links added at run time show the next time it is drawn.
    Public Class BarSubItem
        Inherits BarItem
        Public Sub New()
            ItemLinks = New BarItemLinkCollection(AddressOf Refill)
            LinksPersistInfo = New LinksInfo(ItemLinks)
        End Sub
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo
        Public Sub AddItem(item As BarItem)
            ItemLinks.Add(item)
        End Sub
        Public Sub AddItems(items As BarItem())
            For Each i In items
                ItemLinks.Add(i)
            Next
        End Sub
        Protected Overrides Function CreateToolStripItem(inMenu As Boolean) As ToolStripItem
            Dim t As ToolStripDropDownItem = If(inMenu, New ToolStripMenuItem(), New ToolStripDropDownButton())
            Fill(t.DropDownItems, ItemLinks, True, False)
            Return t
        End Function
        Private Sub Refill()
            For Each t In Shown.OfType(Of ToolStripDropDownItem).ToList()
                Fill(t.DropDownItems, ItemLinks, True, False)
            Next
        End Sub
    End Class

    Public Class BarLinkContainerItem
        Inherits BarSubItem
    End Class

    Public Class BarItems
        Inherits Collection(Of BarItem)
        Public Sub AddRange(items As BarItem())
            For Each i In items
                Add(i)
            Next
        End Sub
        Default Public Overloads ReadOnly Property Item(name As String) As BarItem
            Get
                Return Me.FirstOrDefault(Function(i) i.Name = name)
            End Get
        End Property
    End Class

    Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
            ItemLinks = New BarItemLinkCollection(Sub() Return)
            LinksPersistInfo = New LinksInfo(ItemLinks)
        End Sub
        Public Sub New(container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub
        Public Property Name As String
        Public Property Ribbon As Ribbon.RibbonControl
        Public Property Manager As BarManager
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo
        Public Sub AddItem(item As BarItem)
            ItemLinks.Add(item)
        End Sub
        ''' Shows the links as a context menu at the given screen point.
        Public Sub ShowPopup(p As Point)
            Dim m As New ContextMenuStrip()
            BarItem.Fill(m.Items, ItemLinks, True, False)
            AddHandler m.Closed, Sub() BarItem.Forget(m.Items)
            m.Show(p)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class BarAndDockingController
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public ReadOnly Property PropertiesBar As New BarProperties
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
    Public Class BarProperties
        Public Property AllowLinkLighting As Boolean
        Public Property DefaultGlyphSize As Size
        Public Property DefaultLargeGlyphSize As Size
    End Class

    ''' A tool bar; shown as a ToolStrip on the manager's form.
    Public Class Bar
        Inherits Component
        Friend Strip As ToolStrip
        Public Sub New()
            ItemLinks = New BarItemLinkCollection(Sub() If Strip IsNot Nothing Then BarItem.Fill(Strip.Items, ItemLinks, False, False))
            LinksPersistInfo = New LinksInfo(ItemLinks)
        End Sub
        Public Property BarName As String
        Public Property Text As String
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle
        Public Property Control As Control
        Public Property Manager As BarManager
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo
        Public Sub AddItem(item As BarItem)
            ItemLinks.Add(item)
        End Sub
    End Class

    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public Property Form As Control
        Public Property Controller As BarAndDockingController
        Public Property MaxItemId As Integer
        Public ReadOnly Property Items As New BarItems
        Public ReadOnly Property Bars As New List(Of Bar)
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If Form Is Nothing Then Return
            ' Bars docked None get no strip here, Standalone bars are docked at the top of the
            ' form, and DockRow/DockCol are never read. In DevExpress, a Standalone bar is placed
            ' in its own standalone dock control, and row and column order the docked bars.
            For Each b In Bars.Where(Function(x) x.Strip Is Nothing AndAlso x.DockStyle <> BarDockStyle.None)
                b.Manager = Me
                b.Strip = New ToolStrip() With {.Dock = CType([Enum].Parse(GetType(DockStyle), b.DockStyle.ToString().Replace("Standalone", "Top")), DockStyle)}
                BarItem.Fill(b.Strip.Items, b.ItemLinks, False, False)
                Form.Controls.Add(b.Strip)
            Next
        End Sub
    End Class
End Namespace
