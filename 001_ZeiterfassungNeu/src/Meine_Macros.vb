' Lists the scheduled tasks whose names contain the product name and lets the user edit or delete
' them. Selecting a task reads its stamp settings and weekday triggers back into the editors.
' Saving rebuilds the task's SQL INSERT, Parameters and triggers, deletes the old task and saves
' the new one. The selection handler parses the same '#'-delimited Parameters layout that
' SimpleButton1_Click writes, so both must change together. FillMacroForm rebuilds the list after
' load, creation, deletion and saving, and the shared scheduler st is disposed when the form
' closes.
Imports DevExpress.XtraEditors
Imports TaskScheduler
Imports System.Linq.Enumerable
Imports DevExpress.XtraEditors.Controls
Imports System.Security.Principal

Public Class Meine_Macros

    ''' <summary>
    ''' Local scheduler connection shared by listing, opening and deleting; it lives until
    ''' FormClosing disposes it.
    ''' </summary>
    Private ReadOnly st As New ScheduledTasks

    ''' <summary>
    ''' Logger for failures in parsing start times and in saving tasks.
    ''' </summary>
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)


#Region "Hauptfunktionen"
    Private Sub Meine_Macros_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillMacroForm()
    End Sub

    ''' <summary>
    ''' The creation dialog is modal, so the list is rebuilt only after it closes and any new task
    ''' then appears.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Using Macro As New Tasks
            Macro.ShowDialog()
        End Using
        FillMacroForm()
    End Sub
#End Region

    ''' <summary>
    ''' Rebuilds the task list and the reason lookup from scratch and resets the editing controls,
    ''' so callers need not clear anything first.
    ''' </summary>
    Private Sub FillMacroForm()

        'aktions-ListBox leeren

        ListBoxControl1.Items.Clear()
        ' Nothing is selected after refilling, so there is nothing to edit or delete yet.
        LayoutControlGroup1.Enabled = False
        SimpleButton3.Enabled = False

        'Liste deklarieren

        Dim AktiveTasks As New List(Of String)

        'Liste mit Tasks hinzufügen

        AktiveTasks.AddRange(st.GetTaskNames().ToList())

        'lookupedit füllen mit vorhandenen Einträgen des angemeldeten Users

        Dim dt As DataTable = sql.SqlDt(String.Format("SELECT Bezeichnung,ID FROM grund WHERE aktiv = 1 AND bestaetigung = 0; SELECT * FROM Mitarbeiter WHERE BenutzerID = {0};", Zeiterfassung.angemeldeterBenutzer), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
        ' Adds a pseudo-reason with ID 0 for plain clock in/out. Rows.Add fills columns by
        ' position, so it relies on Bezeichnung and ID being the table's first two columns. Saving
        ' writes NULL as Grund when this ID is chosen.
        dt.Rows.Add("einstempeln/ausstempeln", 0)

        ' The lookup shows Bezeichnung and stores ID, so EditValue is the numeric reason that ends
        ' up in the INSERT and in the Parameters tail.
        LookUpEdit1.Properties.DataSource = dt
        LookUpEdit1.Properties.DisplayMember = "Bezeichnung"
        LookUpEdit1.Properties.ValueMember = "ID"
        Dim columnInfo As New LookUpColumnInfo("Bezeichnung")
        LookUpEdit1.Properties.Columns.Add(columnInfo)

        'alle Macros in SYRINEX farmatig in listbox augeben

        For i As Integer = 0 To AktiveTasks.Count - 1
            ' Only names containing the product name are shown, and ".job" is stripped. Delete and
            ' save add ".job" back when they address the task.
            If AktiveTasks(i).Contains(ProductName) Then
                ListBoxControl1.Items.Add(AktiveTasks(i).Replace(".job", ""))
            End If
        Next
    End Sub


    ''' <summary>
    ''' Fills every editor from the selected task. With an empty list or no selection, the editors
    ''' are disabled instead.
    ''' </summary>
    Private Sub ListBoxControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBoxControl1.SelectedIndexChanged
        If ListBoxControl1.ItemCount > 0 Then
            If ListBoxControl1.SelectedItem <> Nothing Then
                'alle GroupControls soweit freigeben
                LayoutControlGroup1.Enabled = True
                SimpleButton3.Enabled = True
                ' Opens the task through the shared scheduler using the listed name, which no
                ' longer carries ".job".
                Dim task As Task = st.OpenTask(ListBoxControl1.SelectedItem.ToString)
                ' Shows only the user part of the name; saving puts "ProductName - " back in
                ' front.
                TextEdit1.Text = ListBoxControl1.SelectedItem.ToString.Replace("SYRINEX-Zeiterfassung - ", "")

                'Credentials holen
                If Anmeldung.netPass <> Nothing Then
                    txtUsername.Text = WindowsIdentity.GetCurrent.Name
                Else
                    txtUsername.Text = WindowsIdentity.GetCurrent.Name
                End If

                'Task aufteilen
                Dim Parameter As List(Of String) = task.Parameters.Substring(task.Parameters.IndexOf(";") + 1).Split("#"c).ToList()
                Parameter.RemoveAll(Function(ByVal str As String) (String.IsNullOrEmpty(str)))
                Parameter.RemoveAll(Function(ByVal str As String) (str = " "))

                ' A "NULL" end marks an open entry with no end time, which CheckEdit2 represents.
                If Not Parameter.Contains("NULL") Then
                    TimeEdit2.Enabled = True
                    CheckEdit2.Checked = False
                    ' IndexOf(" ") finds the gap between date and time, and 9 characters give "
                    ' HH:mm:ss". For example, "yyyyMMdd 08:30:00:xx" yields " 08:30:00".
                    TimeEdit2.EditValue = Parameter(2).Substring(Parameter(2).IndexOf(" "), 9)
                    TimeEdit1.EditValue = Parameter(1).Substring(Parameter(1).IndexOf(" "), 9)
                    LookUpEdit1.EditValue = CInt(Parameter(0))
                Else
                    TimeEdit2.EditValue = Nothing
                    TimeEdit2.Enabled = False
                    ' A start value that is too short to cut 9 characters is logged, and TimeEdit1
                    ' keeps its previous value.
                    Try
                        TimeEdit1.EditValue = Parameter(1).Substring(Parameter(1).IndexOf(" "), 9)
                    Catch ex As Exception
                        log.Error(ex.Message, ex)
                    End Try
                    LookUpEdit1.EditValue = CInt(Parameter(0))
                    CheckEdit2.Checked = True
                End If
                ' Saving puts the "-SQL:ausstempeln" prefix into Parameters only when CheckEdit1
                ' was checked, so its presence restores that box.
                If task.ToString.Contains("-SQL:ausstempeln") Then
                    CheckEdit1.Checked = True
                Else
                    CheckEdit1.Checked = False
                End If

                'trigger/Aktivitäten eintragen

                CheckedListBoxControl1.UnCheckAll()

                ' Each trigger's text is matched against German day abbreviations. Items 0 to 6
                ' must be Monday to Sunday, and each trigger checks at most one day.
                For Each oT As Trigger In task.Triggers
                    If oT.ToString.Contains("jeden Mo") Then
                        CheckedListBoxControl1.Items(0).CheckState = CheckState.Checked
                    Else
                        If oT.ToString.Contains("jeden Di") Then
                            CheckedListBoxControl1.Items(1).CheckState = CheckState.Checked
                        Else
                            If oT.ToString.Contains("jeden Mi") Then
                                CheckedListBoxControl1.Items(2).CheckState = CheckState.Checked
                            Else
                                If oT.ToString.Contains("jeden Do") Then
                                    CheckedListBoxControl1.Items(3).CheckState = CheckState.Checked
                                Else
                                    If oT.ToString.Contains("jeden Fr") Then
                                        CheckedListBoxControl1.Items(4).CheckState = CheckState.Checked
                                    Else
                                        If oT.ToString.Contains("jeden Sa") Then
                                            CheckedListBoxControl1.Items(5).CheckState = CheckState.Checked
                                        Else
                                            If oT.ToString.Contains("jeden So") Then
                                                CheckedListBoxControl1.Items(6).CheckState = CheckState.Checked
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            Else

                'wenn Maroc nicht gefunden wird
                LayoutControlGroup1.Enabled = False
                SimpleButton3.Enabled = False
            End If
        End If
    End Sub


    ''' <summary>
    ''' Only an explicit Yes deletes; No and Cancel do nothing. The success message reads
    ''' SelectedItem before FillMacroForm clears the list.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        If XtraMessageBox.Show(String.Format("Sind Sie sicher, dass Sie das Macro '{0}' löschen möchten ?", ListBoxControl1.SelectedItem.ToString), ProductName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            'Delete task
            st.DeleteTask(ListBoxControl1.SelectedItem & ".job")
            XtraMessageBox.Show(String.Format("Das Macro '{0}' wurde erfolgreich gelöscht.", ListBoxControl1.SelectedItem.ToString), ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            'refill Form
            FillMacroForm()
        End If
    End Sub

    ''' <summary>
    ''' Releases the shared scheduler; the save handler disposes its own instance itself.
    ''' </summary>
    Private Sub Meine_Macros_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        st.Dispose()
    End Sub

    ''' <summary>
    ''' Rewrites the selected task from the editors, replacing its SQL, parameters, account and
    ''' triggers, and then saves it under the name typed in TextEdit1.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        If CheckObjects() = True Then
            ' A second scheduler addressed by this machine's name; it is disposed on the early
            ' exit as well as at the end.
            Dim act As ScheduledTasks = New ScheduledTasks(String.Format("\\{0}", My.Computer.Name))

            Dim oTask As Task
            Try
                oTask = act.OpenTask(Trim(ListBoxControl1.SelectedItem)) 'Der Neue - nun er alte Tasks
            Catch exception As ArgumentException
                DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Das Macro kann nicht erstellt werden. Der Name '{0}' ist bereits vorhanden. Bitte wählen Sie einen anderen Namen für Ihr Macro aus.", TextEdit1.Text), ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                act.Dispose()
                Exit Sub
            End Try
            'erstelle leeren Task
            Dim flags As New TaskFlags
            ' Assigning RunOnlyIfLoggedOn replaces any flags the task had before.
            flags = TaskFlags.RunOnlyIfLoggedOn

            oTask.Flags = flags

            'Content - Abfrage ob ausstempeln
            If CheckEdit2.Checked = False Then
                ' Four variants exist: with or without an end time (CheckEdit2), and with a NULL
                ' or a chosen Grund (EditValue "0" or not). CONVERT style 112 gives the database's
                ' current date as yyyymmdd when the SQL runs, and the editors supply only the
                ' time.
                If LookUpEdit1.EditValue.ToString = "0" Then 'normaler ausstempelnder Eintrag
                    ' Only arguments 0, 2, 4 and 5 are used. The time arguments are already
                    ' strings, and a format specifier on a string argument is ignored, so the text
                    ' is inserted as given.
                    oTask.Comment = String.Format("INSERT INTO stempel (BenutzerID, Datum, Grund,sichtbar,status,zeitprofil,Datum_End) VALUES ({0},CONVERT(VARCHAR(8), GETDATE(), 112) + ' {2:HH:mm:ss:sss}',NULL,1,1,{5},CONVERT(VARCHAR(8), GETDATE(), 112) + ' {4:HH:mm:ss:sss}');", Zeiterfassung.angemeldeterBenutzer, Now.ToString("yyyyMMdd"), TimeEdit1.Time.ToString("HH:mm:ss:sss"), Now.ToString("yyyyMMdd"), TimeEdit2.Time.ToString("HH:mm:ss:sss"), ZeiterfassungBase.GetTimeProfilIDByDate(Now, Zeiterfassung.angemeldeterBenutzer))
                Else 'somit ist ein Context vorhanden
                    ' Same as the plain form, but argument 3 places the chosen reason ID into
                    ' Grund, so the indices shift to {5} for the end time and {6} for the time
                    ' profile.
                    oTask.Comment = String.Format("INSERT INTO stempel (BenutzerID, Datum, Grund,sichtbar,status,zeitprofil,Datum_End) VALUES ({0},CONVERT(VARCHAR(8), GETDATE(), 112) + ' {2:HH:mm:ss:sss}',{3},1,1,{6},CONVERT(VARCHAR(8), GETDATE(), 112) + ' {5:HH:mm:ss:sss}');", Zeiterfassung.angemeldeterBenutzer, Now.ToString("yyyyMMdd"), TimeEdit1.Time.ToString("HH:mm:ss:sss"), LookUpEdit1.EditValue.ToString, Now.ToString("yyyyMMdd"), TimeEdit2.Time.ToString("HH:mm:ss:sss"), ZeiterfassungBase.GetTimeProfilIDByDate(Now, Zeiterfassung.angemeldeterBenutzer))
                End If
            Else
                If LookUpEdit1.EditValue.ToString = "0" Then 'normaler offener Eintrag
                    ' An open entry omits Datum_End, so it stores only the start time; the time
                    ' profile is argument 3.
                    oTask.Comment = String.Format("INSERT INTO stempel (BenutzerID, Datum, Grund,sichtbar,status,zeitprofil) VALUES ({0},CONVERT(VARCHAR(8), GETDATE(), 112) + ' {2:HH:mm:ss:sss}',NULL,1,1,{3});", Zeiterfassung.angemeldeterBenutzer, Now.ToString("yyyyMMdd"), TimeEdit1.Time.ToString("HH:mm:ss:sss"), ZeiterfassungBase.GetTimeProfilIDByDate(Now, Zeiterfassung.angemeldeterBenutzer))
                Else 'somit ist ein Context vorhanden
                    oTask.Comment = String.Format("INSERT INTO stempel (BenutzerID, Datum, Grund,sichtbar,status,zeitprofil) VALUES ({0},CONVERT(VARCHAR(8), GETDATE(), 112) + ' {2:HH:mm:ss:sss}',{3},1,1,{4});", Zeiterfassung.angemeldeterBenutzer, Now.ToString("yyyyMMdd"), TimeEdit1.Time.ToString("HH:mm:ss:sss"), LookUpEdit1.EditValue.ToString, ZeiterfassungBase.GetTimeProfilIDByDate(Now, Zeiterfassung.angemeldeterBenutzer))
                End If
            End If


            'generiere Parameter
            If CheckEdit1.Checked = True Then
                'Parameter für verdeckten Statup
                oTask.Parameters = (String.Format("-SQL:ausstempeln#{1}# -SQL:{0}", oTask.Comment, Zeiterfassung.angemeldeterBenutzer))
            Else
                ' The stored INSERT follows "-SQL:". With clock-out checked, the prefix
                ' "-SQL:ausstempeln#<user ID># " comes before it, which the selection handler
                ' later detects.
                oTask.Parameters = "-SQL:" & oTask.Comment
            End If
            If CheckEdit2.Checked = True Then
                ' Appends the tail the selection handler parses: reason ID, today's date plus the
                ' start time, and "NULL" for no end. Here the arguments are DateTime values, so
                ' the yyyyMMdd and time formats do apply.
                oTask.Parameters &= (String.Format(" ##{0}## ##{1:yyyyMMdd} {2:HH:mm:ss:sss}## ##NULL##", LookUpEdit1.EditValue.ToString, Now, TimeEdit1.Time))
            Else
                ' The end value reuses today's date (argument 1) together with TimeEdit2's time.
                oTask.Parameters &= (String.Format(" ##{0}## ##{1:yyyyMMdd} {2:HH:mm:ss:sss}## ##{1:yyyyMMdd} {3:HH:mm:ss:sss}##", LookUpEdit1.EditValue.ToString, Now, TimeEdit1.Time, TimeEdit2.Time))
            End If

            'Credentials holen
            oTask.SetAccountInformation(WindowsIdentity.GetCurrent.Name, String.Empty)

            'Target Task

            oTask.MaxRunTimeLimited = False

            'Vorhandene Triggers löschen
            oTask.Triggers.Clear()

            'Werktage hinzufügen
            For Each tag As CheckedListBoxItem In CheckedListBoxControl1.CheckedItems
                If tag.Description.ToString = "Montag" Then
                    ' Every trigger fires at TimeEdit1's hour and minute; the end time never
                    ' affects scheduling. Matching uses the German item descriptions, so renaming
                    ' an item removes its day.
                    oTask.Triggers.Add(New WeeklyTrigger(CShort(TimeEdit1.Time.Hour), CShort(TimeEdit1.Time.Minute), DaysOfTheWeek.Monday))

                Else
                    If tag.Description.ToString = "Dienstag" Then
                        oTask.Triggers.Add(New WeeklyTrigger(CShort(TimeEdit1.Time.Hour), CShort(TimeEdit1.Time.Minute), DaysOfTheWeek.Tuesday))

                    Else
                        If tag.Description.ToString = "Mittwoch" Then
                            oTask.Triggers.Add(New WeeklyTrigger(CShort(TimeEdit1.Time.Hour), CShort(TimeEdit1.Time.Minute), DaysOfTheWeek.Wednesday))

                        Else
                            If tag.Description.ToString = "Donnerstag" Then
                                oTask.Triggers.Add(New WeeklyTrigger(CShort(TimeEdit1.Time.Hour), CShort(TimeEdit1.Time.Minute), DaysOfTheWeek.Thursday))

                            Else
                                If tag.Description.ToString = "Freitag" Then
                                    oTask.Triggers.Add(New WeeklyTrigger(CShort(TimeEdit1.Time.Hour), CShort(TimeEdit1.Time.Minute), DaysOfTheWeek.Friday))

                                Else
                                    If tag.Description.ToString = "Samstag" Then
                                        oTask.Triggers.Add(New WeeklyTrigger(CShort(TimeEdit1.Time.Hour), CShort(TimeEdit1.Time.Minute), DaysOfTheWeek.Saturday))

                                    Else
                                        If tag.Description.ToString = "Sonntag" Then
                                            oTask.Triggers.Add(New WeeklyTrigger(CShort(TimeEdit1.Time.Hour), CShort(TimeEdit1.Time.Minute), DaysOfTheWeek.Sunday))

                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

            Next



            'alte Task löschen
            act.DeleteTask(ListBoxControl1.SelectedItem & ".job")
            'Speichern/Hinzufügen
            Try
                ' The "ProductName - name" pattern keeps the task visible to FillMacroForm's
                ' filter and lets the selection handler strip the prefix again.
                oTask.Save(String.Format("{1} - {0}", Trim(TextEdit1.Text), ProductName))
                DevExpress.XtraEditors.XtraMessageBox.Show("Das Macro wurde erfolgreich geändert.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                log.Error(ex.Message, ex)
                XtraMessageBox.Show("Das Macro konnte nicht gespeichert werden.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' The task and the second scheduler are released before the list is rebuilt from the
            ' shared one.
            oTask.Close()

            act.Dispose()
            FillMacroForm()
        Else
            ' Reached when CheckObjects finds an empty field; nothing is opened or changed.
            DevExpress.XtraEditors.XtraMessageBox.Show("Das Macro kann nicht erstellt werden. Bitte füllen Sie die Form lückenlos aus, um ein Macro erfolgreich zu erstellen.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Comparing a string with Nothing treats Nothing as "", so blank text fails. Because every
    ''' operand runs, CInt also runs when EditValue is Nothing; it gives 0 there and does not throw,
    ''' and the IsNot test still fails the check.
    ''' </summary>
    Private Function CheckObjects() As Boolean
        ' All fields must be filled: name, user name, password, a status, a start time and at
        ' least one weekday. All conditions are evaluated because And does not short-circuit.
        If (TextEdit1.Text <> Nothing And txtUsername.Text <> Nothing And txtPassword.Text <> Nothing And LookUpEdit1.EditValue IsNot Nothing And CInt(LookUpEdit1.EditValue) >= 0 And TimeEdit1.EditValue <> Nothing And CheckedListBoxControl1.CheckedItemsCount > 0) Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
