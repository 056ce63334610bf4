' Stand-in for DevExpress.XtraBars.Ribbon: the ribbon is a TabControl with one tab per visible
' page; each page shows its groups as ToolStrips with the group caption beneath.

Namespace DevExpress.XtraBars.Ribbon
    Public Enum RibbonControlStyle
        [Default]
        Office2007
        Office2010
        Office2013
        MacOffice
        Office2019
    End Enum

    Public Class RibbonForm
        Inherits DevExpress.XtraEditors.XtraForm
        Public Property Ribbon As RibbonControl
        Public Property StatusBar As RibbonStatusBar
    End Class

    Public Class RibbonQuickAccessToolbar
        Public Property ShowCustomizeItem As Boolean
    End Class

    Public Class RibbonControl
        Inherits TabControl
        Implements ISupportInitialize
        Public Sub New()
            Dock = DockStyle.Top
            Height = 118
            ExpandCollapseItem = New BarButtonItem() With {.Visibility = BarItemVisibility.Never}
            Pages = New RibbonCollection(Of RibbonPage)(Sub(p) p.Ribbon = Me, AddressOf ShowPages)
        End Sub
        Public ReadOnly Property Pages As RibbonCollection(Of RibbonPage)
        Public ReadOnly Property Items As New BarItems
        Public ReadOnly Property RepositoryItems As New List(Of DevExpress.XtraEditors.Repository.RepositoryItem)
        Public ReadOnly Property ExpandCollapseItem As BarButtonItem
        Public ReadOnly Property Toolbar As New RibbonQuickAccessToolbar
        Public Property Controller As BarAndDockingController
        Public Property StatusBar As RibbonStatusBar
        Public Property MaxItemId As Integer
        Public Property AutoHideEmptyItems As Boolean
        ''' <summary>
        ''' RibbonStyle, AutoHideEmptyItems and the Show options are only stored here; the tab strip
        ''' looks the same whatever they hold, while DevExpress changes the ribbon's look with them.
        ''' </summary>
        Public Property RibbonStyle As RibbonControlStyle
        Public Property ShowApplicationButton As DevExpress.Utils.DefaultBoolean
        Public Property ShowDisplayOptionsMenuButton As DevExpress.Utils.DefaultBoolean
        Public Property ShowExpandCollapseButton As DevExpress.Utils.DefaultBoolean
        Public Property ShowToolbarCustomizeItem As Boolean
        Public Property SelectedPage As RibbonPage
            Get
                Return If(SelectedTab Is Nothing, Nothing, Pages.FirstOrDefault(Function(p) p.Tab Is SelectedTab))
            End Get
            Set(v As RibbonPage)
                If v IsNot Nothing AndAlso TabPages.Contains(v.Tab) Then SelectedTab = v.Tab
            End Set
        End Property
        ''' Shows the visible pages as tabs in their order.
        Friend Sub ShowPages()
            Dim sel = SelectedTab
            SuspendLayout()
            TabPages.Clear()
            For Each p In Pages.Where(Function(x) x.Visible)
                TabPages.Add(p.Tab)
            Next
            If sel IsNot Nothing AndAlso TabPages.Contains(sel) Then SelectedTab = sel
            ResumeLayout()
        End Sub
        Protected Overrides Sub SetBoundsCore(x As Integer, y As Integer, width As Integer, height As Integer, specified As BoundsSpecified)
            ' Any height that is set is replaced by 118, so layout code can't make the ribbon
            ' taller or shorter; DevExpress also works out the ribbon's height itself, from its
            ' style and content.
            MyBase.SetBoundsCore(x, y, width, 118, specified)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' Pages of a ribbon or groups of a page: a change shows them again.
    Public Class RibbonCollection(Of T)
        Inherits Collection(Of T)
        Private ReadOnly attach As Action(Of T), changed As Action
        Friend Sub New(onAttach As Action(Of T), onChanged As Action)
            attach = onAttach : changed = onChanged
        End Sub
        Public Sub AddRange(items As T())
            For Each i In items
                Add(i)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item) : attach(item) : changed()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index) : changed()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : changed()
        End Sub
    End Class

    Public Class RibbonPage
        Inherits Component
        Friend ReadOnly Tab As New TabPage()
        Private ReadOnly flow As New FlowLayoutPanel() With {.Dock = DockStyle.Fill, .WrapContents = False, .Padding = New Padding(0)}
        Private _visible As Boolean = True
        Public Sub New()
            Tab.Controls.Add(flow)
            Groups = New RibbonCollection(Of RibbonPageGroup)(Sub(g) g.Page = Me, AddressOf ShowGroups)
        End Sub
        Public Sub New(text As String)
            Me.New()
            Me.Text = text
        End Sub
        Public Property Ribbon As RibbonControl
        Public ReadOnly Property Groups As RibbonCollection(Of RibbonPageGroup)
        Public Property Name As String
        Public Property Image As Image
        Public Property Tag As Object
        Public Property Text As String
            Get
                Return Tab.Text
            End Get
            Set(v As String)
                Tab.Text = v
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(v As Boolean)
                _visible = v
                If Ribbon IsNot Nothing Then Ribbon.ShowPages()
            End Set
        End Property
        Friend Sub ShowGroups()
            flow.Controls.Clear()
            For Each g In Groups.Where(Function(x) x.Visible)
                flow.Controls.Add(g.Panel)
            Next
        End Sub
    End Class

    ''' One ribbon group: a ToolStrip of large buttons with the caption beneath.
    Public Class RibbonPageGroup
        Inherits Component
        Friend ReadOnly Panel As New Panel() With {.Margin = New Padding(0, 0, 1, 0), .BorderStyle = BorderStyle.None}
        Private ReadOnly strip As New ToolStrip() With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden, .ImageScalingSize = New Size(32, 32), .CanOverflow = False, .AutoSize = False, .Font = Control.DefaultFont}
        Private ReadOnly cap As New Label() With {.Dock = DockStyle.Bottom, .Height = 16, .TextAlign = ContentAlignment.MiddleCenter, .ForeColor = SystemColors.GrayText}
        Private _visible As Boolean = True
        Public Sub New()
            Panel.Controls.Add(strip)
            Panel.Controls.Add(cap)
            ItemLinks = New BarItemLinkCollection(AddressOf ShowLinks)
        End Sub
        Public Sub New(text As String)
            Me.New()
            Me.Text = text
        End Sub
        Public Property Page As RibbonPage
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public Property Name As String
        ''' <summary>
        ''' Glyph, AllowTextClipping and ShowCaptionButton change nothing in this stub's group
        ''' panel, unlike DevExpress, where they affect how the group is drawn.
        ''' </summary>
        Public Property Glyph As Image
        Public Property AllowTextClipping As Boolean
        Public Property ShowCaptionButton As Boolean
        Public Property Text As String
            Get
                Return cap.Text
            End Get
            Set(v As String)
                cap.Text = v : Resize()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(v As Boolean)
                _visible = v
                If Page IsNot Nothing Then Page.ShowGroups()
            End Set
        End Property
        Private Sub ShowLinks()
            BarItem.Fill(strip.Items, ItemLinks, False, True)
            Resize()
        End Sub
        Private Sub Resize()
            Dim w = 8
            For Each t As ToolStripItem In strip.Items
                w += t.GetPreferredSize(Size.Empty).Width + t.Margin.Horizontal
            Next
            Panel.Size = New Size(Math.Max(w, TextRenderer.MeasureText(If(cap.Text, ""), cap.Font).Width + 12), 88)
        End Sub
    End Class

    Public Class RibbonStatusBar
        Inherits StatusStrip
        Public Sub New()
            Dock = DockStyle.Bottom
            ItemLinks = New BarItemLinkCollection(Sub() BarItem.Fill(Items, ItemLinks, False, False))
        End Sub
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public Property Ribbon As RibbonControl
    End Class

    Public Class GalleryItem
        Public Sub New()
        End Sub
        Public Sub New(image As Image, caption As String, description As String)
            Me.Image = image : Me.Caption = caption : Me.Description = description
        End Sub
        Public Property Caption As String
        Public Property Description As String
        Public Property Image As Image
        Public Property Tag As Object
        Public Property Value As Object
    End Class

    Public Class GalleryItemGroup
        Public Property Caption As String
        Public ReadOnly Property Items As New GalleryItems
    End Class
    Public Class GalleryItems
        Inherits List(Of GalleryItem)
    End Class

    Public Class GalleryItemClickEventArgs
        Inherits EventArgs
        Public Sub New(item As GalleryItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As GalleryItem
    End Class
    Public Delegate Sub GalleryItemClickEventHandler(sender As Object, e As GalleryItemClickEventArgs)

    Public Class Gallery
        Public ReadOnly Property Groups As New List(Of GalleryItemGroup)
        Public Event ItemClick As GalleryItemClickEventHandler
        ''' Lists the gallery items as menu entries.
        Friend Sub Fill(items As ToolStripItemCollection)
            items.Clear()
            For Each g In Groups
                For Each i In g.Items
                    Dim it = i
                    items.Add(New ToolStripMenuItem(i.Caption, i.Image, Sub() RaiseEvent ItemClick(Me, New GalleryItemClickEventArgs(it))))
                Next
            Next
        End Sub
    End Class

    Public Class GalleryDropDown
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public Property Name As String
        Public Property Ribbon As RibbonControl
        Public ReadOnly Property Gallery As New Gallery
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars
    Public Class RibbonGalleryBarItem
        Inherits BarItem
        Public ReadOnly Property Gallery As New Ribbon.Gallery
        Protected Overrides Function CreateToolStripItem(inMenu As Boolean) As ToolStripItem
            Dim t As ToolStripDropDownItem = If(inMenu, New ToolStripMenuItem(), New ToolStripDropDownButton())
            t.DropDownItems.Add("")
            ' The gallery shows up as plain menu entries that are built again on each opening,
            ' showing only caption and image, not the image grid that DevExpress shows.
            AddHandler t.DropDownOpening, Sub() Gallery.Fill(t.DropDownItems)
            Return t
        End Function
    End Class
End Namespace
