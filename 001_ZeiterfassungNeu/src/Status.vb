' Loads every row of table grund into a DataSet, shows it in a grid through a BindingSource and
' writes edits back. ladeStatis runs when the form loads and again after the GrundErstellen dialog
' closes, and each run replaces ds. The save button builds a new adapter on the same SELECT and
' writes whichever ds the last load left.
Imports System.Reflection
Imports System.Data.SqlClient
Imports log4net
Imports System.Data.OleDb


Public Class Status
    Dim ds As DataSet = New DataSet
    Dim bs As New BindingSource
    Private ReadOnly log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)

    Private Sub Status_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ladeStatis()
    End Sub
    Private Sub ladeStatis()
        Dim con As New SqlConnection(AppconfigHelper.ReadConfigValue("DB_Connectionstring"))
        Try
            con.Open()
            Dim da As New SqlDataAdapter("SELECT * FROM grund;", con)
            ' A new DataSet on each load means edits not yet saved are dropped when the list is
            ' reloaded.
            ds = New DataSet
            da.Fill(ds, "grund")
            con.Close()
        Catch ex As Exception
            log.Error(ex.Message, ex)
            con.Close()
            XtraMessageBox.Show(ex.Message, ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Binding runs after the Try, so it also runs when loading failed, with whatever ds then
        ' holds.
        bs.DataSource = ds.Tables("grund")
        GridControl1.DataSource = bs
        GridView1.Columns(0).Visible = False
        ' The colour picker writes colours to the column as integer values.
        RepositoryItemColorPickEdit1.StoreColorAsInteger = True

    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        ' EndEdit commits the row still being edited in the grid; without it HasChanges can miss
        ' that last edit.
        bs.EndEdit()
        If ds.HasChanges Then
            'Save data code
            Dim con As New SqlConnection(AppconfigHelper.ReadConfigValue("DB_Connectionstring"))
            Try
                con.Open()
                Dim da As New SqlDataAdapter("SELECT * FROM grund;", con)
                ' SqlCommandBuilder derives INSERT, UPDATE and DELETE commands from the SELECT,
                ' which needs a key column in grund.
                Dim cb As New SqlCommandBuilder(da)
                da.Update(ds, "grund")
                con.Close()
            Catch ex As Exception
                log.Error(ex.Message, ex)
                con.Close()
                XtraMessageBox.Show(ex.Message, ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim frmGE As New GrundErstellen
        frmGE.ShowDialog()
        frmGE.Dispose()
        ' Reloads so rows added in the dialog show in the grid.
        ladeStatis()
    End Sub
End Class
