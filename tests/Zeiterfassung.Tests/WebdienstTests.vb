''' <summary>
''' Der SOAP-Dienst, so aufgerufen wie ASP.NET ihn aufruft: neue Instanz je Aufruf, der Kopf
''' UserCredentials im Feld consumer, dann die Webmethode. Die Verbindung dbconnection kommt in die
''' Konfiguration des Testprozesses (sonst steht sie in Web.config).
''' </summary>
<Collection("Datenbank")>
Public Class WebdienstTests
    Implements IClassFixture(Of Testdatenbank)

    ''' <summary>
    ''' xunit builds a new instance for every test, after the class fixture has created the database
    ''' and set Testdatenbank.Name, so Verbindung already names this class's database. Removing
    ''' before adding leaves one entry under "dbconnection" however many tests ran before.
    ''' </summary>
    Public Sub New()
        ' Unter Mono lässt sich die geladene Sammlung ändern (RefreshSection liest die Datei nicht neu).
        ConfigurationManager.ConnectionStrings.Remove("dbconnection")
        ConfigurationManager.ConnectionStrings.Add(New ConnectionStringSettings("dbconnection", Testdatenbank.Verbindung))
    End Sub

    ''' <summary>
    ''' Each call gets a fresh service instance with the credentials in consumer, as ASP.NET would
    ''' do. Passing Nothing for both leaves the header empty; this is used where the method takes
    ''' name and password as its own arguments.
    ''' </summary>
    Private Shared Function Dienst(benutzer As String, passwort As String) As WebServiceZeiterfassung.SOAPHeaderService
        Return New WebServiceZeiterfassung.SOAPHeaderService With {.consumer = New WebServiceZeiterfassung.UserCredentials With {.userName = benutzer, .password = passwort}}
    End Function

    ''' <summary>
    ''' Counts the user's entries without an end time: 1 right after clocking in, 0 once the last
    ''' entry is closed.
    ''' </summary>
    Private Shared Function Offen(id As Integer) As Integer
        Return CInt(Testdatenbank.Wert("SELECT COUNT(*) FROM stempel WHERE BenutzerID = @b AND Datum_End IS NULL;", New SqlParameter("@b", id)))
    End Function

    <Fact>
    Public Sub GruendeMitarbeiterUndGruppenWerdenGelistet()
        ' The winusername is the name the tests pass as userName, and the password is stored
        ' encrypted by the fixture helper.
        Testdatenbank.Mitarbeiter(2501, "Wera", "geheim", winusername:="wera")
        ' Assert.Equal compares the sequences element by element, so the order in which the
        ' service returns the reasons must match this list.
        Assert.Equal({"Arbeiten", "Urlaub", "Feiertag", "Krank"}, Dienst("wera", "geheim").GetStatus().Select(Function(s) s.Bezeichnung))
        Assert.Equal("Krank", Dienst("wera", "geheim").GetStatusById(3).Bezeichnung)
        Assert.Contains("Wera", Dienst("wera", "geheim").GetMitarbeiterListe().Select(Function(m) m.vorname))
        ' Single fails unless the creation script leaves exactly one user group.
        Assert.Equal("Nicht zugeordnet", Dienst("wera", "geheim").GetBenutzergruppen().Single().Bezeichnung)
        ' The name and password are checked as arguments here, not from the header, so the service
        ' is built without credentials.
        Assert.Equal(2501, Dienst(Nothing, Nothing).GetMitarbeiterByName("wera", "geheim").MitarbeiterID)
    End Sub

    <Fact>
    Public Sub EinstempelnZeigtOffenAusstempelnSchliesst()
        Testdatenbank.Mitarbeiter(2502, "Stefan", "pw", winusername:="stefan")
        Assert.True(Dienst("stefan", "pw").SetCloseLastEintrag2(2502)) ' noch kein Eintrag, nichts zu schließen
        Assert.True(Dienst("stefan", "pw").SetStempelEintrag2(2502, 0, Nothing))
        Assert.False(Dienst("stefan", "pw").GetMitarbeiter(2502).Stempel.geschlossen)
        Assert.Null(Dienst("stefan", "pw").GetMitarbeiter(2502).Stempel.Ende)
        Assert.True(Dienst("stefan", "pw").SetCloseLastEintrag2(2502))
        Assert.True(Dienst("stefan", "pw").GetMitarbeiter(2502).Stempel.geschlossen)
        ' Die älteren Formen: Mitarbeiter- und Status-Objekt, Schließen mit Zeitpunkt bzw. ohne Prüfung.
        Dim m = Dienst("stefan", "pw").GetMitarbeiter(2502)
        Assert.True(Dienst("stefan", "pw").SetStempelEintrag(m, New WebServiceZeiterfassung.SOAPHeaderService.Status With {.StatusID = 3}, Nothing))
        Assert.Equal(1, Offen(2502))
        ' The closing time is one minute in the future, in the text format yyyyMMdd HH:mm:ss that
        ' the service parses.
        Assert.True(Dienst("stefan", "pw").SetCloseLastEintrag3(2502, Date.Now.AddMinutes(1).ToString("yyyyMMdd HH:mm:ss")))
        Assert.Equal(0, Offen(2502))
        Dienst("stefan", "pw").SetStempelEintrag2(2502, 0, Nothing)
        ' m was read before this entry was opened; closing via the object still closes the open
        ' entry, as the count of 0 shows.
        Assert.True(Dienst("stefan", "pw").SetCloseLastEintrag(m))
        Assert.Equal(0, Offen(2502))
    End Sub

    <Fact>
    Public Sub ImportCacheLegtOfflineStempelAn()
        Testdatenbank.Mitarbeiter(2503, "Olaf", "pw", winusername:="olaf")
        Dim zeit = Function(stunden As Integer) Date.Today.AddHours(stunden).ToUniversalTime().ToString("yyyyMMdd HH:mm:ss")
        Assert.True(Dienst("olaf", "pw").ImportCache({New WebServiceZeiterfassung.SOAPHeaderService.UserStempel With {.Userid = 2503, .statusid = 0, .zeit = zeit(8)},
                                                      New WebServiceZeiterfassung.SOAPHeaderService.UserStempel With {.Userid = 2503, .statusid = 3, .zeit = zeit(12)}}))
        Assert.Equal(2, CInt(Testdatenbank.Wert("SELECT COUNT(*) FROM stempel WHERE BenutzerID = 2503 AND notiz LIKE '%offline angelegt%';")))
        ' Der erste Eintrag endet, wo der zweite beginnt.
        Assert.Equal(Date.Today.AddHours(12), CDate(Testdatenbank.Wert("SELECT Datum_End FROM stempel WHERE BenutzerID = 2503 AND Grund = 0;")))
    End Sub

    <Fact>
    Public Sub FalschesPasswortWirdAbgewiesen()
        Testdatenbank.Mitarbeiter(2504, "Frida", "richtig", winusername:="frida")
        ' With a wrong password, the reads return Nothing and the write returns False. Offen then
        ' confirms that no row was written anyway.
        Assert.Null(Dienst("frida", "falsch").GetMitarbeiterListe())
        Assert.Null(Dienst("frida", "falsch").GetMitarbeiter(2504))
        Assert.False(Dienst("frida", "falsch").SetStempelEintrag2(2504, 0, Nothing))
        Assert.Equal(0, Offen(2504))
        Assert.Null(Dienst(Nothing, Nothing).GetMitarbeiterByName("frida", "falsch"))
    End Sub

    <Fact>
    Public Sub ServerversionUndBisherigeIstZeit()
        Testdatenbank.Mitarbeiter(2505, "Ida", "pw", winusername:="ida")
        Testdatenbank.Ausfuehren("INSERT INTO stempel (BenutzerID, Datum, Datum_End, Grund, sichtbar) VALUES (2505, @a, @e, 0, 1);", Nothing,
                                 New SqlParameter("@a", Date.Today.AddHours(1)), New SqlParameter("@e", Date.Today.AddHours(2.5)))
        ' The entry runs from 1:00 to 2:30, which is 1.5 hours, or 5400 seconds.
        Assert.Equal(5400, Dienst("ida", "pw").GetBisherigeIstZeit(2505))
        Assert.Matches("^\d+\.\d+\.\d+\.\d+$", Dienst("ida", "pw").GetServerVersion())
    End Sub
End Class
