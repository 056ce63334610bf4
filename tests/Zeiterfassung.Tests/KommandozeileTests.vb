''' <summary>Start mit -SQL:, so wie ein Macro das Programm aufruft.</summary>
<Collection("Datenbank")>
Public Class KommandozeileTests
    Implements IClassFixture(Of Testdatenbank)

    Private Shared Sub Starten(argumente As String)
        Using p = Process.Start(New ProcessStartInfo("mono", $"ZeiterfassungNeu.exe {argumente}") With {.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory, .UseShellExecute = False})
            Assert.True(p.WaitForExit(60000))
        End Using
    End Sub

    <Fact>
    Public Sub SqlParameterFuegtEinenStempelEinUndAusstempelnSchliesstIhn()
        Testdatenbank.Ausfuehren("DELETE FROM stempel;", Nothing)
        Starten("-SQL:INSERT INTO stempel (BenutzerID, Datum) VALUES (7, GETDATE());")
        Assert.Equal(1, CInt(Testdatenbank.Wert("SELECT COUNT(*) FROM stempel WHERE BenutzerID = 7 AND Datum_End IS NULL;")))
        ' So schreibt ein Macro seine Befehlszeile: erst den offenen Eintrag schließen, dann der Befehl.
        Starten("-SQL:ausstempeln#7# -SQL:SELECT 1;")
        Assert.Equal(0, CInt(Testdatenbank.Wert("SELECT COUNT(*) FROM stempel WHERE BenutzerID = 7 AND Datum_End IS NULL;")))
        ' Ohne Semikolon am Ende läuft der Befehl ebenso.
        Starten("-SQL:INSERT INTO stempel (BenutzerID, Datum) VALUES (8, GETDATE())")
        Assert.Equal(1, CInt(Testdatenbank.Wert("SELECT COUNT(*) FROM stempel WHERE BenutzerID = 8;")))
    End Sub
End Class
