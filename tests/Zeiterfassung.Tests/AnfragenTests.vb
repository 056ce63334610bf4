''' <summary>Reiter Terminanfragen, Anträge bestätigen, ablehnen und zurückziehen.</summary>
<Collection("Datenbank")>
Public Class AnfragenTests
    Implements IClassFixture(Of Testdatenbank)

    ''' <summary>Mitarbeiter mit Zeitprofil 8-16 Uhr an drei Tagen und sein dreitägiger Urlaubsantrag über NeuerTermin.</summary>
    Friend Shared Sub Antrag(benutzer As Integer, name As String, tag As Date, Optional gruppe As Integer = 0)
        ' The rights value 2 passed here is the same one the form gets through .recht = 2 below.
        Testdatenbank.Mitarbeiter(benutzer, name, "x", 2, gruppe)
        ' The OUTPUT clause returns the new profile's ID, and Wert hands it back so the three
        ' assignments below can refer to it.
        Dim profil = Testdatenbank.Wert("INSERT INTO Zeitprofile (Bezeichnung, von, bis, farbe) OUTPUT Inserted.ID VALUES ('Tag', '19000101 08:00:00', '19000101 16:00:00', 0);")
        ' This adds one profile assignment per day for tag, tag+1 and tag+2, which covers exactly
        ' the three days entered in the form below.
        For i = 0 To 2
            Testdatenbank.Ausfuehren("INSERT INTO Zeitprofil_zuordnung (zeitprofilID, mitarbeiterID, Datum) VALUES (@p, @b, @d);", Nothing, New SqlParameter("@p", profil), New SqlParameter("@b", benutzer), New SqlParameter("@d", tag.AddDays(i)))
        Next
        ' Dialogs raised while the form saves are answered with OK through Dialoge.Antwort, so the
        ' click below runs to the end without stopping.
        Using d As New Dialoge(Dialoge.Antwort(DialogResult.OK)), f As New NeuerTermin With {.aktiverBenutzer = benutzer, .recht = 2}
            f.Show()
            ' Date and time are set on separate editors. The date editors span tag to tag+2, and
            ' the time editors take hours 8 and 16 from tag, so each day runs from 8:00 to 16:00.
            f.dtstart.DateTime = tag : f.dtend.DateTime = tag.AddDays(2)
            f.teStart.Time = tag.AddHours(8) : f.teEnd.Time = tag.AddHours(16)
            ' Reason ID 1 is the one that counts as vacation in the main-window tests.
            f.LookUpEdit1.EditValue = 1
            f.SimpleButton1.PerformClick()
        End Using
    End Sub

    ''' <summary>Öffnet das Hauptfenster als benutzer, wählt die Anfrage von name und klickt den Menüpunkt.</summary>
    Private Shared Function Aktion(benutzer As Integer, name As String, punkt As String, pruefen As Action(Of ZeiterfassungNeu.Zeiterfassung)) As List(Of String)
        ' The active user ID is set before the main window is constructed, so the window opens as
        ' that user.
        Anmeldung.aktiveBenutzerID = benutzer
        ' The handler closes the introduction form if it appears and answers other dialogs with
        ' OK.
        Using d As New Dialoge(Dialoge.Antwort(DialogResult.OK, Sub(e) If TypeOf e Is Einführung Then e.Close())), f As New ZeiterfassungNeu.Zeiterfassung()
            f.Show()
            ' This takes the first grid row whose Name starts with name. First throws when no row
            ' matches, and that fails the test.
            Dim zeile = Enumerable.Range(0, f.GridView1.RowCount).First(Function(h) CStr(f.GridView1.GetRowCellValue(h, "Name")).StartsWith(name))
            f.GridView1.FocusedRowHandle = zeile
            ' The context menu item is picked by its caption. If no item carries that text, First
            ' throws.
            f.GridControl1.ContextMenuStrip.Items.Cast(Of ToolStripItem).First(Function(m) m.Text = punkt).PerformClick()
            ' pruefen runs while the window is still open, before Using disposes it. The collected
            ' message texts are returned after that.
            pruefen(f)
            Return d.Meldungen
        End Using
    End Function

    Private Shared Function Status(benutzer As Integer) As String
        ' Each stamp row of the user is rendered as "Status/sichtbar", in date order, and joined
        ' with commas. Three unconfirmed rows give "0/False,0/False,0/False", and a user with no
        ' rows gives "".
        Return String.Join(",", sql.SqlDt("SELECT Status, sichtbar FROM stempel WHERE BenutzerID = @b ORDER BY Datum;", Testdatenbank.Verbindung, "MSSQL", New SqlParameter("@b", benutzer)).Rows.Cast(Of DataRow).Select(Function(r) $"{r(0)}/{r(1)}"))
    End Function

    <Fact>
    Public Sub BenutzerSiehtNurEigeneAnfrageAlsEineZeileUndZiehtSieZurueck()
        Antrag(301, "Uwe", #3/3/2031#)
        Antrag(302, "Vera", #3/3/2031#)
        ' Clicking Bestätigen as this user only produces the deactivation message checked below.
        ' The check then withdraws the request through a menu item chosen by position.
        Dim meldungen = Aktion(301, "Uwe", "Bestätigen", Sub(f)
                                                            Assert.Equal("Meine Terminanfragen", f.lcgMainTerminAnfragen.Text)
                                                            Assert.Equal("ausstehende Anträge (1)", f.lcgAusstehendeAntraege.Text)
                                                            ' The three-day chain shows as one row: Dauer is
                                                            ' 3.0, and Ende is 16:00 on the third day.
                                                            Assert.Equal(3.0, f.GridView1.GetRowCellValue(0, "Dauer"))
                                                            Assert.Equal(#3/5/2031 4:00:00 PM#, f.GridView1.GetRowCellValue(0, "Ende"))
                                                            ' The item at index 2 withdraws the request.
                                                            ' Afterwards the grid is empty, user 301 has no
                                                            ' stamp rows left, and user 302's three unconfirmed
                                                            ' rows are untouched.
                                                            f.GridControl1.ContextMenuStrip.Items(2).PerformClick()
                                                            Assert.Equal(0, f.GridView1.RowCount)
                                                        End Sub)
        Assert.Contains("Die Funktion wurde von der Administration deaktiviert.", meldungen)
        Assert.Equal("", Status(301))
        Assert.Equal("0/False,0/False,0/False", Status(302))
    End Sub

    <Fact>
    Public Sub AdminBestaetigtDieGanzeKette()
        Antrag(303, "Willi", #3/10/2031#)
        ' The confirming user gets rights value 0, where the applicant got 2.
        Testdatenbank.Mitarbeiter(311, "Anna", "x", 0)
        Aktion(311, "Willi", "Bestätigen", Sub(f)
                                               ' After confirming, the applicant appears in the
                                               ' last row of GridView2.
                                               Assert.Contains("Willi Muster", f.GridView2.GetRowCellValue(f.GridView2.RowCount - 1, "Name"))
                                               ' Der Urlaubskalender zeigt die Kette danach als sichtbar, obwohl die Zahl der Einträge gleich bleibt.
                                               Assert.Equal({"True", "True", "True"}, f.SchedulerControl2.Storage.Appointments.Items.Where(Function(a) CInt(a.ResourceId) = 303).Select(Function(a) a.Location))
                                           End Sub)
        ' All three rows of the chain are now Status 1 and visible.
        Assert.Equal("1/True,1/True,1/True", Status(303))
    End Sub

    <Fact>
    Public Sub GruppenleiterSiehtSeineGruppeUndLehntAb()
        ' IF NOT EXISTS lets this insert run again without a duplicate-key error, because the
        ' tests of this collection share one database.
        Testdatenbank.Ausfuehren("IF NOT EXISTS (SELECT * FROM Benutzergruppen WHERE gruppenid = 1) BEGIN INSERT INTO Benutzergruppen (gruppenid, Bezeichnung) VALUES (1, 'Lager') END;", Nothing)
        Antrag(304, "Xaver", #3/17/2031#, 1)
        Antrag(305, "Yvonne", #3/17/2031#)
        ' The group leader has rights 1 and is in group 1. Applicant 305 is in group 0, so that
        ' request must not appear in the leader's list.
        Testdatenbank.Mitarbeiter(312, "Bernd", "x", 1, 1)
        Aktion(312, "Xaver", "Ablehnen", Sub(f)
                                             ' After the rejection the pending grid is empty, and
                                             ' GridView3 lists the rejected applicant.
                                             Assert.Equal(0, f.GridView1.RowCount)
                                             Assert.Equal("Xaver Muster", f.GridView3.GetRowCellValue(0, "Name"))
                                         End Sub)
        ' Status 2 marks all three rows as rejected, and they stay invisible.
        Assert.Equal("2/False,2/False,2/False", Status(304))
    End Sub
End Class
