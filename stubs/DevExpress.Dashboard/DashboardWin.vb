' Stellvertreter für DevExpress.DashboardWin.DashboardViewer (DevExpress WinForms): zeigt die Zeilen jeder Datenquelle
' der geladenen Dashboard-Datei in einem Reiter mit DataGridView.
Namespace DevExpress.DashboardWin
    Public Class DashboardViewer
        Inherits System.Windows.Forms.UserControl
        Implements ISupportInitialize

        Private ReadOnly reiter As New TabControl With {.Dock = DockStyle.Fill}
        Public Property AllowPrintDashboardItems As Boolean
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel

        Public Sub New()
            Controls.Add(reiter)
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public Sub LoadDashboard(filePath As String)
            reiter.TabPages.Clear()
            ' The parameters pass through unchanged because this viewer has no
            ' ConfigureDataConnection event, unlike the real one, so connections come only from
            ' the application's configuration.
            For Each t In DevExpress.DashboardCommon.DashboardDaten.Laden(filePath, Function(n, p) p)
                Dim seite As New TabPage(t.TableName)
                seite.Controls.Add(New DataGridView With {.Dock = DockStyle.Fill, .DataSource = t, .ReadOnly = True, .AllowUserToAddRows = False})
                reiter.TabPages.Add(seite)
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
