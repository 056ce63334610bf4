''' <summary>Mitarbeiter, Benutzergruppen, Gründe und Zeitprofile über ihre Fenster.</summary>
<Collection("Datenbank")>
Public Class AdministrationTests
    Implements IClassFixture(Of Testdatenbank)

    ''' <summary>
    ''' Turns the single value a query gives into an Integer, so counts, ids and rights can be
    ''' compared with Assert.Equal as numbers; a value CInt cannot convert ends the test with an
    ''' exception, not a failed assertion.
    ''' </summary>
    Private Shared Function Zahl(abfrage As String) As Integer
        Return CInt(Testdatenbank.Wert(abfrage))
    End Function

    <Fact>
    Public Sub MitarbeiterAnlegenBearbeitenMitBildPasswortUndLoeschen()
        ' These are Shared fields, so every test that depends on rights sets them itself rather
        ' than relying on what an earlier test left behind.
        ZeiterfassungNeu.Zeiterfassung.recht = 0 : ZeiterfassungNeu.Zeiterfassung.angemeldeterBenutzer = 1
        ' A 400 by 200 PNG is written to the temp folder so that the file chooser has a real
        ' picture to pick; it is expected to come back 128 pixels wide.
        Dim bild = Path.Combine(Path.GetTempPath(), "zt_foto.png")
        Using b As New Bitmap(400, 200) : b.Save(bild, Imaging.ImageFormat.Png) : End Using
        ' The handler tells dialogs apart by type: the add-employee form is filled as Erika
        ' Muster, the password form gets the same new password twice, and any other form with an
        ' AcceptButton is treated as the file chooser; d.Meldungen is later searched for message
        ' texts.
        Using d As New Dialoge(Dialoge.Einmal(Sub(f)
                                          If TypeOf f Is MitarbeiterHinzufuegen Then
                                              Dim m = CType(f, MitarbeiterHinzufuegen)
                                              ' The radio value 1 chosen here is what the rechte
                                              ' check for Erika expects after the form closes.
                                              m.TextEdit1.Text = "Erika" : m.TextEdit2.Text = "Muster" : m.RadioGroup1.EditValue = 1
                                              m.SimpleButton1.PerformClick()
                                          ElseIf TypeOf f Is Passwort Then
                                              Dim p = CType(f, Passwort)
                                              p.TextEdit2.Text = "neu" : p.TextEdit3.Text = "neu"
                                              p.SimpleButton1.PerformClick()
                                          ElseIf f.AcceptButton IsNot Nothing Then ' Dateiauswahl
                                              ' Searches the top-level controls and their direct
                                              ' children only (each control plus its own controls)
                                              ' for the one editable ComboBox, the file name box,
                                              ' and types the picture's path into it; First throws
                                              ' if no such box exists.
                                              f.Controls.OfType(Of Control).SelectMany(Function(c) c.Controls.OfType(Of Control)().Concat({c})).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = bild
                                              f.AcceptButton.PerformClick()
                                          End If
                                      End Sub)), frm As New Einstellungen()
            frm.Show()
            ' A new form is expected to show the name of group 0, the one the group test keeps
            ' when it deletes.
            Assert.Equal("Nicht zugeordnet", frm.LookUpEdit1.Text)
            ' SimpleButton4 is expected to open the add-employee form handled above; the new row's
            ' BenutzerID is kept in neu for the picture check further down.
            frm.SimpleButton4.PerformClick()
            Dim neu = Zahl("SELECT BenutzerID FROM Mitarbeiter WHERE Vorname = 'Erika';")
            Assert.Equal(1, Zahl("SELECT rechte FROM Mitarbeiter WHERE Vorname = 'Erika';"))
            ' Employees are listed as first name and last name, so the exact text selects the new
            ' entry.
            frm.ListBoxControl1.SelectedIndex = frm.ListBoxControl1.FindStringExact("Erika Muster")

            frm.txtUrlaubGesamt.Text = "28"
            frm.txtEmail.Text = "erika@example.org"
            frm.ToggleSwitch2.IsOn = False
            frm.CheckedListBoxControl1.Items(1).CheckState = CheckState.Checked
            ' Validation runs before saving so that the edited values are taken over before
            ' btnSave reads them.
            frm.ValidateChildren()
            frm.btnSave.PerformClick()
            Assert.Equal("erika@example.org", Testdatenbank.Wert("SELECT email FROM Mitarbeiter WHERE Vorname = 'Erika';"))
            Assert.Equal(28, Zahl("SELECT urlaub FROM Mitarbeiter WHERE Vorname = 'Erika';"))
            ' Switching ToggleSwitch2 off is expected to store "0" and checking item 1 to store
            ' "True" for the holiday; both settings are put back after the Using block.
            Assert.Equal("0", AppconfigHelper.ReadConfigValue("EintraegeLöschen"))
            Assert.Equal("True", AppconfigHelper.ReadConfigValue("Heilige Drei Könige"))
            ' The remaining leave shows 28, the same as the total just saved.
            Assert.Equal("28", frm.txtUrlaubRest.Text)
            ' Ohne Vorjahresurlaub zeigt das Feld 0, der gespeicherte Anspruch des Vorjahres bleibt.
            AppconfigHelper.WriteConfigValue("Vorjahresurlaub", "0")
            ' Sets last year's leave directly in the table so that it can be checked that saving
            ' with Vorjahresurlaub off does not overwrite it.
            Testdatenbank.Ausfuehren("UPDATE Mitarbeiter SET urlaubvorjahr = 5 WHERE Vorname = 'Erika';", Nothing)
            Using ohne As New Einstellungen()
                ohne.Show()
                ohne.ListBoxControl1.SelectedIndex = ohne.ListBoxControl1.FindStringExact("Erika Muster")
                ohne.ValidateChildren()
                ohne.btnSave.PerformClick()
                ' Eine schon vergebene Kartennummer lässt das Speichern scheitern.
                ohne.txtKartennummer.Text = "1" : ohne.ValidateChildren()
                ' Card number 1 already belongs to another employee, so this save is expected to
                ' fail and report the error asserted below.
                ohne.btnSave.PerformClick()
            End Using
            ' Restored before the asserts that follow, so a failing assert does not leave
            ' Vorjahresurlaub at 0 for later tests.
            AppconfigHelper.WriteConfigValue("Vorjahresurlaub", "1")
            Assert.Contains("Beim Speichern der Änderungen ist ein Fehler aufgetreten.", d.Meldungen)
            Assert.Equal(5, Zahl("SELECT urlaubvorjahr FROM Mitarbeiter WHERE Vorname = 'Erika';"))

            frm.btnChangePW.PerformClick()
            ' The password is stored encrypted; decrypting it with the same key string must give
            ' back the "neu" entered in the password form.
            Assert.Equal("neu", Crypting.Entschlüsseln(CStr(Testdatenbank.Wert("SELECT passwort FROM Mitarbeiter WHERE Vorname = 'Erika';")), "SYRINEX-Zeiterfassung"))

            ' Aufrufen calls the picture editor's OnClick by name, which is expected to open the
            ' file chooser; the 400-pixel picture must then be 128 pixels wide both as stored for
            ' neu and as shown.
            Aufrufen(frm.PictureEdit1, "OnClick", EventArgs.Empty)
            Assert.Equal(128, frm.holeprofilBild(neu).Width)
            Assert.Equal(128, frm.PictureEdit1.Image.Width)

            frm.SimpleButton3.PerformClick()
            Assert.Equal(0, Zahl("SELECT COUNT(*) FROM Mitarbeiter WHERE Vorname = 'Erika';"))
            Assert.Contains("Der Mitarbeiter wurde erfolgreich gelöscht.", d.Meldungen)
            ' After the delete the list must hold exactly the employees with a BenutzerID above 0.
            Assert.Equal(Zahl("SELECT COUNT(*) FROM Mitarbeiter WHERE BenutzerID > 0;"), frm.ListBoxControl1.ItemCount)
        End Using
        AppconfigHelper.WriteConfigValue("EintraegeLöschen", "1")
        AppconfigHelper.WriteConfigValue("Heilige Drei Könige", "False")
    End Sub

    <Fact>
    Public Sub RechteBegrenzenDieListeUndDieSchaltflaechen()
        Testdatenbank.Mitarbeiter(50, "Leiter", "x", 1, 0)
        Testdatenbank.Mitarbeiter(51, "Kollege", "x", 2, 0)
        ' Fremd differs from the other two only in the last argument, 5 instead of 0, and that is
        ' what keeps it out of the leader's list below.
        Testdatenbank.Mitarbeiter(52, "Fremd", "x", 2, 5)
        Try
            ' With rights 2 the user sees only their own entry, and adding, deleting and editing
            ' permissions are all disabled.
            ZeiterfassungNeu.Zeiterfassung.recht = 2 : ZeiterfassungNeu.Zeiterfassung.angemeldeterBenutzer = 51
            Using frm As New Einstellungen()
                frm.Show()
                Assert.Equal(1, frm.ListBoxControl1.ItemCount)
                Assert.False(frm.SimpleButton3.Enabled OrElse frm.SimpleButton4.Enabled OrElse frm.chklistBerechtigung.Enabled)
            End Using
            ' With rights 1 the leader sees the colleague with the same last argument but not
            ' Fremd, may edit card numbers but not permissions.
            ZeiterfassungNeu.Zeiterfassung.recht = 1 : ZeiterfassungNeu.Zeiterfassung.angemeldeterBenutzer = 50
            Using frm As New Einstellungen()
                frm.Show()
                Assert.True(frm.ListBoxControl1.FindStringExact("Kollege Muster") >= 0)
                Assert.Equal(-1, frm.ListBoxControl1.FindStringExact("Fremd Muster"))
                Assert.True(frm.txtKartennummer.Enabled)
                Assert.False(frm.chklistBerechtigung.Enabled)
            End Using
            Using z As New ZeiterfassungNeu.Zeiterfassung()
                ' rechteAktualisieren is called by name with a rights level: level 1 disables the
                ' group configuration but keeps BarButtonItem12, level 2 also disables
                ' BarButtonItem12.
                Aufrufen(z, "rechteAktualisieren", 1)
                Assert.False(z.btnConfigBenutzergruppen.Enabled)
                Assert.True(z.BarButtonItem12.Enabled)
                Aufrufen(z, "rechteAktualisieren", 2)
                Assert.False(z.BarButtonItem12.Enabled)
            End Using
        Finally
            ' Runs even when an assert fails, because the database is shared by every test in the
            ' "Datenbank" collection.
            Testdatenbank.Ausfuehren("DELETE FROM Mitarbeiter WHERE BenutzerID IN (50, 51, 52);", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub QRCodeUndUrlaubsantragsvorlage()
        ZeiterfassungNeu.Zeiterfassung.recht = 0 : ZeiterfassungNeu.Zeiterfassung.angemeldeterBenutzer = 1
        Dim bilder = 0
        ' The test changes the leave request template in the start folder; the Finally block
        ' copies the test database's copy back over it.
        Dim vorlage = Path.Combine(Application.StartupPath, "Urlaubsantrag.docx")
        ' An endpoint URL file is written for the duration of this test only and deleted again in
        ' Finally.
        File.WriteAllText(Path.Combine(Application.StartupPath, "EndpointUrl.txt"), "http://server:8080/Soapheaderservice.asmx")
        Try
            ' The leave-form editor gets a line appended and is saved through its click handler;
            ' the print preview form is recognised by its title, and the number of controls in its
            ' single FlowLayoutPanel is recorded before it is closed.
            Using d As New Dialoge(Dialoge.Einmal(Sub(f)
                                              If TypeOf f Is Urlaubszettel_bearbeiten Then
                                                  Dim u = CType(f, Urlaubszettel_bearbeiten)
                                                  u.MemoEdit1.Text &= vbCrLf & "Genehmigt von der Geschäftsleitung"
                                                  Aufrufen(u, "SimpleButton1_Click", u, EventArgs.Empty)
                                              ElseIf f.Text = "Druckvorschau" Then
                                                  bilder = f.Controls.OfType(Of FlowLayoutPanel).Single().Controls.Count
                                                  f.Close()
                                              End If
                                          End Sub)), frm As New Einstellungen()
                frm.Show()
                ' The two click handlers are called by name in this order; between them they are
                ' expected to open the dialogs handled above.
                Aufrufen(frm, "SimpleButton5_Click", frm, EventArgs.Empty)
                Aufrufen(frm, "SimpleButton2_Click", frm, EventArgs.Empty)
            End Using
            Assert.Equal(1, bilder)
            ' The appended text must end up in the last paragraph of the saved template.
            Assert.Contains("Genehmigt von der Geschäftsleitung", Novacode.DocX.Load(vorlage).Paragraphs.Last().Text)
        Finally
            File.Delete(Path.Combine(Application.StartupPath, "EndpointUrl.txt"))
            File.Copy(Testdatenbank.Pfad("Urlaubsantrag.docx"), vorlage, True)
        End Try
    End Sub

    <Fact>
    Public Sub BenutzergruppenAnlegenAendernUndLoeschenMitNeunummerierung()
        ' An employee in group 3 shows how deleting a group renumbers the groups above it.
        Testdatenbank.Mitarbeiter(60, "Gruppe3", "x", 2, 3)
        Try
            ' Every question is answered with Yes, so the delete below is confirmed.
            Using d As New Dialoge(Dialoge.Antwort(DialogResult.Yes)), frm As New Benutzergruppen()
                frm.Show()
                For Each name In {"Büro", "Lager", "Werkstatt"}
                    frm.TextEdit2.Text = name
                    frm.ColorPickEdit2.Color = Color.Red
                    Aufrufen(frm, "SimpleButton2_Click", frm, EventArgs.Empty)
                Next
                ' After three inserts the third group has id 3, and the colour is stored as an
                ' "A,R,G,B" text: red gives "255,255,0,0".
                Assert.Equal("255,255,0,0", Testdatenbank.Wert("SELECT Farbe FROM Benutzergruppen WHERE gruppenid = 3;"))
                frm.ListBoxControl1.SelectedIndex = 1
                Assert.Equal(Color.FromArgb(255, 255, 0, 0), frm.ColorPickEdit1.Color)
                frm.TextEdit1.Text = "Versand"
                ' The second entry in the list is group 2, which is renamed here.
                Aufrufen(frm, "SimpleButton1_Click", frm, EventArgs.Empty)
                Assert.Equal("Versand", Testdatenbank.Wert("SELECT Bezeichnung FROM Benutzergruppen WHERE gruppenid = 2;"))
                frm.ListBoxControl1.SelectedIndex = 0
                ' Deleting group 1 moves every higher group down by one: Versand goes from 2 to 1,
                ' Werkstatt from 3 to 2, and employee 60 from group 3 to 2, as checked after the
                ' form closes.
                Aufrufen(frm, "SimpleButton3_Click", frm, EventArgs.Empty)
                Assert.Equal({"Versand", "Werkstatt"}, frm.ListBoxControl1.Items.Cast(Of Object).Select(Function(x) x.ToString()).ToArray())
                ' Löschen ohne Auswahl lässt die Gruppe 0 und die Nummern stehen.
                frm.ListBoxControl1.SelectedIndex = -1
                Aufrufen(frm, "SimpleButton3_Click", frm, EventArgs.Empty)
                Assert.Equal("Nicht zugeordnet", Testdatenbank.Wert("SELECT Bezeichnung FROM Benutzergruppen WHERE gruppenid = 0;"))
            End Using
            Assert.Equal("Werkstatt", Testdatenbank.Wert("SELECT Bezeichnung FROM Benutzergruppen WHERE gruppenid = 2;"))
            Assert.Equal(2, Zahl("SELECT gruppe FROM Mitarbeiter WHERE BenutzerID = 60;"))
        Finally
            ' Keeps group 0, which the employee test expects to find as "Nicht zugeordnet".
            Testdatenbank.Ausfuehren("DELETE FROM Benutzergruppen WHERE gruppenid > 0; DELETE FROM Mitarbeiter WHERE BenutzerID = 60;", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub GruendeImStatusfensterAnlegenUndAendernLabelsSchreibtDieFarbeAlsZahl()
        Dim zeilen = 0
        Try
            ' The handler closes the introduction form, creates the reason "Dienstreise" with
            ' three boxes checked, edits its row in the status grid, and sets the colour of the
            ' label editor named "1" to green.
            Using d As New Dialoge(Dialoge.Einmal(Sub(f)
                                              If TypeOf f Is Einführung Then
                                                  f.Close()
                                              ElseIf TypeOf f Is Status Then
                                                  Dim s = CType(f, Status)
                                                  s.SimpleButton1.PerformClick()
                                                  zeilen = s.GridView1.RowCount
                                                  ' The row is found by its name rather than by
                                                  ' position, since the grid's order is not fixed by
                                                  ' this test.
                                                  Dim zeile = Enumerable.Range(0, zeilen).First(Function(i) s.GridView1.GetRowCellValue(i, "Bezeichnung").ToString() = "Dienstreise")
                                                  s.GridView1.SetRowCellValue(zeile, "bestaetigung", True)
                                                  s.GridView1.SetRowCellValue(zeile, "Farbe", Color.Yellow.ToArgb())
                                                  s.SimpleButton2.PerformClick()
                                                  s.Close()
                                              ElseIf TypeOf f Is GrundErstellen Then
                                                  Dim g = CType(f, GrundErstellen)
                                                  g.TextEdit1.Text = "Dienstreise" : g.ColorPickEdit1.Color = Color.Blue
                                                  g.CheckEdit1.Checked = True : g.CheckEdit2.Checked = True : g.CheckEdit4.Checked = True
                                                  g.SimpleButton1.PerformClick()
                                              ElseIf TypeOf f Is Labels Then
                                                  Dim l = CType(f, Labels)
                                                  l.LayoutControlGroup2.Items.OfType(Of DevExpress.XtraLayout.LayoutControlItem).Select(Function(i) i.Control).OfType(Of DevExpress.XtraEditors.ColorPickEdit).First(Function(c) c.Name = "1").Color = Color.Green
                                                  l.SimpleButton1.PerformClick()
                                              End If
                                          End Sub))
                ' Klicken is given 1 and the main form's BarButtonItem12 and btnConfigStatus,
                ' which are expected to lead to the status form handled above.
                Klicken(1, Function(z) {z.BarButtonItem12, z.btnConfigStatus})
            End Using
            ' Four rows are expected in the grid once the new reason has been added.
            Assert.Equal(4, zeilen)
            Assert.Equal(1, Zahl("SELECT COUNT(*) FROM grund WHERE Bezeichnung = 'Dienstreise' AND Aktiv = 1 AND istarbeitszeit = 1 AND bestaetigung = 1 AND mobil = 1;"))
            ' The yellow set in the grid replaces the blue chosen when the reason was created, and
            ' it is stored as the integer ARGB value.
            Assert.Equal(Color.Yellow.ToArgb(), CInt(Testdatenbank.Wert("SELECT Farbe FROM grund WHERE Bezeichnung = 'Dienstreise';")))
            Assert.Equal(Color.Green.ToArgb(), CInt(Testdatenbank.Wert("SELECT Farbe FROM grund WHERE ID = 1;")))
        Finally
            ' Removes the new reason and puts back the colour value of reason 1 that the labels
            ' form changed.
            Testdatenbank.Ausfuehren("DELETE FROM grund WHERE Bezeichnung = 'Dienstreise'; UPDATE grund SET Farbe = '-16744448' WHERE ID = 1;", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub ZeitprofileAnlegenZuweisenUndLoeschen()
        Testdatenbank.Mitarbeiter(70, "Profilnutzer", "x")
        ' Finds the first Monday on or after 2 March: DayOfWeek counts Sunday as 0, so (8 − day)
        ' Mod 7 is 0 for a Monday, 6 for a Tuesday and 1 for a Sunday.
        Dim montag = New Date(Now.Year, 3, 2).AddDays((8 - CInt(New Date(Now.Year, 3, 2).DayOfWeek)) Mod 7)
        Try
            Using d As New Dialoge(Dialoge.Einmal(Sub(f)
                                              If TypeOf f Is AddZeitprofil Then
                                                  Dim a = CType(f, AddZeitprofil)
                                                  a.TextEdit1.Text = "Frühschicht" : a.TimeEdit1.EditValue = Date.Today.AddHours(6) : a.TimeEdit2.EditValue = Date.Today.AddHours(14) : a.ColorPickEdit1.Color = Color.Orange
                                                  ' Adds Frühschicht, renames it to Frühdienst, adds
                                                  ' Spätdienst and deletes the second entry; the
                                                  ' rename to Nachtdienst then fails because the rows
                                                  ' were changed in between, so Frühdienst is what
                                                  ' stays.
                                                  a.SimpleButton2.PerformClick()
                                                  a.TextEdit1.Text = "Frühdienst" : a.ValidateChildren()
                                                  a.SimpleButton1.PerformClick()
                                                  a.TextEdit1.Text = "Spätdienst" : a.SimpleButton2.PerformClick()
                                                  a.ListBoxControl1.SelectedIndex = 1 : a.SimpleButton3.PerformClick()
                                                  ' Zwischenzeitlich anderswo geändert: das Ändern scheitert und wird gemeldet.
                                                  Testdatenbank.Ausfuehren("UPDATE Zeitprofile SET farbe = 1;", Nothing)
                                                  a.TextEdit1.Text = "Nachtdienst" : a.ValidateChildren()
                                                  a.SimpleButton1.PerformClick()
                                                  f.Close()
                                              End If
                                          End Sub)), frm As New profile()
                frm.Show()
                ' SimpleButton1 is expected to open the profile dialog handled above.
                frm.SimpleButton1.PerformClick()
                Assert.Equal("Frühdienst", Testdatenbank.Wert("SELECT Bezeichnung FROM Zeitprofile;"))
                Assert.Contains("Beim Ändern des Zeitprofils ist ein Fehler aufgetreten.", d.Meldungen)
                Assert.DoesNotContain("Operation fehlgeschlagen. Beim Löschen des Zeitprofils ist ein Fehler aufgetreten.", d.Meldungen)
                ' The label shows the 06:00 start of the profile that remains.
                Assert.Equal("06:00:00", frm.LabelControl1.Text)
                ' The last entry in the list is expected to be Profilnutzer, id 70, the employee
                ' the counts below query.
                frm.lstMitarbeiter.SelectedIndex = frm.lstMitarbeiter.ItemCount - 1
                frm.DateNavigator1.SelectedRanges.Clear()
                ' The range's end day is not included, so the 14 days from montag hold 10
                ' weekdays; with CheckEdit1 on only these weekdays are assigned, which the count
                ' expects.
                frm.DateNavigator1.SelectedRanges.Add(New DevExpress.XtraEditors.Controls.DateRange(montag, montag.AddDays(14)))
                frm.CheckEdit1.Checked = True
                frm.SimpleButton2.PerformClick()
                Assert.Equal(10, Zahl("SELECT COUNT(*) FROM Zeitprofil_zuordnung WHERE mitarbeiterID = 70;"))
                frm.DateNavigator1.SelectedRanges.Clear()
                frm.DateNavigator1.SelectedRanges.Add(New DevExpress.XtraEditors.Controls.DateRange(montag, montag.AddDays(14)))
                ' Choosing entry 0 reduces the selection to the two Mondays, montag and montag
                ' plus 7, both already assigned.
                frm.ComboBoxEdit1.SelectedIndex = 0
                Assert.Equal({montag, montag.AddDays(7)}, frm.DateNavigator1.Selection.Cast(Of Date).ToArray())
                ' Assigning again adds no rows: the count stays at 10 and the message about
                ' existing assignments is shown instead.
                frm.SimpleButton2.PerformClick()
                Assert.Equal(10, Zahl("SELECT COUNT(*) FROM Zeitprofil_zuordnung WHERE mitarbeiterID = 70;"))
                Assert.Contains(d.Meldungen, Function(m) m.StartsWith("In dem von Ihnen ausgewählten Zeitraum sind bereits Zeitprofile zugeordnet."))
                Using a As New AddZeitprofil()
                    a.Show()
                    ' A profile that still has assignments cannot be deleted; the refusal message
                    ' is expected.
                    a.SimpleButton3.PerformClick()
                End Using
                Assert.Contains(d.Meldungen, Function(m) m.StartsWith("Das von Ihnen gewählte Zeitprofil enthält noch aktive Zuweisungen."))
                frm.DateNavigator1.SelectedRanges.Clear()
                frm.DateNavigator1.SelectedRanges.Add(New DevExpress.XtraEditors.Controls.DateRange(montag, montag.AddDays(7)))
                ' Removing assignments over the first week (end day excluded) removes its 5
                ' weekdays, leaving 5.
                frm.SimpleButton3.PerformClick()
                Assert.Equal(5, Zahl("SELECT COUNT(*) FROM Zeitprofil_zuordnung WHERE mitarbeiterID = 70;"))
                ' Nur ein Samstag gewählt: der Filter lässt keinen Tag übrig, erneutes Einschalten filtert nichts mehr.
                frm.CheckEdit1.Checked = False
                frm.DateNavigator1.SelectedRanges.Clear()
                frm.DateNavigator1.SelectedRanges.Add(New DevExpress.XtraEditors.Controls.DateRange(montag.AddDays(5), montag.AddDays(6)))
                frm.CheckEdit1.Checked = True
                frm.CheckEdit1.Checked = False
                frm.CheckEdit1.Checked = True
                ' Both the first check and checking again after unchecking leave no range
                ' selected.
                Assert.Equal(0, frm.DateNavigator1.SelectedRanges.Count)
            End Using
        Finally
            ' Clears every profile and assignment together with the test employee, so the next run
            ' starts from empty tables.
            Testdatenbank.Ausfuehren("DELETE FROM Zeitprofil_zuordnung; DELETE FROM Zeitprofile; DELETE FROM Mitarbeiter WHERE BenutzerID = 70;", Nothing)
        End Try
    End Sub
End Class
