Partial Public Class Zeiterfassung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.

    ''' <summary>
    ''' Built once per process from the product name, so every instance shares the same update
    ''' address.
    ''' </summary>
    Public Shared ReadOnly remotepath As String = String.Format("https://updates.example/service/AutoUpdater/{0}/V2//", Application.ProductName)
    Public Shared recht As Integer = 0
    Public Shared selectedItem As String = Nothing
    Public Shared ersterStart As Boolean = False
    Public Shared benutzerNeu As Boolean = False

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer added none; the base Dispose below still runs
        ' either way.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
