''' <summary>J17: Macro anlegen (Tasks), unter "Meine Macros" zeigen, ändern, ausführen und löschen.</summary>
<Collection("Datenbank")>
Public Class MacrosTests
    Implements IClassFixture(Of Testdatenbank)

    <Fact>
    Public Sub MacroAnlegenZeigenAendernAusfuehrenLoeschen()
        Testdatenbank.Ausfuehren("DELETE FROM stempel; INSERT INTO stempel (BenutzerID, Datum, sichtbar, Status) VALUES (9, GETDATE(), 1, 1);", Nothing)
        ZeiterfassungNeu.Zeiterfassung.angemeldeterBenutzer = 9
        Dim name = "SYRINEX-Zeiterfassung - Test " & Testdatenbank.Name
        Using d As New Dialoge(Dialoge.Antwort(DialogResult.Yes))
            Using t As New Tasks
                t.Show()
                t.txtMacroName.Text = "Test " & Testdatenbank.Name
                t.lookupGruende.EditValue = 3
                t.d8von.Time = Date.Today.AddHours(7.5)
                t.d8bis.Time = Date.Today.AddHours(16)
                t.chkCloseLastEntry.Checked = True
                t.chklstboxWochentage.Items(0).CheckState = CheckState.Checked
                t.chklstboxWochentage.Items(4).CheckState = CheckState.Checked
                t.btnCreateMacro.PerformClick()
            End Using
            Using m As New Meine_Macros
                m.Show()
                Assert.Contains(name, m.ListBoxControl1.Items.Cast(Of Object).Select(Function(i) i.ToString()))
                m.ListBoxControl1.SelectedItem = name
                Assert.Equal("Test " & Testdatenbank.Name, m.TextEdit1.Text)
                Assert.Equal(3, CInt(m.LookUpEdit1.EditValue))
                Assert.Equal("07:30 16:00", m.TimeEdit1.Time.ToString("HH:mm") & " " & m.TimeEdit2.Time.ToString("HH:mm"))
                Assert.True(m.CheckEdit1.Checked)
                Assert.Equal({"Montag", "Freitag"}, m.CheckedListBoxControl1.CheckedItems.Cast(Of DevExpress.XtraEditors.Controls.CheckedListBoxItem).Select(Function(i) i.Description.ToString()))

                ' Ändern: nur Montag, Ende 17:00.
                m.CheckedListBoxControl1.Items(4).CheckState = CheckState.Unchecked
                m.TimeEdit2.Time = Date.Today.AddHours(17)
                m.txtPassword.Text = "geheim"
                m.SimpleButton1.PerformClick()
                m.ListBoxControl1.SelectedItem = name
                Assert.Equal("07:30 17:00", m.TimeEdit1.Time.ToString("HH:mm") & " " & m.TimeEdit2.Time.ToString("HH:mm"))
                Assert.Equal({"Montag"}, m.CheckedListBoxControl1.CheckedItems.Cast(Of DevExpress.XtraEditors.Controls.CheckedListBoxItem).Select(Function(i) i.Description.ToString()))

                ' Die gespeicherte Befehlszeile, so gestartet wie der Aufgabenplaner es täte (J1).
                Dim aufgabe = New TaskScheduler.ScheduledTasks().OpenTask(name)
                ' Windows teilt die Befehlszeile an Leerzeichen (einfache Anführungszeichen bleiben), Mono wie eine Shell.
                Dim argumente = String.Join(" ", aufgabe.Parameters.Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(a) $"""{a}"""))
                Using p = Process.Start(New ProcessStartInfo("mono", $"ZeiterfassungNeu.exe {argumente}") With {.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory, .UseShellExecute = False})
                    Assert.True(p.WaitForExit(60000))
                End Using
                Assert.Equal(0, CInt(Testdatenbank.Wert("SELECT COUNT(*) FROM stempel WHERE Datum_End IS NULL;")))
                Assert.Equal(1, CInt(Testdatenbank.Wert("SELECT COUNT(*) FROM stempel WHERE BenutzerID = 9 AND Grund = 3 AND CONVERT(VARCHAR(8), Datum, 114) = '07:30:00' AND CONVERT(VARCHAR(8), Datum_End, 114) = '17:00:00';")))

                m.SimpleButton3.PerformClick()
                Assert.DoesNotContain(name, m.ListBoxControl1.Items.Cast(Of Object).Select(Function(i) i.ToString()))
            End Using
        End Using
    End Sub
End Class
