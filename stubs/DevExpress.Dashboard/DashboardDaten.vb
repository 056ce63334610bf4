' Stellvertreter für den Datenteil von DevExpress.DashboardCommon (DevExpress): lädt eine Dashboard-Datei und führt
' die SQL ihrer Datenquellen (DataSource/DataProvider/@Sql) über System.Data.SqlClient aus.
Namespace DevExpress.DashboardCommon
    Friend Module DashboardDaten
        ' konfigurieren bekommt Verbindungsname und -parameter (Ereignis ConfigureDataConnection des Viewers). Sind danach
        ' keine Serverangaben gesetzt, gilt der gleichnamige Eintrag aus connectionStrings bzw. appSettings der Anwendung;
        ' appSettings wird frisch aus der Datei gelesen, denn das Programm schreibt seine Verbindung zur Laufzeit dorthin.
        Function Laden(datei As String, konfigurieren As Func(Of String, DataConnectionParametersBase, DataConnectionParametersBase)) As List(Of DataTable)
            Dim tabellen As New List(Of DataTable)
            For Each quelle In XDocument.Load(datei).Descendants("DataSource")
                Dim provider = quelle.Element("DataProvider"), name = CStr(provider.Attribute("ConnectionName"))
                Dim p = TryCast(konfigurieren(name, New MsSqlConnectionParameters), MsSqlConnectionParameters), verbindung As String
                If p IsNot Nothing AndAlso Not String.IsNullOrEmpty(p.ServerName) Then
                    verbindung = $"Data Source={p.ServerName};Initial Catalog={p.DatabaseName};" & If(p.AuthorizationType = MsSqlAuthorizationType.SqlServer, $"User ID={p.UserName};Password={p.Password}", "Integrated Security=SSPI")
                Else
                    verbindung = If(ConfigurationManager.ConnectionStrings(name)?.ConnectionString, ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None).AppSettings.Settings(name)?.Value)
                End If
                Dim t As New DataTable(CStr(quelle.Attribute("Name")))
                Using da As New SqlDataAdapter(CStr(provider.Attribute("Sql")), verbindung)
                    da.Fill(t)
                End Using
                tabellen.Add(t)
            Next
            Return tabellen
        End Function
    End Module
End Namespace
