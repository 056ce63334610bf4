' Stand-in for DevExpress.Utils, DevExpress.Utils.Menu, DevExpress.LookAndFeel, DevExpress.Skins and DevExpress.Data (WinForms suite): called members only.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.Utils
    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum
    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum
    Public Enum VertAlignment
        [Default]
        Top
        Center
        Bottom
    End Enum
    Public Enum WordWrap
        [Default]
        Wrap
        NoWrap
    End Enum
    Public Enum Trimming
        [Default]
        None
        Character
        Word
        EllipsisCharacter
        EllipsisWord
        EllipsisPath
    End Enum
    Public Enum Locations
        [Default]
        Left
        Top
        Right
        Bottom
    End Enum

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property VAlignment As VertAlignment
        Public Property WordWrap As WordWrap
        Public Property Trimming As Trimming
    End Class

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseImage As Boolean
        Public Property UseImageAlign As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    ''' Styling values only; controls read Font/ForeColor/BackColor when the matching Use* option is set.
    Public Class AppearanceObject
        Public Property Font As Font
        Public Property ForeColor As Color
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property BorderColor As Color
        Public Property GradientMode As System.Drawing.Drawing2D.LinearGradientMode
        Public Property Image As Image
        Public Property ImageAlign As ContentAlignment
        Public Property Options As New AppearanceOptions
        Public Property TextOptions As New TextOptions
        Public Sub DrawString(cache As GraphicsCache, text As String, bounds As Rectangle)
            Using b As New SolidBrush(If(ForeColor.IsEmpty, SystemColors.HighlightText, ForeColor))
                cache.Graphics.DrawString(text, If(Font, Control.DefaultFont), b, bounds)
            End Using
        End Sub
        Public Sub Assign(source As AppearanceObject)
            Font = source.Font : ForeColor = source.ForeColor : BackColor = source.BackColor
        End Sub
        ''' Copies the set values onto a WinForms control.
        Public Sub ApplyTo(c As Control)
            If Font IsNot Nothing Then c.Font = Font
            If Not ForeColor.IsEmpty Then c.ForeColor = ForeColor
            If Not BackColor.IsEmpty Then c.BackColor = BackColor
        End Sub
    End Class

    Public Class ImageOptions
        Public Property Image As Image
        Public Property Location As Object
    End Class

    <Serializable>
    Public Class ImageCollectionStreamer
    End Class

    ''' Holds images like an ImageList (Images.SetKeyName, indexer).
    Public Class ImageCollection
        Inherits Component
        Implements ISupportInitialize
        Private ReadOnly list As New ImageList
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public ReadOnly Property Images As New ImageItems
        ''' The designer names the images of its stream by index; the stream is a blank
        ''' placeholder here, so naming an index adds a blank image for it.
        Public Class ImageItems
            Inherits List(Of Image)
            Public Sub SetKeyName(index As Integer, name As String)
                While Count <= index : Add(New Bitmap(16, 16)) : End While
            End Sub
        End Class
        Public Property ImageSize As Size
            Get
                Return list.ImageSize
            End Get
            Set(value As Size)
                list.ImageSize = value
            End Set
        End Property
        ''' The designer's serialized stream; a placeholder resource here, so it adds no images.
        Public Property ImageStream As Object
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.Utils
    Public Class GraphicsCache
        Public ReadOnly Property Graphics As Graphics
        Public Sub New(g As Graphics)
            Graphics = g
        End Sub
        Public Sub FillRectangle(b As Brush, r As Rectangle)
            Graphics.FillRectangle(b, r)
        End Sub
    End Class
End Namespace

Namespace DevExpress.Utils.Menu
    Public Class DXMenuItem
        Public Property Caption As String
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property Image As Image
        Public Property BeginGroup As Boolean
        Public Event Click As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(caption As String, Optional click As EventHandler = Nothing)
            Me.Caption = caption
            If click IsNot Nothing Then AddHandler Me.Click, click
        End Sub
        Public Sub OnClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class
    Public Class DXSubMenuItem
        Inherits DXMenuItem
        Public ReadOnly Property Items As New List(Of DXMenuItem)
    End Class
    Public Class DXPopupMenu
        Inherits DXSubMenuItem
    End Class
End Namespace

Namespace DevExpress.LookAndFeel
    Public Class UserLookAndFeel
        Public Property SkinName As String
        Public Property UseDefaultLookAndFeel As Boolean = True
        Public Property SkinMaskColor As Color
        Public Property SkinMaskColor2 As Color
        Public Property ParentLookAndFeel As UserLookAndFeel
        Public Shared ReadOnly Property [Default] As New UserLookAndFeel
    End Class
    Public Class DefaultLookAndFeel
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return UserLookAndFeel.Default
            End Get
        End Property
    End Class
End Namespace

Namespace DevExpress.Skins
    Public Class SkinManager
        Public Shared Property FormSkinsEnabled As Boolean
        Public Shared Property MdiFormSkinsEnabled As Boolean
        Public Shared Sub EnableFormSkins()
            FormSkinsEnabled = True
        End Sub
        Public Shared Sub EnableMdiFormSkins()
            MdiFormSkinsEnabled = True
        End Sub
    End Class
End Namespace

Namespace DevExpress.Data
    Public Enum SummaryItemType
        Sum
        Min
        Max
        Count
        Average
        Custom
        None
    End Enum
    Public Enum CustomSummaryProcess
        Start
        Calculate
        Finalize
    End Enum
    Public Enum UnboundColumnType
        Bound
        [Integer]
        [Decimal]
        [DateTime]
        [String]
        [Boolean]
        [Object]
    End Enum
    Public Enum ColumnSortOrder
        None
        Ascending
        Descending
    End Enum
    Public Class CustomSummaryEventArgs
        Inherits EventArgs
        Public Property SummaryProcess As CustomSummaryProcess
        Public Property TotalValue As Object
        Public Property FieldValue As Object
        Public Property RowHandle As Integer
        Public Property Item As Object
        Public Property IsTotalSummary As Boolean
        Public Property IsGroupSummary As Boolean
        Public Property GroupRowHandle As Integer
    End Class
End Namespace
