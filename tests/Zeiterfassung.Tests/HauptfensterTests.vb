''' <summary>Hauptfenster, Stempeln, neuer Eintrag, Eintrag bearbeiten, ändern und löschen.</summary>
<Collection("Datenbank")>
Public Class HauptfensterTests
    Implements IClassFixture(Of Testdatenbank)
    ''' <summary>
    ''' Heute is fixed once, and every stamp date in these tests is built relative to it.
    ''' </summary>
    Private Shared ReadOnly Heute As Date = Date.Today

    ''' <summary>
    ''' The stamp is stored visible and confirmed. Omitted arguments become NULL. The highest ID in
    ''' stempel is returned as the new row's ID.
    ''' </summary>
    Private Shared Function Stempel(benutzer As Integer, von As Date, bis As Date?, Optional grund As Integer? = Nothing, Optional verkettung As Integer? = Nothing, Optional dokument As String = Nothing) As Integer
        Testdatenbank.Ausfuehren("INSERT INTO stempel (BenutzerID, Datum, Datum_End, Grund, sichtbar, Status, verkettung, dokument) VALUES (@b, @v, @e, @g, 1, 1, @k, @d);", Nothing, New SqlParameter("@b", benutzer), New SqlParameter("@v", von),
                                 New SqlParameter("@e", If(bis, CObj(DBNull.Value))), New SqlParameter("@g", If(grund, CObj(DBNull.Value))), New SqlParameter("@k", If(verkettung, CObj(DBNull.Value))), New SqlParameter("@d", If(dokument, CObj(DBNull.Value))))
        Return CInt(Testdatenbank.Wert("SELECT MAX(ID) FROM stempel;"))
    End Function

    Private Shared Function Wert(abfrage As String, Optional id As Integer = 0) As Object
        Return Testdatenbank.Wert(abfrage, New SqlParameter("@id", id))
    End Function

    Private Shared Function Termine(frm As ZeiterfassungNeu.Zeiterfassung) As List(Of Appointment)
        ' The appointments are sorted by start time, so tests can compare them positionally.
        Return frm.SchedulerControl1.DataStorage.Appointments.Items.OrderBy(Function(a) a.Start).ToList()
    End Function

    Private Shared Function Zeitpanel(frm As ZeiterfassungNeu.Zeiterfassung) As List(Of String)
        ' These are the texts of all layout items in the time panel.
        Return frm.lcgAuswertung.Items.Cast(Of DevExpress.XtraLayout.BaseLayoutItem).Select(Function(i) i.Text).ToList()
    End Function

    <Fact>
    Public Sub HauptfensterZeigtGruppenMitarbeiterEintraegeUndZeiten()
        ' The new group takes the next free group ID.
        Dim gruppe = CInt(Wert("SELECT MAX(gruppenid) + 1 FROM Benutzergruppen;"))
        Testdatenbank.Ausfuehren("INSERT INTO Benutzergruppen (gruppenid, Bezeichnung, Farbe) VALUES (@g, 'Werkstatt', '255,200,230,200');", Nothing, New SqlParameter("@g", gruppe))
        Testdatenbank.Mitarbeiter(61, "Anna", "pw", 0, 0)
        Testdatenbank.Mitarbeiter(62, "Bernd", "pw", 2, gruppe)
        Stempel(61, Heute.AddHours(8), Heute.AddHours(12.5))
        Stempel(62, Heute.AddHours(9), Heute.AddHours(10))
        Stempel(62, Heute.AddDays(-1).AddHours(9), Heute.AddDays(-1).AddHours(11))
        Stempel(62, New Date(Heute.Year, 1, 2, 8, 0, 0), New Date(Heute.Year, 1, 2, 16, 0, 0), 1)
        ' Ein geänderter Grund behält seinen Platz unter den Status (SELECT ohne ORDER BY in Schlüsselfolge).
        Testdatenbank.Ausfuehren("UPDATE grund SET Bezeichnung = 'Urlaub' WHERE ID = 1;", Nothing)
        Dim einfuehrungen = 0
        Using d As New Dialoge(Dialoge.Antwort(DialogResult.OK, Sub(f)
                                                                    If TypeOf f Is Einführung Then einfuehrungen += 1 : f.Close()
                                                                End Sub))
            Dim frm = Hauptfenster(61)
            Try
                ' One navigation group is expected per group ID from 0 to the new one, so index
                ' gruppe is the new group.
                Assert.Equal(gruppe + 1, frm.NavBarControl1.Groups.Count)
                Assert.Equal("Bernd Muster", frm.NavBarControl1.Groups(gruppe).ItemLinks(0).Caption)
                ' The logged-in user 61 is selected at start, and only that user's stamp, at 8:00,
                ' is shown.
                Assert.Equal("61", frm.NavBarControl1.SelectedLink.ItemName)
                Assert.Equal({Heute.AddHours(8)}, Termine(frm).Select(Function(a) a.Start))
                Assert.Equal("Urlaub", frm.SchedulerControl1.DataStorage.Appointments.Statuses.GetById(1).DisplayName)
                ' From 8:00 to 12:30 is 4:30.
                Assert.Contains("Istzeit: 4:30 Std.", Zeitpanel(frm))

                frm.NavBarControl1.SelectedLink = frm.NavBarControl1.Groups(gruppe).ItemLinks(0)
                Assert.Equal({Heute.AddHours(9)}, Termine(frm).Select(Function(a) a.Start))
                ' The reason-1 stamp from earlier this year counts as one vacation day: an
                ' entitlement of 30 minus 1 leaves 29.
                Assert.Equal({"Istzeit: 1:00 Std.", "Urlaubsanspruch " & Heute.Year & ": 30 Tage", "Urlaub genommen: 1 Tage", "Resturlaub: 29 Tage"},
                             Zeitpanel(frm).Where(Function(z) z.StartsWith("Istzeit") OrElse z.StartsWith("Urlaub") OrElse z.StartsWith("Resturlaub:")))
                frm.DateEdit1.DateTime = Heute.AddDays(-1)
                Assert.Contains("Istzeit: 3:00 Std.", Zeitpanel(frm))

                ' This stamp goes straight into the database. BarButtonItem9 reloads, which brings
                ' the appointment count to 2.
                Stempel(62, Heute.AddHours(13), Heute.AddHours(14))
                frm.BarButtonItem9.PerformClick()
                Assert.Equal(2, Termine(frm).Count)
                frm.BarButtonItem25.PerformClick()
                ' The handler counts each introduction it closes, and exactly one is expected over
                ' opening the window and clicking this button.
                Assert.Equal(1, einfuehrungen)
            Finally
                HauptfensterSchliessen()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ZeitpanelZaehltStempelUeberEinenTagUndUrlaubAmJahresende()
        Testdatenbank.Mitarbeiter(67, "Dieter", "pw", 0, 0)
        Testdatenbank.Ausfuehren("UPDATE Mitarbeiter SET urlaubvorjahr = 3 WHERE BenutzerID = 67;", Nothing)
        ' The stamp runs from 8:00 yesterday to 9:00 today, which is 25 h, and all of it counts on
        ' yesterday.
        Stempel(67, Heute.AddDays(-1).AddHours(8), Heute.AddHours(9))
        ' A vacation day on the last day of the previous year uses up one of the 3 carried-over
        ' days: 3 − 1 = 2.
        Stempel(67, New Date(Heute.Year - 1, 12, 31, 8, 0, 0), New Date(Heute.Year - 1, 12, 31, 16, 0, 0), 1)
        Using d As New Dialoge(Dialoge.Antwort(DialogResult.OK, Sub(f) If TypeOf f Is Einführung Then f.Close()))
            Dim frm = Hauptfenster(67)
            Try
                frm.DateEdit1.DateTime = Heute.AddDays(-1)
                Assert.Equal({"Istzeit: 25:00 Std.", "Resturlaub Vorjahr: 2 Tage"}, Zeitpanel(frm).Where(Function(z) z.StartsWith("Istzeit") OrElse z.StartsWith("Resturlaub Vorjahr")))
            Finally
                HauptfensterSchliessen()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AktionenStempelnEinUndAusUndMitGrund()
        Testdatenbank.Mitarbeiter(63, "Carla", "pw", 0, 0)
        Using d As New Dialoge(Dialoge.Antwort(DialogResult.OK, Sub(f) If TypeOf f Is Einführung Then f.Close()))
            Dim frm = Hauptfenster(63)
            Dim eintraege = frm.RibbonControl1.Items.Count
            Try
                ' Single throws when none or several items carry the caption.
                Dim aktion = Function(name As String) frm.BarSubItem9.ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink).Single(Function(l) l.Item.Caption = name).Item
                Assert.Equal({"Ein-/Ausgestempelt", "Urlaub", "Feiertag", "Krank"}, frm.BarSubItem9.ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink).Select(Function(l) l.Item.Caption).Take(4))
                ' The first click opens a stamp with no end and no reason.
                aktion("Ein-/Ausgestempelt").PerformClick()
                Assert.Equal(1, Wert("SELECT COUNT(*) FROM stempel WHERE BenutzerID = 63 AND Datum_End IS NULL AND Grund IS NULL;"))
                ' The second click closes that stamp. Krank then adds a sick entry, and both
                ' entries lie within 2 minutes of now.
                aktion("Ein-/Ausgestempelt").PerformClick()
                aktion("Krank").PerformClick()
                Assert.Equal(2, Termine(frm).Count)
                Assert.True(Termine(frm).All(Function(a) Math.Abs((a.Start - Now).TotalMinutes) < 2 AndAlso Math.Abs((a.End - Now).TotalMinutes) < 2))
                aktion("Urlaub").PerformClick()
                ' Grund:geschlossen:sichtbar:Status; Urlaub braucht Bestätigung und wird zur Anfrage.
                Assert.Equal({":True:True:1", "3:True:True:1", "1:False:False:0"}, sql.SqlDt("SELECT Grund, Datum_End, sichtbar, Status FROM stempel WHERE BenutzerID = 63 ORDER BY ID;", Testdatenbank.Verbindung, "MSSQL").Rows.Cast(Of DataRow).Select(Function(r) $"{r("Grund")}:{Not IsDBNull(r("Datum_End"))}:{r("sichtbar")}:{r("Status")}"))

                ' Ein Zeitprofil nur für morgen macht heute arbeitsfrei.
                Testdatenbank.Ausfuehren("INSERT INTO Zeitprofil_zuordnung (zeitprofilID, mitarbeiterID, Datum) VALUES (1, 63, @t);", Nothing, New SqlParameter("@t", Heute.AddDays(1)))
                ' With today's profile missing, Krank is refused and the stamp count stays 3.
                aktion("Krank").PerformClick()
                Assert.Contains("An diesem Tag arbeitet der Mitarbeiter Carla Muster laut Zeitprofil nicht.", d.Meldungen)
                Assert.Equal(3, Wert("SELECT COUNT(*) FROM stempel WHERE BenutzerID = 63;"))
                frm.BarButtonItem9.PerformClick()
                Assert.Equal(eintraege, frm.RibbonControl1.Items.Count)
            Finally
                HauptfensterSchliessen()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub NeuerEintragUeberDreiTageWirdUrlaubsantrag()
        Testdatenbank.Mitarbeiter(64, "Dora", "pw", 2, 0)
        ' (DayOfWeek + 6) Mod 7 counts days since Monday, with Monday as 0 and Sunday as 6, so 7
        ' minus that gives the next Monday, 1 to 7 days ahead. A Wednesday gives (3 + 6) Mod 7 =
        ' 2, so 5 days ahead. A Monday gives 7.
        Dim montag = Heute.AddDays(7 - (Heute.DayOfWeek + 6) Mod 7)
        Dim erledigt = False
        Using d As New Dialoge(Dialoge.Antwort(DialogResult.OK, Sub(f)
                                                                    If TypeOf f Is Einführung Then f.Close()
                                                                    ' erledigt ensures the form is filled only the first
                                                                    ' time it appears.
                                                                    If TypeOf f Is NeuerTermin AndAlso Not erledigt Then
                                                                        erledigt = True
                                                                        Dim n = DirectCast(f, NeuerTermin)
                                                                        ' With the dates cleared, the first click is refused
                                                                        ' with the message checked below.
                                                                        n.dtstart.EditValue = Nothing : n.dtend.EditValue = Nothing
                                                                        n.teStart.Time = montag.AddHours(8) : n.teEnd.Time = montag.AddHours(16)
                                                                        n.LookUpEdit1.EditValue = 1
                                                                        n.BeginInvoke(Sub()
                                                                                          n.SimpleButton1.PerformClick() ' ohne Datum abgelehnt
                                                                                          n.dtstart.DateTime = montag : n.dtend.DateTime = montag.AddDays(2)
                                                                                          n.SimpleButton1.PerformClick()
                                                                                      End Sub)
                                                                    End If
                                                                End Sub))
            Dim frm = Hauptfenster(64)
            Try
                ' Rechtsklick in den Kalender, dann "Neuer Eintrag" im Kontextmenü.
                Dim menue As DevExpress.Utils.Menu.DXPopupMenu = Nothing
                AddHandler frm.SchedulerControl1.PopupMenuShowing, Sub(s, e) menue = e.Menu
                ' A right-click near the bottom-left of the scheduler raises PopupMenuShowing, and
                ' the handler above captures that menu.
                Aufrufen(frm.SchedulerControl1, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 1, frm.SchedulerControl1.Height - 2, 0))
                menue.Items.Single(Function(i) i.Caption = "Neuer Eintrag").OnClick()
            Finally
                HauptfensterSchliessen()
            End Try
            Assert.Contains("Das Ende muss nach dem Beginn liegen.", d.Meldungen)
            Assert.Contains("Die Anfrage wurde gespeichert und wartet auf Bestätigung.", d.Meldungen)
        End Using
        Dim dt = sql.SqlDt("SELECT Datum, sichtbar, Status, verkettung, dokument FROM stempel WHERE BenutzerID = 64 ORDER BY Datum;", Testdatenbank.Verbindung, "MSSQL")
        Assert.Equal({montag.AddHours(8), montag.AddDays(1).AddHours(8), montag.AddDays(2).AddHours(8)}, dt.Rows.Cast(Of DataRow).Select(Function(r) CDate(r("Datum"))))
        Assert.All(dt.Rows.Cast(Of DataRow), Sub(r)
                                                 ' Every row shares the first row's chain ID, is
                                                 ' invisible and has Status 0.
                                                 Assert.Equal({False, 0, dt.Rows(0)("verkettung")}, {r("sichtbar"), r("Status"), r("verkettung")})
                                                 ' Every row of the chain stores the same document
                                                 ' string.
                                                 Assert.Equal($"Dora Muster;{montag:dd.MM.yyyy};{montag.AddDays(2):dd.MM.yyyy};30;0;3;0", r("dokument"))
                                             End Sub)
    End Sub

    <Fact>
    Public Sub EintragBearbeitenAbschliessenNotierenUndUrlaubsantragDrucken()
        Testdatenbank.Mitarbeiter(65, "Emil", "pw", 0, 0)
        ' The three stamps are one closed, one open (no end) and one vacation stamp carrying a
        ' document string.
        Dim geschlossen = Stempel(65, Heute.AddHours(6), Heute.AddHours(7))
        Dim offen = Stempel(65, Heute.AddHours(8), Nothing)
        Dim urlaub = Stempel(65, Heute.AddHours(1), Heute.AddHours(2), 1, dokument:="Emil Muster;01.03.2027;03.03.2027;30;2;3;1")
        ' schritt is used once. The dialog handler takes it, clears it, and posts it with
        ' BeginInvoke so it runs on the shown edit form.
        Dim schritt As Action(Of CustomAppointmentForm) = Nothing, abschliessenSichtbar = False
        Using d As New Dialoge(Dialoge.Antwort(DialogResult.Yes, Sub(f)
                                                                     If TypeOf f Is Einführung Then f.Close()
                                                                     If TypeOf f Is CustomAppointmentForm AndAlso schritt IsNot Nothing Then
                                                                         Dim s = schritt : schritt = Nothing : f.BeginInvoke(Sub() s(DirectCast(f, CustomAppointmentForm)))
                                                                     End If
                                                                 End Sub))
            Dim frm = Hauptfenster(65)
            Try
                Dim bearbeiten = Sub(id As Integer, s As Action(Of CustomAppointmentForm))
                                     schritt = s
                                     ' Opening the edit form makes the dialog handler run the step
                                     ' that was just set.
                                     frm.SchedulerControl1.ShowEditAppointmentForm(Termine(frm).Single(Function(a) CInt(a.Id) = id))
                                 End Sub
                bearbeiten(geschlossen, Sub(f)
                                            f.ComboBoxEdit1.SelectedItem = "Krank"
                                            ' The accept button saves the change. The reason
                                            ' becomes 3, and the note records the change.
                                            CType(f.AcceptButton, IButtonControl).PerformClick()
                                        End Sub)
                Assert.Equal(3, Wert("SELECT Grund FROM stempel WHERE ID = @id;", geschlossen))
                Assert.Contains("auf Krank geändert.", CStr(Wert("SELECT notiz FROM stempel WHERE ID = @id;", geschlossen)))
                ' The image handler is called directly, and exactly one image is expected for the
                ' changed entry.
                Dim bilder As New AppointmentImagesEventArgs(Termine(frm).Single(Function(a) CInt(a.Id) = geschlossen))
                Aufrufen(frm, "SchedulerControl1_InitAppointmentImages", frm.SchedulerControl1, bilder)
                Assert.Single(bilder.ImageInfoList)
                ' Jedes weitere Öffnen des Formulars lässt die Liste der Status, wie sie ist.
                Dim statusAnzahl = frm.SchedulerControl1.DataStorage.Appointments.Statuses.Count

                bearbeiten(offen, Sub(f)
                                      f.TextEdit1.Text = "Pause vergessen"
                                      ' After these clicks the note text is stored and the open
                                      ' stamp gets an end time, both asserted below.
                                      f.SimpleButton3.PerformClick()
                                      abschliessenSichtbar = f.SimpleButton2.Visible
                                      f.SimpleButton2.PerformClick()
                                      f.Close()
                                  End Sub)
                Assert.True(abschliessenSichtbar)
                Assert.Contains("Pause vergessen", CStr(Wert("SELECT notiz FROM stempel WHERE ID = @id;", offen)))
                Assert.Equal(1, Wert("SELECT COUNT(*) FROM stempel WHERE ID = @id AND Datum_End IS NOT NULL;", offen))

                ' The temp subdirectories are listed first so the new document can be found
                ' through Except.
                Dim vorher = IO.Directory.GetDirectories(IO.Path.GetTempPath())
                bearbeiten(urlaub, Sub(f)
                                       Try
                                           ' A Win32Exception is caught because no program on this
                                           ' machine opens the .docx.
                                           f.SimpleButton1.PerformClick()
                                       Catch ex As ComponentModel.Win32Exception
                                           ' Hier gibt es kein Programm, das die .docx öffnet.
                                       Finally
                                           f.Close()
                                       End Try
                                   End Sub)
                Assert.Equal(statusAnzahl, frm.SchedulerControl1.DataStorage.Appointments.Statuses.Count)
                ' Single requires exactly one matching document among the new temp directories.
                Dim datei = IO.Directory.GetDirectories(IO.Path.GetTempPath()).Except(vorher).SelectMany(Function(o) IO.Directory.GetFiles(o, "Urlaubsantrag_Emil_Muster_*.docx")).Single()
                Using doc = DocumentFormat.OpenXml.Packaging.WordprocessingDocument.Open(datei, False)
                    Dim text = doc.MainDocumentPart.Document.InnerText
                    ' No "%" may remain in the text, and each expected value must appear.
                    Assert.DoesNotContain("%", text)
                    For Each w In {"Emil Muster", "01.03.2027", "03.03.2027", "30", "26", Now.ToString("dd.MM.yyyy")}
                        Assert.Contains(w, text)
                    Next
                End Using
            Finally
                HauptfensterSchliessen()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub GrundAendernUndLoeschenNurWennErlaubt()
        Testdatenbank.Mitarbeiter(66, "Fritz", "pw", 0, 0)
        Dim a = Stempel(66, Heute.AddHours(6), Heute.AddHours(7))
        ' Both stamps share chain 9066, so deleting one removes both, leaving a count of 0.
        Dim b = Stempel(66, Heute.AddHours(8), Heute.AddHours(9), verkettung:=9066)
        Stempel(66, Heute.AddDays(1).AddHours(8), Heute.AddDays(1).AddHours(9), verkettung:=9066)
        Using d As New Dialoge(Dialoge.Antwort(DialogResult.Yes, Sub(f) If TypeOf f Is Einführung Then f.Close()))
            Dim frm = Hauptfenster(66)
            Dim termin = Function(id As Integer) Termine(frm).Single(Function(x) CInt(x.Id) = id)
            Dim waehlen = Sub(id As Integer)
                              frm.SchedulerControl1.SelectedAppointments.Clear()
                              frm.SchedulerControl1.SelectedAppointments.Add(termin(id))
                          End Sub
            Try
                waehlen(a)
                ' Changing StatusKey on the appointment writes the new reason to the database at
                ' once.
                termin(a).StatusKey = 3
                Assert.Equal(3, Wert("SELECT Grund FROM stempel WHERE ID = @id;", a))
                waehlen(b)
                frm.SchedulerControl1.DeleteSelectedAppointments()
                Assert.Equal(0, Wert("SELECT COUNT(*) FROM stempel WHERE verkettung = 9066;"))

                AppconfigHelper.WriteConfigValue("EintraegeAendern", "0")
                AppconfigHelper.WriteConfigValue("EintraegeLöschen", "0")
                ' With both settings off and rights 2, the status change and the delete each
                ' produce the deactivation message, and the reason stays 3.
                ZeiterfassungNeu.Zeiterfassung.recht = 2
                waehlen(a)
                termin(a).StatusKey = 1
                frm.SchedulerControl1.DeleteSelectedAppointments()
                Assert.Equal(2, d.Meldungen.FindAll(Function(m) m = "Die Funktion wurde von der Administration deaktiviert.").Count)
                Assert.Equal(3, Wert("SELECT Grund FROM stempel WHERE ID = @id;", a))
            Finally
                ' The settings are reset even when an assertion fails, because the configuration
                ' is shared with later tests.
                AppconfigHelper.WriteConfigValue("EintraegeAendern", "1")
                AppconfigHelper.WriteConfigValue("EintraegeLöschen", "1")
                HauptfensterSchliessen()
            End Try
        End Using
    End Sub
End Class
