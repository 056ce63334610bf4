''' <summary>Info; Webdienst bereitstellen (WSMessagebox).</summary>
<Collection("Datenbank")>
Public Class HilfeTests
    Implements IClassFixture(Of Testdatenbank)

    <Fact>
    Public Sub InfoZeigtVersionUndRestlicheTesteintraege()
        ' Clears stempel and inserts three rows, two for BenutzerID 1 and one for BenutzerID 2, so
        ' the label text checked at the end depends only on this known table state.
        Testdatenbank.Ausfuehren("DELETE FROM stempel; INSERT INTO stempel (BenutzerID, Datum) VALUES (1, GETDATE()), (1, GETDATE()), (2, GETDATE());", Nothing)
        ' Both stay empty if the callback never sees an Info form, so the Matches assertion then
        ' fails instead of reading stale text.
        Dim version = "", rest = ""
        Using d As New Dialoge(Dialoge.Einmal(Sub(f)
                                                  If TypeOf f Is Info Then
                                                      ' The label texts are copied inside the callback,
                                                      ' while the Info form is still open.
                                                      version = CType(f, Info).LabelControl1.Text
                                                      rest = CType(f, Info).LabelControl3.Text
                                                  End If
                                                  ' Only Info and Einführung are closed here; any
                                                  ' other form type is left alone by this callback.
                                                  If TypeOf f Is Info OrElse TypeOf f Is Einführung Then f.Close()
                                              End Sub))
            ' Clicking BarButtonItem24 is what brings up the Info form that the callback handles.
            Klicken(1, Function(z) {z.BarButtonItem24})
        End Using
        ' The pattern needs "Version: " followed by at least two dot-separated numbers, e.g.
        ' "Version: 1.2.3" matches, while "Version: 1" and "Version: 1.2-beta" do not.
        Assert.Matches("^Version: \d+(\.\d+)+$", version)
        ' Application.ProductVersion der exe, die CheckForUpdateAndUpdate als Version liest.
        Assert.Equal(GetType(Info).Assembly.GetName().Version, New Version(GetType(Info).Assembly.GetCustomAttribute(Of AssemblyInformationalVersionAttribute)().InformationalVersion))
        ' This exact literal is tied to the three rows seeded above, so changing that INSERT
        ' changes the expected text.
        Assert.Equal("97", rest)
    End Sub

    ''' <summary>
    ''' Changes real machine state (an HKLM value and files next to the application); the Finally
    ''' block undoes it, depending on whether PathWWWRoot existed before.
    ''' </summary>
    <Fact>
    Public Sub WebdienstSchreibtVerbindungInWebConfig()
        Const schluessel = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\InetStp\"
        ' With Nothing as the default, this is Nothing both when the key and when the value is
        ' missing.
        Dim vorher = Microsoft.Win32.Registry.GetValue(schluessel, "PathWWWRoot", Nothing)
        Dim wwwroot = Path.Combine(Path.GetTempPath(), "wwwroot_" & Testdatenbank.Name)
        Dim webConfig = Path.Combine(wwwroot, "SYRINEX-Zeiterfassung", "Web.config")
        Dim endpunkt = Path.Combine(Application.StartupPath, "EndpointUrl.txt")
        ' Deleting first means the final StartsWith can only read a file written during this test;
        ' File.Delete does nothing if the file is absent.
        File.Delete(endpunkt)
        File.Copy(Testdatenbank.Pfad("setup_syrinex-zeiterfassung_webservice.exe"), Path.Combine(Application.StartupPath, "setup_syrinex-zeiterfassung_webservice.exe"), True)
        ' Antworten: Meldungen mit Nein (keine zweite Einrichtung), die Frage nach dem Endpunkt abbrechen.
        Using d As New Dialoge(Dialoge.Antwort(DialogResult.No, Sub(f) If TypeOf f IsNot WSMessagebox Then f.DialogResult = DialogResult.Cancel))
            ' The missing-directory message can only be checked while no web root is registered,
            ' which is why this runs before the value is written below.
            If vorher Is Nothing Then
                Using ohneIis As New WSMessagebox
                    ohneIis.Show()
                    ohneIis.SimpleButton1.PerformClick()
                End Using
                Assert.Contains(d.Meldungen, Function(m) m.StartsWith("IIS-Verzeichnis wurde nicht gefunden."))
            End If
            Try
                Directory.CreateDirectory(Path.GetDirectoryName(webConfig))
                ' Goes five levels up from the base directory to the web service's Web.config; the
                ' copy does not overwrite, so it relies on the web root having been deleted in the
                ' Finally block of the previous run.
                File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "003_WebServiceZeiterfassung", "src", "Web.config"), webConfig)
                ' SetValue creates the key if it is missing, pointing the code under test at the
                ' temporary web root.
                Microsoft.Win32.Registry.SetValue(schluessel, "PathWWWRoot", wwwroot)
                Using ws As New WSMessagebox
                    ws.Show()
                    ws.SimpleButton1.PerformClick()
                End Using
                ' Der QR-Code nimmt den eben geschriebenen Endpunkt und fragt nicht erneut nach der Einrichtung.
                Assert.DoesNotContain(d.Meldungen, Function(m) m.StartsWith("Bitte führen Sie die Einrichtung"))
                ' Opens Web.config as a mapped exe configuration so its "dbconnection" string can
                ' be compared with the test database connection.
                Assert.Equal(Testdatenbank.Verbindung, ConfigurationManager.OpenMappedExeConfiguration(New ExeConfigurationFileMap With {.ExeConfigFilename = webConfig}, ConfigurationUserLevel.None).ConnectionStrings.ConnectionStrings("dbconnection").ConnectionString)
                Assert.StartsWith("http", File.ReadAllText(endpunkt))
            Finally
                ' If the key did not exist before, the whole InetStp subtree is removed (False: no
                ' exception if it is absent); otherwise only the old value is written back.
                If vorher Is Nothing Then Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Microsoft\InetStp", False) Else Microsoft.Win32.Registry.SetValue(schluessel, "PathWWWRoot", vorher)
                Directory.Delete(wwwroot, True)
                File.Delete(endpunkt)
            End Try
        End Using
    End Sub
End Class
