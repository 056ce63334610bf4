Imports System.Text.RegularExpressions

''' <summary>
''' Holds the program entry point, the handling of command-line arguments and the writing of
''' unexpected errors to a log file.
''' </summary>
Public Class Fehlerbehandlung
    ''' <summary>
    ''' Filled by Main with the raw arguments before anything else runs, so other code can read them
    ''' later.
    ''' </summary>
    Public Shared startParameter As String()

    <STAThread>
    Public Shared Sub Main(Args As String())
        startParameter = Args
        Dim log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
        log.Info("PROGRAMMSTART")

        ' Registered before any form starts, so unhandled exceptions on the UI thread reach
        ' GeneralErrorHandler.
        AddHandler Application.ThreadException, AddressOf GeneralErrorHandler
        DevExpress.Skins.SkinManager.EnableFormSkins()
        DevExpress.Skins.SkinManager.EnableMdiFormSkins()

        Dim shouldReturnvar As Boolean
        ' ReadParameters may run SQL and end the program; when it sets the flag, the login form is
        ' never shown.
        ReadParameters(Args, shouldReturnvar)
        If shouldReturnvar Then
            Return
        End If

        Application.Run(New Anmeldung())
    End Sub

    Private Shared Sub ReadParameters(Args() As String, ByRef shouldReturn As Boolean)
        Dim log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
        log.Debug("Start ReadParameters()")
        ' Only more than one argument triggers command mode; a single argument falls through to a
        ' normal start.
        If Args.Length > 1 Then
            Dim command As String = Nothing
            Dim benutzerID As String = Nothing

            For Each element As String In Args
                ' Opens the drop script with its associated program and returns at once, so no
                ' collected command runs.
                If element = "delete" Then
                    Process.Start(System.IO.Path.Combine(Application.StartupPath, "SYRINEX-Zeiterfassung_Drop.sql"))
                    shouldReturn = True
                    Return
                ElseIf element.Contains("-SQL:ausstempeln") Then
                    ' Takes the text between the first pair of hash signs, e.g.
                    ' "-SQL:ausstempeln#42#" gives "42".
                    benutzerID = Regex.Match(element, "#.*?#").Value.Replace("#", "")
                    ' Sets the end time on this user's visible, still open stamps dated today,
                    ' using the format yyyyMMdd HH:mm:ss:fff.
                    sql.SqlSET(String.Format("UPDATE stempel SET Datum_End ='" & Now.ToString("yyyyMMdd") & " " & Now.ToString("HH:mm:ss:fff") &
                                             "' WHERE BenutzerID = {0} AND sichtbar = 1 AND Datum_End IS NULL " &
                                             "AND CONVERT(DATE,datum,108) = CONVERT(DATE,GETDATE(),108);", benutzerID), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))

                Else
                    ' Every other argument is appended with a trailing space, rebuilding a command
                    ' split by the shell.
                    command = command & element & " "
                End If
            Next
            ' Keeps text up to and including the first semicolon, e.g. "UPDATE a SET b=1; x"
            ' becomes "UPDATE a SET b=1;".
            If Trim(command).IndexOf(";") >= 0 Then
                command = Trim(command).Substring(0, Trim(command).IndexOf(";") + 1) 'Letzten Text entfernen falls Backup aufschluss dem update stempel
            Else
                command = Trim(command)
            End If
            ' Removes the prefix wherever it appears, leaving only the statement text.
            command = command.Replace("-SQL:", "")

            sql.SqlSET(command, AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
            Application.Exit()

            shouldReturn = True
            Return
        End If
        log.Debug("Ende ReadParameters()")
    End Sub

    Public Shared Sub GeneralErrorHandler(sender As Object, e As Threading.ThreadExceptionEventArgs)
        Dim log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
        log.Debug("Start GeneralErrorHandler()")
        Dim myComputer As New Microsoft.VisualBasic.Devices.ComputerInfo()
        ' {0} is the line break, so each detail starts a new line; this goes to a fixed
        ' EventLog.log, not the dated file.
        LogMessage(String.Format("Unerwarteter Anwendungsfehler: {0}{1}{0}Betriebssystem: {3}{0}Datenbankysystem: {4}{0}angemeldeter Benutzer: {5}{0}{0}Fehlerquelle: {2}{0}{0}Bitte kontaktieren Sie den Administrator!", vbCrLf, e.Exception.Message, e.Exception.StackTrace, myComputer.OSFullName, AppconfigHelper.ReadConfigValue("DB_Art"), My.Forms.Zeiterfassung.aktiverBenutzer), Application.StartupPath & "\EventLog.log")
        log.Debug("Ende GeneralErrorHandler()")
    End Sub

    Public Shared Sub LogMessage(Message As String, Optional LogFileName As String = "")
        Dim log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
        log.Debug("Start LogMessage()")
        ' An empty name selects a daily file, EventLog_ followed by the date as yyyy-MM-dd.
        If LogFileName.Length = 0 Then LogFileName = String.Format("{0}\EventLog_{1}.log", Application.StartupPath, Format(Now, "yyyy-MM-dd"))
        Try
            Dim logText As System.IO.StreamWriter = System.IO.File.AppendText(LogFileName)
            ' Each entry is a timestamp line, then the message followed by a blank line.
            logText.WriteLine(Now)
            logText.WriteLine(Message & vbCrLf)
            logText.Close()
        Catch ex As Exception
            ' Write failures are only reported through log4net and never reach the caller.
            log.Error(ex.Message, ex)
        End Try
        log.Debug("Ende LogMessage()")
    End Sub

End Class
