' Runs installer programs for a database setup and reports each one as a status label stacked on
' the DB_Installer panel. codemeterinstall picks a 32- or 64-bit CodeMeter MSI and runs it through
' msiexec on the calling thread. mysqlinstallation hands its command to a BackgroundWorker and
' pumps messages until RunWorkerCompleted sets bgw_fertig. The worker reaches the UI only through
' ReportProgress codes 0 to 3, which ProgressChanged turns into labels. label_eingabe creates a
' "running" label, and label_ausgabe rewrites that same label and then moves the position down, so
' each eingabe should be followed by one ausgabe.
Imports System.ComponentModel

Public Class cl_installation

    ''' <summary>
    ''' Log writer; every catch block here appends "timestamp:   message" through it.
    ''' </summary>
    Dim cl_datei As New cl_Datei()
    ''' <summary>
    ''' Program Files folder name chosen in bgw_DoWork from the bitness, used to build the MySQL
    ''' Installer console path.
    ''' </summary>
    Dim ordner As String
    ''' <summary>
    ''' Prefix for the Wibu MSI lookup, joined without a separator, so it needs a trailing
    ''' backslash.
    ''' </summary>
    Public uebergabestring As String
   
    ''' <summary>
    ''' Y position in pixels for the current status label; starts at 37 and grows by 21 after each
    ''' label_ausgabe.
    ''' </summary>
    Public lblstatpositiontop As Integer = 37
    ''' <summary>
    ''' Shared label: label_eingabe replaces it with a new one, and label_ausgabe rewrites whichever
    ''' one it currently holds.
    ''' </summary>
    Dim lbl As New System.Windows.Forms.Label
    Public labelausgabe As Boolean = False

    ''' <summary>
    ''' Gives 2012 for major version 6 or above with minor 1 or above, otherwise 2008; e.g.
    ''' "6.1.7601.0" splits into 6 and 1 and gives 2012, while "6.0.6002" gives 2008. On an
    ''' exception it logs and returns Nothing.
    ''' </summary>
    Function windowsversion()
        Dim win As String
        Dim version As String
        Try
            version = Environment.OSVersion().Version.ToString
            Dim windowversion() As String = version.Split(".")
            If windowversion(0) >= 6 Then
                If windowversion(1) >= 1 Then
                    win = 2012
                Else
                    win = 2008
                End If
            Else
                win = 2008
            End If
            Return win
        Catch ex As Exception
            cl_datei.WriteFile(Date.Now & ":   " & ex.Message)
        End Try
    End Function

    Function WindowsBitversion()
        Dim bit As Integer
        Try
            ' IntPtr is 4 bytes in a 32-bit process and 8 in a 64-bit one, giving 32 or 64; this
            ' is the bitness of the running process.
            bit = Runtime.InteropServices.Marshal.SizeOf(GetType(IntPtr)) * 8
            Return bit
        Catch ex As Exception
            cl_datei.WriteFile(Date.Now & ":   " & ex.Message)
        End Try
    End Function


    Sub codemeterinstall(ByVal sender As Object, ByVal progressbar As ProgressBar, ByVal Dateiname As String, ByVal labeltext As String)
        Try

            Dim cmpfad As String
            cmpfad = ""
            ' The installer directory is tried first, then the current directory; if neither has
            ' the file, cmpfad stays "" and nothing is installed or shown.
            If WindowsBitversion() = "32" Then
                If System.IO.File.Exists(uebergabestring & "Wibu\CodeMeterRuntime32.msi") Then
                    cmpfad = uebergabestring & "Wibu\CodeMeterRuntime32.msi"
                    cl_datei.WriteFile(Date.Now & ":   " & "CM-PFAD " & cmpfad)
                ElseIf System.IO.File.Exists(CurDir() & "\Wibu\CodeMeterRuntime32.msi") Then
                    cmpfad = CurDir() & "\Wibu\CodeMeterRuntime32.msi"
                    cl_datei.WriteFile(Date.Now & ":   " & "CM-PFAD " & cmpfad)
                End If
            ElseIf WindowsBitversion() = "64" Then
                If System.IO.File.Exists(uebergabestring & "Wibu\CodeMeterRuntime64.msi") Then
                    cmpfad = uebergabestring & "Wibu\CodeMeterRuntime64.msi"
                    cl_datei.WriteFile(Date.Now & ":   " & "Codmeter-PFAD " & cmpfad)
                ElseIf System.IO.File.Exists(CurDir() & "\Wibu\CodeMeterRuntime64.msi") Then
                    cmpfad = CurDir() & "\Wibu\CodeMeterRuntime64.msi"
                    cl_datei.WriteFile(Date.Now & ":   " & "Codermeter-PFAD " & cmpfad)
                End If
            End If

            cl_datei.WriteFile(Date.Now & ":   " & "CM-PFAD " & cmpfad)

            If cmpfad <> "" Then
                If System.IO.File.Exists(cmpfad) Then

                    Dim proz2 As New System.Diagnostics.Process()

                    proz2.StartInfo.FileName = "msiexec"
                    ' /i installs the package and /qn suppresses all installer UI; the path is
                    ' quoted for spaces.
                    proz2.StartInfo.Arguments = "/i """ & cmpfad & """ /qn"

                    cl_datei.WriteFile(Date.Now & ":   " & "Starte nun  Codemeter Installation")

                    ' The running label is shown before the blocking wait, so it is visible while
                    ' msiexec works.
                    label_eingabe(sender, labeltext)

                    proz2.Start()
                    Dim benendet As Boolean = False
                    ' Blocks the calling thread until msiexec exits; the loop below then ends on
                    ' its first pass.
                    proz2.WaitForExit()
                    Do Until benendet = True

                        If proz2.WaitForExit(1000) Then
                            benendet = True
                        End If
                    Loop
                    ' Throws on a failing code, so the success log and green label are skipped and
                    ' the catch branch reports in red.
                    PruefeExitcode(proz2, "msiexec")
                    cl_datei.WriteFile(Date.Now & ":   " & "Installation Codemeter war erfolgreich")
                    label_ausgabe(sender, "Installation von " & labeltext & " war erfolgreich", Color.Green)

                End If


            End If

        Catch ex As Exception

            cl_datei.WriteFile(Date.Now & ":   " & "Codemeter konnte nicht installiert werden: " & ex.Message)

            label_ausgabe(sender, labeltext & "Installation Fehlgeschlagen", Color.Red)
            sender.Controls.RemoveByKey(labeltext)
            label_ausgabe(sender, Dateiname, Color.Red)
        End Try
    End Sub

    ''' <summary>
    ''' Throws when the installer ended with an error code, so the caller's failure branch runs.
    ''' 0 is success, as are msiexec's 3010 and 1641 (success, restart needed or started).
    ''' </summary>
    Private Shared Sub PruefeExitcode(prozess As System.Diagnostics.Process, name As String)
        If prozess.ExitCode <> 0 AndAlso prozess.ExitCode <> 3010 AndAlso prozess.ExitCode <> 1641 Then Throw New Exception(name & " endete mit Fehlercode " & prozess.ExitCode)
    End Sub

    ''' <summary>
    ''' Reused for every mysqlinstallation call; the wait loop there lets a run finish before
    ''' another RunWorkerAsync is issued.
    ''' </summary>
    Public WithEvents bgw As New BackgroundWorker()
    ''' <summary>
    ''' festpfad picks the program: "1" the MySQL Installer console, "2" msiexec, "3" cmd.exe with
    ''' the command sent on standard input. timer arms the Fehlschlag notice first.
    ''' </summary>
    Sub mysqlinstallation(ByVal argumente As String, ByVal loginfo As String, ByRef festpfad As String, ByVal sender As Object, ByVal progressbar As ProgressBar, ByVal Dateiname As String, ByVal labeltext As String, ByVal timer As Boolean, ByRef label_ausgabe As Boolean)

        Try

            bgw.WorkerReportsProgress = True
            bgw.WorkerSupportsCancellation = True
            If timer = True Then
                Fehlschlag.warten(True)
            End If


            Dim args As New List(Of String)
            args.Add(argumente)
            args.Add(loginfo)
            args.Add(festpfad)
            args.Add(Dateiname)
            args.Add(labeltext)
            ' Stored as "True" or "False" in the string list; DoWork reads it back with CBool.
            args.Add(label_ausgabe)
            ' Kept so ProgressChanged adds its labels to the same container.
            pub_sender = sender
            ' Reset before starting, otherwise a True left over from the last run would end the
            ' wait at once.
            bgw_fertig = False

            bgw.RunWorkerAsync(args.ToArray())
            ' Pumping messages here lets ProgressChanged and RunWorkerCompleted run. Without it,
            ' bgw_fertig is never set and the loop never ends.
            Do Until bgw_fertig = True
                Application.DoEvents()
            Loop

        Catch ex As Exception
            cl_datei.WriteFile(Date.Now & ":   " & ex.Message)
        End Try
    End Sub

    Dim pub_sender As Object
    Dim bgw_fertig As Boolean = False

    Private Sub bgw_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles bgw.DoWork
        Threading.Thread.CurrentThread.Priority = System.Threading.ThreadPriority.Lowest

        If WindowsBitversion() = "64" Then
            ordner = "Program Files (x86)"
        ElseIf WindowsBitversion() = "32" Then
            ordner = "Program Files"
        End If

        ' Indices follow the order in mysqlinstallation: 0 arguments, 1 loginfo (used as sprache
        ' in log lines), 2 festpfad, 3 Dateiname, 5 label flag.
        Dim args() As String = DirectCast(e.Argument, String())
        Dim festpfad As String = args(2)
        Dim argumente As String = args(0)
        Dim Dateiname As String = args(3)
        Dim sprache As String = args(1)
        Dim label_ausgabe1 As Boolean = CBool(args(5))
        Dim pfad As String
        If festpfad = "1" Then
            pfad = "C:" & "\" & ordner & "\MySQL\MySQL Installer\MySQLInstallerConsole.exe"
        ElseIf festpfad = "2" Then
            pfad = "msiexec"
        ElseIf festpfad = "3" Then
            pfad = "cmd.exe"
        End If

        Try

            Using proz As New System.Diagnostics.Process()

                proz.StartInfo.CreateNoWindow = True
                proz.StartInfo.FileName = pfad

                ' For "3", cmd.exe starts without arguments and receives the command line through
                ' standard input.
                If festpfad = "1" Or festpfad = "2" Then
                    proz.StartInfo.Arguments = argumente
                End If

                proz.StartInfo.RedirectStandardOutput = True
                proz.StartInfo.RedirectStandardInput = True
                proz.StartInfo.UseShellExecute = False

                proz.StartInfo.Verb = "runas"
                DB_Installer.FunktionsFenster.Visible = True
                ' Code 0 makes the UI thread start the DB_Installer progress bar.
                bgw.ReportProgress(0)
                cl_datei.WriteFile(Date.Now & ":   " & "Installation " & sprache & "beginnt")
                proz.Start()

                If festpfad = "3" Then

                    proz.StandardInput.WriteLine(argumente)
                End If


                ' "exit" closes cmd.exe after the command has run.
                proz.StandardInput.WriteLine("exit")

                If label_ausgabe1 = True Then
                    bgw.ReportProgress(1, Dateiname)
                End If


                Dim benendet As Boolean = False
                ' Output is drained before WaitForExit, so a full output pipe cannot stall the
                ' child while this thread waits.
                proz.StandardOutput.ReadToEnd()
                proz.WaitForExit()
                ' A failing exit code throws here, skipping code 2 and the success log; the catch
                ' sends code 3 instead.
                PruefeExitcode(proz, pfad)
                Application.DoEvents()
                If label_ausgabe1 = True Then
                    bgw.ReportProgress(2, Dateiname)
                End If


                cl_datei.WriteFile(Date.Now & ":   " & "Installation " & sprache & " war erfolgreich")
                ' The process has already exited, so this loop ends on its first pass.
                Do Until benendet = True

                    If proz.WaitForExit(1000) Then
                        benendet = True
                    End If
                Loop
            End Using


        Catch ex As Exception

            cl_datei.WriteFile(Date.Now & ":   " & sprache & " Installation ist fehlgeschlagen " & ex.Message)
            If label_ausgabe1 = True Then
                bgw.ReportProgress(3, Dateiname)

            End If

            ' Failure is also recorded by setting DB_Installer.reg to False.
            DB_Installer.reg = False

        End Try

    End Sub

    Private Sub bgw_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles bgw.ProgressChanged
        Try
            ' Codes from DoWork: 0 starts the progress bar, 1 shows the running label, 2 shows
            ' green success, 3 shows red failure; UserState carries Dateiname.
            Select Case e.ProgressPercentage


                Case 0

                    Dim db As New DB_Installer
                    DB_Installer.progressbar(True)

                Case 1


                    label_eingabe(pub_sender, e.UserState)
                Case 2

                    label_ausgabe(pub_sender, "Installation von " & e.UserState & " war erfolgreich", Color.Green)
                Case 3
                    label_ausgabe(pub_sender, e.UserState & "Installation " & "Fehlgeschlagen", Color.Red)
            End Select

        Catch ex As Exception
            cl_datei.WriteFile(Date.Now & ":   " & ex.Message)
        End Try

    End Sub

    Private Sub bgw_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles bgw.RunWorkerCompleted
        Try
            ' Runs on the UI thread through the message pumping in mysqlinstallation, which ends
            ' its wait loop.
            bgw_fertig = True
        Catch ex As Exception
            cl_datei.WriteFile(Date.Now & ":   " & ex.Message)
        End Try
    End Sub
    Sub mysqlinstallation_imBGW(ByVal argumente As String, ByVal loginfo As String, ByRef festpfad As String, ByVal sender As Object, ByVal progressbar As ProgressBar, ByVal Dateiname As String, ByVal labeltext As String)


    End Sub

    Sub label_eingabe(ByVal sender As Object, ByVal labeltext As String)
        Try
            DB_Installer.FunktionsFenster.Visible = True
            lbl = New System.Windows.Forms.Label()
            ' The name comes from the current Y position, e.g. "lbl37" for the first label.
            lbl.Name = "lbl" & lblstatpositiontop
            lbl.Location = New System.Drawing.Point(10, lblstatpositiontop)
            lbl.AutoSize = True
            lbl.Font = New Font("Microsoft Sans Serif", 8.6!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            lbl.Text = "Installation " & labeltext & " wird ausgeführt"

            lbl.ForeColor = Color.MediumBlue
            lbl.Parent = DB_Installer.FunktionsFenster

            ' Controls.Add makes sender the label's parent, replacing the FunktionsFenster parent
            ' set above.
            sender.Controls.Add(lbl)
            ' Repaints at once, so the label appears before the long-running work blocks.
            Application.DoEvents()
        Catch ex As Exception
            cl_datei.WriteFile(Date.Now & ":   " & ex.Message)
        End Try
    End Sub

    Sub label_ausgabe(ByVal sender As Object, ByVal labeltext As String, ByVal farbe As Color)
        Try
            DB_Installer.FunktionsFenster.Visible = True
            ' No new label is made: the "running" text from label_eingabe is replaced in place.
            lbl.Name = "lbl" & lblstatpositiontop
            lbl.Location = New System.Drawing.Point(10, lblstatpositiontop)
            lbl.Width = 200
            lbl.AutoSize = True
            lbl.Text = labeltext
            lbl.ForeColor = farbe
            lbl.Parent = DB_Installer.FunktionsFenster
            sender.Controls.Add(lbl)
            ' Moves to the next line, so labels sit at 37, 58, 79 and so on.
            lblstatpositiontop = lblstatpositiontop + 21
            Application.DoEvents()
        Catch ex As Exception
            cl_datei.WriteFile(Date.Now & ":   " & ex.Message)
        End Try
    End Sub

End Class
