''' <summary>
''' Main window. Started with P1's folder as argument; runs the installation steps once it is shown.
''' </summary>
Public Class DB_Installer
    ''' <summary>Cleared by cl_installation when a step fails.</summary>
    Public reg As Boolean = True
    Dim cl_datei As New cl_Datei()

    ''' <summary>Shows the running (marquee) progress bar, or hides it.</summary>
    Public Sub progressbar(ByVal laeuft As Boolean)
        ProgressBar1.Style = If(laeuft, ProgressBarStyle.Marquee, ProgressBarStyle.Blocks)
        ProgressBar1.Visible = laeuft
    End Sub

    Private Sub DB_Installer_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Dim inst As New cl_installation()
        ' The folder comes unquoted from P1 (spaces split it); cl_installation appends "Wibu\..." directly.
        inst.uebergabestring = String.Join(" ", My.Application.CommandLineArgs)
        If inst.uebergabestring <> "" AndAlso Not inst.uebergabestring.EndsWith("\") Then inst.uebergabestring &= "\"
        cl_datei.WriteFile(Date.Now & ":   " & "Installation gestartet, Ordner " & inst.uebergabestring)
        progressbar(True)
        inst.codemeterinstall(FunktionsFenster, ProgressBar1, "CodeMeter Runtime ", "CodeMeter Runtime ")
        ' SQL Server instance and login as P1's Datenbank form offers them: localhost\syrinex2012, sa.
        inst.mysqlinstallation("/i """ & inst.uebergabestring & "SQL\SQLServer2012.msi"" /qn INSTANCENAME=SYRINEX2012 SECURITYMODE=SQL SAPWD=DB_PASSWORD_PLACEHOLDER",
                               "SQL Server ", "2", FunktionsFenster, ProgressBar1, "Microsoft SQL Server ", "Microsoft SQL Server ", True, True)
        progressbar(False)
        Fehlschlag.Timer1.Stop()
        Label1.Text = "Die Installation ist beendet."
        cl_datei.WriteFile(Date.Now & ":   " & "Installation beendet")
    End Sub
End Class
