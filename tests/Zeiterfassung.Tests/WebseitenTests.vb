''' <summary>
''' Die Seiten im Host der Webanwendung (start.sh) als eigener Prozess, auf einer Kopie der
''' Seite, deren dbconnection auf die Testdatenbank zeigt (eine Seite im Testprozess stellt dessen
''' Konfiguration auf die der Webanwendung um).
''' </summary>
<Collection("Datenbank")>
Public Class WebseitenTests
    Implements IClassFixture(Of Testdatenbank)

    ''' <summary>
    ''' Port 0 makes the OS choose an unused port. The listener is stopped again so the web host can
    ''' bind that port.
    ''' </summary>
    Private Shared Function FreierPort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        FreierPort = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
    End Function

    ''' <summary>
    ''' Redirects are not followed, so the 302 answer to a login stays visible to the test. The
    ''' shared CookieContainer carries the session from one request to the next. An error status
    ''' makes GetResponse throw a WebException, which the wait loop relies on.
    ''' </summary>
    Private Shared Function Abrufen(url As String, cookies As CookieContainer, Optional formular As String = Nothing) As HttpWebResponse
        Dim anfrage = CType(WebRequest.Create(url), HttpWebRequest)
        anfrage.CookieContainer = cookies
        anfrage.AllowAutoRedirect = False
        If formular IsNot Nothing Then
            anfrage.Method = "POST"
            anfrage.ContentType = "application/x-www-form-urlencoded"
            Using s As New StreamWriter(anfrage.GetRequestStream()) : s.Write(formular) : End Using
        End If
        Return CType(anfrage.GetResponse(), HttpWebResponse)
    End Function

    Private Shared Function Text(antwort As HttpWebResponse) As String
        Using r As New StreamReader(antwort.GetResponseStream()) : Return r.ReadToEnd() : End Using
    End Function

    Private Shared Function VersteckteFelder(seite As String) As Dictionary(Of String, String)
        ' The regex expects the attribute order type, name, id, value. Values are HTML-decoded so
        ' that Absenden's escaping sends the original text back.
        Return Regex.Matches(seite, "<input type=""hidden"" name=""([^""]+)"" id=""[^""]*"" value=""([^""]*)""").Cast(Of Match).ToDictionary(Function(m) m.Groups(1).Value, Function(m) WebUtility.HtmlDecode(m.Groups(2).Value))
    End Function

    Private Shared Function Absenden(url As String, cookies As CookieContainer, felder As Dictionary(Of String, String)) As HttpWebResponse
        ' Only values are escaped; keys containing "$" are sent unchanged, as in the page.
        Return Abrufen(url, cookies, String.Join("&", felder.Select(Function(f) f.Key & "=" & Uri.EscapeDataString(f.Value))))
    End Function

    ''' <summary>Das Anmeldeformular wie ein Browser absenden: versteckte Felder der Seite, Name, Passwort, Knopf.</summary>
    Private Shared Function Anmelden(basis As String, cookies As CookieContainer, benutzer As String, passwort As String) As HttpWebResponse
        Dim seite = Text(Abrufen(basis & "Login.aspx", cookies))
        Dim felder = VersteckteFelder(seite)
        For Each feld In {"UserName=" & benutzer, "Password=" & passwort, "LoginButton=Anmelden"}
            ' This finds the full control name ending in "$UserName" and the like. Split("="c)
            ' keeps only the text between the first and second "=", so names and passwords used
            ' here contain no "=".
            felder(Regex.Match(seite, "name=""([^""]*\$" & feld.Split("="c)(0) & ")""").Groups(1).Value) = feld.Split("="c)(1)
        Next
        Return Absenden(basis & "Login.aspx", cookies, felder)
    End Function

    ''' <summary>Die Seite abrufen und wie ein Browser zurücksenden, ausgelöst vom Steuerelement ziel (leer: ohne Auslöser).</summary>
    Private Shared Function Zuruecksenden(url As String, cookies As CookieContainer, ziel As String, argument As String) As HttpWebResponse
        Dim seite = Text(Abrufen(url, cookies))
        Dim felder = VersteckteFelder(seite)
        ' An empty ziel sends no event target. Otherwise the first token in the page ending in "$"
        ' plus ziel is taken as the full control name, e.g. one ending in "$DashboardListe".
        felder("__EVENTTARGET") = If(ziel = "", "", Regex.Match(seite, "[\w$]*\$" & ziel).Value)
        felder("__EVENTARGUMENT") = argument
        Return Absenden(url, cookies, felder)
    End Function

    ''' <summary>Die Seite abrufen und den Rückruf des Steuerelements ziel senden, wie ihn die Seite im Browser nach dem Laden auslöst.</summary>
    Private Shared Function Rueckruf(url As String, cookies As CookieContainer, ziel As String) As String
        Dim seite = Text(Abrufen(url, cookies))
        Dim felder = VersteckteFelder(seite)
        ' The callback ID is resolved the same way; the empty parameter matches the callback sent
        ' after load, and the answer body is returned as text.
        felder("__CALLBACKID") = Regex.Match(seite, "[\w$]*\$" & ziel).Value
        felder("__CALLBACKPARAM") = ""
        Return Text(Absenden(url, cookies, felder))
    End Function

    <Fact>
    Public Sub AnmeldungFuehrtZumKalenderMitDenEigenenEintraegen()
        Testdatenbank.Mitarbeiter(2601, "Wiebke", "pw", winusername:="wiebke")
        Testdatenbank.Ausfuehren("INSERT INTO stempel (BenutzerID, Datum, Datum_End, Grund, sichtbar, notiz) VALUES (2601, @a, @e, 0, 1, 'Webtermin');", Nothing,
                                 New SqlParameter("@a", Date.Today.AddHours(8)), New SqlParameter("@e", Date.Today.AddHours(9)))
        ' Goes five levels up from the test output folder, then into the web project.
        Dim p3 = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "003_WebServiceZeiterfassung"))
        ' The folder is named after the fixture's database, so each class gets its own copy.
        Dim ordner = Path.Combine(Path.GetTempPath(), "zt_web_" & Testdatenbank.Name), seite = Path.Combine(ordner, "site")
        For Each datei In Directory.GetFiles(Path.Combine(p3, "src"), "*", SearchOption.AllDirectories)
            Dim ziel = seite & datei.Substring(Path.Combine(p3, "src").Length)
            Directory.CreateDirectory(Path.GetDirectoryName(ziel))
            File.Copy(datei, ziel)
        Next
        Dim config = XDocument.Load(Path.Combine(seite, "Web.config"))
        ' Single requires exactly one <add name="dbconnection">; the XML axis property rewrites
        ' its connectionString attribute.
        config.Descendants("add").Single(Function(a) a.@name = "dbconnection").@connectionString = Testdatenbank.Verbindung
        config.Save(Path.Combine(seite, "Web.config"))
        Dim port = FreierPort(), basis = $"http://127.0.0.1:{port}/"
        Dim start As New ProcessStartInfo("sh", $"start.sh {seite} {port} {FreierPort()}") With {.WorkingDirectory = p3, .UseShellExecute = False}
        ' Compiled pages and shadow copies go into the run's own folder, which is deleted in
        ' Finally.
        start.EnvironmentVariables("TMPDIR") = Directory.CreateDirectory(Path.Combine(ordner, "tmp")).FullName ' übersetzte Seiten, Schattenkopien
        Dim host = Process.Start(start)
        Try
            Dim frist = Date.Now.AddMinutes(2) ' bis nginx und der ASP.NET-Host antworten
            Do
                Try
                    Abrufen(basis & "Login.aspx", New CookieContainer).Close()
                    Exit Do
                Catch ex As WebException When Date.Now < frist AndAlso (ex.Response Is Nothing OrElse CType(ex.Response, HttpWebResponse).StatusCode = HttpStatusCode.BadGateway)
                    Threading.Thread.Sleep(500)
                End Try
            Loop
            ' A failed login answers without a redirect and shows the message in the page.
            Assert.Contains("Benutzername oder Passwort ist falsch.", Text(Anmelden(basis, New CookieContainer, "wiebke", "falsch")))
            Dim cookies As New CookieContainer
            Dim antwort = Anmelden(basis, cookies, "wiebke", "pw")
            ' A 302 to Default.aspx means success; cookies now hold this session.
            Assert.Equal(HttpStatusCode.Found, antwort.StatusCode)
            Assert.EndsWith("/Default.aspx", antwort.Headers("Location"))
            Assert.Contains("<td>Webtermin</td>", Text(Abrufen(basis & "Scheduler.aspx", cookies)))
            ' Meldet sich danach ein anderer an, zeigt der Kalender der ersten Sitzung weiter deren Einträge.
            Testdatenbank.Mitarbeiter(2602, "Kai", "pw2", winusername:="kai")
            Testdatenbank.Ausfuehren("INSERT INTO stempel (BenutzerID, Datum, Datum_End, Grund, sichtbar, notiz) VALUES (2602, @a, @e, 0, 1, 'Kaitermin');", Nothing,
                                     New SqlParameter("@a", Date.Today.AddHours(10)), New SqlParameter("@e", Date.Today.AddHours(11)))
            ' Kai's login uses its own container, so the next request checks that the first
            ' session's calendar does not switch to Kai.
            Using anmeldung = Anmelden(basis, New CookieContainer, "kai", "pw2") : Assert.Equal(HttpStatusCode.Found, anmeldung.StatusCode) : End Using
            Dim kalender = Text(Abrufen(basis & "Scheduler.aspx", cookies))
            Assert.Contains("<td>Webtermin</td>", kalender)
            Assert.DoesNotContain("<td>Kaitermin</td>", kalender)
            ' Ein neuer Termin aus dem Kalender wird gespeichert und dort angezeigt.
            Dim formular = Text(Abrufen(basis & "Scheduler.aspx", cookies))
            ' The planner's name prefix is read from its "$start" field; the other fields hang off
            ' the same prefix.
            Dim felder = VersteckteFelder(formular), planer = Regex.Match(formular, "name=""([\w$]*)\$start""").Groups(1).Value
            ' The format matches an HTML datetime-local value, e.g. "2024-05-06T12:00" style text.
            felder(planer & "$start") = Date.Today.ToString("yyyy-MM-dd") & "T12:00"
            felder(planer & "$end") = Date.Today.ToString("yyyy-MM-dd") & "T13:00"
            felder(planer & "$description") = "Neuer Webtermin"
            ' The field named by the bare prefix carries the button text, as a browser sends the
            ' clicked submit button.
            felder(planer) = "Einfügen"
            Absenden(basis & "Scheduler.aspx", cookies, felder).Close()
            Assert.Contains("<td>Neuer Webtermin</td>", Text(Abrufen(basis & "Scheduler.aspx", cookies)))
            ' Ebenso fragt die Auswertung der ersten Sitzung deren Einträge ab.
            Zuruecksenden(basis & "Default.aspx", cookies, "DashboardListe", "0").Close()
            Zuruecksenden(basis & "WebForm1.aspx", cookies, "", "").Close()
            ' The trailing space keeps IDs such as 26010 from satisfying the check.
            Assert.Contains("stempel.BenutzerID = 2601 ", File.ReadAllText(Path.Combine(seite, "App_Data", "Auswertungen", "2601", "Einzelnachweis.xml")))
            ' Richtet danach ein anderer dieselbe Auswertung ein, bleibt die Vorlage, wie sie ist, und die Abfrage der ersten Sitzung die ihre.
            Dim kai As New CookieContainer
            Anmelden(basis, kai, "kai", "pw2").Close()
            Zuruecksenden(basis & "Default.aspx", kai, "DashboardListe", "0").Close()
            Zuruecksenden(basis & "WebForm1.aspx", kai, "", "").Close()
            ' The template under App_Data must still equal the one in src, so per-user setup
            ' writes only into the user folders.
            Assert.Equal(File.ReadAllText(Path.Combine(p3, "src", "App_Data", "Auswertungen", "Einzelnachweis.xml")), File.ReadAllText(Path.Combine(seite, "App_Data", "Auswertungen", "Einzelnachweis.xml")))
            Assert.Contains("stempel.BenutzerID = 2601 ", File.ReadAllText(Path.Combine(seite, "App_Data", "Auswertungen", "2601", "Einzelnachweis.xml")))
            ' The callback from the first session must list only Wiebke's data, even after Kai's
            ' setup.
            Dim dashboard = Rueckruf(basis & "WebForm1.aspx", cookies, "ASPxDashboardViewer1")
            Assert.Contains("<td>Wiebke</td>", dashboard)
            Assert.DoesNotContain("<td>Kai</td>", dashboard)
        Finally
            ' start.sh wird zu nginx; dessen Kinder sind fastcgi-mono-server4 und die nginx-Arbeiter.
            Dim kinder = Process.Start(New ProcessStartInfo("pgrep", $"-P {host.Id}") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd()
            ' pgrep prints one child PID per line; joining them with spaces lets a single kill end
            ' the host and its children.
            Process.Start("kill", host.Id & " " & kinder.Replace(vbLf, " ")).WaitForExit()
            host.WaitForExit()
            ' start.sh's config file is named by port and lies outside ordner, so it is deleted
            ' separately.
            File.Delete($"/tmp/zeiterfassung-web-{port}.conf")
            Directory.Delete(ordner, True)
        End Try
    End Sub
End Class
