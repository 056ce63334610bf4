' Shows the release changelog in a memo box whenever the form loads. The text is downloaded fresh
' into the application folder and then read back, and the view is scrolled to its end. Without a
' connection the user gets a warning and the form closes.
Imports System.Text
Imports System.IO

Partial Public Class Changelog
    Private Const changLogPath As String = "https://updates.example/service/AutoUpdater/Zeiterfassung/V2/changelog.txt"
    Public Sub New()
        ' The Me.InitializeComponent call is required for Windows Forms designer support.
        Me.InitializeComponent()
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If Zeiterfassung.IsConnectionAvailable() Then
            ' File.Delete does not throw when the file is missing, so the first run works too.
            File.Delete(IO.Path.Combine(Application.StartupPath, "changelog.txt"))

            Dim pc As New Microsoft.VisualBasic.Devices.Computer
            ' The download runs without a progress dialog, allows 100000 ms to connect and
            ' overwrites any existing file.
            pc.Network.DownloadFile(New Uri(Changelog.changLogPath), IO.Path.Combine(Application.StartupPath, "changelog.txt"), Nothing, Nothing, False, 100000, True, Nothing)

            Me.MemoChangelog.Text = File.ReadAllText(IO.Path.Combine(Application.StartupPath, "changelog.txt"), System.Text.Encoding.UTF8)
            ' BeginInvoke queues the scroll until Load has returned, so the memo is shown and laid
            ' out before the caret moves to the end.
            Me.BeginInvoke(New MethodInvoker(AddressOf ScrollToBottom))
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(
            "Keine Internetverbindung vorhanden.",
            "Changelog konnte nicht heruntergeladen werden.",
            MessageBoxButtons.OK,
            MessageBoxIcon.Warning)
            Me.Close()
        End If
    End Sub

    Public Sub ScrollToBottom()
        MemoChangelog.SelectionStart = MemoChangelog.Text.Length
        MemoChangelog.ScrollToCaret()
    End Sub

End Class
