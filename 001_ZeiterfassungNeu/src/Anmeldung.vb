Imports DevExpress.Utils.Frames
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting.Native
Imports DevExpress.XtraSplashScreen
Imports System.ComponentModel
Imports System.DirectoryServices.AccountManagement
Imports System.Data.SqlClient
Imports System.Reflection
Imports System.IO
''' <summary>
''' Login form with two modes chosen by CheckEdit1: a domain account checked against the domain and
''' then looked up in Mitarbeiter, or a database user whose stored password is decrypted and
''' compared with the input. On success the mode and user go to My.Settings, the shared
''' aktiveBenutzerID is set, and EnterMainFrm checks the dongle state before showing the main form.
''' </summary>
Public Class Anmeldung

    'Objekte erstellen
    Public codemeter As HelperClass.CodemeterHelper


    ''' <summary>
    ''' Logger keyed on the declaring type, so every entry carries this class's name.
    ''' </summary>
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    Public Sub New()
        log.Debug("Start Sub New()")
        InitializeComponent()

        'DevExpress-Skins ermöglichen
        DevExpress.Skins.SkinManager.EnableFormSkins()
        DevExpress.Skins.SkinManager.EnableMdiFormSkins()
        log.Debug("Ende Sub New()")

    End Sub
    ''' <summary>
    ''' ID of the logged-in employee, shared so other forms can read it without a reference to this
    ''' form. 0 means no user. In the database path it is assigned before the password is compared,
    ''' so a wrong password leaves the tried user's ID in place.
    ''' </summary>
    Public Shared aktiveBenutzerID As Integer = 0
    ''' <summary>
    ''' Holds the password of the last successful domain login for later use. The database-user path
    ''' never sets it.
    ''' </summary>
    Public Shared netPass As String = Nothing
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        log.Debug("Start SimpleButton1_Click()")
        Anmelden()
        log.Debug("Ende SimpleButton1_Click()")
    End Sub

    ''' <summary>
    ''' SetDB runs first so that Benutzerholen fills the list and label from the freshly read
    ''' connection data. An exception from Benutzerholen is only logged, and the form stays open
    ''' with whatever was loaded.
    ''' </summary>
    Private Sub Anmeldung_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        log.Debug("Start Anmeldung_Load()")

        DevExpress.Skins.SkinManager.EnableFormSkins()
        DevExpress.Skins.SkinManager.EnableMdiFormSkins()

        'DB-Verbindungsdaten lesen
        HelperClass.DBInfo.SetDB()

        Try
            'Daten holen
            Benutzerholen()
        Catch ex As Exception
            log.Error(ex.Message, ex)
            Exit Sub
        End Try

        log.Debug("Ende Anmeldung_Load()")
    End Sub

    ''' <summary>
    ''' Pressing Enter in the password field starts the same login as the button.
    ''' </summary>
    Private Sub tb_passwort_KeyDown(sender As Object, e As KeyEventArgs) Handles TextEdit2.KeyDown
        If e.KeyCode = Keys.Enter Then Anmelden()

    End Sub

    ''' <summary>
    ''' Every successful branch ends in EnterMainFrm. Failures show a message and select the
    ''' password text so the next keystrokes replace it.
    ''' </summary>
    Private Sub Anmelden()
        log.Debug("Start Anmelden()")

        If CheckEdit1.Checked = True Then 'Anmeldung via Domain-User
            log.Info("Anmeldung via Domain-User.")

            'Anmeldedaten an der Domain prüfen
            If HelperClass.ADInfo.ValidateLogin(Environment.UserDomainName(), ComboBoxEdit1.EditValue, TextEdit2.Text) = True Then

                ' Only active employees whose winusername matches the selected account are found.
                ' Single quotes are doubled to fit the SQL literal, so O'Neil becomes O''Neil.
                Dim tableAnmelden As DataTable = sql.SqlDt(String.Format("Select Vorname, BenutzerID FROM Mitarbeiter WHERE aktiv = 1 And winusername = '{0}';", Replace(CStr(ComboBoxEdit1.EditValue), "'", "''")), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
                If tableAnmelden.Rows.Count > 0 Then
                    ' If several rows match, only the first counts. A DBNull BenutzerID leaves
                    ' aktiveBenutzerID at its previous value.
                    If Not IsDBNull(tableAnmelden.Rows(0)("BenutzerID")) Then aktiveBenutzerID = CInt(tableAnmelden.Rows(0)("BenutzerID"))
                Else 'Anmeldung nicht gelungen
                    XtraMessageBox.Show(String.Format("Der Benutzer {0} konnte in der Datenbank nicht gefunden werden.", ComboBoxEdit1.EditValue), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    aktiveBenutzerID = 0
                    log.Info("Benutzer wurde nicht gefunden. Sub wird verlassen.")
                    Exit Sub
                End If

                'bei Erfolg
                'Einstellung speichern
                My.Settings.PCCheckDomain = CheckEdit1.Checked
                ' SelectedItem is stored rather than the typed text, and Benutzerholen restores it
                ' as the selection on the next start.
                My.Settings.PCUser = ComboBoxEdit1.SelectedItem

                'Passwort zwischenspeichern für Kontakt-Subs
                netPass = TextEdit2.Text
                log.Info(String.Format("Aktiver Benutzer:{0} (Benutzer-ID:{1})", tableAnmelden.Rows(0)("Vorname"), aktiveBenutzerID))

                'Sub verlassen und in MainFrm gehen
                EnterMainFrm()

            Else    'Anmeldung nicht gelungen
                log.Error("User/Passwort falsch.")
                XtraMessageBox.Show("Der Benutzer oder das Passwort ist nicht korrekt.", Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                TextEdit2.Select(0, TextEdit2.Text.Length)

            End If

        Else    'Anmeldung via Datenbank-Benutzer
            'verschlüsseltes Pw holen
            Dim table As DataTable = sql.SqlDt(String.Format("Select BenutzerID, Passwort FROM mitarbeiter WHERE Vorname = '{0}';", Replace(Trim(ComboBoxEdit1.EditValue), "'", "''")), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))

            'wenn Benutzer vorhanden ist und ID dem ausgewählten Benutzer entspricht
            If table.Rows.Count > 0 Then

                ' The row comes from a lookup by trimmed Vorname with doubled quotes, and only the
                ' first match is used. When no row matches, the method ends without any message.
                If Not IsDBNull(table.Rows(0)("BenutzerID")) Then
                    aktiveBenutzerID = table.Rows(0)("BenutzerID")

                    ' The stored value is decrypted with ProductName as the key and compared with
                    ' the input by plain string equality. A DBNull password means none was ever
                    ' set, which leads to the Passwort dialog.
                    If Not IsDBNull(table.Rows(0)("passwort")) Then

                        'wenn Texteingabe = verschlüsseltes Pw
                        If TextEdit2.Text = Crypting.Entschlüsseln(table.Rows(0)("passwort"), Me.ProductName) Then

                            'Einstellung speichern
                            My.Settings.PCCheckDomain = CheckEdit1.Checked
                            My.Settings.PCUser = ComboBoxEdit1.SelectedItem
                            My.Settings.Save()

                            log.Info(String.Format("Aktiver Benutzer:{0} (Benutzer-ID:{1})", ComboBoxEdit1.SelectedItem, aktiveBenutzerID))
                            'Sub verlassen und in MainFrm gehen
                            EnterMainFrm()
                        Else 'Passwort nicht erfolgreich
                            log.Info("Fehler bei der Eingabe.")
                            XtraMessageBox.Show("Fehler bei der Eingabe. Bitte wiederholen Sie den Anmeldevorgang.", Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            TextEdit2.Select(0, TextEdit2.Text.Length)

                        End If
                    Else 'wenn Benutzer in DB existiert, aber noch kein Pw hinterlegt ist
                        log.Info("Es wurde noch kein PW für den Benutzer hinterlegt.")
                        XtraMessageBox.Show("Sie haben noch kein Passwort hinterlegt. Bitte hinterlegen Sie ein neues Passwort!", Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

                        'neues Pw eintragen
                        Passwort.BenutzerID = aktiveBenutzerID
                        ' Passwort.BenutzerID is shared and set before the dialog opens, so the
                        ' dialog knows which employee it edits. TopMost is cleared so this form
                        ' does not stay above the modal dialog.
                        Using a As New Passwort
                            TopMost = False
                            a.ShowDialog()
                        End Using

                        'nachträglich prüfen, ob Passwort hinzugefügt wurde
                        Dim table2 As DataTable = sql.SqlDt(String.Format("SELECT passwort FROM Mitarbeiter WHERE BenutzerID = {0};", aktiveBenutzerID), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
                        ' After the dialog closes, the password is re-read by ID. Only a non-null
                        ' value counts as success, so cancelling the dialog ends in the warning.
                        ' If the row is gone, nothing is shown.
                        If table2.Rows.Count > 0 Then
                            If Not IsDBNull(table2.Rows(0)("passwort")) Then

                                'Einstellung speichern
                                My.Settings.PCCheckDomain = CheckEdit1.Checked
                                My.Settings.PCUser = ComboBoxEdit1.SelectedItem
                                My.Settings.Save()

                                log.Info(String.Format("Aktiver Benutzer:{0} (Benutzer-ID:{1})", ComboBoxEdit1.SelectedItem, aktiveBenutzerID))
                                EnterMainFrm()
                            Else 'noch immer kein Pw hinterlegt
                                log.Info("Sie müssen dem Benutzer ein neues Passwort vergeben!")
                                XtraMessageBox.Show("Sie müssen dem Benutzer ein neues Passwort vergeben!", Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If
                        End If
                    End If
                Else 'wenn Anmeldevorgang nicht gelingt
                    ' Reached when the matching row has a DBNull BenutzerID.
                    log.Info("Fehler bei der Eingabe.")
                    XtraMessageBox.Show(String.Format("Fehler bei der Eingabe. Bitte wiederholen Sie den Anmeldevorgang.", ComboBoxEdit1.EditValue), Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    TextEdit2.Select(0, TextEdit2.Text.Length)
                End If
            End If
        End If
        log.Debug("Ende Anmelden()")
    End Sub

    ''' <summary>
    ''' Uses an empty UserPrincipal as the query filter, so every user account of the current domain
    ''' is returned by SamAccountName. If no domain is reachable it throws, and
    ''' CheckEdit1_CheckedChanged catches that.
    ''' </summary>
    Public Shared Function HoleLDAPBenutzer() As List(Of String)
        Dim userlist As New List(Of String)
        Using context As New PrincipalContext(ContextType.Domain)
            Dim userPrinciple As Principal = New UserPrincipal(context)
            Using search = New PrincipalSearcher(userPrinciple), results = search.FindAll()
                For Each result In results
                    userlist.Add(result.SamAccountName)
                Next
            End Using
        End Using

        Return userlist
    End Function

    Private Sub EnterMainFrm()
        log.Debug("Start EnterMainFrm()")
        Try
            ' My.Forms returns the default instance, so a repeated call works on the same main
            ' form and appends to its Text again.
            Dim frm As Zeiterfassung = My.Forms.Zeiterfassung

            'Check codemeter dongle
            log.Info("Codemeter wird abgefragt.")
            ' Its CodemeterInstalled and ProductCodeIsValid results decide below between full mode
            ' and test mode.
            codemeter = New HelperClass.CodemeterHelper(325, 3, 0UI)

            If codemeter.CodemeterInstalled = False Then
                log.Info("Codemeter ist nicht installiert.")
                ' Chr(13) & Chr(10) fills every {0}, giving the line breaks in the message.
                Dim intReturn As Integer = XtraMessageBox.Show(String.Format("Es wurd keine installierte Codemeter-Software auf Ihrem Rechner gefunden.{0}{0}Damit die Zeiterfassung ordnungsgemäß funktioniert, muss die Codemeter-Software installiert sein.{0} Möchten Sie die Codemeter-Software jetzt installieren?{0}{0}Weitere Informationen über die Codemeter-Software finden Sie unter: www.wibu.com", Chr(13) & Chr(10)), "Codemeter-Software nicht gefunden.", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                If intReturn = DialogResult.Yes Then
                    ' starte die Setup-Datei
                    Dim Code_Prozess As Process = Process.Start(Path.Combine(Application.StartupPath, "CodeMeterRuntime.exe"))

                    'Codemetertreiber-Installation abwarten. Unterbrechen nach 5 Minuten
                    Dim erfolgreich As Boolean = Code_Prozess.WaitForExit(300000)

                    'Unterbrechung melden
                    If Not erfolgreich Then
                        ' The app restarts only when setup exceeds the 300000 ms (five minute)
                        ' wait. If setup exits in time, execution continues to the validity check
                        ' with the same helper object.
                        If XtraMessageBox.Show("Die Installation der Codemeter-Software dauert zu lange an.Die SYRINEX-Zeiterfassung wird nun neugestartet.", Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Question) = DialogResult.OK Then
                            Application.Restart()
                        End If
                    End If
                End If
            End If

            'Testzeiten-Limit checken
            log.Info("Dongle-Daten auf Richtigkeit checken")
            ' Or evaluates both properties. Test mode applies when either is False, including when
            ' the user declined installation.
            If codemeter.ProductCodeIsValid = False Or codemeter.CodemeterInstalled = False Then
                log.Info("KEINE GÜLTIGEN DONGLE-DATEN VORHANDEN! TESTVERSION WIRD AKTIVIERT!")
                'Testversion Limit setzen
                If CInt(sql.SqlDt("SELECT COUNT(*) FROM stempel;", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), "MSSQL").Rows(0).Item(0)) >= 100 Then
                    ' In test mode all stempel rows are counted, always against "MSSQL" regardless
                    ' of DB_Art. With 99 rows the main form opens with the test title, and with
                    ' 100 the application ends.
                    log.Info("MAX LIMIT 100 EINTRÄGE WURDE ERREICHT! DIE SOFTWARE WIRD RUNTERGEFAHREN.")
                    XtraMessageBox.AllowHtmlText = True
                    XtraMessageBox.Show("Sie haben die 100 Testeinträge ausgeschöfpt.Ihre Testversion für die SYRINEX-Zeiterfassung ist abgelaufen." + vbNewLine + vbNewLine + "Weitere Information finden Sie unter: www.hersteller.example ", Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    log.Debug("Ende EnterMainFrm()")
                    ' Exit Sub follows so the main form is never shown after the limit is reached.
                    Application.Exit()
                    Me.Close()
                    Exit Sub
                End If
                ' The title marks test mode, while the valid branch appends the product version
                ' instead.
                frm.Text += " *** TESTVERSION ***"
            Else
                log.Info("DONGLE-DATEN OK!")
                frm.Text += $" (Vers. {Application.ProductVersion})"
            End If
            ' The form is hidden rather than closed, so it and its shared fields stay alive while
            ' the main form runs.
            Me.Hide()
            frm.Show()

        Catch ex As Exception
            ' Any failure during the dongle check is shown as a raw message, and the login form
            ' stays visible.
            log.Error(ex.Message, ex)
            MsgBox(ex.Message)

        End Try

        log.Debug("Ende EnterMainFrm()")
    End Sub

    ''' <summary>
    ''' Rebuilds the user list to match the mode: domain accounts when checked, database users
    ''' otherwise, behind a wait form. A domain load failure is caught and reported, while a
    ''' database load failure is not caught here.
    ''' </summary>
    Private Sub CheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit1.CheckedChanged
        log.Debug("Start CheckEdit1_CheckedChanged()")

        If CheckEdit1.Checked Then
            'vorhandene Benutzernamen aus Datenbank löschen und LDAP-Benutzer hinzufügen
            SplashScreenManager.ShowForm(Me, GetType(WaitForm1), False, False, False)
            ComboBoxEdit1.Properties.Items.Clear()
            Try
                ComboBoxEdit1.Properties.Items.AddRange(HoleLDAPBenutzer())
            Catch ex As Exception
                log.Error(ex.Message, ex)
                XtraMessageBox.Show("Die Benutzer der Domäne konnten nicht geladen werden.", Me.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            SplashScreenManager.CloseForm()
        Else
            'vorhandene Benutzernamen löschen und Benutzer aus der Datenbank hinzufügen
            SplashScreenManager.ShowForm(Me, GetType(WaitForm1), False, False, False)
            ComboBoxEdit1.Properties.Items.Clear()
            ComboBoxEdit1.Properties.Items.AddRange(Zeiterfassung.HoleDBBenutzer)
            SplashScreenManager.CloseForm()
        End If

        log.Debug("Ende CheckEdit1_CheckedChanged()")
    End Sub

    ''' <summary>
    ''' After the Datenbank dialog the selection is cleared, and the connection data and user list
    ''' are reloaded so the list shows users of the newly chosen database.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        log.Debug("Start SimpleButton2_Click()")

        Using frm2 As New Datenbank
            TopMost = False
            frm2.ShowDialog()
        End Using

        'Daten holen
        ComboBoxEdit1.SelectedItem = Nothing
        HelperClass.DBInfo.SetDB()
        Benutzerholen()
        log.Debug("Ende SimpleButton2_Click()")
    End Sub

    ''' <summary>
    ''' Order matters here. The list is first filled with database users, then setting Checked from
    ''' My.Settings may fire CheckEdit1_CheckedChanged and replace the list with domain accounts.
    ''' Only after that is the saved user selected, so the selection is made against the list that
    ''' matches the restored mode.
    ''' </summary>
    Private Sub Benutzerholen()
        log.Debug("Start Benutzerholen()")
        ComboBoxEdit1.Properties.Items.Clear()
        ComboBoxEdit1.Properties.Items.AddRange(Zeiterfassung.HoleDBBenutzer)
        ' The checkbox caption shows the domain of the current Windows session, the same domain
        ' ValidateLogin is given.
        CheckEdit1.Text = $"Anmeldung über die Domäne ({Environment.UserDomainName})"
        LabelControl1.Text = AppconfigHelper.ReadConfigValue("DB_Name")
        'gespeicherte Anmeldeeinstellungen setzen
        CheckEdit1.Checked = My.Settings.PCCheckDomain
        If Not My.Settings.PCUser = Nothing Then
            ComboBoxEdit1.SelectedItem = My.Settings.PCUser
        End If

        'zum Passwort-Eingabefeld springen (falls schon ein Benutzername in der comboBox gewählt ist)
        TextEdit2.Focus()
        log.Debug("Ende Benutzerholen()")
    End Sub

End Class
