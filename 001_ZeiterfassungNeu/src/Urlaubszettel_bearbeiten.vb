''' <summary>
''' Edits the leave-request template as plain text. On load, each paragraph of the .docx beside the
''' executable becomes a memo line; on save, the lines are written back into the same file paragraph
''' by paragraph. A load failure is logged, shown and closes the form; a save failure is logged and
''' shown while the form stays open.
''' </summary>
Public Class Urlaubszettel_bearbeiten

    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    ''' <summary>
    ''' This is the same file UrlaubsAntragErstellen fills, so text saved here appears in every
    ''' later request.
    ''' </summary>
    Private ReadOnly vorlage As String = IO.Path.Combine(Application.StartupPath, "Urlaubsantrag.docx")

    Private Sub Urlaubszettel_bearbeiten_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        log.Debug("Start Urlaubszettel_bearbeiten_Load()")
        Try
            ' Jeder Absatz der Vorlage wird eine Zeile.
            MemoEdit1.Text = String.Join(vbCrLf, Novacode.DocX.Load(vorlage).Paragraphs.Select(Function(p) p.Text))
        Catch ex As Exception
            log.Error(ex.Message, ex)
            XtraMessageBox.Show(String.Format("Die Vorlage '{0}' konnte nicht geladen werden.", vorlage), ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End Try
        log.Debug("Ende Urlaubszettel_bearbeiten_Load()")
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        log.Debug("Start SimpleButton1_Click()")
        Try
            Dim dokument = Novacode.DocX.Load(vorlage)
            Dim absaetze = dokument.Paragraphs
            ' CrLf is reduced to Lf before splitting, so both line endings give the same lines; a
            ' trailing newline adds an empty last line and thus an empty paragraph.
            Dim zeilen As String() = MemoEdit1.Text.Replace(vbCrLf, vbLf).Split(vbLf(0))
            ' Nur geänderte Absätze werden neu geschrieben; unveränderte behalten Text und Format.
            For i = 0 To Math.Max(absaetze.Count, zeilen.Length) - 1
                ' When the memo has fewer lines than the template has paragraphs, the paragraphs
                ' past the last line are removed.
                If i >= zeilen.Length Then
                    absaetze(i).Remove(False)
                ElseIf i >= absaetze.Count Then
                    ' Lines beyond the last paragraph are appended at the end of the document as
                    ' new paragraphs.
                    dokument.InsertParagraph(zeilen(i))
                ElseIf absaetze(i).Text <> zeilen(i) Then
                    absaetze(i).RemoveText(0, False, False)
                    absaetze(i).InsertText(zeilen(i))
                End If
            Next
            ' The template is overwritten in place, and DialogResult is set only when the save
            ' succeeded.
            dokument.SaveAs(vorlage)
            XtraMessageBox.Show("Die Vorlage für den Urlaubsantrag wurde gespeichert.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            log.Error(ex.Message, ex)
            XtraMessageBox.Show("Beim Speichern der Vorlage ist ein Fehler aufgetreten.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        log.Debug("Ende SimpleButton1_Click()")
    End Sub
End Class
