''' <summary>J2: Erster Start, Datenbank anlegen und Einstellungen schreiben.</summary>
<Collection("Datenbank")>
Public Class DatenbankTests
    Implements IClassFixture(Of Testdatenbank)

    <Fact>
    Public Sub DatenbankformularLegtDieDatenbankAnUndSchreibtDieVerbindung()
        Dim vorher = AppconfigHelper.ReadConfigValue("DB_Connectionstring")
        ' Erster Start: noch keine Datenbankart eingetragen, das Formular zeigt seine Vorgaben.
        AppconfigHelper.WriteConfigValue("DB_Art", "")
        Try
            Using d As New Dialoge(Dialoge.Antwort(DialogResult.Yes)), frm As New Datenbank()
                frm.Show()
                frm.txt_Servername.Text = Testdatenbank.Server
                Aufrufen(frm, "cb_DbName_Enter", frm, EventArgs.Empty)
                Assert.Equal("SYRINEX_Zeiterfassung", frm.cb_DbName.SelectedItem)
                Assert.True(frm.btn_Weiter.Enabled)
                Aufrufen(frm, "btn_Weiter_Click", frm, EventArgs.Empty)
                Assert.Contains("Die Datenbank wurde erfolgreich angelegt.", d.Meldungen)
            End Using
            Assert.Contains("SYRINEX_Zeiterfassung", sql.MsDatabases($"Data Source={Testdatenbank.Server};User Id=sa;Password=sa"))
            Assert.Contains("Database=SYRINEX_Zeiterfassung", AppconfigHelper.ReadConfigValue("DB_Connectionstring"))
            Assert.Equal(3, sql.SqlDt("SELECT * FROM grund;", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), "MSSQL").Rows.Count)
        Finally
            AppconfigHelper.WriteConfigValue("DB_Connectionstring", vorher)
            AppconfigHelper.WriteConfigValue("DB_Art", "MSSQL")
            SqlConnection.ClearAllPools()
            If sql.MsDatabases($"Data Source={Testdatenbank.Server};User Id=sa;Password=sa").Contains("SYRINEX_Zeiterfassung") Then Testdatenbank.Ausfuehren("DROP DATABASE [SYRINEX_Zeiterfassung];", $"Data Source={Testdatenbank.Server};User Id=sa;Password=sa")
        End Try
    End Sub
End Class
