''' <summary>
''' Adds an employee row from the dialog. The click handler trims both names and requires them, and
''' rejects a first name already in Mitarbeiter. It then takes the next BenutzerID as the current
''' maximum plus one and inserts an active employee with no password, group 0 and no leave days.
''' Rights come from the radio group's value, and success sets DialogResult to OK.
''' </summary>
Public Class MitarbeiterHinzufuegen

    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        log.Debug("Start SimpleButton1_Click()")
        Dim constring As String = AppconfigHelper.ReadConfigValue("DB_Connectionstring")
        Dim dbart As String = AppconfigHelper.ReadConfigValue("DB_Art")
        Dim vorname As String = Trim(TextEdit1.Text)
        Dim nachname As String = Trim(TextEdit2.Text)
        ' Stops before any query when either trimmed name is empty.
        If vorname = "" OrElse nachname = "" Then
            XtraMessageBox.Show("Bitte geben Sie Vorname und Nachname ein.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Die Anmeldung erfolgt über den Vornamen, daher muss er eindeutig sein.
        If CInt(sql.SqlDt("SELECT COUNT(*) FROM Mitarbeiter WHERE Vorname = @vorname;", constring, dbart, New SqlParameter("@vorname", vorname)).Rows(0)(0)) > 0 Then
            XtraMessageBox.Show(String.Format("Ein Mitarbeiter mit dem Vornamen '{0}' existiert bereits. Da die Anmeldung über den Vornamen erfolgt, muss dieser eindeutig sein.", vorname), ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' ISNULL turns the MAX of an empty table into 0, so the first employee gets 1; with IDs 3
        ' and 9 stored the new one gets 10.
        Dim benutzerid As Integer = CInt(sql.SqlDt("SELECT ISNULL(MAX(BenutzerID),0)+1 FROM Mitarbeiter;", constring, dbart).Rows(0)(0))
        ' Ohne Passwort legt der Mitarbeiter bei der ersten Anmeldung eines fest.
        sql.SqlSET("INSERT INTO Mitarbeiter (BenutzerID, Vorname, Nachname, winusername, email, passwort, Aktiv, rechte, gruppe, urlaub, urlaubvorjahr) VALUES (@benutzerid, @vorname, @nachname, @winusername, @email, NULL, 1, @rechte, 0, 0, 0);", constring, dbart,
                   New SqlParameter("@benutzerid", benutzerid),
                   New SqlParameter("@vorname", vorname),
                   New SqlParameter("@nachname", nachname),
                   New SqlParameter("@winusername", Trim(TextEdit3.Text)),
                   New SqlParameter("@email", Trim(TextEdit4.Text)),
                   New SqlParameter("@rechte", CInt(RadioGroup1.EditValue)))
        XtraMessageBox.Show(String.Format("Der Mitarbeiter '{0} {1}' wurde erfolgreich hinzugefügt.", vorname, nachname), ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Closes a modal dialog with OK; after a warning the form stays open for correction.
        Me.DialogResult = DialogResult.OK
        log.Debug("Ende SimpleButton1_Click()")
    End Sub
End Class
