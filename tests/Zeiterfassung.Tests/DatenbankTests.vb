''' <summary>Erster Start, Datenbank anlegen und Einstellungen schreiben.</summary>
<Collection("Datenbank")>
Public Class DatenbankTests
    Implements IClassFixture(Of Testdatenbank)

    <Fact>
    Public Sub ErsterStartLegtDieDatenbankAnUndSchreibtDieVerbindung()
        ' The connection string and Datenbank.boolweiter are kept so Finally can restore them.
        Dim vorher = AppconfigHelper.ReadConfigValue("DB_Connectionstring"), weiter = Datenbank.boolweiter
        ' Erster Start: noch keine Verbindung eingetragen, das Formular zeigt seine Vorgaben.
        AppconfigHelper.WriteConfigValue("DB_Connectionstring", "")
        ' Blank values for both settings put the application into its first-start path.
        AppconfigHelper.WriteConfigValue("DB_Art", "")
        ' Je Anzeige des Formulars: ob es nach Weiter noch offen war.
        Dim inArbeit = False, offenNachWeiter As New List(Of Boolean)
        Try
            ' Keinen SQL Server installieren, die Datenbank anlegen.
            Using d As New Dialoge(Sub(f)
                                       ' A message box is recognised by its type name. The last
                                       ' recorded text decides the answer: the SQL Server
                                       ' installation question gets No, and everything else gets
                                       ' Yes.
                                       If f.GetType().Name = "MessageBoxForm" Then
                                           f.DialogResult = If(d.Meldungen.Last().StartsWith("Soll ein Microsoft-SQL Server"), DialogResult.No, DialogResult.Yes)
                                       ElseIf TypeOf f Is Datenbank AndAlso Not inArbeit Then
                                           ' Die Uhr trifft das Formular auch während seiner Meldungen; jede Anzeige wird einmal ausgefüllt.
                                           Dim frm = CType(f, Datenbank)
                                           ' inArbeit is set before the work is posted and cleared
                                           ' at the end of it, so the handler ignores the form
                                           ' while that work is still pending.
                                           inArbeit = True
                                           frm.txt_Servername.Text = Testdatenbank.Server
                                           ' The posted work runs after the form is shown and its
                                           ' loop is running.
                                           frm.BeginInvoke(Sub()
                                                               ' OnEnter is called by name, as if the database name
                                                               ' field had received focus.
                                                               Aufrufen(frm.cb_DbName, "OnEnter", EventArgs.Empty)
                                                               frm.btn_Weiter.PerformClick()
                                                               ' One entry is recorded per showing of the form. The
                                                               ' expected single False means the form was shown
                                                               ' once and closed itself after Weiter.
                                                               offenNachWeiter.Add(frm.Visible)
                                                               ' Ausblenden beendet den Dialog ohne FormClosing, also ohne Application.Exit.
                                                               If frm.Visible Then frm.Hide()
                                                               inArbeit = False
                                                           End Sub)
                                       End If
                                   End Sub)
                ' SetDB runs the first-start setup with the blank configuration.
                DBInfo.SetDB()
                Assert.Contains("Die Datenbank wurde erfolgreich angelegt.", d.Meldungen)
            End Using
            Assert.Equal({False}, offenNachWeiter)
            Assert.Contains("SYRINEX_Zeiterfassung", sql.MsDatabases($"Data Source={Testdatenbank.Server};User Id=sa;Password=sa"))
            Assert.Contains("Database=SYRINEX_Zeiterfassung", AppconfigHelper.ReadConfigValue("DB_Connectionstring"))
            ' A freshly created database holds 3 reasons.
            Assert.Equal(3, sql.SqlDt("SELECT * FROM grund;", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), "MSSQL").Rows.Count)
        Finally
            AppconfigHelper.WriteConfigValue("DB_Connectionstring", vorher)
            ' DB_Art is restored to MSSQL rather than to a saved value.
            AppconfigHelper.WriteConfigValue("DB_Art", "MSSQL")
            Datenbank.boolweiter = weiter
            ' ClearAllPools releases pooled connections, which would otherwise keep the database
            ' in use and block DROP DATABASE.
            SqlConnection.ClearAllPools()
            If sql.MsDatabases($"Data Source={Testdatenbank.Server};User Id=sa;Password=sa").Contains("SYRINEX_Zeiterfassung") Then Testdatenbank.Ausfuehren("DROP DATABASE [SYRINEX_Zeiterfassung];", $"Data Source={Testdatenbank.Server};User Id=sa;Password=sa")
        End Try
    End Sub
End Class
