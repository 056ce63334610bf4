''' <summary>
''' Das Installationsfenster mit dem Ordner von P1 als Argument, wie P1 es startet; msiexec ist
''' der Stellvertreter aus stubs/Hosts (PATH über stubs/Hosts/path.sh, so wie .ci/run die Tests startet).
''' </summary>
Public Class InstallerTests
    <Fact>
    Public Sub EineZeileJeSchrittGruenWennInstalliertRotWennMsiexecFehlt()
        Dim ordner = Path.Combine(Path.GetTempPath(), "zt_p1_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(ordner, "Wibu"))
        Directory.CreateDirectory(Path.Combine(ordner, "SQL"))
        File.WriteAllText(Path.Combine(ordner, "Wibu", "CodeMeterRuntime64.msi"), "")
        File.WriteAllText(Path.Combine(ordner, "SQL", "SQLServer2012.msi"), "")
        Dim log = Path.Combine(Application.StartupPath, "DBInstaller.log")
        File.Delete(log)
        Aufrufen(Global.DBInstaller.My.MyProject.Application, "set_InternalCommandLine", New ReadOnlyCollection(Of String)({ordner}))
        Assert.Equal({"Installation von CodeMeter Runtime  war erfolgreich|Green", "Installation von Microsoft SQL Server  war erfolgreich|Green"}, Installieren())
        ' Der Wächter Fehlschlag gehört zu einer laufenden Installation.
        Assert.False(Global.DBInstaller.My.MyProject.Forms.Fehlschlag.Timer1.Enabled)
        ' Ohne msiexec auf dem PATH lässt sich kein Installer starten.
        Dim pfad = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", "/nirgends")
        Try
            Assert.Equal({"Microsoft SQL Server Installation Fehlgeschlagen|Red"}, Installieren())
        Finally
            Environment.SetEnvironmentVariable("PATH", pfad)
        End Try
        Dim text = File.ReadAllText(log)
        Assert.Contains("Installation Codemeter war erfolgreich", text)
        Assert.Contains("SQL Server  Installation ist fehlgeschlagen", text)
        Assert.Contains("Installation beendet", text)
        Directory.Delete(ordner, True)
    End Sub

    Private Shared Function Installieren() As List(Of String)
        Dim fenster = Global.DBInstaller.My.MyProject.Forms.DB_Installer
        fenster.Show()
        Dim ende = Date.Now.AddSeconds(60)
        Do Until fenster.Label1.Text = "Die Installation ist beendet." OrElse Date.Now > ende
            Application.DoEvents()
        Loop
        Dim zeilen = fenster.FunktionsFenster.Controls.OfType(Of Label).OrderBy(Function(l) l.Top).Select(Function(l) l.Text & "|" & l.ForeColor.Name).ToList()
        fenster.Close()
        Return zeilen
    End Function
End Class
