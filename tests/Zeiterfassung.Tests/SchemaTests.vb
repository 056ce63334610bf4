''' <summary>J23: Start mit "update" legt fehlende Tabellen und Spalten aus der Ressource dbinfoschema an.</summary>
<Collection("Datenbank")>
Public Class SchemaTests
    Implements IClassFixture(Of Testdatenbank)

    <Fact>
    Public Sub UpdateLegtFehlendeTabelleUndSpaltenWiederAn()
        Testdatenbank.Ausfuehren("DROP TABLE stichtage;", Nothing)
        Using frm As New ZeiterfassungNeu.Zeiterfassung()
            Aufrufen(frm, "UpdateDBSchema2")
        End Using
        Assert.Equal(2, CInt(Testdatenbank.Wert("SELECT COUNT(*) FROM information_schema.columns WHERE table_name = 'stichtage' AND column_name IN ('benutzerid', 'datum');")))
    End Sub
End Class
