''' <summary>
''' Creates a reason row in grund from the dialog's name, colour and four flags. The click handler
''' trims the name and stops with a warning on an empty or already stored name. Otherwise it inserts
''' the row with parameters and sets DialogResult to OK; after either warning the form stays open.
''' </summary>
Public Class GrundErstellen

    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        log.Debug("Start SimpleButton1_Click()")
        Dim constring As String = AppconfigHelper.ReadConfigValue("DB_Connectionstring")
        Dim dbart As String = AppconfigHelper.ReadConfigValue("DB_Art")
        Dim bezeichnung As String = Trim(TextEdit1.Text)
        ' Trim runs first, so a name made only of spaces counts as empty here.
        If bezeichnung = "" Then
            XtraMessageBox.Show("Bitte geben Sie eine Bezeichnung ein.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' COUNT(*) always returns one row, so Rows(0)(0) exists even when no reason matches; any
        ' value above 0 means the name is taken.
        If CInt(sql.SqlDt("SELECT COUNT(*) FROM grund WHERE Bezeichnung = @bezeichnung;", constring, dbart, New SqlParameter("@bezeichnung", bezeichnung)).Rows(0)(0)) > 0 Then
            XtraMessageBox.Show(String.Format("Der Grund '{0}' existiert bereits.", bezeichnung), ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Die Farbe wird wie überall als gepackter ARGB-Wert gespeichert.
        sql.SqlSET("INSERT INTO grund (Bezeichnung, Farbe, Aktiv, istarbeitszeit, bestaetigung, mobil) VALUES (@bezeichnung, @farbe, @aktiv, @istarbeitszeit, @bestaetigung, @mobil);", constring, dbart,
                   New SqlParameter("@bezeichnung", bezeichnung),
                   New SqlParameter("@farbe", ColorPickEdit1.Color.ToArgb().ToString),
                   New SqlParameter("@aktiv", CheckEdit1.Checked),
                   New SqlParameter("@istarbeitszeit", CheckEdit2.Checked),
                   New SqlParameter("@bestaetigung", CheckEdit3.Checked),
                   New SqlParameter("@mobil", CheckEdit4.Checked))
        XtraMessageBox.Show(String.Format("Der Grund '{0}' wurde erstellt.", bezeichnung), ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' On a modal dialog this closes the form and hands OK to the caller.
        Me.DialogResult = DialogResult.OK
        log.Debug("Ende SimpleButton1_Click()")
    End Sub
End Class
