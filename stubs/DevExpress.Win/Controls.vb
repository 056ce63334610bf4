' Stand-in for the DevExpress.XtraEditors forms, labels, buttons, lists and XtraMessageBox (WinForms suite): derived from the nearest WinForms control; called members only.
Namespace DevExpress.XtraEditors
    Public Enum ImageLocation
        [Default]
        TopLeft
        TopCenter
        TopRight
        MiddleLeft
        MiddleCenter
        MiddleRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum
    Public Enum ImageAlignToText
        None
        LeftTop
        LeftCenter
        LeftBottom
        RightTop
        RightCenter
        RightBottom
        TopLeft
        TopCenter
        TopRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum
    Public Enum LabelAutoSizeMode
        [Default]
        None
        Horizontal
        Vertical
    End Enum

    Public Class XtraForm
        Inherits Form
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
    End Class

    Public Class LabelControl
        Inherits Label
        Private _mode As LabelAutoSizeMode
        ''' <summary>
        ''' StyleController is only stored; unlike the real control, no appearance is taken from it.
        ''' </summary>
        Public Property StyleController As Object
        Public ReadOnly Property Appearance As New AppearanceObject
        ''' <summary>
        ''' AllowHtmlString is only stored, so tags in Text appear literally, whereas the real label
        ''' renders them as formatting.
        ''' </summary>
        Public Property AllowHtmlString As Boolean
        Public Property ImageAlignToText As ImageAlignToText
        Public Sub New()
            AutoSize = True
        End Sub
        Public Shadows Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return _mode
            End Get
            Set(value As LabelAutoSizeMode)
                _mode = value
                ' Vertical only turns AutoSize off, so the label keeps its size; the real Vertical
                ' mode wraps the text and grows the height.
                AutoSize = value = LabelAutoSizeMode.Default OrElse value = LabelAutoSizeMode.Horizontal
            End Set
        End Property
        Protected Overrides Sub OnCreateControl()
            Appearance.ApplyTo(Me)
            If Appearance.Image IsNot Nothing Then Image = Appearance.Image
            If Image IsNot Nothing Then ImageAlign = If(ImageAlignToText >= ImageAlignToText.RightTop AndAlso ImageAlignToText <= ImageAlignToText.RightBottom, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft)
            If Image IsNot Nothing AndAlso AutoSize Then AutoSize = False : Width += Image.Width + 4 : Height = Math.Max(Height, Image.Height)
            Dim h = Appearance.TextOptions.HAlignment, v = Appearance.TextOptions.VAlignment
            TextAlign = CType(If(v = VertAlignment.Center, 16, If(v = VertAlignment.Bottom, 256, 1)) * If(h = HorzAlignment.Center, 2, If(h = HorzAlignment.Far, 4, 1)), ContentAlignment)
            MyBase.OnCreateControl()
        End Sub
    End Class

    Public Class HyperlinkLabelControl
        Inherits LabelControl
        ''' <summary>
        ''' The event is raised for a click anywhere on the label and carries plain EventArgs; the
        ''' real event passes HyperlinkClickEventArgs describing the clicked link.
        ''' </summary>
        Public Event HyperlinkClick As EventHandler
        Public Sub New()
            ForeColor = Color.Blue
            Cursor = Cursors.Hand
        End Sub
        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            Font = New Font(Font, FontStyle.Underline)
        End Sub
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            RaiseEvent HyperlinkClick(Me, e)
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
        Public Property StyleController As Object
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property ImageOptions As New ImageOptions
        Public Property ImageLocation As ImageLocation
        Public Sub New()
            UseVisualStyleBackColor = True
        End Sub
        Protected Overrides Sub OnCreateControl()
            Appearance.ApplyTo(Me)
            Dim img = If(ImageOptions.Image, Appearance.Image)
            If img IsNot Nothing Then Image = img
            Dim loc = If(ImageOptions.Location IsNot Nothing, CType(ImageOptions.Location, ImageLocation), ImageLocation)
            If Image IsNot Nothing Then
                ' Only MiddleCenter, TopCenter and MiddleRight are told apart here; every other
                ' location, such as BottomCenter or TopLeft, puts the image left of the text,
                ' while the real button places it at the chosen position.
                TextImageRelation = If(loc = ImageLocation.MiddleCenter OrElse Text = "", TextImageRelation.Overlay,
                    If(loc = ImageLocation.TopCenter, TextImageRelation.ImageAboveText, If(loc = ImageLocation.MiddleRight, TextImageRelation.TextBeforeImage, TextImageRelation.ImageBeforeText)))
                ImageAlign = If(loc = ImageLocation.MiddleCenter OrElse loc = ImageLocation.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.MiddleLeft)
            End If
            MyBase.OnCreateControl()
        End Sub
    End Class

    Public Class PanelControl
        Inherits Panel
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        ''' <summary>
        ''' BorderStyle is only stored and never reaches the Panel's own border, unlike the real
        ''' PanelControl, which draws the chosen border.
        ''' </summary>
        Public Shadows Property BorderStyle As BorderStyles
    End Class

    Public Class ListBoxControl
        Inherits ListBox
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Property StyleController As Object
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property ItemCount As Integer
            Get
                Return Items.Count
            End Get
        End Property
        Public Function GetItemValue(index As Integer) As Object
            Return FilterItemOnProperty(Items(index), ValueMember)
        End Function
        ''' Setting the same source again reads its rows again (Items.Clear() before it emptied the list).
        Public Shadows Property DataSource As Object
            Get
                Return MyBase.DataSource
            End Get
            Set(value As Object)
                If value IsNot Nothing AndAlso value Is MyBase.DataSource Then
                    Dim anzeige = DisplayMember, wert = ValueMember
                    MyBase.DataSource = Nothing
                    DisplayMember = anzeige : ValueMember = wert
                End If
                MyBase.DataSource = value
            End Set
        End Property
        ''' A bound list emptied by Items.Clear() ignores the source's position until it is bound again.
        Public Overrides Property SelectedIndex As Integer
            Get
                Return MyBase.SelectedIndex
            End Get
            Set(value As Integer)
                If value < Items.Count Then MyBase.SelectedIndex = value
            End Set
        End Property
        Protected Overrides Sub OnCreateControl()
            Appearance.ApplyTo(Me)
            MyBase.OnCreateControl()
        End Sub
    End Class

    ''' Checked list of CheckedListBoxItems; the items' CheckState follows the check boxes.
    Public Class CheckedListBoxControl
        Inherits CheckedListBox
        Implements ISupportInitialize
        Public Property StyleController As Object
        Public Property ItemAutoHeight As Boolean
        ''' <summary>
        ''' SelectionMode is only stored and does not change how items are selected, unlike the real
        ''' control.
        ''' </summary>
        Public Shadows Property SelectionMode As SelectionMode
        Public Shadows ReadOnly Property Items As New CheckedListBoxItemCollection
        Public Sub New()
            CheckOnClick = True
            AddHandler Items.Changed, Sub()
                                          MyBase.Items.Clear()
                                          For Each it In Items
                                              MyBase.Items.Add(it, it.CheckState)
                                              it.Owner = Me
                                          Next
                                      End Sub
        End Sub
        ''' Multi-column lists make their columns as wide as the widest item, as DevExpress does with ColumnWidth 0
        ''' (set before the handle exists: Mono keeps a scroll bar it once showed).
        Protected Overrides Sub CreateHandle()
            If MultiColumn AndAlso Items.Count > 0 Then ColumnWidth = Items.Max(Function(i) TextRenderer.MeasureText(i.ToString(), Font).Width) + 20
            MyBase.CreateHandle()
        End Sub
        Protected Overrides Sub OnItemCheck(e As ItemCheckEventArgs)
            Items(e.Index).Zustand = e.NewValue
            MyBase.OnItemCheck(e)
        End Sub
        Public ReadOnly Property ItemCount As Integer
            Get
                Return Items.Count
            End Get
        End Property
        Public ReadOnly Property CheckedItemsCount As Integer
            Get
                Return CheckedItems.Count
            End Get
        End Property
        Public Sub UnCheckAll()
            For i = 0 To Items.Count - 1
                SetItemChecked(i, False)
            Next
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class FilterColumn
        Public Property FieldName As String
        Public Property ColumnCaption As String
    End Class
    Public Class FilterColumnCollection
        Inherits List(Of FilterColumn)
        Public Function GetFilterColumnByCaption(caption As String) As FilterColumn
            Return Find(Function(c) c.ColumnCaption = caption)
        End Function
    End Class
    ''' Filter editor: keeps its source and columns; builds no criteria here.
    Public Class FilterControl
        Inherits Panel
        Public Property SourceControl As Object
        Public Property ShowOperandTypeIcon As Boolean
        Public ReadOnly Property FilterColumns As New FilterColumnCollection
        Private defaultColumn As FilterColumn
        Public Sub SetDefaultColumn(c As FilterColumn)
            defaultColumn = c
        End Sub
    End Class

    ''' Shows a WinForms MessageBox and returns the choice.
    Public NotInheritable Class XtraMessageBox
        ''' <summary>
        ''' AllowHtmlText is ignored, so tags show literally in the MessageBox; the real
        ''' XtraMessageBox renders them when this is set.
        ''' </summary>
        Public Shared Property AllowHtmlText As Boolean
        Public Shared Function Show(text As String) As DialogResult
            Return MessageBox.Show(text)
        End Function
        Public Shared Function Show(text As String, caption As String, Optional buttons As MessageBoxButtons = MessageBoxButtons.OK, Optional icon As MessageBoxIcon = MessageBoxIcon.None, Optional defaultButton As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon, defaultButton)
        End Function
        Public Shared Function Show(owner As IWin32Window, text As String, Optional caption As String = "", Optional buttons As MessageBoxButtons = MessageBoxButtons.OK, Optional icon As MessageBoxIcon = MessageBoxIcon.None, Optional defaultButton As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1) As DialogResult
            Return MessageBox.Show(owner, text, caption, buttons, icon, defaultButton)
        End Function
    End Class
End Namespace
