''' <summary>Start mit "update" legt fehlende Tabellen und Spalten aus der Ressource dbinfoschema an.</summary>
<Collection("Datenbank")>
Public Class SchemaTests
    Implements IClassFixture(Of Testdatenbank)

    <Fact>
    Public Sub StartMitUpdateLegtFehlendeTabelleUndSpaltenWiederAn()
        ' Removes stichtage, so the update run must create it again.
        Testdatenbank.Ausfuehren("DROP TABLE stichtage;", Nothing)
        ' Employee 21 with this name and password is what the login below selects.
        Testdatenbank.Mitarbeiter(21, "Udo", "geheim")
        ' Guards against logging in more than once if Anmeldung appears again.
        Dim angemeldet = False
        ' Anmelden (CodeMeter-Frage mit Nein), dann das Hauptfenster schließen: das beendet das Programm.
        Using d As New Dialoge(Dialoge.Antwort(DialogResult.No, Sub(f)
                                                                    If TypeOf f Is Einführung Then f.Close()
                                                                    Dim a = TryCast(f, Anmeldung)
                                                                    If a Is Nothing OrElse angemeldet Then Return
                                                                    angemeldet = True
                                                                    a.ComboBoxEdit1.SelectedItem = "Udo"
                                                                    a.TextEdit2.Text = "geheim"
                                                                    ' BeginInvoke queues the clicks on the form's
                                                                    ' message loop, so they run only after this callback
                                                                    ' has returned.
                                                                    a.BeginInvoke(Sub()
                                                                                      a.SimpleButton1.PerformClick()
                                                                                      ' The ?. skips closing when no main window is open.
                                                                                      Application.OpenForms.OfType(Of ZeiterfassungNeu.Zeiterfassung)().FirstOrDefault()?.Close()
                                                                                      a.Close()
                                                                                  End Sub)
                                                                End Sub))
            Try
                Fehlerbehandlung.Main({"update"})
            Finally
                ' startParameter is shared state; resetting it keeps later tests from starting
                ' with "update".
                Fehlerbehandlung.startParameter = Nothing
                ' Processes pending messages such as work queued by BeginInvoke.
                Application.DoEvents()
            End Try
        End Using
        ' A count of 2 means both benutzerid and datum exist again in the recreated table.
        Assert.Equal(2, CInt(Testdatenbank.Wert("SELECT COUNT(*) FROM information_schema.columns WHERE table_name = 'stichtage' AND column_name IN ('benutzerid', 'datum');")))
    End Sub
End Class
