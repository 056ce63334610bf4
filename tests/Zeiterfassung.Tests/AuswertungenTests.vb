''' <summary>Übersicht Arbeitszeiten, Ressourcenverwaltung, Diagrammansicht und Kalenderexport.</summary>
<Collection("Datenbank")>
Public Class AuswertungenTests
    Implements IClassFixture(Of Testdatenbank)

    ''' <summary>
    ''' The profile and its assignment are created in one batch. IDENT_CURRENT('Zeitprofile')
    ''' supplies the ID just generated for the profile.
    ''' </summary>
    Private Shared Sub Profil(benutzer As Integer, tag As Date)
        Testdatenbank.Ausfuehren("INSERT INTO Zeitprofile (Bezeichnung, von, bis, farbe) VALUES ('Tag', '19000101 08:00:00', '19000101 16:00:00', 0); INSERT INTO Zeitprofil_zuordnung (zeitprofilID, mitarbeiterID, Datum) VALUES (IDENT_CURRENT('Zeitprofile'), @b, @d);", Nothing, New SqlParameter("@b", benutzer), New SqlParameter("@d", tag))
    End Sub

    ''' <summary>
    ''' The stamp is stored closed, visible (sichtbar 1) and confirmed (Status 1).
    ''' </summary>
    Private Shared Sub Stempel(benutzer As Integer, von As Date, bis As Date)
        Testdatenbank.Ausfuehren("INSERT INTO stempel (BenutzerID, Datum, Datum_End, sichtbar, Status) VALUES (@b, @von, @bis, 1, 1);", Nothing, New SqlParameter("@b", benutzer), New SqlParameter("@von", von), New SqlParameter("@bis", bis))
    End Sub

    <Fact>
    Public Sub UebersichtZeigtIstUndSollUndGegenbuchungVerringertDenAusgleich()
        ' The day used is the first day of the current year.
        Dim tag = New Date(Now.Year, 1, 1)
        Testdatenbank.Mitarbeiter(321, "Carl", "x")
        Profil(321, tag)
        ' From 7:00 to 17:00 is 10 h against the 8 h profile, which is +2 h, matching the first
        ' three expected values.
        Stempel(321, tag.AddHours(7), tag.AddHours(17))
        Dim werte As New List(Of String)
        ' The whole check runs inside the dialog handler while the overview form is open. Every
        ' value read there is collected in werte.
        Using d As New Dialoge(Dialoge.Einmal(Sub(fenster)
                                                  If TypeOf fenster Is Einführung Then fenster.Close()
                                                  Dim f = TryCast(fenster, Überstundenausgleich)
                                                  If f Is Nothing Then Return
                                                  f.DateEdit1.EditValue = tag : f.DateEdit2.EditValue = tag
                                                  ' The row is found by mitarbeiterid because other
                                                  ' tests add employees to the same database.
                                                  Dim h = Enumerable.Range(0, f.masterView.RowCount).First(Function(i) CInt(f.masterView.GetRowCellValue(i, "mitarbeiterid")) = 321)
                                                  werte.AddRange({"istzeit", "sollzeit", "dauer"}.Select(Function(spalte) f.masterView.GetRowCellDisplayText(h, spalte)))
                                                  ' Focusing the row makes LabelControl1 show the
                                                  ' overtime available for balancing, which is "2"
                                                  ' here.
                                                  f.masterView.FocusedRowHandle = h
                                                  werte.Add(f.LabelControl1.Text)
                                                  ' Balancing 2 hours uses up the 2 hours: the label
                                                  ' drops to "0" and the button is disabled. Deleting
                                                  ' that counter-booking afterwards brings the label
                                                  ' back to "2".
                                                  f.SpinEdit1.EditValue = 2
                                                  f.btnAusgleichen.PerformClick()
                                                  werte.AddRange({f.LabelControl1.Text, CStr(f.btnAusgleichen.Enabled)})
                                                  ' GegenbuchungLöschen is called by name through
                                                  ' Aufrufen.
                                                  Aufrufen(f, "GegenbuchungLöschen")
                                                  werte.Add(f.LabelControl1.Text)
                                                  f.Close()
                                              End Sub))
            ' BarButtonItem51 opens the overview that the handler above fills and reads.
            Klicken(1, Function(z) {z.BarButtonItem51})
        End Using
        ' The seven entries are, in order: actual time, target time, difference, balance before
        ' booking, balance after booking, button state, and balance after deletion.
        Assert.Equal({"10:00:00", "08:00:00", "+02:00:00", "2", "0", "False", "2"}, werte)
    End Sub

    <Fact>
    Public Sub UebersichtZeigtFehlzeitMitGegenbuchungUndMitStichtagNurArbeitszeit()
        Dim tag = New Date(Now.Year, 1, 1)
        Testdatenbank.Mitarbeiter(322, "Gustav", "x")
        Profil(322, tag)
        ' From 7:00 to 13:00 is 6 h of work against an 8 h profile.
        Stempel(322, tag.AddHours(7), tag.AddHours(13))
        ' Ein Grund, der nicht als Arbeitszeit zählt.
        Testdatenbank.Ausfuehren("INSERT INTO grund (Bezeichnung, Farbe, Aktiv, istarbeitszeit, bestaetigung, mobil) VALUES ('Dienstgang', '0', 1, 0, 0, 0);" &
                                 " INSERT INTO stempel (BenutzerID, Datum, Datum_End, Grund, sichtbar, Status) VALUES (322, @v, @b, IDENT_CURRENT('grund'), 1, 1);" &
                                 " INSERT INTO gegenbuchung (datum, benutzerid, dauer) VALUES (@t, 322, 1);", Nothing,
                                 New SqlParameter("@v", tag.AddHours(14)), New SqlParameter("@b", tag.AddHours(15)), New SqlParameter("@t", tag))
        Dim werte As New List(Of String)
        Using d As New Dialoge(Dialoge.Einmal(Sub(fenster)
                                                  If TypeOf fenster Is Einführung Then fenster.Close()
                                                  Dim f = TryCast(fenster, Überstundenausgleich)
                                                  If f Is Nothing Then Return
                                                  f.DateEdit1.EditValue = tag : f.DateEdit2.EditValue = tag
                                                  f.masterView.FocusedRowHandle = Enumerable.Range(0, f.masterView.RowCount).First(Function(i) CInt(f.masterView.GetRowCellValue(i, "mitarbeiterid")) = 322)
                                                  ' The 6 h worked against an 8 h target leave -2. The
                                                  ' 1 h counter-booking brings it to -3. The hour with
                                                  ' the non-working reason adds nothing.
                                                  werte.Add(f.LabelControl1.Text)
                                                  ' With the cut-off date checked, the second table of
                                                  ' the bound DataSet holds only "Arbeiten" rows for
                                                  ' this employee.
                                                  f.chkStichtag.Checked = True
                                                  ' DataTable.Select filters the rows by the
                                                  ' expression, and the LINQ Select then projects the
                                                  ' Status column.
                                                  werte.Add(String.Join(",", CType(f.GridControl1.DataSource, DataTable).DataSet.Tables(1).Select("mitarbeiterid = 322").Select(Function(r) r("Status"))))
                                                  f.Close()
                                              End Sub))
            Klicken(1, Function(z) {z.BarButtonItem51})
        End Using
        ' Fehlzeit 2 Std. und 1 Std. Gegenbuchung; "nur Arbeitszeit" gilt auch mit Stichtag.
        Assert.Equal({"-3", "Arbeiten"}, werte)
    End Sub

    <Fact>
    Public Sub RessourcenverwaltungFaerbtTageNachBesetzungUndListetDenTag()
        ' voll is the 10th of the current month and knapp the 11th.
        Dim voll = New Date(Now.Year, Now.Month, 10), knapp = voll.AddDays(1)
        Testdatenbank.Mitarbeiter(331, "Dora", "x")
        Testdatenbank.Mitarbeiter(332, "Emil", "x")
        ' Every active employee with ID > 1 gets profile 1 on voll, which is expected to colour
        ' that day green. On knapp only 331 works, which is expected to show red.
        Testdatenbank.Ausfuehren("INSERT INTO Zeitprofil_zuordnung (zeitprofilID, mitarbeiterID, Datum) SELECT 1, BenutzerID, @d FROM Mitarbeiter WHERE Aktiv = 1 AND ID > 1;", Nothing, New SqlParameter("@d", voll))
        Testdatenbank.Ausfuehren("INSERT INTO Zeitprofil_zuordnung (zeitprofilID, mitarbeiterID, Datum) VALUES (1, 331, @d);", Nothing, New SqlParameter("@d", knapp))
        ' The control is hosted in a 900×600 form so the date navigator gets a real size to paint
        ' and hit-test.
        Using f As New Form With {.Size = New Size(900, 600)}, r As New Ressourcenverwaltung With {.Dock = DockStyle.Fill}
            f.Controls.Add(r)
            f.Show()
            ' The navigator is painted into a bitmap of its own size by calling OnPaint with that
            ' bitmap's Graphics.
            Dim nav = r.DateNavigator1, bild As New Bitmap(nav.Width, nav.Height)
            ' Nine days before the 10th is the 1st, so both checked days fall in the displayed
            ' month.
            nav.DateTime = voll.AddDays(-9)
            Using g = Graphics.FromImage(bild)
                Aufrufen(nav, "OnPaint", New PaintEventArgs(g, nav.ClientRectangle))
            End Using
            ' zelle scans every pixel of the navigator and keeps those whose hit test gives tag.
            ' farbe then asks whether any of those pixels has exactly the colour c.
            Dim zelle = Function(tag As Date) (From x In Enumerable.Range(0, nav.Width) From y In Enumerable.Range(0, nav.Height) Where nav.GetHitInfo(New Point(x, y)).HitDate = tag Select New Point(x, y)).ToList()
            Dim farbe = Function(tag As Date, c As Color) zelle(tag).Any(Function(p) bild.GetPixel(p.X, p.Y).ToArgb() = c.ToArgb())
            Assert.True(farbe(voll, Color.Green))
            Assert.True(farbe(knapp, Color.Red))
            ' The click point is the middle pixel of knapp's list, found with integer division.
            Dim mitte = zelle(knapp)(zelle(knapp).Count \ 2)
            ' The click handler is called directly, with that point's coordinates.
            Aufrufen(r, "DateNavigator1_Click", nav, New MouseEventArgs(MouseButtons.Left, 1, mitte.X, mitte.Y, 0))
            ' The first list shows only 331, who works on knapp. The second list includes 332, who
            ' does not.
            Assert.Equal({"Dora Muster"}, r.ListBoxControl1.Items.Cast(Of Object).Select(Function(i) i.ToString()))
            Assert.Contains("Emil Muster", r.ListBoxControl2.Items.Cast(Of Object).Select(Function(i) i.ToString()))
        End Using
    End Sub

    <Fact>
    Public Sub DiagrammansichtZeigtDieStempelDesMitarbeitersImZeitraumUndKalenderGehtAlsIcs()
        Testdatenbank.Mitarbeiter(341, "Fritz", "x")
        ' User 341 gets stamps today, 3 days ago and 40 days ago. The stamp for 342 today must
        ' never appear in 341's data.
        Stempel(341, Today.AddHours(8), Today.AddHours(9))
        Stempel(341, Today.AddDays(-3).AddHours(8), Today.AddDays(-3).AddHours(9))
        Stempel(341, Today.AddDays(-40).AddHours(8), Today.AddDays(-40).AddHours(9))
        Stempel(342, Today.AddHours(8), Today.AddHours(9))
        ' The file is deleted first so the event count reads only this run's export.
        Dim datei = Path.Combine(Path.GetTempPath(), "zt_kalender.ics")
        File.Delete(datei)
        Anmeldung.aktiveBenutzerID = 341
        ' Speichern fills in and confirms the save dialog raised by the export.
        Using d As New Dialoge(Dialoge.Antwort(DialogResult.OK, Speichern(datei))), f As New ZeiterfassungNeu.Zeiterfassung()
            f.Show()
            f.BtnViewDiagrammAnsicht.PerformClick()
            Assert.True(f.DatumDashboardVon.Visible)
            ' Jede Änderung von "von" oder "bis" lädt die Auswertung neu.
            Dim tabelle = Function() CType(f.DashboardViewer2.Controls.OfType(Of TabControl).First().TabPages(0).Controls.OfType(Of DataGridView).First().DataSource, DataTable)
            Dim tage = Function() tabelle().Rows.Cast(Of DataRow).Select(Function(z) CDate(z("Datum"))).OrderBy(Function(t) t)
            ' The initial range shows only today's stamp.
            Assert.Equal({Today.AddHours(8)}, tage())
            ' Moving "von" back 5 days adds the stamp from 3 days ago. The stamp from 40 days ago
            ' stays outside the range.
            f.DatumDashboardVon.DateTime = Today.AddDays(-5)
            Assert.Equal({Today.AddDays(-3).AddHours(8), Today.AddHours(8)}, tage())
            ' Setting "bis" to yesterday drops today's stamp.
            f.DatumDashboardBis.DateTime = Today.AddDays(-1)
            Assert.Equal({Today.AddDays(-3).AddHours(8)}, tage())
            Assert.Equal("Fritz", tabelle().Rows(0)("mitarbeiter_Vorname"))
            f.SaveScheduleItem1.PerformClick()
        End Using
        ' Splitting on "BEGIN:VEVENT" yields one piece more than there are events, so exactly one
        ' event was written.
        Assert.Equal(1, Split(File.ReadAllText(datei), "BEGIN:VEVENT").Length - 1)
        Assert.Contains("SUMMARY:Fritz Muster", File.ReadAllText(datei))
    End Sub

    ''' <summary>Schließt die Einführung; trägt im Speichern-Dialog den Dateinamen ein und bestätigt.</summary>
    Private Shared Function Speichern(datei As String) As Action(Of Form)
        ' The returned handler is called for each shown form.
        Return Sub(f)
                   If TypeOf f Is Einführung Then f.Close()
                   Dim bf = BindingFlags.NonPublic Or BindingFlags.Instance
                   ' Non-public fields are read by name. When a form has no "owner" field,
                   ' GetField gives Nothing and ?. passes Nothing on, and when the field holds no
                   ' FileDialog, TryCast gives Nothing. Either way, unrelated forms are skipped.
                   Dim dlg = TryCast(f.GetType().GetField("owner", bf)?.GetValue(f), FileDialog)
                   If dlg Is Nothing Then Return
                   ' The path goes into the file name box, then the save button is clicked.
                   CType(GetType(FileDialog).GetField("fileNameComboBox", bf).GetValue(dlg), ComboBox).Text = datei
                   CType(GetType(FileDialog).GetField("openSaveButton", bf).GetValue(dlg), Button).PerformClick()
               End Sub
    End Function
End Class
