' Sets up the database connection. The user picks a database type, an authentication mode, a
' server and credentials. When focus enters the name box, the form lists the server's databases
' and offers to create the expected time-tracking database from a SQL script next to the
' executable if it is missing. Weiter writes every field, including the mail and connector fields,
' to the application config, tests a connection string built from the choices and stores it on
' success. The shared boolweiter flag tells FormClosing whether a close means continuing or
' quitting the application.
Imports DevExpress.XtraEditors

Public Class Datenbank

    ''' <summary>
    ''' Every exception caught in this form is written here and is not shown to the user.
    ''' </summary>
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    ''' <summary>
    ''' When a caller has set this, a successful Weiter shows a restart notice and ends the
    ''' application instead of only closing the form; nothing in this class sets it.
    ''' </summary>
    Public Shared dbwechsel As Boolean = False
    ''' <summary>
    ''' Set to True only after a connection test passes and the connection string is stored.
    ''' FormClosing reads it to decide whether closing should quit the application; being Shared, it
    ''' stays True for later instances.
    ''' </summary>
    Public Shared boolweiter As Boolean = False


    ''' <summary>
    ''' A new database type clears the credentials and unlocks the name box, so a database found
    ''' under the old settings is not carried over. MySQL forces user login and locks the auth
    ''' choice; MSSQL resets the auth box to its first entry.
    ''' </summary>
    Private Sub Cb_Dbart_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cb_Dbart.SelectedIndexChanged
        cb_DbName.Properties.ReadOnly = False
        txt_Login.Text = Nothing
        txt_Passwort.Text = Nothing

        ' SelectedItem must be set here, since ToString on Nothing throws; other type values leave
        ' the auth box unchanged.
        If Cb_Dbart.SelectedItem.ToString = "MySQL" Then
            cb_Authentifikation.SelectedItem = "Benutzeranmeldung"
            cb_Authentifikation.Enabled = False
        ElseIf Cb_Dbart.SelectedItem.ToString = "MSSQL" Then
            cb_Authentifikation.SelectedIndex = 0
            cb_Authentifikation.Enabled = True
        End If


    End Sub

    ''' <summary>
    ''' Also fires when the type handler above changes the selection, so the same clearing runs
    ''' again. Windows login disables the login and password fields because they are not part of the
    ''' integrated-security string.
    ''' </summary>
    Private Sub cb_Authentifikation_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_Authentifikation.SelectedIndexChanged
        cb_DbName.Properties.ReadOnly = False
        txt_Login.Text = Nothing
        txt_Passwort.Text = Nothing

        If cb_Authentifikation.SelectedItem.ToString = "Benutzeranmeldung" Then
            txt_Login.Enabled = True
            txt_Passwort.Enabled = True
        ElseIf cb_Authentifikation.SelectedItem.ToString = "Windowsanmeldung" Then
            txt_Login.Enabled = False
            txt_Passwort.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Runs each time focus enters the name box. It clears the list and disables Weiter until a
    ''' list has loaded. The Windows and user-login branches below differ only in the connection
    ''' string passed to MsDatabases.
    ''' </summary>
    Private Sub cb_DbName_Enter(sender As Object, e As EventArgs) Handles cb_DbName.Enter
        cb_DbName.Properties.Items.Clear()
        btn_Weiter.Enabled = False


        ' The wait form has to be closed before any message box; each path closes it first,
        ' including the error exits.
        DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(WaitForm1), False, False, False)


        If cb_Authentifikation.SelectedItem.ToString = "Windowsanmeldung" Then

            Dim uniqueDbs As New List(Of String)()

            Try
                ' If the query throws, the error is logged, the wait form is closed and the sub
                ' exits. The list stays empty and Weiter stays disabled, with no message to the
                ' user.
                uniqueDbs = MsDatabases(String.Format("Data Source={0};Integrated Security=True", Trim(txt_Servername.Text)))
            Catch ex As Exception
                log.Error(ex.Message, ex)
                DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm()
                Exit Sub
            End Try
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm()
            ' Both an empty list and a list without the expected name lead to the same creation
            ' prompt.
            If uniqueDbs.Count > 0 Then
                ' The exact name SYRINEX_Zeiterfassung must be present, or creation is offered.
                If uniqueDbs.Contains("SYRINEX_Zeiterfassung") Then
                    ' Queries the server a second time instead of reusing uniqueDbs. All names go
                    ' into the box, but the expected one is preselected and the box is locked, so
                    ' no other database can be chosen until an input changes.
                    cb_DbName.Properties.Items.AddRange(MsDatabases(String.Format("Data Source={0};Integrated Security=True", Trim(txt_Servername.Text))))
                    If cb_DbName.Properties.Items.Count > 0 Then btn_Weiter.Enabled = True
                    XtraMessageBox.Show("Die Datenbank wurde erfolgreich gefunden!", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    cb_DbName.SelectedItem = "SYRINEX_Zeiterfassung"
                    cb_DbName.Properties.ReadOnly = True
                Else
                    If XtraMessageBox.Show("Es wurde keine kompatible Datenbank gefunden. Soll eine neue Datenbank angelegt werden ?", ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        ' CreateDB returns False when the script file is absent or any step fails;
                        ' then nothing is added and Weiter stays disabled.
                        If CreateDB(IO.Path.Combine(Application.StartupPath, "SYRINEX_ZeiterfassungCreateScript.sql")) = True Then
                            ' Marks on Zeiterfassung that the database has just been created.
                            Zeiterfassung.ersterStart = True
                            cb_DbName.Properties.Items.AddRange(MsDatabases(String.Format("Data Source={0};Integrated Security=True", Trim(txt_Servername.Text))))
                            If cb_DbName.Properties.Items.Count > 0 Then btn_Weiter.Enabled = True
                            cb_DbName.SelectedItem = "SYRINEX_Zeiterfassung"
                            cb_DbName.Properties.ReadOnly = True
                        End If
                    End If

                End If
            Else
                If XtraMessageBox.Show("Es wurde keine kompatible Datenbank gefunden. Soll eine neue Datenbank angelegt werden ?", ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    If CreateDB(IO.Path.Combine(Application.StartupPath, "SYRINEX_ZeiterfassungCreateScript.sql")) = True Then
                        Zeiterfassung.ersterStart = True
                        cb_DbName.Properties.Items.AddRange(MsDatabases(String.Format("Data Source={0};Integrated Security=True", Trim(txt_Servername.Text))))
                        If cb_DbName.Properties.Items.Count > 0 Then btn_Weiter.Enabled = True
                        cb_DbName.SelectedItem = "SYRINEX_Zeiterfassung"
                        cb_DbName.Properties.ReadOnly = True
                    End If
                End If
            End If
        Else

            Dim uniqueDbs As New List(Of String)()
            Try
                ' User-login variant: server, login and password are trimmed before being put into
                ' the string.
                uniqueDbs = MsDatabases(String.Format("Data Source={0};User Id={1};Password={2};", Trim(txt_Servername.Text), Trim(txt_Login.Text), Trim(txt_Passwort.Text)))
            Catch ex As Exception
                log.Error(ex.Message, ex)
                DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm()
                Exit Sub
            End Try

            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm()
            ' Same decision tree as the Windows branch, with user credentials in every server
            ' query.
            If uniqueDbs.Count > 0 Then
                If uniqueDbs.Contains("SYRINEX_Zeiterfassung") Then
                    cb_DbName.Properties.Items.AddRange(MsDatabases(String.Format("Data Source={0};User Id={1};Password={2};", Trim(txt_Servername.Text), Trim(txt_Login.Text), Trim(txt_Passwort.Text))))
                    If cb_DbName.Properties.Items.Count > 0 Then btn_Weiter.Enabled = True
                    XtraMessageBox.Show("Die Datenbank wurde erfolgreich gefunden!", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    cb_DbName.SelectedItem = "SYRINEX_Zeiterfassung"
                    cb_DbName.Properties.ReadOnly = True
                Else
                    If XtraMessageBox.Show("Es wurde keine kompatible Datenbank gefunden. Soll eine neue Datenbank angelegt werden ?", ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        If CreateDB(IO.Path.Combine(Application.StartupPath, "SYRINEX_ZeiterfassungCreateScript.sql")) = True Then
                            Zeiterfassung.ersterStart = True
                            cb_DbName.Properties.Items.AddRange(MsDatabases(String.Format("Data Source={0};User Id={1};Password={2};", Trim(txt_Servername.Text), Trim(txt_Login.Text), Trim(txt_Passwort.Text))))
                            If cb_DbName.Properties.Items.Count > 0 Then btn_Weiter.Enabled = True
                            cb_DbName.SelectedItem = "SYRINEX_Zeiterfassung"
                            cb_DbName.Properties.ReadOnly = True
                        End If
                    End If

                End If
            Else
                If XtraMessageBox.Show("Es wurde keine kompatible Datenbank gefunden. Soll eine neue Datenbank angelegt werden ?", ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    If CreateDB(IO.Path.Combine(Application.StartupPath, "SYRINEX_ZeiterfassungCreateScript.sql")) = True Then
                        Zeiterfassung.ersterStart = True
                        cb_DbName.Properties.Items.AddRange(MsDatabases(String.Format("Data Source={0};User Id={1};Password={2};", Trim(txt_Servername.Text), Trim(txt_Login.Text), Trim(txt_Passwort.Text))))
                        If cb_DbName.Properties.Items.Count > 0 Then btn_Weiter.Enabled = True
                        cb_DbName.SelectedItem = "SYRINEX_Zeiterfassung"
                        cb_DbName.Properties.ReadOnly = True
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' All settings are written before the connection test, so a failed test still leaves the new
    ''' values in config but not a new DB_Connectionstring. MySQL is chosen by type whatever the
    ''' auth value; otherwise the auth value picks the trusted or the user/password string.
    ''' </summary>
    Private Sub btn_Weiter_Click(sender As Object, e As EventArgs) Handles btn_Weiter.Click

        AppconfigHelper.WriteConfigValue("DB_Art", Cb_Dbart.SelectedItem.ToString)
        AppconfigHelper.WriteConfigValue("DB_Auth", cb_Authentifikation.SelectedItem.ToString)
        AppconfigHelper.WriteConfigValue("DB_Login", Trim(txt_Login.Text))
        AppconfigHelper.WriteConfigValue("DB_Pw", Trim(txt_Passwort.Text))
        ' Needs a selected name; Weiter is only enabled once the box has been filled and the
        ' expected name preselected.
        AppconfigHelper.WriteConfigValue("DB_Name", cb_DbName.SelectedItem.ToString)
        AppconfigHelper.WriteConfigValue("DB_Adresse", Trim(txt_Servername.Text))

        AppconfigHelper.WriteConfigValue("emailUser", Trim(txtEmailUser.Text))
        AppconfigHelper.WriteConfigValue("emailPw", Trim(txtEmailPw.Text))
        AppconfigHelper.WriteConfigValue("emailSmtp", Trim(txtEmailSmtp.Text))
        AppconfigHelper.WriteConfigValue("emailPort", Trim(txtEmailPort.Text))
        AppconfigHelper.WriteConfigValue("emailAdresse", Trim(txtEmail.Text))
        ' CStr of a Boolean gives "True" or "False", which Load turns back with CBool.
        AppconfigHelper.WriteConfigValue("emailSSL", CStr(CheckEdit1.Checked))

        AppconfigHelper.WriteConfigValue("Connector_ip", Trim(txtIP.Text))
        AppconfigHelper.WriteConfigValue("Connector_port", Trim(txtport.Text))


        If Cb_Dbart.SelectedItem.ToString = "MySQL" Then

            ' Example: server "srv1", database "db", login "u", password "p" gives "Data
            ' Source=srv1; Database=db; User Id=u;Password=p;". The same string goes to
            ' SQLTestConnection with the type, and is stored only if the test passes.
            If SQLTestConnection(String.Format("Data Source={0}; Database={1}; User Id={2};Password={3};", Trim(txt_Servername.Text), Trim(cb_DbName.SelectedItem.ToString), Trim(txt_Login.Text), Trim(txt_Passwort.Text)), Cb_Dbart.SelectedItem.ToString) Then

                AppconfigHelper.WriteConfigValue("DB_Connectionstring", String.Format("Data Source={0}; Database={1}; User Id={2};Password={3};", Trim(txt_Servername.Text), Trim(cb_DbName.SelectedItem.ToString), Trim(txt_Login.Text), Trim(txt_Passwort.Text)))

                boolweiter = True

                If dbwechsel Then
                    XtraMessageBox.Show("Nach einem Datenbankwechsel muss die Software neu gestartet werden. Die Software wird jetzt heruntergefahren.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Application.Exit()
                Else
                    Close()
                End If

            Else
                ' A failed test leaves the form open, so the inputs can be corrected and Weiter
                ' pressed again.
                Exit Sub
            End If


        ElseIf cb_Authentifikation.SelectedItem.ToString = "Windowsanmeldung" Then

            ' MSSQL with Windows login uses a trusted connection with MultipleActiveResultSets
            ' enabled; the selected name is inserted as it is, not trimmed.
            If SQLTestConnection(String.Format("Data Source={0}; Database={1}; Trusted_Connection=Yes; MultipleActiveResultSets=True;", Trim(txt_Servername.Text), cb_DbName.SelectedItem), Cb_Dbart.SelectedItem.ToString) Then

                AppconfigHelper.WriteConfigValue("DB_Connectionstring", String.Format("Data Source={0}; Database={1}; Trusted_Connection=Yes; MultipleActiveResultSets=True;", Trim(txt_Servername.Text), cb_DbName.SelectedItem))

                boolweiter = True

                If dbwechsel Then
                    XtraMessageBox.Show("Nach einem Datenbankwechsel muss die Software neu gestartet werden. Die Software wird jetzt heruntergefahren.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Application.Exit()
                Else
                    Close()
                End If

            Else
                Exit Sub
            End If

        ElseIf cb_Authentifikation.SelectedItem.ToString = "Benutzeranmeldung" Then

            ' MSSQL with user login: the same pattern without MultipleActiveResultSets.
            If SQLTestConnection(String.Format("Data Source={0}; Database={1};User Id={2};Password={3};", Trim(txt_Servername.Text), cb_DbName.SelectedItem, Trim(txt_Login.Text), Trim(txt_Passwort.Text)), Cb_Dbart.SelectedItem.ToString) Then

                AppconfigHelper.WriteConfigValue("DB_Connectionstring", String.Format("Data Source={0}; Database={1};User Id={2};Password={3};", Trim(txt_Servername.Text), cb_DbName.SelectedItem, Trim(txt_Login.Text), Trim(txt_Passwort.Text)))

                boolweiter = True

                If dbwechsel Then
                    XtraMessageBox.Show("Nach einem Datenbankwechsel muss die Software neu gestartet werden. Die Software wird jetzt heruntergefahren.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Application.Exit()
                    ' Under Mono this dialog's loop takes the quit message and Main's Application.Run goes on.
                    End
                Else
                    Close()
                End If

            Else
                Exit Sub
            End If
        End If


        ' Also reached when the type is not MySQL and the auth value matches neither branch.
        ' boolweiter then stays False, so FormClosing ends the application.
        Close()
    End Sub

    ''' <summary>
    ''' Closing without a successful Weiter, for example with the window's close button, ends the
    ''' application. ApplicationExitCall is excluded so that a close caused by Application.Exit does
    ''' not call it again.
    ''' </summary>
    Private Sub Datebank_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If boolweiter = False AndAlso e.CloseReason <> CloseReason.ApplicationExitCall Then
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' A settings file next to the executable takes precedence over the config. It is split on LF,
    ''' and each value is trimmed and stripped of CR, so LF and CRLF files both work. The order is
    ''' type, server, auth, login, password, database name, mail address, mail user, mail password,
    ''' SMTP, port. A file with fewer than 11 lines throws; the exception is logged and the fields
    ''' already set stay filled.
    ''' </summary>
    Private Sub Datenbank_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try

            If System.IO.File.Exists(IO.Path.Combine(Application.StartupPath, "syrinex_settings.set")) Then


                Dim array() As String = System.IO.File.ReadAllText(IO.Path.Combine(Application.StartupPath, "syrinex_settings.set")).Split(ControlChars.Lf)

                For Each line As String In array
                    Replace(Trim(line), vbCr, "")
                Next

                ' Order matters: setting the type and the auth fires their handlers, which clear
                ' login and password, so those two are filled in after both.
                Cb_Dbart.SelectedItem = Replace(Trim(array(0)), vbCr, "")
                txt_Servername.Text = Replace(Trim(array(1)), vbCr, "")
                cb_Authentifikation.SelectedItem = Replace(Trim(array(2)), vbCr, "")
                txt_Login.Text = Replace(Trim(array(3)), vbCr, "")
                txt_Passwort.Text = Replace(Trim(array(4)), vbCr, "")
                cb_DbName.SelectedItem = Replace(Trim(array(5)), vbCr, "")

                txtEmail.Text = Replace(Trim(array(6)), vbCr, "")
                txtEmailUser.Text = Replace(Trim(array(7)), vbCr, "")
                txtEmailPw.Text = Replace(Trim(array(8)), vbCr, "")
                txtEmailSmtp.Text = Replace(Trim(array(9)), vbCr, "")
                txtEmailPort.Text = Replace(Trim(array(10)), vbCr, "")


                ' The SSL flag is not taken from the file and keeps its designer state; the
                ' connector fields always come from config.
                txtIP.Text = AppconfigHelper.ReadConfigValue("Connector_ip")
                txtport.Text = AppconfigHelper.ReadConfigValue("Connector_port")

            ElseIf Not String.IsNullOrEmpty(AppconfigHelper.ReadConfigValue("DB_Art")) Then

                ' Same ordering as above, so the handlers fired by type and auth do not wipe the
                ' login and password read next.
                Cb_Dbart.SelectedItem = AppconfigHelper.ReadConfigValue("DB_Art")
                txt_Servername.Text = AppconfigHelper.ReadConfigValue("DB_Adresse")
                cb_Authentifikation.SelectedItem = AppconfigHelper.ReadConfigValue("DB_Auth")
                txt_Login.Text = AppconfigHelper.ReadConfigValue("DB_Login")
                txt_Passwort.Text = AppconfigHelper.ReadConfigValue("DB_Pw")
                cb_DbName.SelectedItem = AppconfigHelper.ReadConfigValue("DB_Name")

                txtEmail.Text = AppconfigHelper.ReadConfigValue("emailAdresse")
                txtEmailUser.Text = AppconfigHelper.ReadConfigValue("emailUser")
                txtEmailPw.Text = AppconfigHelper.ReadConfigValue("emailPw")
                txtEmailSmtp.Text = AppconfigHelper.ReadConfigValue("emailSmtp")
                txtEmailPort.Text = AppconfigHelper.ReadConfigValue("emailPort")

                ' CBool throws on empty or non-Boolean text; the outer Catch logs it and the
                ' connector fields below are then left unset.
                CheckEdit1.Checked = CBool(AppconfigHelper.ReadConfigValue("emailSSL"))

                txtIP.Text = AppconfigHelper.ReadConfigValue("Connector_ip")
                txtport.Text = AppconfigHelper.ReadConfigValue("Connector_port")
            End If

        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Creates the database with two connections: a server-level one runs CREATE DATABASE, then one
    ''' opened on the new catalog runs the whole script through SMO. Returns False, without a
    ''' message, when the file is missing, when creation fails (for example because the database
    ''' already exists) or when running the script throws.
    ''' </summary>
    Private Function CreateDB(ByVal scriptFile As String)

        If System.IO.File.Exists(scriptFile) = True Then

            Dim scriptFileInfo As New System.IO.FileInfo(scriptFile)

            Dim sqlScript As String
            Using scriptReader As System.IO.StreamReader = scriptFileInfo.OpenText()
                sqlScript = scriptReader.ReadToEnd()
            End Using


            Dim connString As System.Data.SqlClient.SqlConnection

            If cb_Authentifikation.SelectedItem = "Windowsanmeldung" Then
                connString = New System.Data.SqlClient.SqlConnection(String.Format("Data Source={0};Integrated Security=True", txt_Servername.Text))
            Else
                connString = New System.Data.SqlClient.SqlConnection(String.Format("Data Source={0};User Id={1};Password={2}", txt_Servername.Text, txt_Login.Text, txt_Passwort.Text))
            End If

            ' The database name is fixed in the statement; the command opens its own connection.
            Dim myCommand As New System.Data.SqlClient.SqlCommand("CREATE DATABASE [SYRINEX_Zeiterfassung];", connString)

            Try
                ' If CREATE DATABASE fails, the command and connection are disposed and False is
                ' returned before the script is read against the server.
                myCommand.Connection.Open()
                myCommand.ExecuteNonQuery()
                myCommand.Connection.Close()

            Catch ex As Exception
                log.Error(ex.Message, ex)
                myCommand.Dispose()
                connString.Dispose()
                Return False
            End Try


            Try
                Dim newConnString As System.Data.SqlClient.SqlConnection

                If cb_Authentifikation.SelectedItem = "Windowsanmeldung" Then
                    newConnString = New System.Data.SqlClient.SqlConnection(String.Format("Data Source={0};Initial Catalog=SYRINEX_Zeiterfassung;Integrated Security=True", txt_Servername.Text))
                Else
                    newConnString = New System.Data.SqlClient.SqlConnection(String.Format("Data Source={0};Initial Catalog=SYRINEX_Zeiterfassung;User Id={1};Password={2}", txt_Servername.Text, txt_Login.Text, txt_Passwort.Text))
                End If

                ' The Using block disposes the connection even on the early Return False inside
                ' it.
                Using newConnString
                    Dim newServer As New Microsoft.SqlServer.Management.Smo.Server(New Microsoft.SqlServer.Management.Common.ServerConnection(newConnString))
                    Try
                        ' SMO's ExecuteNonQuery runs the script batch by batch, and
                        ' ContinueOnError lets later batches run after one fails. An exception
                        ' that still escapes is logged and False returned, while the database
                        ' created above stays on the server.
                        newServer.ConnectionContext.ExecuteNonQuery(sqlScript, Microsoft.SqlServer.Management.Common.ExecutionTypes.ContinueOnError)
                    Catch ex As Exception
                        log.Error(ex.Message, ex)
                        Return False
                    End Try
                End Using
                ' The success message is shown only after the script has run.
                XtraMessageBox.Show("Die Datenbank wurde erfolgreich angelegt.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                log.Error(ex.Message, ex)
                Return False
            End Try
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Editing the server, login or password unlocks the name box, because a locked selection
    ''' belongs to the previous connection inputs; the two handlers below do the same.
    ''' </summary>
    Public Sub txt_Servername_EditValueChanged(sender As Object, e As EventArgs) Handles txt_Servername.EditValueChanged
        cb_DbName.Properties.ReadOnly = False
    End Sub

    Private Sub txt_Login_EditValueChanged(sender As Object, e As EventArgs) Handles txt_Login.EditValueChanged
        cb_DbName.Properties.ReadOnly = False
    End Sub

    Private Sub txt_Passwort_EditValueChanged(sender As Object, e As EventArgs) Handles txt_Passwort.EditValueChanged
        cb_DbName.Properties.ReadOnly = False
    End Sub

    ''' <summary>
    ''' Starts an installer executable from the application folder; if it cannot be started, the
    ''' error is only logged.
    ''' </summary>
    Private Sub HyperlinkLabelControl1_Click(sender As Object, e As EventArgs) Handles HyperlinkLabelControl1.Click
        Try
            System.Diagnostics.Process.Start(IO.Path.Combine(Application.StartupPath, "setup_syrinex-zeiterfassung_webservice.exe"))
        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try
    End Sub
End Class
