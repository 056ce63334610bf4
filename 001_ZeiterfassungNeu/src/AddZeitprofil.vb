' Maintains the Zeitprofile table through a form: a list of profiles plus editors for name, start
' time, end time and colour. BindDataToObjects loads the whole table into the shared DataSet ds
' and binds the list and all four editors to the one BindingSource bs1, so picking a list entry
' shows that row in the editors. Saving writes the pending row changes held in ds back to the
' database. Adding inserts the editor values as a new row, and deleting first checks
' Zeitprofil_zuordnung for references. Each path ends by calling BindDataToObjects again, so ds
' and bs1 always reflect the last reload.
Imports System.Data.SqlClient
Imports System.Reflection
Imports DevExpress.XtraEditors

Public Class AddZeitprofil
    Dim ds As New DataSet
    Dim bs1 As New BindingSource
    Dim da1 As SqlDataAdapter

    ''' <summary>
    ''' The logger is named after the declaring class, so log entries identify this form.
    ''' </summary>
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub AddZeitprofil_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BindDataToObjects()
    End Sub

    ''' <summary>
    ''' Existing bindings are cleared first because adding a second Binding for the same editor
    ''' property on a repeated call would throw.
    ''' </summary>
    Private Sub BindDataToObjects()
        ds = New DataSet
        ListBoxControl1.Items.Clear()
        TextEdit1.DataBindings.Clear()
        TimeEdit1.DataBindings.Clear()
        TimeEdit2.DataBindings.Clear()
        ColorPickEdit1.DataBindings.Clear()

        Dim MasterConnection As New SqlConnection(AppconfigHelper.ReadConfigValue("DB_Connectionstring"))
        Try
            MasterConnection.Open()
            da1 = New SqlDataAdapter("SELECT * FROM Zeitprofile;", MasterConnection)
            ds = New DataSet
            da1.Fill(ds, "Zeitprofile")
            MasterConnection.Close()
        Catch ex As Exception
            log.Error(ex.Message, ex)
            MasterConnection.Close()
        End Try

        ' Mono keeps the old position past the end of a shorter table; .NET pulls it back.
        bs1.Position = Math.Min(bs1.Position, ds.Tables("Zeitprofile").Rows.Count - 1)
        bs1.DataSource = ds.Tables("Zeitprofile")
        TimeEdit1.DataBindings.Add(New Binding("EditValue", bs1, "von"))
        TimeEdit2.DataBindings.Add(New Binding("EditValue", bs1, "bis"))
        TextEdit1.DataBindings.Add(New Binding("text", bs1, "Bezeichnung"))
        ' The last argument enables formatting, so the binding converts between the stored column
        ' value and the picker's EditValue.
        ColorPickEdit1.DataBindings.Add(New Binding("EditValue", bs1, "farbe", True))

        ListBoxControl1.DisplayMember = "Bezeichnung"
        ListBoxControl1.ValueMember = "ID"
        ' DataSource is assigned after the members so the list shows Bezeichnung, and sharing bs1
        ' makes a list selection move the editors to the same row.
        ListBoxControl1.DataSource = bs1
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        If XtraMessageBox.Show("Sind Sie sicher, dass Sie das aktuell ausgewählte Zeitprofil ändern möchten ?", MyBase.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            Dim MasterConnection As New SqlConnection(AppconfigHelper.ReadConfigValue("DB_Connectionstring"))
            Try
                ' EndEdit commits the edit still open on the current row into the DataTable;
                ' without it, the last typed change would not be written by Update.
                bs1.EndEdit()
                MasterConnection.Open()

                da1 = New SqlDataAdapter("SELECT * FROM Zeitprofile;", MasterConnection)
                Dim builder As SqlCommandBuilder
                ' The command builder derives UPDATE, INSERT and DELETE commands from the SELECT,
                ' so Update sends one statement per row whose RowState changed, for example a
                ' single UPDATE after renaming one profile.
                builder = New SqlCommandBuilder(da1)


                da1.Update(ds, "Zeitprofile")

                MasterConnection.Close()

                XtraMessageBox.Show("Das Zeitprofil wurde erfolgreich geändert.", MyBase.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                log.Error(ex.Message, ex)
                MasterConnection.Close()
                XtraMessageBox.Show("Beim Ändern des Zeitprofils ist ein Fehler aufgetreten.", MyBase.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' The reload runs whether or not the save succeeded, so failed edits are replaced by
            ' the database state.
            BindDataToObjects()
        End If
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        If XtraMessageBox.Show("Sind Sie sicher, dass Sie ein neues Zeitprofil anlegen möchten ?", MyBase.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            ' Doubling single quotes keeps a name containing an apostrophe inside its SQL literal.
            ' The colour is stored as a signed ARGB integer, so opaque red gives -65536. Typing
            ' into the bound editors also edits the current row in ds, and the reload afterwards
            ' discards that change.
            sql.SqlSET($"INSERT INTO zeitprofile (bezeichnung,von,bis,farbe) VALUES('{Trim(TextEdit1.Text).Replace("'", "''")}','{TimeEdit1.EditValue}','{TimeEdit2.EditValue}',{ColorPickEdit1.Color.ToArgb()});", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), "MSSQL")

            XtraMessageBox.Show($"Zeitprofil '{Trim(TextEdit1.Text)}' wurde erfolgreich angelegt.", MyBase.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            BindDataToObjects()
        End If
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        ' CStr of a missing selection yields Nothing, which counts as empty and leads to the
        ' prompt at the end.
        If Not String.IsNullOrEmpty(CStr(ListBoxControl1.SelectedValue)) Then
            ' COUNT(*) returns one row, so the row-count check only guards an empty result.
            Dim dtvalidation = sql.SqlDt($"SELECT COUNT(*) FROM Zeitprofil_zuordnung WHERE zeitprofilid = {ListBoxControl1.SelectedValue};", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), "MSSQL")
            If dtvalidation.Rows.Count > 0 Then
                If Not IsDBNull(dtvalidation.Rows(0).Item(0)) Then
                    If Convert.ToInt16(dtvalidation.Rows(0).Item(0)) > 0 Then
                        XtraMessageBox.Show("Das von Ihnen gewählte Zeitprofil enthält noch aktive Zuweisungen. Bitte löschen Sie erst alle Zeitprofil-Zuweisungen des gewählten Profils, um es erfolgreich löschen zu können.", MyBase.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ElseIf Convert.ToInt16(dtvalidation.Rows(0).Item(0)) <= 0 Then
                        If XtraMessageBox.Show("Sind Sie sicher, dass Sie das Zeitprofil löschen wollen?", MyBase.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                            Try
                                sql.SqlSET($"DELETE FROM Zeitprofile WHERE id = {ListBoxControl1.SelectedValue}", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), "MSSQL")
                                XtraMessageBox.Show("Operation erfolgreich. Das Zeitprofil wurde erfolgreich gelöscht.", MyBase.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                ' The reload happens only after a successful delete, so the list
                                ' stays unchanged on failure.
                                BindDataToObjects()
                            Catch ex As Exception
                                log.Error(ex.Message, ex)
                                XtraMessageBox.Show("Operation fehlgeschlagen. Beim Löschen des Zeitprofils ist ein Fehler aufgetreten.", MyBase.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End Try
                        End If
                    End If
                End If
            End If
        Else
            XtraMessageBox.Show("Bitte wählen Sie zuerst ein zeitprofil, bevor Sie ein Zeitprofil löschen wollen.", MyBase.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
End Class
