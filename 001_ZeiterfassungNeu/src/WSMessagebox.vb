' Dialog that installs a web service into the local IIS. The constructor reads the IIS web root
' from the registry. The first button then runs the bundled setup executable and writes the
' application's connection string into the installed Web.config. It also stores the service
' endpoint URL next to the application, prints a QR code for it, and grants the IIS worker group
' modify rights on two subfolders. The root and app-path fields are shared by the constructor, the
' click handler, SetWebconfig and the rights method. The steps must run in this order because
' OpenQRCodeDocument reads the endpoint file the click handler writes just before.
#Region "Imports"

Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Security
Imports System.Security.AccessControl
Imports System.Security.Principal
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports Microsoft.Win32
Imports System.Xml

#End Region

Public Class WSMessagebox

#Region "Variablen"

    ''' <summary>
    ''' Set only by the constructor through iISFound. It is True whenever the registry lookup did
    ''' not throw, even if it returned an empty root.
    ''' </summary>
    Private _iISFound As Boolean
    ''' <summary>
    ''' IIS web root taken from PathWWWRoot. It is Nothing after a failed lookup, and the click
    ''' handler refuses to go on while it is Nothing or empty.
    ''' </summary>
    Private _iISRootFolder As String = Nothing
    ''' <summary>
    ''' Installation folder below the web root. SetWebconfig and volleZugriffsRechteVergeben build
    ''' their paths from it, so it must be filled before either runs.
    ''' </summary>
    Private _iisapppath As String = Nothing

    ''' <summary>
    ''' Logger named after the declaring type, so this form's entries appear under its class name.
    ''' </summary>
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(Reflection.MethodBase.GetCurrentMethod().DeclaringType)

#End Region

#Region "Properties"

    ''' <summary>
    ''' Ruft ab oder legt fest, ob an dem PC-Arbeitsplatz ein IIS installiert ist, in dem ein Webdienst eingerichtet werden könnte.
    ''' </summary>
    ''' <value>
    '''   <c>true</c> wenn ein IIS gefunden wurde; andernfalls, <c>false</c>.
    ''' </value>
    Public Property iISFound As Boolean
        Get
            Return _iISFound
        End Get
        Set(value As Boolean)
            _iISFound = value
        End Set
    End Property

#End Region

#Region "Eventhandle"

    Private Sub WSMessagebox_Load(sender As Object, e As EventArgs) Handles Me.Load
        log.Debug("Start WSMessagebox_Load()")
        ' The caption uses the product name, which most message boxes in this class also use as
        ' their title.
        Text = ProductName
        log.Debug("Ende WSMessagebox_Load()")
    End Sub

#End Region

#Region "Konstruktor"

    ''' <summary>
    ''' Initialisiert eine neue Instanz der <see cref="WSMessagebox" /> Klasse.
    ''' </summary>
    Public Sub New()
        log.Debug("Start Sub New()")

        InitializeComponent()
        ' Registry.GetValue returns Nothing when the InetStp key is missing, so ToString throws
        ' and the catch marks IIS as absent. If the key exists without PathWWWRoot, the empty
        ' default is used: the app path becomes just the folder name and iISFound is still True.
        Try
            ' Per Reg aus System ziehen:
            _iISRootFolder = Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\InetStp\", "PathWWWRoot", "").ToString()
            _iisapppath = Path.Combine(_iISRootFolder, "SYRINEX-Zeiterfassung")

            iISFound = True
        Catch ex As Exception
            log.Error(ex.Message, ex)

            iISFound = False
            _iISRootFolder = Nothing
            _iisapppath = Nothing
        End Try

        log.Debug("Ende Sub New()")
    End Sub

#End Region

#Region "Methoden"

#Region "Button-Methoden"

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        log.Debug("Start Sub SimpleButton1_Click()")

        ' An empty root means no IIS was found, so only a warning is shown before the form closes.
        If Not String.IsNullOrEmpty(_iISRootFolder) Then
            If File.Exists(Path.Combine(Application.StartupPath, "setup_syrinex-zeiterfassung_webservice.exe")) Then
                log.Info("WS-Exe gefunden.")

                ' Admin-Rechte checken, oder darauf hinweisen, dass sie ggf. Fehler kommen...
                Dim wid As WindowsIdentity = WindowsIdentity.GetCurrent()
                Dim prp As New WindowsPrincipal(wid)
                ' A non-administrator only gets a Yes/No warning. Answering Yes continues, and
                ' SetWebconfig then skips the Web.config change by itself.
                Dim adm As Boolean = prp.IsInRole(WindowsBuiltInRole.Administrator)

                ' Registry-Root lesen: PathWWWRoot String C:\inetpub\wwwroot
                ' Per Reg aus System ziehen:
                _iISRootFolder = Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\InetStp\", "PathWWWRoot", "").ToString()
                _iisapppath = Path.Combine(_iISRootFolder, "SYRINEX-Zeiterfassung")

                If adm = False Then
                    log.Info("Anwendung wurde nicht als Admin gestartet")
                    Dim result As DialogResult = XtraMessageBox.Show("Das Programm besitzt vermutlich keine Administratorrechte! Sind Sie sicher das Sie so fortfahren möchten?", "Admin Rechte?", MessageBoxButtons.YesNo)
                    If result = DialogResult.No Then
                        Exit Sub
                    End If
                End If


                ' ShellandWait blocks until the setup exits and swallows start failures, so
                ' SetWebconfig runs even if the setup never started. Exceptions from SetWebconfig
                ' reach the outer catch and are shown to the user. Failures in the inner block are
                ' only logged. Both paths exit before Me.Close, so the dialog stays open.
                Try
                    ' Setup-exe starten und warten.
                    ShellandWait(Path.Combine(System.Windows.Forms.Application.StartupPath, "setup_syrinex-zeiterfassung_webservice.exe"))

                    ' Danach weitere Anpassung. vornehmen Connection String eintragen.
                    SetWebconfig()

                    ' Lege nur Dateien und Ordner mit Lese-/Schreibrecht an, die diese überhaupt brauchen
                    Try
                        ' Endpunkt ermitteln und speichern
                        Dim endPointUrl As String = $"http://{GetInternalIPAddress()}/WSZeit/Soapheaderservice.asmx"
                        ' Overwrites any earlier file, so OpenQRCodeDocument below reads the new
                        ' endpoint.
                        File.WriteAllText(Path.Combine(System.Windows.Forms.Application.StartupPath, "EndpointUrl.txt"), endPointUrl)

                        ' QR-Code-Dokument anzeigen und drucken
                        OpenQRCodeDocument()

                        ' Schreibrechte für Errors
                        volleZugriffsRechteVergeben(Path.Combine(_iisapppath, "Errors"))
                        ' Schreibrechte für App_Data
                        volleZugriffsRechteVergeben(Path.Combine(_iisapppath, "App_Data"))

                    Catch ex As Exception
                        ' Lands here on failures to resolve the host address, write the endpoint
                        ' file, print the QR code or set folder rights; the user sees no message.
                        log.Error(ex.Message, ex)
                        Exit Sub
                    End Try
                Catch ex As Exception
                    log.Error(ex.Message, ex)
                    XtraMessageBox.Show(ex.Message, ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End Try
            Else
                log.Info("WS-Exe nicht gefunden.")
                MessageBox.Show("Die Setup-Datei des Webdienstes wurde nicht gefunden. Bitte wenden Sie sich an den Hersteller.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            log.Info("IIS-Verzeichnis nicht gefunden.")
            MessageBox.Show("IIS-Verzeichnis wurde nicht gefunden. Bitte stellen Sie sicher, dass ein IIS auf dem System installiert und eingerichtet ist.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        ' Reached after the full setup path, or after either warning about a missing IIS root or
        ' setup file.
        log.Debug("Ende Sub SimpleButton1_Click()")
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes the dialog without running any setup step.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

#End Region

#Region "Support-Methoden"

    ''' <summary>
    ''' Ermittelt die öffentliche IPv4-Adresse über einen externen Dienst.
    ''' </summary>
    ''' <returns>System.String.</returns>
    Private Shared Function GetExternalIPAddress() As String
        ' The response text is split at the first colon and then at the next '<'. The part between
        ' them, minus its first character, is returned.
        Dim address As WebResponse = WebRequest.Create("http://checkip.dyndns.org").GetResponse()
        Return New StreamReader(address.GetResponseStream()).ReadToEnd().Trim().Split(":"c)(1).Substring(1).Split("<"c)(0)
    End Function

    ''' <summary>
    ''' Die lokale interne IP (Intranet) kann per Durchgehen der Netzwerkkarte gefunden werden. Siehe:
    ''' http://www.vbarchiv.net/tipps/tipp_599-ip-finden-mit-visual-basic-.html
    ''' </summary>
    ''' <returns>System.String.</returns>
    Private Shared Function GetInternalIPAddress() As String
        Dim strHostname, strIPAddress As String
        Dim HostEntry As IPHostEntry

        ' Resolving the machine's own host name yields every address bound to it.
        strHostname = Dns.GetHostName()
        HostEntry = Dns.GetHostEntry(strHostname)

        ' If no IPv4 address exists, '?' is returned and ends up inside the stored endpoint URL.
        strIPAddress = "?"

        For Each ipAddress As IPAddress In HostEntry.AddressList
            If ipAddress.AddressFamily.ToString() = "InterNetwork" Then
                strIPAddress = ipAddress.ToString()
            End If
        Next

        Return strIPAddress
    End Function

    ''' <summary>
    ''' Starts the executable and blocks the calling thread, here the UI thread, until it exits. A
    ''' start failure is only shown as a message and not rethrown, so callers cannot tell it from
    ''' success.
    ''' </summary>
    Public Sub ShellandWait(ByVal ProcessPath As String)
        Try
            Using sh As New Process()
                sh.StartInfo.FileName = ProcessPath
                sh.StartInfo.WindowStyle = ProcessWindowStyle.Normal

                sh.Start()
                sh.WaitForExit()
                sh.Close()
            End Using
        Catch e As Exception
            XtraMessageBox.Show("Der Prozess konnte nicht gestartet werden." & ProcessPath, ProductName)
        End Try
    End Sub

    ''' <summary>
    ''' Diese Methode setzt den Connectionstring in der Web.Config.
    ''' </summary>
    Private Sub SetWebconfig()
        log.Debug("Start Sub SetWebconfig()")

        log.Info("Webdienst wird eingerichtet...")

        Dim wid As WindowsIdentity = WindowsIdentity.GetCurrent()
        Dim prp As New WindowsPrincipal(wid)
        Dim adm As Boolean = prp.IsInRole(WindowsBuiltInRole.Administrator)

        ' Only an administrator gets the file change. Otherwise a warning is shown and the method
        ' returns normally, so the click handler still stores the endpoint and prints the QR code.
        If adm Then
            log.Info("Benutzer hat genug Rechte.")

            Try
                Dim webConfig As New XmlDocument()
                webConfig.Load(Path.Combine(_iisapppath, "Web.config"))
                ' The XPath takes the first add element anywhere in the document carrying a
                ' connectionString attribute. With none, value is Nothing and the assignment
                ' throws, which the catch turns into the manual-configuration message.
                Dim value = webConfig.SelectSingleNode("//add/@connectionString")
                value.Value = AppconfigHelper.ReadConfigValue("DB_Connectionstring")
                webConfig.Save(Path.Combine(_iisapppath, "Web.config"))

                XtraMessageBox.Show("Der Webdienst wurde erfolgreich eingerichtet.", "Konfiguration Webdienst", MessageBoxButtons.OK, MessageBoxIcon.Information)

                log.Info("Webdienst wurde erfolgreich eingerichtet.")
            Catch ex As Exception
                log.Error(ex.Message, ex)
                ' This exception reaches the click handler's outer catch, which shows its text and
                ' keeps the dialog open.
                Throw New Exception("Die Einstellungen konnten nicht gesetzt werden. " &
                                    "Bitte konfigurieren Sie die 'Web.Config' manuell.", ex.InnerException)
            End Try
        Else
            log.Warn("Benutzer hat nicht genug Rechte.")
            XtraMessageBox.Show("Die Einstellungen konnten nicht gesetzt werden. " &
                                "Bitte konfigurieren Sie die 'Web.Config' manuell.", "Konfiguration Webdienst", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            log.Debug("Ende Sub SetWebconfig()")
            Return
        End If

        ' Zum Schluss als Test die URL aufrufen (ohne Browser auf dem Rechner geht das nicht):
        Try
            ' Opening the test page with the default handler is best effort; a failure is only
            ' logged and leaves the saved Web.config in place.
            Process.Start("http://localhost/WSZeit/Default.aspx")
        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try

        log.Debug("Ende Sub SetWebconfig()")
    End Sub

    ''' <summary>
    ''' Öffnet ein schreibgeschütztes Worddokument mit dem QR-Code des Webdienstes.
    ''' </summary>
    Private Sub OpenQRCodeDocument()
        log.Debug("Start Sub OpenQRCodeDocument()")
        Dim endPointUrl As String = Nothing

        ' Without an endpoint file the user may run a nested setup dialog first. From the click
        ' handler the file was just written, so this branch is skipped there.
        If Not File.Exists(Path.Combine(System.Windows.Forms.Application.StartupPath, "EndpointUrl.txt")) Then
            Dim dr As DialogResult =
                    XtraMessageBox.Show(String.Format("Bitte führen Sie die Einrichtung des Wendienstes aus, bevor Sie einen QR-Code anfordern.{0}Möchten Sie die Einrichtung des Webdienstes starten?{0}{0}ACHTUNG! Der Webdienst sollte auf einem Serversystem installiert werden.", vbCrLf),
                                        "Webdienst installieren", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If dr = DialogResult.Yes Then
                Dim frm As WSMessagebox = New WSMessagebox()
                frm.ShowDialog()
                frm.Dispose()
            End If
        End If

        Try
            ' Any read failure, including a file still missing after the user declined, falls
            ' through to manual input.
            endPointUrl = File.ReadAllText(Path.Combine(System.Windows.Forms.Application.StartupPath, "EndpointUrl.txt"))
        Catch ex As Exception
            log.Error(ex.Message, ex)
            endPointUrl = Nothing
        End Try

        If Not String.IsNullOrEmpty(endPointUrl) Then
            CreateQR.Drucken(endPointUrl)
        Else
            ' InputBox returns an empty string on Cancel, so nothing is printed then. The
            ' prefilled template is printed unchanged if the user just confirms it.
            Dim result As String = InputBox("Bitte geben Sie die Url-Endpunkt des Webdienstes an:", "URL-Endpunkt", "http://IHRE_IP-ADRESSE:PORT/webservice/Soapheaderservice.asmx")

            If result IsNot Nothing AndAlso Not String.IsNullOrEmpty(result) Then
                ' User has clicked "Ok"
                endPointUrl = result

                ' Generate the QRCode Png
                CreateQR.Drucken(endPointUrl)
            End If
        End If
        log.Debug("Ende Sub OpenQRCodeDocument()")
    End Sub

    ''' <summary>
    ''' Gebe der IIS-Benutzergruppe (IIS_IUSRS) Lese-/Schreibrecht auf Verzeichnis. 
    ''' </summary>
    ''' <param name="dir">Verzeichnis</param>
    Private Sub volleZugriffsRechteVergeben(dir As String)
        Try
            ' The folder is created first because access control can only be read and written on
            ' an existing directory.
            If Not Directory.Exists(dir) Then
                Directory.CreateDirectory(dir)
            End If

            Dim info As New DirectoryInfo(dir)
            Dim rules As DirectorySecurity = info.GetAccessControl()
            ' Lese-/Schreibzugriff für die IIS-Arbeitsprozesse (IIS_IUSRS). S-1-5-32-568
            rules.AddAccessRule(New FileSystemAccessRule(New SecurityIdentifier("S-1-5-32-568"), FileSystemRights.Modify, InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit, PropagationFlags.NoPropagateInherit, AccessControlType.Allow))
            ' The added rule grants Modify inherited by subfolders and files, but
            ' NoPropagateInherit limits it to direct children of dir. AddAccessRule merges into
            ' the existing list instead of replacing it.
            info.SetAccessControl(rules)

        Catch ex As Exception
            log.Error(ex.Message, ex)
            ' The new exception carries no inner exception, so the cause survives only in the log.
            ' The click handler catches it and stops before closing the form.
            Throw New Exception("Die Zugriffsrechte konnten nicht gesetzt werden.")
        End Try
    End Sub
#End Region
#End Region

End Class
