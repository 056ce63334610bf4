' Stand-in for DevExpress.XtraNavBar: the nav bar is a TreeView with one node per group and one
' child node per item link; selecting a link raises SelectedLinkChanged and LinkClicked.
Namespace DevExpress.XtraNavBar
    Public Enum LinkSelectionModeType
        Disabled
        OneInGroup
        OneInControl
    End Enum
    <Flags> Public Enum NavBarDragDrop
        None = 0
        [Default] = 1
        AllowDrag = 2
        AllowDrop = 4
    End Enum

    Public Class NavBarItemLink
        Friend Sub New(item As NavBarItem, group As NavBarGroup)
            Me.Item = item : Me.Group = group
        End Sub
        Public ReadOnly Property Item As NavBarItem
        Public ReadOnly Property Group As NavBarGroup
        Public ReadOnly Property ItemName As String
            Get
                Return Item.Name
            End Get
        End Property
        Public ReadOnly Property Caption As String
            Get
                Return Item.Caption
            End Get
        End Property
    End Class

    Public Class NavLinkEventArgs
        Inherits EventArgs
        Public Sub New(link As NavBarItemLink)
            Me.Link = link
        End Sub
        Public ReadOnly Property Link As NavBarItemLink
    End Class
    Public Delegate Sub NavBarLinkEventHandler(sender As Object, e As NavLinkEventArgs)

    Public Class NavBarItem
        Inherits Component
        Private _caption As String, _enabled As Boolean = True, _image As Integer = -1
        Friend Control As NavBarControl
        Public Event LinkClicked As NavBarLinkEventHandler
        Public Sub New()
        End Sub
        Public Sub New(caption As String)
            _caption = caption
        End Sub
        Public Property Name As String
        Public Property Tag As Object
        Public ReadOnly Property AppearanceDisabled As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property Links As New List(Of NavBarItemLink)
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(v As String)
                _caption = v : Changed()
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(v As Boolean)
                _enabled = v : Changed()
            End Set
        End Property
        Public Property SmallImageIndex As Integer
            Get
                Return _image
            End Get
            Set(v As Integer)
                _image = v : Changed()
            End Set
        End Property
        Private Sub Changed()
            If Control IsNot Nothing Then Control.ShowNodes()
        End Sub
        Friend Sub OnClicked(link As NavBarItemLink)
            RaiseEvent LinkClicked(Me, New NavLinkEventArgs(link))
        End Sub
    End Class

    Public Class NavLinkCollection
        Inherits Collection(Of NavBarItemLink)
        Private ReadOnly group As NavBarGroup
        Friend Sub New(g As NavBarGroup)
            group = g
        End Sub
        Public Overloads Function Add(item As NavBarItem) As NavBarItemLink
            Dim l As New NavBarItemLink(item, group)
            Add(l)
            Return l
        End Function
        Protected Overrides Sub InsertItem(index As Integer, l As NavBarItemLink)
            MyBase.InsertItem(index, l)
            l.Item.Links.Add(l)
            If group.Control IsNot Nothing AndAlso Not group.Control.Items.Contains(l.Item) Then group.Control.Items.Add(l.Item)
            group.Changed()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Forget(Me(index))
            MyBase.RemoveItem(index)
            group.Changed()
        End Sub
        Protected Overrides Sub ClearItems()
            For Each l In Me
                Forget(l)
            Next
            MyBase.ClearItems()
            group.Changed()
        End Sub
        Private Sub Forget(l As NavBarItemLink)
            l.Item.Links.Remove(l)
            If group.SelectedLink Is l Then group.SelectedLink = Nothing
            If group.Control IsNot Nothing Then group.Control.Forget(l)
        End Sub
    End Class

    Public Class NavBarGroup
        Inherits Component
        Private _caption As String, _expanded As Boolean = True, _visible As Boolean = True
        Friend Control As NavBarControl
        Public Sub New()
            ItemLinks = New NavLinkCollection(Me)
        End Sub
        Public Sub New(caption As String)
            Me.New()
            _caption = caption
        End Sub
        Public Property Name As String
        Public Property Tag As Object
        Public ReadOnly Property ItemLinks As NavLinkCollection
        Public Property SelectedLink As NavBarItemLink
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(v As String)
                _caption = v : Changed()
            End Set
        End Property
        Public Property Expanded As Boolean
            Get
                Return _expanded
            End Get
            Set(v As Boolean)
                _expanded = v : Changed()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(v As Boolean)
                _visible = v : Changed()
            End Set
        End Property
        Friend Sub Changed()
            If Control IsNot Nothing Then Control.ShowNodes()
        End Sub
    End Class

    Public Class NavGroupCollection
        Inherits Collection(Of NavBarGroup)
        Private ReadOnly owner As NavBarControl
        Friend Sub New(o As NavBarControl)
            owner = o
        End Sub
        Public Sub AddRange(groups As NavBarGroup())
            For Each g In groups
                Add(g)
            Next
        End Sub
        Public Overloads Function Add() As NavBarGroup
            Dim g As New NavBarGroup()
            Add(g)
            Return g
        End Function
        Protected Overrides Sub InsertItem(index As Integer, g As NavBarGroup)
            MyBase.InsertItem(index, g)
            g.Control = owner
            For Each l In g.ItemLinks
                If Not owner.Items.Contains(l.Item) Then owner.Items.Add(l.Item)
            Next
            owner.ShowNodes()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index) : owner.ShowNodes()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : owner.ShowNodes()
        End Sub
    End Class

    Public Class NavItemCollection
        Inherits Collection(Of NavBarItem)
        Private ReadOnly owner As NavBarControl
        Friend Sub New(o As NavBarControl)
            owner = o
        End Sub
        Default Public Overloads ReadOnly Property Item(name As String) As NavBarItem
            Get
                Return Me.FirstOrDefault(Function(i) i.Name = name)
            End Get
        End Property
        Protected Overrides Sub InsertItem(index As Integer, item As NavBarItem)
            MyBase.InsertItem(index, item)
            item.Control = owner
        End Sub
    End Class

    Public Class OptionsNavPane
        Public Property ExpandedWidth As Integer
    End Class

    Public Class NavBarControl
        Inherits TreeView
        Implements ISupportInitialize
        Private _selected As NavBarItemLink, _small As Object
        Private filling As Boolean
        Public Event SelectedLinkChanged As ViewInfo.NavBarSelectedLinkChangedEventHandler
        Public Event LinkClicked As NavBarLinkEventHandler
        Public Sub New()
            Groups = New NavGroupCollection(Me)
            Items = New NavItemCollection(Me)
            HideSelection = False
            FullRowSelect = True
            ShowLines = False
            ShowRootLines = False
            ItemHeight = 20
        End Sub
        Public ReadOnly Property Groups As NavGroupCollection
        Public ReadOnly Property Items As NavItemCollection
        Public ReadOnly Property OptionsNavPane As New OptionsNavPane
        Public Property ActiveGroup As NavBarGroup
        ''' <summary>
        ''' Stored only. Nothing in this stub reads DragDropFlags or ShowGroupHint, so neither has
        ''' any effect, whereas in DevExpress they govern link drag-and-drop and group hints.
        ''' </summary>
        Public Property DragDropFlags As NavBarDragDrop
        Public Property ShowGroupHint As Boolean
        Public Property LinkSelectionMode As LinkSelectionModeType
        ''' Images of the items (an image collection); SmallImageIndex picks one.
        Public Property SmallImages As Object
            Get
                Return _small
            End Get
            Set(v As Object)
                _small = v : ShowNodes()
            End Set
        End Property
        Public Property SelectedLink As NavBarItemLink
            Get
                Return _selected
            End Get
            Set(v As NavBarItemLink)
                If v Is _selected Then Return
                _selected = v
                If v IsNot Nothing Then
                    v.Group.SelectedLink = v
                    ' Other groups lose their selected link whatever LinkSelectionMode says, so
                    ' OneInGroup behaves like OneInControl here, unlike DevExpress, where
                    ' OneInGroup lets each group keep its own selected link.
                    For Each g In Groups.Where(Function(x) x IsNot v.Group)
                        g.SelectedLink = Nothing
                    Next
                End If
                SelectNode()
                RaiseEvent SelectedLinkChanged(Me, New ViewInfo.NavBarSelectedLinkChangedEventArgs(If(v Is Nothing, Nothing, v.Group), v))
            End Set
        End Property
        ''' Rebuilds the tree from the groups and their links.
        Friend Sub ShowNodes()
            filling = True
            BeginUpdate()
            Try
                Nodes.Clear()
                ImageList = Nothing
                Dim imgs As New List(Of Image)
                If _small IsNot Nothing Then imgs = DirectCast(_small.Images, IEnumerable).OfType(Of Image).ToList()
                If imgs.Count > 0 Then
                    ImageList = New ImageList() With {.ImageSize = New Size(16, 16), .ColorDepth = ColorDepth.Depth32Bit}
                    For Each im As Image In imgs
                        ImageList.Images.Add(im)
                    Next
                    ImageList.Images.Add(New Bitmap(16, 16))
                End If
                Dim blank = If(ImageList Is Nothing, -1, ImageList.Images.Count - 1)
                For Each g In Groups.Where(Function(x) x.Visible)
                    Dim gn = Nodes.Add(If(g.Caption, ""))
                    gn.NodeFont = New Font(Font, FontStyle.Bold)
                    gn.BackColor = SystemColors.ControlLight
                    gn.Tag = g : gn.ImageIndex = blank : gn.SelectedImageIndex = blank
                    For Each l In g.ItemLinks
                        Dim n = gn.Nodes.Add(If(l.Caption, ""))
                        n.Tag = l
                        Dim ix = If(l.Item.SmallImageIndex >= 0 AndAlso l.Item.SmallImageIndex < blank, l.Item.SmallImageIndex, blank)
                        n.ImageIndex = ix : n.SelectedImageIndex = ix
                        If Not l.Item.Enabled Then n.ForeColor = If(l.Item.AppearanceDisabled.ForeColor.IsEmpty, SystemColors.GrayText, l.Item.AppearanceDisabled.ForeColor)
                    Next
                    If g.Expanded Then gn.Expand()
                Next
                SelectNode()
            Finally
                EndUpdate()
                filling = False
            End Try
        End Sub
        Friend Sub Forget(l As NavBarItemLink)
            If _selected Is l Then _selected = Nothing
            If l.Item.Links.Count = 0 Then Items.Remove(l.Item)
        End Sub
        Private Sub SelectNode()
            filling = True
            SelectedNode = Nodes.Cast(Of TreeNode).SelectMany(Function(g) g.Nodes.Cast(Of TreeNode)).FirstOrDefault(Function(n) n.Tag Is _selected)
            filling = False
        End Sub
        Protected Overrides Sub OnBeforeSelect(e As TreeViewCancelEventArgs)
            MyBase.OnBeforeSelect(e)
            If filling Then Return
            Dim l = TryCast(e.Node.Tag, NavBarItemLink)
            ' The Disabled mode cancels selection, and LinkClicked is raised only from
            ' OnAfterSelect, so in this stub clicking a link in that mode raises no LinkClicked;
            ' DevExpress still raises it and turns off only the selection.
            e.Cancel = l Is Nothing OrElse Not l.Item.Enabled OrElse LinkSelectionMode = LinkSelectionModeType.Disabled
        End Sub
        Protected Overrides Sub OnAfterSelect(e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            If filling Then Return
            Dim l = TryCast(e.Node.Tag, NavBarItemLink)
            If l Is Nothing Then Return
            ' TreeView raises no AfterSelect when the already selected node is clicked again, so
            ' repeated clicks on one link go unreported here, unlike DevExpress, which raises
            ' LinkClicked on each click.
            l.Item.OnClicked(l)
            RaiseEvent LinkClicked(Me, New NavLinkEventArgs(l))
            SelectedLink = l
        End Sub
        Protected Overrides Sub OnAfterCollapse(e As TreeViewEventArgs)
            MyBase.OnAfterCollapse(e)
            If Not filling AndAlso TypeOf e.Node.Tag Is NavBarGroup Then DirectCast(e.Node.Tag, NavBarGroup).Expanded = False
        End Sub
        Protected Overrides Sub OnAfterExpand(e As TreeViewEventArgs)
            MyBase.OnAfterExpand(e)
            If Not filling AndAlso TypeOf e.Node.Tag Is NavBarGroup Then DirectCast(e.Node.Tag, NavBarGroup).Expanded = True
        End Sub
        ''' <summary>
        ''' BeginInit and EndInit are empty, so nothing is deferred during initialization and every
        ''' change rebuilds the tree at once; DevExpress holds back updates until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraNavBar.ViewInfo
    Public Class NavBarSelectedLinkChangedEventArgs
        Inherits EventArgs
        Public Sub New(group As NavBarGroup, link As NavBarItemLink)
            Me.Group = group : Me.Link = link
        End Sub
        Public ReadOnly Property Group As NavBarGroup
        Public ReadOnly Property Link As NavBarItemLink
    End Class
    Public Delegate Sub NavBarSelectedLinkChangedEventHandler(sender As Object, e As NavBarSelectedLinkChangedEventArgs)
End Namespace
