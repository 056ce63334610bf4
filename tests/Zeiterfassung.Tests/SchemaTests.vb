''' <summary>J23: Start mit "update" gleicht das Schema mit der Ressource dbinfoschema ab.</summary>
<Collection("Datenbank")>
Public Class SchemaTests

    <Fact>
    Public Sub UpdateFuegtEineFehlendeSpalteWiederHinzu()
        Testdatenbank.Ausfuehren("ALTER TABLE stempel DROP COLUMN dokument;", Nothing)
        Using frm As New ZeiterfassungNeu.Zeiterfassung()
            Aufrufen(frm, "UpdateDBSchema2")
        End Using
        Assert.Equal(1, CInt(Testdatenbank.Wert("SELECT COUNT(*) FROM information_schema.columns WHERE table_name = 'stempel' AND column_name = 'dokument';")))
    End Sub
End Class
