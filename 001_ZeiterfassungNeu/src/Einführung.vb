''' <summary>
''' Fills a memo with a fixed German introduction when the form loads, one numbered step per line
''' covering employees and groups, reasons, time profiles, stamping and requests, and closes the
''' form on the button; nothing is read from or written to the database.
''' </summary>
Public Class Einführung

    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub Einführung_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        log.Debug("Start Einführung_Load()")
        ' vbCrLf joins the array so each step starts on its own line, and the empty element leaves
        ' a blank line under the greeting.
        MemoEdit1.Text = String.Join(vbCrLf, {
            "Willkommen in der Zeiterfassung!",
            "",
            "1. Mitarbeiter und Gruppen: Unter ""Einstellungen"" > ""Mitarbeiter verwalten"" legen Sie Mitarbeiter an, vergeben Rechte, Urlaubstage und Gruppen. Gruppen pflegen Sie unter ""Benutzergruppen verwalten"".",
            "2. Gründe: Unter ""Gründe verwalten"" legen Sie fest, welche Gründe (z. B. Urlaub, Krank) es gibt, welche als Arbeitszeit zählen und welche bestätigt werden müssen.",
            "3. Zeitprofile: In der Mitarbeiterverwaltung (""Zeitprofil erstellen/ändern"") legen Sie Arbeitszeiten an und ordnen sie den Mitarbeitern tageweise zu.",
            "4. Stempeln: Unter ""Actions"" > ""Action"" stempeln Sie sich mit ""Ein-/Ausgestempelt"" oder einem Grund ein; der vorige Eintrag wird dabei beendet. Über das Kontextmenü des Kalenders (""Neuer Eintrag"") tragen Sie Zeiten nachträglich ein.",
            "5. Anfragen: Gründe, die eine Bestätigung brauchen, erscheinen als Anfrage im Reiter ""Terminanfragen"", wo sie bestätigt oder abgelehnt werden."})
        log.Debug("Ende Einführung_Load()")
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        log.Debug("Start SimpleButton1_Click()")
        ' Close alone ends the form; no DialogResult is set.
        Me.Close()
        log.Debug("Ende SimpleButton1_Click()")
    End Sub
End Class
