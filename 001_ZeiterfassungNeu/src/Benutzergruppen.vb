' Maintains user groups: loads every group with a gruppenid above zero into a list, edits the
' selected group's name and colour, adds groups and deletes them. A list position maps to a
' gruppenid as index plus one, so the code relies on ids running contiguously from 1. Deletion
' renumbers later groups and the employees that reference them to keep that true. After each write
' the list is reloaded so dt and the list stay in step.
Imports DevExpress.XtraSplashScreen
Imports Microsoft.SqlServer
Imports DevExpress.XtraEditors

Public Class Benutzergruppen
    Dim dt As DataTable

    Private Sub Benutzergruppen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call BenutzergruppenLaden()
    End Sub

    Private Sub BenutzergruppenLaden()

        ' dt rows keep the same order as the list items, which lets the selection handler index dt
        ' directly with SelectedIndex.
        dt = sql.SqlDt("SELECT * FROM benutzergruppen WHERE gruppenid > 0 ORDER BY gruppenid ASC;", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))

        ListBoxControl1.Items.Clear()
        If dt.Rows.Count > 0 Then
            For i As Integer = 0 To dt.Rows.Count - 1 Step 1
                ' Edit and delete are enabled only when at least one group loads; an empty result
                ' leaves both buttons as they were.
                SimpleButton1.Enabled = True
                SimpleButton3.Enabled = True

                ListBoxControl1.Items.Add(dt.Rows(i)("Bezeichnung"))
            Next
        End If
    End Sub

    Private Sub ListBoxControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBoxControl1.SelectedIndexChanged

        If ListBoxControl1.SelectedItem <> Nothing Then
            SimpleButton1.Enabled = True
            SimpleButton3.Enabled = True

            ' A null or empty Farbe compares equal to Nothing here, so the picker falls back to
            ' the default Color.
            If dt.Rows(ListBoxControl1.SelectedIndex)("Farbe").ToString <> Nothing Then
                ' Farbe is stored as "A,R,G,B" text, e.g. "255,0,128,255" gives an opaque colour
                ' with R 0, G 128 and B 255; the parts convert implicitly to integers.
                Dim clrvalue As String() = dt.Rows(ListBoxControl1.SelectedIndex)("Farbe").ToString.Split(",")
                ColorPickEdit1.Color = Drawing.Color.FromArgb(clrvalue(0), clrvalue(1), clrvalue(2), clrvalue(3))
            Else
                ColorPickEdit1.Color = Nothing
            End If

            TextEdit1.Text = ListBoxControl1.SelectedItem

        Else
            SimpleButton1.Enabled = False
            SimpleButton3.Enabled = False
        End If
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        ' The new id is the item count plus one, which is the next free id only while ids are
        ' contiguous; quotes in the name are doubled for the SQL literal.
        sql.SqlSET("INSERT INTO Benutzergruppen (Bezeichnung,farbe,gruppenid) VALUES('" & Replace(Trim(TextEdit2.Text), "'", "''") & "','" & ColorPickEdit2.Color.A & "," & ColorPickEdit2.Color.R & "," & ColorPickEdit2.Color.G & "," & ColorPickEdit2.Color.B & "'," & ListBoxControl1.Items.Count + 1 & ");", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
        BenutzergruppenLaden()
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        If ListBoxControl1.SelectedIndex < 0 Then Exit Sub
        IdKrrektur(ListBoxControl1.SelectedIndex + 1)
        BenutzergruppenLaden()
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        If ListBoxControl1.SelectedIndex < 0 Then Exit Sub
        ' The target id comes from the position, e.g. the third item updates gruppenid 3.
        sql.SqlSET("UPDATE Benutzergruppen SET Bezeichnung = '" & Replace(TextEdit1.Text, "'", "''") & "', farbe = '" & ColorPickEdit1.Color.A & "," & ColorPickEdit1.Color.R & "," & ColorPickEdit1.Color.G & "," & ColorPickEdit1.Color.B & "' WHERE gruppenid = " & ListBoxControl1.SelectedIndex + 1 & ";", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
        BenutzergruppenLaden()
    End Sub

    ''' <summary>
    ''' Order matters: employees of the deleted id are cleared before higher numbers shift down, or
    ''' they would be nulled too. E.g. deleting 2 of groups 1 to 4 turns 3 and 4 into 2 and 3;
    ''' employees of group 2 get NULL, those of groups 3 and 4 move to 2 and 3.
    ''' </summary>
    Private Sub IdKrrektur(geloeschteID As Integer)
        If XtraMessageBox.Show("Das Löschen der Benutzergruppe hat zur Folge, dass alle Benutzer dieser Gruppe keiner Gruppe zugewiesen werden können." & vbNewLine & vbNewLine & "Sind Sie sicher, diese Gruppe zu löschen?", Me.ProductName, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            sql.SqlSET("DELETE FROM benutzergruppen WHERE gruppenid = " & geloeschteID & ";", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
            sql.SqlSET(String.Format("UPDATE Benutzergruppen SET gruppenid = gruppenid -1 WHERE gruppenid > {0};", geloeschteID), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
            sql.SqlSET(String.Format("UPDATE Mitarbeiter SET gruppe = NULL WHERE gruppe = {0};", geloeschteID), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
            sql.SqlSET(String.Format("UPDATE Mitarbeiter SET gruppe = gruppe -1 WHERE gruppe > {0};", geloeschteID), AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
        End If
    End Sub

    Private Sub TextEdit2_EditValueChanged(sender As Object, e As EventArgs) Handles TextEdit2.EditValueChanged
        ' A whitespace-only name still enables the add button and is trimmed to empty on insert.
        If TextEdit2.Text = "" Then
            SimpleButton2.Enabled = False
        Else
            SimpleButton2.Enabled = True
        End If
    End Sub
End Class
