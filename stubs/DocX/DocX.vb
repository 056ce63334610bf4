' Stand-in for Novacode DocX (the members the code calls), handing on to DocumentFormat.OpenXml.
' The document is loaded into memory, so the file it came from is only read.
Namespace Novacode
    Public Class DocX
        Private ReadOnly _daten As New MemoryStream
        Private _dok As WordprocessingDocument

        Public Shared Function Load(filename As String) As DocX
            Dim d As New DocX
            Using f = File.OpenRead(filename)
                f.CopyTo(d._daten)
            End Using
            d._dok = WordprocessingDocument.Open(d._daten, True)
            Return d
        End Function

        ''' <summary>Replaces every occurrence in the body, also where Word split the text into
        ''' several runs: then the paragraph's text is joined into its first run.</summary>
        Public Sub ReplaceText(searchValue As String, newValue As String)
            For Each p In _dok.MainDocumentPart.Document.Body.Descendants(Of W.Paragraph)()
                Dim texte = p.Descendants(Of Text)().ToList()
                For Each t In texte.Where(Function(x) x.Text.Contains(searchValue))
                    t.Text = t.Text.Replace(searchValue, newValue)
                    t.Space = DocumentFormat.OpenXml.SpaceProcessingModeValues.Preserve
                Next
                Dim ganz = String.Concat(texte.Select(Function(x) x.Text))
                If Not ganz.Contains(searchValue) Then Continue For
                texte(0).Text = ganz.Replace(searchValue, newValue)
                texte(0).Space = DocumentFormat.OpenXml.SpaceProcessingModeValues.Preserve
                For Each t In texte.Skip(1)
                    t.Remove()
                Next
            Next
        End Sub

        Public Sub SaveAs(filename As String)
            _dok.Clone(filename).Dispose()
        End Sub

        ''' <summary>The paragraphs of the body (also those in tables), in document order.</summary>
        Public ReadOnly Property Paragraphs As ObjectModel.ReadOnlyCollection(Of Paragraph)
            Get
                Return _dok.MainDocumentPart.Document.Body.Descendants(Of W.Paragraph)().Select(Function(p) New Paragraph(p)).ToList().AsReadOnly()
            End Get
        End Property

        ''' <summary>Appends a paragraph with the text at the end of the body.</summary>
        Public Function InsertParagraph(text As String) As Paragraph
            Dim body = _dok.MainDocumentPart.Document.Body
            Dim p As New W.Paragraph(New Run(New Text(text) With {.Space = DocumentFormat.OpenXml.SpaceProcessingModeValues.Preserve}))
            If TypeOf body.LastChild Is SectionProperties Then body.InsertBefore(p, body.LastChild) Else body.AppendChild(p)
            Return New Paragraph(p)
        End Function
    End Class

    Public Class Paragraph
        Private ReadOnly _p As W.Paragraph

        Friend Sub New(p As W.Paragraph)
            _p = p
        End Sub

        Public ReadOnly Property Text As String
            Get
                Return String.Concat(_p.Descendants(Of Text)().Select(Function(t) t.Text))
            End Get
        End Property

        ''' <summary>Removes the text from index to the end; the runs and their formatting stay.</summary>
        Public Sub RemoveText(index As Integer, Optional trackChanges As Boolean = False, Optional removeEmptyParagraph As Boolean = True)
            Dim pos = 0
            For Each t In _p.Descendants(Of Text)()
                Dim laenge = t.Text.Length
                If pos + laenge > index Then t.Text = t.Text.Substring(0, Math.Max(0, index - pos))
                pos += laenge
            Next
            If removeEmptyParagraph AndAlso Text = "" Then _p.Remove()
        End Sub

        ''' <summary>Appends the text at the end of the paragraph, in the format of its last run.</summary>
        Public Sub InsertText(value As String, Optional trackChanges As Boolean = False)
            Dim t = _p.Descendants(Of Text)().LastOrDefault()
            If t Is Nothing Then
                t = New Text()
                _p.AppendChild(New Run(t))
            End If
            t.Text &= value
            t.Space = DocumentFormat.OpenXml.SpaceProcessingModeValues.Preserve
        End Sub

        Public Sub Remove(trackChanges As Boolean)
            _p.Remove()
        End Sub
    End Class
End Namespace
