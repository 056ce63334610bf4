' Stand-in for DevExpress.XtraPrinting, DevExpress.BarCodes and DevExpress.XtraRichEdit: print
' previews of what is given (a grid's rows, a control's picture, a rich text with its images) through
' System.Drawing.Printing, and QR codes made by the QRCoder package.

Namespace DevExpress.XtraPrinting
    Public Class PrintingSystem
        Inherits Component
        Public ReadOnly Property Links As New List(Of Link)
    End Class

    Public Class Link
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(ps As PrintingSystem)
            PrintingSystem = ps
            If ps IsNot Nothing Then ps.Links.Add(Me)
        End Sub
        Public Property PrintingSystem As PrintingSystem
        Public Property Landscape As Boolean
        Public Property Margins As New Margins(100, 100, 100, 100)
        ''' Shows the pages in a print preview; the pages come from DrawPage.
        Public Sub ShowPreviewDialog()
            PrintPreview.Show(Landscape, Margins, AddressOf DrawPage)
        End Sub
        Public Sub ShowPreview()
            ' Opens the same modal preview as ShowPreviewDialog, whereas in DevExpress ShowPreview
            ' shows the preview without blocking the caller.
            ShowPreviewDialog()
        End Sub
        ''' Draws page number n into bounds; returns True while more pages follow.
        Protected Overridable Function DrawPage(g As Graphics, bounds As Rectangle, n As Integer) As Boolean
            Return False
        End Function
    End Class

    ''' Prints a component: a grid (any DataGridView inside it) as a table of its rows, any other
    ''' control as its picture; RtfReportHeader stands above.
    Public Class PrintableComponentLink
        Inherits Link
        Private rowStart As New List(Of Integer)
        Public Sub New()
        End Sub
        Public Sub New(ps As PrintingSystem)
            MyBase.New(ps)
        End Sub
        Public Property Component As IComponent
        Public Property RtfReportHeader As String
        Private Shared Function FindGrid(c As Control) As DataGridView
            If TypeOf c Is DataGridView Then Return DirectCast(c, DataGridView)
            For Each k As Control In c.Controls
                Dim g = FindGrid(k)
                If g IsNot Nothing Then Return g
            Next
            Return Nothing
        End Function
        Protected Overrides Function DrawPage(g As Graphics, b As Rectangle, n As Integer) As Boolean
            Dim f = SystemFonts.DefaultFont, y = b.Y
            If n = 0 Then rowStart = New List(Of Integer) From {0}
            If n = 0 AndAlso Not String.IsNullOrEmpty(RtfReportHeader) Then
                Dim head = RtfReportHeader
                ' An RTF header is reduced to its plain text here, so its fonts and formatting are
                ' lost; DevExpress prints the header with its rich formatting.
                If head.StartsWith("{\rtf") Then
                    Using r As New RichTextBox()
                        r.Rtf = head : head = r.Text
                    End Using
                End If
                Dim hs = g.MeasureString(head, f, b.Width)
                g.DrawString(head, f, Brushes.Black, New RectangleF(b.X, y, b.Width, hs.Height))
                y += CInt(hs.Height) + 10
            End If
            Dim ctl = TryCast(Component, Control)
            Dim grid = If(ctl Is Nothing, Nothing, FindGrid(ctl))
            If grid Is Nothing Then
                If ctl IsNot Nothing AndAlso ctl.Width > 0 AndAlso ctl.Height > 0 Then
                    Using bmp As New Bitmap(ctl.Width, ctl.Height)
                        ctl.DrawToBitmap(bmp, New Rectangle(Point.Empty, ctl.Size))
                        Dim sc = Math.Min(1.0, Math.Min(b.Width / bmp.Width, (b.Bottom - y) / bmp.Height))
                        g.DrawImage(bmp, b.X, y, CInt(bmp.Width * sc), CInt(bmp.Height * sc))
                    End Using
                End If
                Return False
            End If
            Dim cols = grid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
            Dim total = Math.Max(1, cols.Sum(Function(c) c.Width))
            Dim lh = CInt(f.GetHeight(g)) + 4
            Dim rowLine = Sub(texts As IEnumerable(Of String), font As Font)
                              Dim x = CSng(b.X)
                              For Each t In texts.Zip(cols, Function(s, c) Tuple.Create(s, c))
                                  Dim w = CSng(t.Item2.Width * b.Width / total)
                                  g.DrawString(t.Item1, font, Brushes.Black, New RectangleF(x + 2, y + 2, w - 4, lh - 2), New StringFormat(StringFormatFlags.NoWrap) With {.Trimming = StringTrimming.EllipsisCharacter})
                                  x += w
                              Next
                              g.DrawLine(Pens.Gray, b.X, y + lh, b.Right, y + lh)
                              y += lh
                          End Sub
            Using bold As New Font(f, FontStyle.Bold)
                rowLine(cols.Select(Function(c) c.HeaderText), bold)
            End Using
            Dim rows = grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow AndAlso r.Visible).ToList()
            Dim i = rowStart(n)
            While i < rows.Count AndAlso y + lh <= b.Bottom
                Dim r = rows(i)
                rowLine(cols.Select(Function(c) If(r.Cells(c.Index).FormattedValue, "").ToString()), f)
                i += 1
            End While
            rowStart.Add(i)
            Return i < rows.Count
        End Function
    End Class

    ''' Print preview: the pages are drawn into A4 pictures (1/100 inch per pixel, as the printer
    ''' units) and shown one below the other; "Drucken" sends the same pages to a printer.
    Friend NotInheritable Class PrintPreview
        Public Shared Sub Show(landscape As Boolean, m As Margins, drawPage As Func(Of Graphics, Rectangle, Integer, Boolean))
            Dim size = If(landscape, New Size(1169, 827), New Size(827, 1169))
            Dim pages As New List(Of Bitmap)
            Dim more = True
            ' Stops after 500 pages even when drawPage still reports more pages, so a longer
            ' document is cut off here.
            While more AndAlso pages.Count < 500
                Dim bmp As New Bitmap(size.Width, size.Height)
                bmp.SetResolution(100, 100)
                Using g = Graphics.FromImage(bmp)
                    g.Clear(Color.White)
                    g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                    more = drawPage(g, New Rectangle(m.Left, m.Top, size.Width - m.Left - m.Right, size.Height - m.Top - m.Bottom), pages.Count)
                End Using
                pages.Add(bmp)
            End While
            Using f As New Form() With {.Text = "Druckvorschau", .Width = 900, .Height = 750, .StartPosition = FormStartPosition.CenterScreen}
                Dim flow As New FlowLayoutPanel() With {.Dock = DockStyle.Fill, .AutoScroll = True, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .BackColor = Color.Gray}
                For Each p In pages
                    flow.Controls.Add(New PictureBox() With {.Image = p, .Size = p.Size, .Margin = New Padding(20)})
                Next
                Dim bar As New ToolStrip()
                bar.Items.Add("Drucken", Nothing, Sub()
                                                       Try
                                                           Dim doc As New PrintDocument(), n = 0
                                                           doc.DefaultPageSettings.Landscape = landscape
                                                           AddHandler doc.PrintPage, Sub(s, e)
                                                                                         e.Graphics.DrawImage(pages(n), 0, 0, size.Width, size.Height)
                                                                                         n += 1 : e.HasMorePages = n < pages.Count
                                                                                     End Sub
                                                           Using dlg As New PrintDialog() With {.Document = doc}
                                                               If dlg.ShowDialog(f) = DialogResult.OK Then doc.Print()
                                                           End Using
                                                       Catch ex As Exception
                                                           MessageBox.Show(f, ex.Message, f.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                                       End Try
                                                   End Sub)
                bar.Items.Add("Schließen", Nothing, Sub() f.Close())
                f.Controls.Add(flow)
                f.Controls.Add(bar)
                f.ShowDialog()
            End Using
            For Each p In pages
                p.Dispose()
            Next
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraPrinting.BarCode
    Public Enum QRCodeCompactionMode
        AlphaNumeric
        [Byte]
        Numeric
    End Enum
    Public Enum QRCodeErrorLevel
        L
        M
        Q
        H
    End Enum
End Namespace

Namespace DevExpress.BarCodes
    Public Enum Symbology
        QRCode
    End Enum
    Public Class QRCodeOptions
        Public Property CompactionMode As XtraPrinting.BarCode.QRCodeCompactionMode
        Public Property ErrorLevel As XtraPrinting.BarCode.QRCodeErrorLevel = XtraPrinting.BarCode.QRCodeErrorLevel.M
        ''' <summary>
        ''' ShowCodeText is ignored in this stub: BarCodeImage never draws the code text, while
        ''' DevExpress prints the text under the symbol when it is True.
        ''' </summary>
        Public Property ShowCodeText As Boolean = True
    End Class
    Public Class BarCodeOptions
        Public ReadOnly Property QRCode As New QRCodeOptions
    End Class

    ''' A QR code; BarCodeImage draws it (QRCoder) with the given colours, module size and angle.
    Public Class BarCode
        Implements IDisposable
        Public Property Symbology As Symbology
        Public Property CodeText As String
        Public Property CodeBinaryData As Byte()
        Public Property BackColor As Color = Color.White
        Public Property ForeColor As Color = Color.Black
        Public Property RotationAngle As Single
        Public Property DpiX As Single = 96
        Public Property DpiY As Single = 96
        Public Property [Module] As Double = 0.04
        Public ReadOnly Property Options As New BarCodeOptions
        Public ReadOnly Property BarCodeImage As Bitmap
            Get
                Dim ecc = CType(CInt(Options.QRCode.ErrorLevel), QRCoder.QRCodeGenerator.ECCLevel)
                Using gen As New QRCoder.QRCodeGenerator()
                    Dim data = If(Options.QRCode.CompactionMode = XtraPrinting.BarCode.QRCodeCompactionMode.Byte AndAlso CodeBinaryData IsNot Nothing,
                                  gen.CreateQrCode(CodeBinaryData, ecc), gen.CreateQrCode(If(CodeText, ""), ecc))
                    Dim px = Math.Max(2, CInt(Math.Round([Module] * DpiX)))
                    Dim png = New QRCoder.PngByteQRCode(data).GetGraphic(px, {ForeColor.R, ForeColor.G, ForeColor.B, ForeColor.A}, {BackColor.R, BackColor.G, BackColor.B, BackColor.A})
                    Using ms As New IO.MemoryStream(png), img = Image.FromStream(ms)
                        Dim bmp As New Bitmap(img)
                        bmp.SetResolution(DpiX, DpiY)
                        Select Case CInt(RotationAngle) Mod 360
                            Case 90 : bmp.RotateFlip(RotateFlipType.Rotate90FlipNone)
                            Case 180 : bmp.RotateFlip(RotateFlipType.Rotate180FlipNone)
                            Case 270 : bmp.RotateFlip(RotateFlipType.Rotate270FlipNone)
                        End Select
                        Return bmp
                    End Using
                End Using
            End Get
        End Property
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraRichEdit.API.Native
    <Flags> Public Enum SearchOptions
        None = 0
        CaseSensitive = 1
        WholeWord = 2
    End Enum
    Public Class DocumentPosition
        Friend Sub New(offset As Integer)
            Me.Offset = offset
        End Sub
        Friend ReadOnly Offset As Integer
        Public Function ToInt() As Integer
            Return Offset
        End Function
    End Class
    Public Class DocumentRange
        Friend Sub New(start As Integer, length As Integer)
            Me.Start = New DocumentPosition(start) : Me.Length = length
        End Sub
        Public ReadOnly Property Start As DocumentPosition
        Public ReadOnly Property [End] As DocumentPosition
            Get
                Return New DocumentPosition(Start.Offset + Length)
            End Get
        End Property
        Public ReadOnly Property Length As Integer
    End Class
    Public Class DocumentImageCollection
        Friend ReadOnly List As New List(Of KeyValuePair(Of Integer, Image))
        Public Sub Insert(pos As DocumentPosition, image As Image)
            ' The picture is only kept with its character offset for ShowPrintPreview; it is not
            ' shown in the control and does not move when text before it changes, unlike
            ' DevExpress, where it becomes part of the document.
            List.Add(New KeyValuePair(Of Integer, Image)(pos.Offset, New Bitmap(image)))
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
    End Class

    ''' The text of the rich edit control: search and replace work on its text, images are kept
    ''' with their character position and drawn there when printed.
    Public Class Document
        Private ReadOnly box As RichTextBox
        Friend Sub New(b As RichTextBox)
            box = b
        End Sub
        Public ReadOnly Property Images As New DocumentImageCollection
        Public Property RtfText As String
            Get
                Return box.Rtf
            End Get
            Set(v As String)
                box.Rtf = v
            End Set
        End Property
        Public Property Text As String
            Get
                Return box.Text
            End Get
            Set(v As String)
                box.Text = v
            End Set
        End Property
        Public Function FindAll(text As String, options As SearchOptions) As DocumentRange()
            Dim res As New List(Of DocumentRange)
            Dim cmp = If((options And SearchOptions.CaseSensitive) <> 0, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
            Dim t = box.Text, i = t.IndexOf(text, cmp)
            While i >= 0 AndAlso text.Length > 0
                If (options And SearchOptions.WholeWord) = 0 OrElse ((i = 0 OrElse Not Char.IsLetterOrDigit(t(i - 1))) AndAlso (i + text.Length >= t.Length OrElse Not Char.IsLetterOrDigit(t(i + text.Length)))) Then res.Add(New DocumentRange(i, text.Length))
                i = t.IndexOf(text, i + text.Length, cmp)
            End While
            Return res.ToArray()
        End Function
        Public Function ReplaceAll(text As String, replaceWith As String, options As SearchOptions) As Integer
            Dim found = FindAll(text, options)
            For Each r In found.Reverse()
                box.Select(r.Start.Offset, r.Length)
                box.SelectedText = replaceWith
            Next
            Return found.Length
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraRichEdit
    Public Class RichEditControl
        Inherits RichTextBox
        Public Sub New()
            Document = New API.Native.Document(Me)
        End Sub
        Public ReadOnly Property Document As API.Native.Document
        Public Property RtfText As String
            Get
                Return Rtf
            End Get
            Set(v As String)
                Rtf = v
            End Set
        End Property
        ''' Print preview of the text, line by line, with the inserted images at their places.
        Private Shared Function Inch(px As Integer, dpi As Single) As Single
            Return px * 100.0F / If(dpi > 1, dpi, 96)
        End Function
        Public Sub ShowPrintPreview()
            ' Only plain text is printed, split at line feeds, so fonts, colours and paragraph
            ' formatting of the control are lost, unlike DevExpress, which prints the formatted
            ' document.
            Dim lines = Text.Replace(vbCr, "").Split(ControlChars.Lf)
            Dim imgs = Document.Images.List
            Dim li = 0
            XtraPrinting.PrintPreview.Show(False, New Margins(100, 100, 100, 100),
                Function(g, b, n)
                    Dim y = CSng(b.Y), start = lines.Take(li).Sum(Function(l) l.Length + 1)
                    While li < lines.Length
                        Dim h = g.MeasureString(lines(li) & " ", Font, b.Width).Height
                        Dim ims = imgs.Where(Function(p) p.Key >= start AndAlso p.Key <= start + lines(li).Length).Select(Function(p) p.Value).ToList()
                        If y + h + ims.Sum(Function(im) Inch(im.Height, im.VerticalResolution)) > b.Bottom AndAlso y > b.Y Then Exit While
                        g.DrawString(lines(li), Font, Brushes.Black, New RectangleF(b.X, y, b.Width, h))
                        y += h
                        For Each im In ims
                            Dim w = Inch(im.Width, im.HorizontalResolution), ih = Inch(im.Height, im.VerticalResolution)
                            g.DrawImage(im, b.X, y, w, ih)
                            y += ih
                        Next
                        start += lines(li).Length + 1
                        li += 1
                    End While
                    Return li < lines.Length
                End Function)
        End Sub
    End Class
End Namespace
