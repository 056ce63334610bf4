Imports DevExpress.XtraEditors

Namespace HelperClass
Public Class DBInfo
	''' <summary>
	''' When no connection string is configured, offers to run the bundled SQL Server installer with
	''' elevation, waits for it, then shows the Datenbank dialog. The stored connection is then
	''' tested with DB_Art, and the dialog is shown again on failure, so first-time setup can show
	''' it twice.
	''' </summary>
	Public Shared Sub SetDB()
		Using db As New Datenbank
			If AppconfigHelper.ReadConfigValue("DB_Connectionstring") Is Nothing Then
				If XtraMessageBox.Show(String.Format("Soll ein Microsoft-SQL Server zuvor installiert werden ?{0}{0}Falls bereits ein Microsoft-SQL Server installiert ist,überspringen Sie diesen Punkt indem Sie auf 'Nein' klicken.", vbNewLine),
															Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
					Const INSTALLER_EXE_NAME As String = "DBInstaller Zeiterfassung.exe"
					Dim dbPath = IO.Path.Combine(Application.StartupPath, INSTALLER_EXE_NAME)

					Dim startInfo = New ProcessStartInfo()
					startInfo.UseShellExecute = True
					startInfo.FileName = dbPath
					startInfo.Arguments = Application.StartupPath
					startInfo.WindowStyle = ProcessWindowStyle.Normal
					startInfo.Verb = "runas"

					Using installer = Process.Start(startInfo)
						' Process.Start can return Nothing, hence the check before waiting.
						If installer IsNot Nothing Then installer.WaitForExit()
					End Using
				End If
				db.ShowDialog()
			End If
			If sql.SQLTestConnection(AppconfigHelper.ReadConfigValue("DB_Connectionstring"),
															 AppconfigHelper.ReadConfigValue("DB_Art")) = False Then
				db.ShowDialog()
			End If
		End Using
	End Sub
End Class
End Namespace
