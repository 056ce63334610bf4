''' <summary>
''' Log file of the installer: DBInstaller.log beside the program, one line per call.
''' </summary>
Public Class cl_Datei
    Public Sub WriteFile(ByVal text As String)
        IO.File.AppendAllText(IO.Path.Combine(Application.StartupPath, "DBInstaller.log"), text & vbCrLf)
    End Sub
End Class
