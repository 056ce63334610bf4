' Builds an editor for the rows of the grund table, where each row becomes one line made of a text
' box, a colour picker and two check boxes, all named with the row's ID. Loading the form and
' returning from the create dialog both rebuild the group from a fresh SELECT. The save button
' walks the group's items and sends one UPDATE per control, using the control's Name as the ID. A
' check box's caption decides which column it writes, so the captions set in refreshform must
' match the ones tested on save.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms

Public Class Labels
    Private Sub Labels_Load(sender As Object, e As EventArgs) Handles Me.Load
        refreshform()
    End Sub


    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' The colour and check-box items were moved beside each text item, so they sit in this
        ' same group and are reached here too.
        For Each item As LayoutControlItem In LayoutControlGroup2.Items
            ' ColorPickEdit derives from TextEdit, so it must be tested first, or colour pickers
            ' would overwrite Bezeichnung.
            If TypeOf item.Control Is ColorPickEdit Then
                ' Stored as the packed ARGB integer that every reader of grund.Farbe takes.
                sql.SqlSET($"UPDATE grund SET Farbe = '{CType(item.Control, ColorPickEdit).Color.ToArgb()}' WHERE ID = {CType(item.Control, ColorPickEdit).Name};", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
            ElseIf TypeOf item.Control Is TextEdit Then
                ' Quotes are doubled so a name such as O'Neil stays inside the SQL literal as
                ' 'O''Neil'.
                sql.SqlSET($"UPDATE grund SET Bezeichnung = '{CType(item.Control, TextEdit).Text.Replace("'", "''")}' WHERE ID = {CType(item.Control, TextEdit).Name};", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
            ElseIf TypeOf item.Control Is CheckBox Then
                ' A caption of "aktiv?" writes aktiv and "ist Arbeitszeit?" writes istarbeitszeit,
                ' each as 1 or 0.
                If CType(item.Control, CheckBox).Text <> "ist Arbeitszeit?" Then
                    sql.SqlSET($"UPDATE grund SET aktiv = {Convert.ToInt16(CType(item.Control, CheckBox).Checked)} WHERE ID = {CType(item.Control, CheckBox).Name};", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
                ElseIf CType(item.Control, CheckBox).Text = "ist Arbeitszeit?" Then
                    sql.SqlSET($"UPDATE grund SET istarbeitszeit = {Convert.ToInt16(CType(item.Control, CheckBox).Checked)} WHERE ID = {CType(item.Control, CheckBox).Name};", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
                End If

            End If
        Next
        Me.Close()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        ' Using disposes the dialog; the refresh that follows shows any newly created row.
        Using grundform As New GrundErstellen
            grundform.ShowDialog()
        End Using
        refreshform()
    End Sub
    Private Sub refreshform()
        Dim dt As DataTable
        ' Clearing first keeps repeated refreshes from stacking duplicate rows.
        LayoutControlGroup2.Clear()
        dt = sql.SqlDt("SELECT * FROM grund", AppconfigHelper.ReadConfigValue("DB_Connectionstring"), AppconfigHelper.ReadConfigValue("DB_Art"))
        LayoutControlGroup2.Text = "Gründe"
        For i = 0 To dt.Rows.Count - 1
            Dim simpletext As LayoutControlItem = LayoutControlGroup2.AddItem()
            ' The save handler builds its WHERE ID clause from this Name.
            Dim simpletextbox As New TextEdit With {.Name = dt.Rows(i)("ID"), .Text = dt.Rows(i)("Bezeichnung")}
            simpletext.Control = simpletextbox
            simpletext.TextVisible = False
            Dim colorvar As New ColorPickEdit With {.Name = dt.Rows(i)("ID")}
            ' A colour is set only when Farbe holds text; for example, opaque red is stored as
            ' -65536.
            If dt.Rows(i)("Farbe").ToString <> Nothing Then
                colorvar.Color = System.Drawing.Color.FromArgb(CInt(dt.Rows(i)("Farbe")))
            End If
            Dim colour As LayoutControlItem = New LayoutControlItem(LayoutControl1, colorvar)
            colour.TextVisible = False
            ' Each Move to the right extends the row as text | colour | aktiv | Arbeitszeit.
            colour.Move(simpletext, DevExpress.XtraLayout.Utils.InsertType.Right)
            Dim checkfalse As New System.Windows.Forms.CheckBox With {.Name = dt.Rows(i)("ID"), .Checked = dt.Rows(i)("aktiv"), .Text = "aktiv?"}
            Dim checkboxfalse As LayoutControlItem = New LayoutControlItem(LayoutControl1, checkfalse)
            checkboxfalse.TextVisible = False
            checkboxfalse.Move(colour, DevExpress.XtraLayout.Utils.InsertType.Right)

            Dim checkboxarbeitszeit As New CheckBox With {.Name = dt.Rows(i)("ID"), .Text = "ist Arbeitszeit?"}
            ' A NULL shows as unchecked, so saving then writes 0.
            If Not IsDBNull(dt.Rows(i)("istarbeitszeit")) Then
                checkboxarbeitszeit.Checked = dt.Rows(i)("istarbeitszeit")
            Else
                checkboxarbeitszeit.Checked = False
            End If

            Dim arbeitszeit As LayoutControlItem = New LayoutControlItem(LayoutControl1, checkboxarbeitszeit)
            arbeitszeit.TextVisible = False
            arbeitszeit.Move(checkboxfalse, DevExpress.XtraLayout.Utils.InsertType.Right)
            LayoutControl1.Root.Add(LayoutControlGroup2)
        Next
    End Sub
End Class
