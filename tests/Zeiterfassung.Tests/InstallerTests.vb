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
        ' Ein msiexec, das mehr ausgibt, als die Pipe fasst, läuft trotzdem zu Ende. Bleibt seine Ausgabe
        ' ungelesen, hängt es; nach 20 s gibt es mit Fehler auf, damit der Test nicht ewig wartet.
        Dim pfad = Environment.GetEnvironmentVariable("PATH")
        File.WriteAllText(Path.Combine(ordner, "msiexec"), "#!/bin/sh" & vbLf & "head -c 300000 /dev/zero | timeout 20 tr '\0' x" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(ordner, "msiexec")).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", ordner & ":" & pfad)
        Try
            Assert.Equal({"Installation von CodeMeter Runtime  war erfolgreich|Green", "Installation von Microsoft SQL Server  war erfolgreich|Green"}, Installieren())
        Finally
            Environment.SetEnvironmentVariable("PATH", pfad)
        End Try
        ' Fehlt das Paket, endet msiexec mit Fehlercode 1619 (unter Linux 83): die Installation ist fehlgeschlagen.
        File.Delete(Path.Combine(ordner, "SQL", "SQLServer2012.msi"))
        Assert.Equal({"Installation von CodeMeter Runtime  war erfolgreich|Green", "Microsoft SQL Server Installation Fehlgeschlagen|Red"}, Installieren())
        ' Ohne msiexec auf dem PATH lässt sich kein Installer starten.
        Environment.SetEnvironmentVariable("PATH", "/nirgends")
        Try
            Assert.Equal({"Microsoft SQL Server Installation Fehlgeschlagen|Red"}, Installieren())
        Finally
            Environment.SetEnvironmentVariable("PATH", pfad)
        End Try
        Dim text = File.ReadAllText(log)
        Assert.Contains("Installation Codemeter war erfolgreich", text)
        Assert.Contains("SQL Server  Installation ist fehlgeschlagen", text)
        Assert.Contains("SQL Server  Installation ist fehlgeschlagen msiexec endete mit Fehlercode", text)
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
