' Manages employee records and general time-tracking settings on one form.
' ladeMitarbeiterInformationen fills the shared DataSet ds with the employees the current rights
' level may see, plus the user groups, and binds the edit controls to them through bs1 and bs2.
' Selecting an employee loads their picture and the vacation days taken this year and left over
' from last year; the vacation text boxes then recompute the remaining days from one another.
' btnSave writes the toggles and holiday check marks to the app config and pushes edits in ds back
' to the Mitarbeiter table, so the load must have run first.
Imports log4net
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public Class Einstellungen

#Region "Initialisierungen"
#Region "Variablen"
    ''' <summary>
    ''' ID of the employee selected in the list box; stays 0 until a selection is made. Password
    ''' change, delete and picture upload all act on this value.
    ''' </summary>
    Dim benutzerid As Integer = 0
    ''' <summary>
    ''' Replaced on every reload; btnSave sends its "Mitarbeiter" table back to the database, so
    ''' edits are lost if a reload runs before saving.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' Feeds the list box and every bound edit control, so moving its position switches all fields
    ''' to another employee.
    ''' </summary>
    Dim bs1 As New BindingSource
    ''' <summary>
    ''' Group list used only as the lookup source for LookUpEdit1.
    ''' </summary>
    Dim bs2 As New BindingSource
    ''' <summary>
    ''' btnSave declares a local da1 that hides this field, so the adapter stored here is used only
    ''' for filling.
    ''' </summary>
    Dim da1 As SqlDataAdapter
    Dim da2 As SqlDataAdapter
    Private ReadOnly log As ILog = LogManager.GetLogger(Reflection.MethodBase.GetCurrentMethod().DeclaringType)
#End Region

#Region "Load-Funktion"
    ''' <summary>
    ''' Old bindings are cleared first because WinForms refuses a second binding on the same
    ''' property, so calling this again (after delete or add) would otherwise throw.
    ''' </summary>
    Private Sub ladeMitarbeiterInformationen()
        ds = New DataSet
        ListBoxControl1.Items.Clear()
        LookUpEdit1.Properties.DataSource = Nothing
        txtKartennummer.DataBindings.Clear()
        txtVorname.DataBindings.Clear()
        txtNachname.DataBindings.Clear()
        txtWinuser.DataBindings.Clear()
        txtEmail.DataBindings.Clear()
        chkAktivitaet.DataBindings.Clear()
        chklistBerechtigung.DataBindings.Clear()
        txtUrlaubGesamt.DataBindings.Clear()
        txtUrlaubLetztesJahrGesamt2.DataBindings.Clear()
        PictureEdit1.DataBindings.Clear()
        LookUpEdit1.DataBindings.Clear()


        Dim myConn As New System.Data.SqlClient.SqlConnection(AppconfigHelper.ReadConfigValue("DB_Connectionstring"))

        Try
            myConn.Open()

            ' Rights level 0 sees all employees with every control enabled, level 1 sees only its
            ' own group with rights, vacation, group, profile and add/delete locked, and any other
            ' value sees only its own row with the listed controls disabled.
            Select Case Zeiterfassung.recht
                Case 0
                    da1 = New SqlDataAdapter("SELECT m.id, m.benutzerID, m.vorname, m.nachname, m.vorname + ' ' + m.nachname as 'Name', m.winusername, m.email, m.Aktiv, m.rechte, m.Bild, m.urlaub, m.gruppe, urlaubvorjahr FROM Mitarbeiter m WHERE m.benutzerid > 0;", myConn)
                    'Enable 
                    chklistBerechtigung.Enabled = True
                    txtKartennummer.Enabled = True
                    txtUrlaubGesamt.Enabled = True
                    chkAktivitaet.Enabled = True
                    LookUpEdit1.Enabled = True

                    btnChangeZeitprofil.Enabled = True
                    LayoutControlGroup4.Enabled = True
                    SimpleButton3.Enabled = True
                    SimpleButton4.Enabled = True
                    LayoutControlGroup8.Enabled = True
                    txtUrlaubLetztesJahrGesamt2.Enabled = True
                Case 1
                    ' The group number is an Integer, so it can only put a number into the
                    ' formatted query.
                    Dim Gruppe As Integer = Zeiterfassung.HoleEigeneGruppe(Zeiterfassung.angemeldeterBenutzer)
                    da1 = New SqlDataAdapter(String.Format("SELECT m.id, m.benutzerID, m.vorname, m.nachname, m.vorname + ' ' + m.nachname as 'Name', m.winusername, m.email, m.Aktiv, m.rechte, m.Bild, m.urlaub, m.gruppe, m.urlaubvorjahr FROM Mitarbeiter m WHERE m.benutzerid > 0 AND m.gruppe = {0};", Gruppe), myConn)
                    'Enable 
                    chklistBerechtigung.Enabled = False
                    txtKartennummer.Enabled = True
                    txtUrlaubGesamt.Enabled = False
                    chkAktivitaet.Enabled = True
                    LookUpEdit1.Enabled = False

                    btnChangeZeitprofil.Enabled = False
                    LayoutControlGroup4.Enabled = True
                    SimpleButton3.Enabled = False
                    SimpleButton4.Enabled = False
                    LayoutControlGroup8.Enabled = True
                    txtUrlaubLetztesJahrGesamt2.Enabled = False
                Case Else
                    da1 = New SqlDataAdapter(String.Format("SELECT m.id, m.benutzerID, m.vorname, m.nachname, m.vorname + ' ' + m.nachname as 'Name', m.winusername, m.email, m.Aktiv, m.rechte, m.Bild, m.urlaub, m.gruppe, urlaubvorjahr FROM Mitarbeiter m WHERE m.benutzerid > 0 AND m.benutzerid = {0};", Zeiterfassung.angemeldeterBenutzer), myConn)
                    'Enable 
                    chklistBerechtigung.Enabled = False
                    txtKartennummer.Enabled = False
                    txtUrlaubGesamt.Enabled = False
                    chkAktivitaet.Enabled = False
                    LookUpEdit1.Enabled = False

                    btnChangeZeitprofil.Enabled = False
                    LayoutControlGroup4.Enabled = False
                    SimpleButton3.Enabled = False
                    SimpleButton4.Enabled = False
                    LayoutControlGroup8.Enabled = False
                    txtUrlaubLetztesJahrGesamt2.Enabled = False
            End Select

            ' The group table is loaded for every rights level because the group lookup needs its
            ' names even when it is disabled.
            da2 = New SqlDataAdapter("SELECT gruppenid,Bezeichnung FROM Benutzergruppen;", myConn)

            ' The table names given here are the ones the bindings, the lookup and btnSave refer
            ' to.
            da1.Fill(ds, "Mitarbeiter")
            da2.Fill(ds, "Benutzergruppen")

            myConn.Close()

            ' Mono keeps the old position past the end of a shorter table; .NET pulls it back.
            bs1.Position = Math.Min(bs1.Position, ds.Tables("Mitarbeiter").Rows.Count - 1)
            bs1.DataSource = ds.Tables("Mitarbeiter")
            bs2.DataSource = ds.Tables("Benutzergruppen")
        Catch ex As Exception
            log.Error(ex.Message, ex)
            myConn.Close()
        End Try


        ' All bindings go through bs1, the same source as the list box, so the text boxes always
        ' show the row selected in the list.
        Me.txtKartennummer.DataBindings.Add(New Binding("text", bs1, "benutzerid"))
        Me.txtVorname.DataBindings.Add(New Binding("text", bs1, "vorname"))
        Me.txtNachname.DataBindings.Add(New Binding("text", bs1, "nachname"))
        Me.txtWinuser.DataBindings.Add(New Binding("text", bs1, "winusername"))
        Me.txtEmail.DataBindings.Add(New Binding("text", bs1, "email"))
        Me.chkAktivitaet.DataBindings.Add(New Binding("isOn", bs1, "Aktiv"))
        ' These bindings pass True for formatting, so DBNull and type differences in the columns
        ' are converted for the control rather than failing.
        Me.chklistBerechtigung.DataBindings.Add("EditValue", bs1, "rechte", True)
        Me.txtUrlaubGesamt.DataBindings.Add("text", bs1, "urlaub", True)
        Me.txtUrlaubLetztesJahrGesamt2.DataBindings.Add("text", bs1, "urlaubvorjahr", True)
        Me.PictureEdit1.DataBindings.Add("Image", bs1, "bild", True)
        Me.LookUpEdit1.DataBindings.Add("EditValue", bs1, "gruppe")

        ' The lookup stores gruppenid in the row's gruppe column but shows the matching
        ' Bezeichnung.
        LookUpEdit1.Properties.DataSource = bs2
        LookUpEdit1.Properties.DisplayMember = "Bezeichnung"
        LookUpEdit1.Properties.ValueMember = "gruppenid"
        ListBoxControl1.DisplayMember = "Name"
        ' SelectedValueChanged reads the ID from the row by this name; DataRow lookups ignore
        ' case, so it matches the benutzerID column.
        ListBoxControl1.ValueMember = "Benutzerid"
        ' Setting DataSource after the members keeps the list from showing rows before it knows
        ' which column to display.
        ListBoxControl1.DataSource = bs1

    End Sub

    ''' <summary>
    ''' Employees are loaded before the settings; a failure in either part is only logged, and the
    ''' other part still loads.
    ''' </summary>
    Private Sub EInstellungen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ladeMitarbeiterInformationen()
        Me.LadeAllgemeineSettings()
    End Sub

    ''' <summary>
    ''' Lists this year's fixed and movable holidays as "Name - (dd.MM.yyyy)" and ticks each one
    ''' from a config key named after the text before the first hyphen, so "Neujahr - (dd.MM.yyyy)"
    ''' reads the key "Neujahr".
    ''' </summary>
    Private Sub LadeAllgemeineSettings()
        Me.CheckedListBoxControl1.Items.Clear()

        Try
            Dim jahr As Date = Now

            Dim flogic As New FeiertagLogic(jahr.Year)

            Dim liste As New List(Of String)

            For Each fFeiertag In flogic.FesteFeiertage
                liste.Add(String.Format("{0} - ({1})", fFeiertag.Name, fFeiertag.Datum.ToString("dd.MM.yyyy")))
            Next

            For Each vFeiertag In flogic.VariableFeiertage
                liste.Add(String.Format("{0} - ({1})", vFeiertag.Name, vFeiertag.Datum.ToString("dd.MM.yyyy")))
            Next

            Me.CheckedListBoxControl1.Items.AddRange(liste.ToArray)
        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try

        Try
            ' btnSave stores these as "1" or "0", which CBool turns into True or False; a missing
            ' or unreadable value throws and skips the holiday check marks below, since both share
            ' this Try.
            ToggleSwitch1.IsOn = CBool(AppconfigHelper.ReadConfigValue("Vorjahresurlaub"))
            ToggleSwitch2.IsOn = CBool(AppconfigHelper.ReadConfigValue("EintraegeLöschen"))
            ToggleSwitch3.IsOn = CBool(AppconfigHelper.ReadConfigValue("EintraegeAendern"))

            For Each ITem As CheckedListBoxItem In Me.CheckedListBoxControl1.Items
                ' The stored text goes through Convert.ToBoolean and then Convert.ToInt16, giving
                ' 1 (Checked) or 0 (Unchecked); the first unreadable key ends the loop and leaves
                ' the remaining holidays unchecked.
                ITem.CheckState = Convert.ToInt16(System.Convert.ToBoolean(AppconfigHelper.ReadConfigValue(Trim(ITem.Value.ToString().Substring(0, ITem.Value.ToString().IndexOf("-"))))))
            Next
        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try
    End Sub
#End Region
#End Region

#Region "Mitarbeiter verwalten"

#Region "Textboxen Berechnung"
    ''' <summary>
    ''' All three vacation handlers use the same formula: with carry-over on, remaining = total +
    ''' last year's leftover − taken, e.g. 30 + 4 − 12 = 22; with it off, 30 − 12 = 18. VB treats an
    ''' empty string as equal to Nothing, so the check skips the calculation while either field is
    ''' blank.
    ''' </summary>
    Private Sub txtUrlaubLetztesJahr_EditValueChanged(sender As Object, e As EventArgs) Handles txtUrlaubLetztesJahr.EditValueChanged
        If CBool(AppconfigHelper.ReadConfigValue("Vorjahresurlaub")) = True Then
            'Testen ob alle banötigten Felder ausgefüllt sind
            If (txtUrlaubGesamt.Text <> Nothing) And (txtUrlaubGenommen.Text <> Nothing) Then
                txtUrlaubRest.Text = (Convert.ToDouble(txtUrlaubGesamt.Text) + Convert.ToDouble(txtUrlaubLetztesJahr.Text)) - Convert.ToDouble(txtUrlaubGenommen.Text)
            End If
        Else
            'Testen ob alle banötigten Felder ausgefüllt sind
            If (txtUrlaubGesamt.Text <> Nothing) And (txtUrlaubGenommen.Text <> Nothing) Then
                txtUrlaubRest.Text = (Convert.ToDouble(txtUrlaubGesamt.Text)) - Convert.ToDouble(txtUrlaubGenommen.Text)
            End If
        End If
    End Sub

    Private Sub txtUrlaubGesamt_EditValueChanged(sender As Object, e As EventArgs) Handles txtUrlaubGesamt.EditValueChanged
        If CBool(AppconfigHelper.ReadConfigValue("Vorjahresurlaub")) = True Then
            'Testen ob alle banötigten Felder ausgefüllt sind
            If (txtUrlaubGesamt.Text <> Nothing) And (txtUrlaubGenommen.Text <> Nothing) Then
                txtUrlaubRest.Text = (Convert.ToDouble(txtUrlaubGesamt.Text) + Convert.ToDouble(txtUrlaubLetztesJahr.Text)) - Convert.ToDouble(txtUrlaubGenommen.Text)
            End If
        Else
            'Testen ob alle banötigten Felder ausgefüllt sind
            If (txtUrlaubGesamt.Text <> Nothing) And (txtUrlaubGenommen.Text <> Nothing) Then
                txtUrlaubRest.Text = (Convert.ToDouble(txtUrlaubGesamt.Text)) - Convert.ToDouble(txtUrlaubGenommen.Text)
            End If
        End If
    End Sub

    Private Sub txtUrlaubGenommen_EditValueChanged(sender As Object, e As EventArgs) Handles txtUrlaubGenommen.EditValueChanged
        If CBool(AppconfigHelper.ReadConfigValue("Vorjahresurlaub")) = True Then
            'Testen ob alle banötigten Felder ausgefüllt sind
            If (txtUrlaubGesamt.Text <> Nothing) And (txtUrlaubGenommen.Text <> Nothing) Then
                txtUrlaubRest.Text = (Convert.ToDouble(txtUrlaubGesamt.Text) + Convert.ToDouble(txtUrlaubLetztesJahr.Text)) - Convert.ToDouble(txtUrlaubGenommen.Text)
            End If
        Else
            'Testen ob alle banötigten Felder ausgefüllt sind
            If (txtUrlaubGesamt.Text <> Nothing) And (txtUrlaubGenommen.Text <> Nothing) Then
                txtUrlaubRest.Text = (Convert.ToDouble(txtUrlaubGesamt.Text)) - Convert.ToDouble(txtUrlaubGenommen.Text)
            End If
        End If
    End Sub
#End Region

#Region "Listbox"
#Region "Bild des neuen Mitabeiters"
    ''' <summary>
    ''' Returns the picture from the first row Rimage yields, converted by BinaryToImage; no rows or
    ''' a DBNull picture both fall back to the avatar resource.
    ''' </summary>
    Public Function holeprofilBild(ByVal benutzerid As Integer) As Image
        log.Debug("Start holeprofilBild()")
        Dim zeileBild As DataTable = sql.Rimage(benutzerid)
        If zeileBild.Rows.Count > 0 Then
            If Not IsDBNull(zeileBild.Rows(0)("Bild")) Then
                For Each zeile As DataRow In zeileBild.Rows()
                    Dim imageData As Byte() = DirectCast(zeile("Bild"), Byte())
                    Return My.Forms.Zeiterfassung.BinaryToImage(imageData)
                Next
            Else
                Return My.Resources.avatar
            End If
        End If
        Return My.Resources.avatar
    End Function
#End Region

    ''' <summary>
    ''' Runs on every selection change, including the ones caused by reloading the list; errors such
    ''' as an empty list (no SelectedItem) are only logged.
    ''' </summary>
    Private Sub ListBoxControl1_SelectedValueChanged(sender As Object, e As EventArgs) Handles ListBoxControl1.SelectedValueChanged
        Try
            Dim ROWAuswahl As DataRow = CType(ListBoxControl1.SelectedItem, DataRowView).Row
            benutzerid = CInt(ROWAuswahl(ListBoxControl1.ValueMember).ToString)

            'Bild des ausgewählten Mitarbeiters
            Me.PictureEdit1.Image = holeprofilBild(benutzerid)

            ' The year bounds are parsed from day-first text, so they depend on a culture that
            ' reads "01.01.yyyy" as the first of January; they then go into the query as yyyyMMdd.
            Dim beginn As Date = CDate("01.01." & Now.Year.ToString)
            Dim ende As Date = CDate("31.12." & Now.Year.ToString)

            ' Counts this year's visible vacation entries not in status 2: an entry at least as
            ' long as its time profile (8 hours if none) counts 1, one under 8 hours counts 0.5.
            ' With a 9-hour profile, entries of 9, 4 and 8 hours give 1 + 0.5 + nothing = 1.5,
            ' since the 8-hour entry matches no case and SUM skips the NULL.
            Dim zeileGenommen As DataTable = sql.SqlDt(String.Format("SELECT SUM(CASE WHEN DATEDIFF(HOUR,s.Datum,s.Datum_End) >= ISNULL(DATEDIFF(HOUR,z.von,z.bis),8) THEN 1 WHEN DATEDIFF(HOUR,s.Datum,s.Datum_End) < 8 THEN 0.5 END )as Tage FROM stempel s LEFT OUTER JOIN grund g ON (g.ID = s.Grund) LEFT OUTER JOIN Zeitprofile z ON (z.ID = s.zeitprofil)  WHERE s.BenutzerID = {0} AND s.sichtbar = 1 AND g.Bezeichnung = 'Urlaub' AND s.status <> 2 AND s.datum BETWEEN '{1} 00:00:00' AND '{2} 23:59:59';", benutzerid, beginn.ToString("yyyyMMdd"), ende.ToString("yyyyMMdd")), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))

            If zeileGenommen.Rows.Count > 0 Then
                If Not IsDBNull(zeileGenommen.Rows(0).Item(0)) Then
                    ' SUM yields NULL when nothing matches, hence the 0 branches; setting this
                    ' text fires txtUrlaubGenommen_EditValueChanged, which recomputes the
                    ' remaining days.
                    txtUrlaubGenommen.Text = zeileGenommen.Rows(0).Item(0)
                Else
                    txtUrlaubGenommen.Text = 0
                End If
            Else
                txtUrlaubGenommen.Text = 0
            End If

            If CBool(AppconfigHelper.ReadConfigValue("Vorjahresurlaub")) = True Then
                ' Counts only status-1 vacation entries in the previous calendar year, the range
                ' from the start of last year up to the start of this one, with a fixed 8-hour
                ' threshold; ISNULL turns no entries into 0.
                Dim zeileLetztesJahr As DataTable = sql.SqlDt(String.Format("SELECT ISNULL(SUM(CASE WHEN DATEDIFF(HOUR,s.Datum,s.Datum_End) >= 8 THEN 1 WHEN DATEDIFF(HOUR,s.Datum,s.Datum_End) < 8 THEN 0.5 END ),0)as Tage FROM stempel s LEFT OUTER JOIN grund g ON (g.ID = s.Grund) WHERE s.BenutzerID = {0} AND g.Bezeichnung = 'Urlaub' AND s.status = 1 and s.Datum >= DATEADD(yy, DATEDIFF(yy, 0, dateadd(year,-1,GETDATE())), 0) AND s.Datum < DATEADD(yy, DATEDIFF(yy, 0, dateadd(year,-1,GETDATE())) +1, 0);", ROWAuswahl(ListBoxControl1.ValueMember).ToString), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))

                If zeileLetztesJahr.Rows.Count > 0 Then
                    If Not IsDBNull(zeileLetztesJahr.Rows(0).Item(0)) Then
                        ' Leftover = the row's stored prior-year allowance − days taken last year,
                        ' e.g. 10 − 6.5 = 3.5; this relies on the bound field already showing the
                        ' selected row.
                        txtUrlaubLetztesJahr.Text = (Convert.ToDouble(txtUrlaubLetztesJahrGesamt2.Text) - Convert.ToDouble(zeileLetztesJahr.Rows(0).Item(0)))
                    Else
                        txtUrlaubLetztesJahr.Text = 0
                    End If
                Else
                    txtUrlaubLetztesJahr.Text = 0
                End If
            Else
                ' With carry-over off, the leftover reads 0. Last year's allowance is bound to the
                ' row and keeps its stored value.
                txtUrlaubLetztesJahr.Text = 0
            End If

        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try
    End Sub
#End Region

#Region "Buttons neben Listbox"
    ''' <summary>
    ''' The profile dialog is modal and the employee list is not reloaded afterwards.
    ''' </summary>
    Private Sub btnChangeZeitprofil_Click(sender As Object, e As EventArgs) Handles btnChangeZeitprofil.Click
        Using ze As New profile
            ze.ShowDialog()
        End Using
    End Sub

    Private Sub btnChangePW_Click(sender As Object, e As EventArgs) Handles btnChangePW.Click
        ' The ID is passed through the Passwort type before the dialog is created, so the dialog
        ' edits the selected employee's password.
        Passwort.BenutzerID = benutzerid
        Using ze As New Passwort
            ze.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' The guard compares the logged-in user's name with the displayed "Name" text, so an employee
    ''' with the same full name as the logged-in user is refused as well.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        'prüfen, ob der Benutzer, welcher gelöscht werden soll, aktuell angemeldet ist
        If Not ZeiterfassungBase.GetEmployeeNameByID(Zeiterfassung.angemeldeterBenutzer) = ListBoxControl1.Text Then
            If XtraMessageBox.Show(String.Format("Sind Sie sicher, dass Sie den Mitarbeiter '{0}' löschen wollen ?", ListBoxControl1.Text), ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Try
                    ' Deletes by the stored benutzerid, then reloads so the list and ds no longer
                    ' hold the removed row.
                    sql.SqlSET(String.Format("DELETE FROM Mitarbeiter WHERE benutzerid = {0};", benutzerid), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
                    ladeMitarbeiterInformationen()
                    XtraMessageBox.Show("Der Mitarbeiter wurde erfolgreich gelöscht.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    log.Error(ex.Message, ex)
                    XtraMessageBox.Show("Beim Löschen des Mitarbeiters ist ein Fehler aufgetreten.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        Else
            XtraMessageBox.Show(String.Format("Der von Ihnen gewählte Benutzer '{0}' ist aktuell angemeldet. Sie können nicht Benutzer löschen, die momentan angemeldet sind.", ListBoxControl1.Text), ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        ' The list is reloaded after the dialog closes, whether or not an employee was added.
        Using mhinz As New MitarbeiterHinzufuegen()
            mhinz.ShowDialog()
        End Using
        ladeMitarbeiterInformationen()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If XtraMessageBox.Show("Sind Sie sicher, dass Sie Änderungen übernehmen möchten ?", ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            'Schaltflächen der Einstellungen in die Konfiguration speichern
            AppconfigHelper.WriteConfigValue("Vorjahresurlaub", Convert.ToInt32(ToggleSwitch1.IsOn).ToString)
            AppconfigHelper.WriteConfigValue("EintraegeLöschen", Convert.ToInt32(ToggleSwitch2.IsOn).ToString)
            AppconfigHelper.WriteConfigValue("EintraegeAendern", Convert.ToInt32(ToggleSwitch3.IsOn).ToString)

            'Liste der feiertage aktualisoeren
            Dim strValue As String
            Dim strLabel As String
            Dim i As Integer

            Dim myConn As New System.Data.SqlClient.SqlConnection(AppconfigHelper.ReadConfigValue("DB_Connectionstring"))


            For i = 0 To Me.CheckedListBoxControl1.ItemCount - 1
                strValue = Me.CheckedListBoxControl1.Items.Item(i).Value.ToString()

                ' Rebuilds the same config key LadeAllgemeineSettings reads: the text before the
                ' first hyphen, trimmed.
                strLabel = Trim(strValue.Substring(0, strValue.IndexOf("-")))

                ' These config writes happen before the database update, so they stay saved even
                ' if the update below fails.
                AppconfigHelper.WriteConfigValue(strLabel, Convert.ToBoolean(CInt(Me.CheckedListBoxControl1.Items(i).CheckState)))
            Next


            Try
                'Informationen speichern
                bs1.EndEdit()
                myConn.Open()

                ' The command builder derives UPDATE, INSERT and DELETE statements from this
                ' SELECT, using m.id as the key; only rows changed in ds are sent.
                Dim da1 As New System.Data.SqlClient.SqlDataAdapter("SELECT m.id,m.benutzerID, m.vorname, m.nachname, m.vorname + ' ' + m.nachname as 'Name', m.winusername, m.email, m.Aktiv, m.rechte, m.Bild, m.urlaub, m.gruppe, m.urlaubvorjahr FROM Mitarbeiter m WHERE m.benutzerid > 0;", myConn)
                Dim myCMB As New System.Data.SqlClient.SqlCommandBuilder(da1)
                da1.Update(ds, "Mitarbeiter")
                myConn.Close()

            Catch ex As Exception
                log.Error(ex.Message, ex)
                myConn.Close()
                XtraMessageBox.Show("Beim Speichern der Änderungen ist ein Fehler aufgetreten.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub
#End Region

#Region "Picture bearbeiten"
    Private Sub PictureEdit1_Click(sender As Object, e As EventArgs) Handles PictureEdit1.Click
        Dim myImageFile As String = Nothing
        Try
            Dim theDialog As New OpenFileDialog

            ' The chosen picture is saved as a resized copy under LocalApplicationData with the
            ' same file name, shown from that copy, and the copy's path is handed to InsertInSQL
            ' for the selected employee.
            If theDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                myImageFile = theDialog.FileName
                Dim resizer As New SaveResizedImage
                resizer.SaveResizedImage(Image.FromFile(myImageFile), IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), IO.Path.GetFileName(myImageFile)), 128)
                myImageFile = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), IO.Path.GetFileName(myImageFile))
                Me.PictureEdit1.Image = Image.FromFile(myImageFile)

                Try
                    If Not myImageFile = Nothing Then
                        ' A failed database insert is only logged, so the form can show a picture
                        ' that was never stored.
                        sql.InsertInSQL(myImageFile, benutzerid)
                    End If
                Catch ex As Exception
                    log.Error(ex.Message, ex)
                End Try
            End If
        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try
    End Sub
#End Region

#Region "QR-Code Anzeigen lassen"
    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        Dim endPointString As String = Nothing

        ' Without EndpointUrl.txt in the startup folder, the user is offered the web service setup
        ' dialog before the file is read.
        If Not IO.File.Exists(IO.Path.Combine(Application.StartupPath, "EndpointUrl.txt")) Then
            If XtraMessageBox.Show(String.Format("Bitte führen Sie die Einrichtung des Wendienstes aus, bevor Sie einen QR-Code anfordern.{0}
                                              Möchten Sie die Einrichtung des Webdienstes starten?{0}{0}
                                              ACHTUNG! Der Webdienst sollte auf einem Serversystem installiert werden.", vbCrLf), "Webdienst installieren", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                Using ws As New WSMessagebox
                    ws.ShowDialog()
                End Using
            End If
        End If

        Try
            ' A missing or unreadable file leaves endPointString Nothing, which leads to the
            ' manual prompt below.
            endPointString = IO.File.ReadAllText(IO.Path.Combine(Application.StartupPath, "EndpointUrl.txt"))
        Catch ex As Exception
            log.Error(ex.Message, ex)
            endPointString = Nothing
        End Try

        If Not String.IsNullOrEmpty(endPointString) Then
            CreateQR.Drucken(endPointString)
        Else
            ' InputBox returns an empty string on cancel, which the check below treats as no
            ' input; a typed address is used once and not saved to the file.
            Dim response As String = InputBox("Bitte geben Sie die Url-Endpunkt des Webdienstes an:", "URL-Endpunkt", "http://IHRE_IP-ADRESSE:PORT/webservice/Soapheaderservice.asmx")
            If Not response Is Nothing AndAlso Not String.IsNullOrEmpty(response) Then
                endPointString = response
                CreateQR.Drucken(endPointString)
            End If
        End If
    End Sub
#End Region

#Region "Urlaubsantrag ändern"
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        ' Opens the vacation request editor as a modal dialog.
        Using ze As New Urlaubszettel_bearbeiten
            ze.ShowDialog()
        End Using
    End Sub
#End Region

#End Region

#Region "Berechnung des Hälftewertes"
    ''' <summary>
    ''' Runs whenever the prior-year allowance changes, by typing or by the binding moving to
    ''' another employee, and recomputes last year's leftover with the same query as the selection
    ''' handler.
    ''' </summary>
    Private Sub txtUrlaubLetztesJahrGesamt2_EditValueChanged(sender As Object, e As EventArgs) Handles txtUrlaubLetztesJahrGesamt2.EditValueChanged
        Try
            If CBool(AppconfigHelper.ReadConfigValue("Vorjahresurlaub")) = True Then
                ' With no selected row, SelectedItem is Nothing and .Row throws; the exception is
                ' caught and logged below.
                Dim ROWAuswahl As DataRow = CType(ListBoxControl1.SelectedItem, DataRowView).Row

                Dim zeileLetztesJahr As DataTable = sql.SqlDt(String.Format("SELECT ISNULL(SUM(CASE WHEN DATEDIFF(HOUR,s.Datum,s.Datum_End) >= 8 THEN 1 WHEN DATEDIFF(HOUR,s.Datum,s.Datum_End) < 8 THEN 0.5 END ),0)as Tage FROM stempel s LEFT OUTER JOIN grund g ON (g.ID = s.Grund) WHERE s.BenutzerID = {0} AND g.Bezeichnung = 'Urlaub' AND s.status = 1 and s.Datum >= DATEADD(yy, DATEDIFF(yy, 0, dateadd(year,-1,GETDATE())), 0) AND s.Datum < DATEADD(yy, DATEDIFF(yy, 0, dateadd(year,-1,GETDATE())) +1, 0);", ROWAuswahl(ListBoxControl1.ValueMember).ToString), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))

                If zeileLetztesJahr.Rows.Count > 0 Then
                    If Not IsDBNull(zeileLetztesJahr.Rows(0).Item(0)) Then
                        ' Setting this text fires txtUrlaubLetztesJahr_EditValueChanged, so the
                        ' remaining days follow immediately; with carry-over off the field is left
                        ' untouched here.
                        txtUrlaubLetztesJahr.Text = (Convert.ToDouble(txtUrlaubLetztesJahrGesamt2.Text) - Convert.ToDouble(zeileLetztesJahr.Rows(0).Item(0)))
                    Else
                        txtUrlaubLetztesJahr.Text = 0
                    End If
                Else
                    txtUrlaubLetztesJahr.Text = 0
                End If
            End If
        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try
    End Sub
#End Region
End Class
