''' <summary>Macro anlegen (Tasks), unter "Meine Macros" zeigen, ändern und löschen, beide über das Menüband.</summary>
<Collection("Datenbank")>
Public Class MacrosTests
    Implements IClassFixture(Of Testdatenbank)

    ''' <summary>
    ''' The entire flow runs in one callback and depends on its order: create through Tasks, then in
    ''' Meine_Macros show, edit, save, delete, and finally a failing save.
    ''' </summary>
    <Fact>
    Public Sub MacroAnlegenZeigenAendernLoeschen()
        ' Equals the prefix plus the text put into txtMacroName below, so selecting by this name
        ' finds the new macro.
        Dim name = "SYRINEX-Zeiterfassung - Test " & Testdatenbank.Name
        ' Filled inside the callback and asserted only after the Using block ends.
        Dim gezeigt As New List(Of String), geaendert As New List(Of String), befehl = "", nachLoeschen As List(Of String) = Nothing
        ' Ob "Macro löschen" ohne gewähltes Macro bedienbar ist: beim Öffnen, nach Abwählen, nach dem Löschen.
        Dim loeschenAn As New List(Of Boolean), meldungen As List(Of String) = Nothing
        Using d As New Dialoge(Dialoge.Einmal(Sub(f)
                                                  If TypeOf f Is Einführung Then f.Close()
                                                  Dim t = TryCast(f, Tasks)
                                                  If t IsNot Nothing Then
                                                      t.txtMacroName.Text = "Test " & Testdatenbank.Name
                                                      ' Status 3 is read back as "3" and appears in the
                                                      ' stored command line as "',3,1,1,".
                                                      t.lookupGruende.EditValue = 3
                                                      ' 7.5 hours gives "07:30" and 16 hours gives "16:00"
                                                      ' in the collected values.
                                                      t.d8von.Time = Date.Today.AddHours(7.5)
                                                      t.d8bis.Time = Date.Today.AddHours(16)
                                                      t.chkCloseLastEntry.Checked = True
                                                      ' Items 0 and 4 are the ones read back as
                                                      ' "Montag,Freitag".
                                                      t.chklstboxWochentage.Items(0).CheckState = CheckState.Checked
                                                      t.chklstboxWochentage.Items(4).CheckState = CheckState.Checked
                                                      t.btnCreateMacro.PerformClick()
                                                      t.Close()
                                                  End If
                                                  Dim m = TryCast(f, Meine_Macros)
                                                  If m IsNot Nothing Then
                                                      ' First of three Enabled checks, taken before
                                                      ' anything is selected.
                                                      loeschenAn.Add(m.SimpleButton3.Enabled)
                                                      m.ListBoxControl1.SelectedItem = name
                                                      ' Appends six strings in a fixed order: name,
                                                      ' status, start, end, the checkbox state and the
                                                      ' checked weekdays joined by commas; the assertions
                                                      ' compare against this order.
                                                      Dim zeigen = Sub(ziel As List(Of String)) ziel.AddRange({m.TextEdit1.Text, CStr(m.LookUpEdit1.EditValue), m.TimeEdit1.Time.ToString("HH:mm"), m.TimeEdit2.Time.ToString("HH:mm"), CStr(m.CheckEdit1.Checked),
                                                                                                               String.Join(",", m.CheckedListBoxControl1.CheckedItems.Cast(Of DevExpress.XtraEditors.Controls.CheckedListBoxItem).Select(Function(i) i.Description.ToString()))})
                                                      zeigen(gezeigt)
                                                      ' Ändern: nur Montag, Ende 17:00.
                                                      m.CheckedListBoxControl1.Items(4).CheckState = CheckState.Unchecked
                                                      ' The new end time shows up as "17:00" and as "'
                                                      ' 17:00:00:00');" in the command line.
                                                      m.TimeEdit2.Time = Date.Today.AddHours(17)
                                                      m.txtPassword.Text = "geheim"
                                                      ' Ohne Status speichern: die Meldung "lückenlos".
                                                      m.LookUpEdit1.EditValue = Nothing
                                                      ' This first save, with the status cleared, produces
                                                      ' the "lückenlos" message; the status is then
                                                      ' restored and the save repeated.
                                                      m.SimpleButton1.PerformClick()
                                                      m.LookUpEdit1.EditValue = 3
                                                      m.SimpleButton1.PerformClick()
                                                      ' Selecting again reloads the editors from the saved
                                                      ' macro before they are read a second time.
                                                      m.ListBoxControl1.SelectedItem = name
                                                      zeigen(geaendert)
                                                      ' Reads the parameters of the scheduled task under
                                                      ' this name, which are checked against the expected
                                                      ' command line.
                                                      befehl = New TaskScheduler.ScheduledTasks().OpenTask(name).Parameters
                                                      ' With index -1 nothing is selected, which is the
                                                      ' second Enabled check.
                                                      m.ListBoxControl1.SelectedIndex = -1
                                                      loeschenAn.Add(m.SimpleButton3.Enabled)
                                                      m.ListBoxControl1.SelectedItem = name
                                                      m.SimpleButton3.PerformClick()
                                                      ' Item texts are taken after deletion so the
                                                      ' assertion can show the name is gone.
                                                      nachLoeschen = m.ListBoxControl1.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToList()
                                                      loeschenAn.Add(m.SimpleButton3.Enabled)
                                                      ' Speichern ohne gewähltes Macro bleibt ohne Wirkung.
                                                      m.SimpleButton1.PerformClick()
                                                      ' Neu anlegen (wie oben) und unter einem Namen speichern, den der Aufgabenplaner nicht speichern kann.
                                                      m.SimpleButton2.PerformClick()
                                                      m.ListBoxControl1.SelectedItem = name
                                                      m.TextEdit1.Text = "Test/" & Testdatenbank.Name
                                                      m.SimpleButton1.PerformClick()
                                                      ' The messages are copied before the form is closed;
                                                      ' the last of them must be the failure message.
                                                      meldungen = d.Meldungen.ToList()
                                                      m.Close()
                                                  End If
                                              End Sub))
            ' BarButtonItem19 and BarButtonItem20 are clicked in this order, which brings up the
            ' forms that the callback handles.
            Klicken(1, Function(z) {z.BarButtonItem19, z.BarButtonItem20})
        End Using
        Assert.Equal({"Test " & Testdatenbank.Name, "3", "07:30", "16:00", "True", "Montag,Freitag"}, gezeigt)
        Assert.Equal({"Test " & Testdatenbank.Name, "3", "07:30", "17:00", "True", "Montag"}, geaendert)
        ' Die Befehlszeile, mit der der Aufgabenplaner das Programm startet: erst ausstempeln, dann der Eintrag.
        Assert.StartsWith("-SQL:ausstempeln#1# -SQL:INSERT INTO stempel (BenutzerID, Datum, Grund,sichtbar,status,zeitprofil,Datum_End) VALUES (1,", befehl)
        Assert.Contains("' 07:30:00:00',3,1,1,", befehl)
        Assert.Contains("' 17:00:00:00');", befehl)
        Assert.DoesNotContain(name, nachLoeschen)
        ' Delete must be disabled all three times: on opening, after deselecting and after
        ' deleting.
        Assert.Equal({False, False, False}, loeschenAn)
        ' Produced by the save with the cleared status.
        Assert.Contains("Das Macro kann nicht erstellt werden. Bitte füllen Sie die Form lückenlos aus, um ein Macro erfolgreich zu erstellen.", meldungen)
        ' Nach dem misslungenen Speichern die Fehlermeldung und keine Erfolgsmeldung.
        Assert.Equal("Das Macro konnte nicht gespeichert werden.", meldungen.Last())
    End Sub
End Class
