Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports DevExpress.DataAccess
Imports DevExpress.DataAccess.ConnectionParameters
Imports DevExpress.DashboardWeb
Imports DevExpress.DashboardCommon
Imports DevExpress.DataAccess.Sql
Imports System.Configuration
Imports System.Xml
Public Class WebForm1
    Inherits System.Web.UI.Page
    Public Shared activedashboard As String
    'Verbindung zur Datenbank 
    Protected Sub ASPxDashboardViewer1_ConfigureDataConnection(ByVal sender As Object, ByVal e As DevExpress.DashboardWeb.ConfigureDataConnectionWebEventArgs) Handles ASPxDashboardViewer1.ConfigureDataConnection

        ' Only SQL Server connections are handled here. TryCast yields Nothing for any other
        ' parameter type, so those connections keep the settings stored in the dashboard file.
        Dim mssqlParameters As MsSqlConnectionParameters = TryCast(CType(e, DevExpress.DataAccess.Sql.ConfigureDataConnectionEventArgs).ConnectionParameters, MsSqlConnectionParameters)

        If mssqlParameters IsNot Nothing Then
            ' Switches to SQL Server login so that the user name and password set below are used.
            mssqlParameters.AuthorizationType = MsSqlAuthorizationType.SqlServer

            ' Reads the second configured connection string and splits it at each semicolon. The
            ' parts are taken strictly by position as server, database, user and password, so the
            ' string must list them in that order with at least four parts, or the indexing below
            ' throws.
            Dim constring As String() = ConfigurationManager.ConnectionStrings(1).ConnectionString.Split(CType(";", Char()))
            ' Each value is everything after the first equals sign: "Server=db01" gives "db01",
            ' and a password that contains "=" is kept whole.
            Dim dbserver As String = constring(0).Substring(constring(0).IndexOf("=") + 1)
            Dim database As String = constring(1).Substring(constring(1).IndexOf("=") + 1)
            Dim uid As String = constring(2).Substring(constring(2).IndexOf("=") + 1)
            Dim pwd As String = constring(3).Substring(constring(3).IndexOf("=") + 1)

            mssqlParameters.ServerName = dbserver
            mssqlParameters.DatabaseName = database
            mssqlParameters.UserName = uid
            mssqlParameters.Password = pwd
        End If
    End Sub

    'Setzen des Datum in den Dashboards/Auswertungen
    Protected Sub setdate()
        ' The dashboard is rebuilt only when both pickers hold a value. An unset picker equals the
        ' default DateTime, and in that case the viewer is left as it is.
        If ASPxDateEdit1.Date <> New DateTime And ASPxDateEdit3.Date <> New DateTime Then
            ' The source is cleared first, so an unknown dashboard name below leaves the viewer
            ' empty instead of showing the previous dashboard.
            ASPxDashboardViewer1.DashboardSource = Nothing
            ' The user id goes into both the folder path and the WHERE clause, so each generated
            ' query only reads the signed-in user's stamps.
            Dim benutzerid As String = Login.BenutzeridVon(User.Identity.Name)
            Dim doc As New XmlDocument()
            ' Jeder Benutzer schreibt seine Abfrage in eine eigene Datei (die Vorlagen bleiben unverändert), damit der Viewer nicht die eines anderen liest.
            Dim ordner As String = "~/App_Data/Auswertungen/" & benutzerid & "/"
            ' CreateDirectory succeeds when the folder already exists, so it can run on every
            ' rebuild without a check.
            IO.Directory.CreateDirectory(Server.MapPath(ordner))

            ' Each case loads the unchanged template, overwrites the Sql attribute of its
            ' DataProvider, saves the copy under the same file name in the user's folder and
            ' points the viewer at that copy.
            Select Case Maincontainer.activedashboard
                Case "Einzelnachweis"
                    doc.Load(Server.MapPath("~/App_Data/Auswertungen/Einzelnachweis.xml"))
                    ' The from-date is sent as dd.MM.yyyy 00:00:00 and the to-date as dd.MM.yyyy
                    ' 23:59:59, so BETWEEN includes both whole days. Picking the same day twice
                    ' covers exactly that day.
                    doc.SelectSingleNode("//DataProvider/@Sql").Value = String.Format("SELECT CONVERT(VARCHAR(8),DATEADD(SECOND, DATEDIFF(SECOND, stempel.Datum, ISNULL(stempel.Datum_End,GETDATE())), 0), 114) AS Stempelzeit, stempel.Datum as Datum,ISNULL(stempel.Datum_End,GETDATE()) AS Datum_End,mitarbeiter.Vorname AS Vorname,mitarbeiter.Nachname AS Nachname,grund.Bezeichnung AS Bezeichnung FROM dbo.stempel stempel LEFT JOIN dbo.mitarbeiter mitarbeiter ON (mitarbeiter.BenutzerID = stempel.BenutzerID) LEFT JOIN dbo.grund grund ON (grund.ID = stempel.Grund) WHERE stempel.status != 2 AND stempel.sichtbar = 1 AND mitarbeiter.Aktiv = 1 AND stempel.Datum < ISNULL(stempel.Datum_End,GETDATE()) AND stempel.BenutzerID = {0} AND stempel.Datum BETWEEN '{1}' AND '{2}';", benutzerid, ASPxDateEdit1.Date.ToString("dd.MM.yyyy") & " 00:00:00", ASPxDateEdit3.Date.ToString("dd.MM.yyyy") & " 23:59:59")
                    doc.Save(Server.MapPath(ordner & "Einzelnachweis.xml"))
                    ASPxDashboardViewer1.DashboardSource = ordner & "Einzelnachweis.xml"
                Case "Diagramm"
                    doc.Load(Server.MapPath("~/App_Data/Auswertungen/einfache Stempelauswertung.xml"))
                    ' This template holds two data providers, taken in document order, so it needs
                    ' at least two Sql attributes for nodes(1) to exist.
                    Dim nodes As XmlNodeList = doc.SelectNodes("//DataProvider/@Sql")

                    nodes(0).Value = String.Format("SELECT stempel.Datum AS Datum, stempel.Grund AS Grund, stempel.geaendert AS geaendert,stempel.Notiz AS Notiz, ISNULL(stempel.Datum_End,GETDATE()) AS Datum_End, mitarbeiter.Vorname AS mitarbeiter_Vorname, mitarbeiter.Nachname AS mitarbeiter_Nachname, mitarbeiter.Aktiv AS Aktiv,stempel.Datum_End - stempel.Datum AS Zeitspanne,ISNULL(grund.Bezeichnung,'Ein-/Ausgestempelt') AS Bezeichnung FROM dbo.stempel stempel LEFT JOIN dbo.mitarbeiter mitarbeiter ON (mitarbeiter.BenutzerID = stempel.BenutzerID) LEFT JOIN dbo.grund grund ON (grund.ID = stempel.grund) WHERE stempel.status != 2 AND stempel.sichtbar = 1 AND stempel.BenutzerID ={0} AND stempel.Datum < ISNULL(stempel.Datum_End,GETDATE()) AND stempel.Datum BETWEEN '{1}' AND '{2}'", benutzerid, ASPxDateEdit1.Date.ToString("dd.MM.yyyy") & " 00:00:00", ASPxDateEdit3.Date.ToString("dd.MM.yyyy") & " 23:59:59")
                    ' The second provider repeats the first query but keeps only stamps without a
                    ' reason (grund NULL or 0), that is, plain clock-in periods.
                    nodes(1).Value = String.Format("SELECT stempel.Datum AS Datum, stempel.Grund AS Grund, stempel.geaendert AS geaendert,stempel.Notiz AS Notiz, ISNULL(stempel.Datum_End,GETDATE()) AS Datum_End, mitarbeiter.Vorname AS mitarbeiter_Vorname, mitarbeiter.Nachname AS mitarbeiter_Nachname, mitarbeiter.Aktiv AS Aktiv,stempel.Datum_End - stempel.Datum AS Zeitspanne,ISNULL(grund.Bezeichnung,'Ein-/Ausgestempelt') AS Bezeichnung FROM stempel stempel LEFT JOIN dbo.mitarbeiter mitarbeiter ON (mitarbeiter.BenutzerID = stempel.BenutzerID) LEFT JOIN dbo.grund grund ON (grund.ID = stempel.grund) WHERE stempel.status != 2 AND stempel.sichtbar = 1 AND stempel.BenutzerID ={0} AND stempel.Datum < ISNULL(stempel.Datum_End,GETDATE()) AND stempel.Datum BETWEEN '{1}' AND '{2}' AND (stempel.grund IS NULL OR stempel.grund = 0)", benutzerid, ASPxDateEdit1.Date.ToString("dd.MM.yyyy") & " 00:00:00", ASPxDateEdit3.Date.ToString("dd.MM.yyyy") & " 23:59:59")
                    doc.Save(Server.MapPath(ordner & "einfache Stempelauswertung.xml"))
                    ASPxDashboardViewer1.DashboardSource = ordner & "einfache Stempelauswertung.xml"
                Case "Tabelle"
                    doc.Load(Server.MapPath("~/App_Data/Auswertungen/Stempelauswertung-Tabelle 2.xml"))
                    ' Here the duration uses Datum_End directly, so a stamp that is still open
                    ' gets a NULL Stempelzeit while Datum_End shows the current time.
                    doc.SelectSingleNode("//DataProvider/@Sql").Value = String.Format("SELECT CONVERT(VARCHAR(8),DATEADD(SECOND, DATEDIFF(SECOND, stempel.Datum, stempel.datum_End), 0), 114) AS Stempelzeit, stempel.Datum as Datum,ISNULL(stempel.Datum_End,GETDATE()) AS Datum_End,mitarbeiter.Vorname AS Vorname,mitarbeiter.Nachname AS Nachname,grund.Bezeichnung AS Bezeichnung FROM dbo.stempel stempel LEFT JOIN dbo.mitarbeiter mitarbeiter ON (mitarbeiter.BenutzerID = stempel.BenutzerID) LEFT JOIN dbo.grund grund ON (grund.ID = stempel.Grund) WHERE stempel.status != 2 AND stempel.sichtbar = 1 AND mitarbeiter.Aktiv = 1 AND stempel.BenutzerID = {0} AND stempel.Datum < ISNULL(stempel.Datum_End,GETDATE()) AND stempel.Datum BETWEEN '{1}' AND '{2}';", benutzerid, ASPxDateEdit1.Date.ToString("dd.MM.yyyy") & " 00:00:00", ASPxDateEdit3.Date.ToString("dd.MM.yyyy") & " 23:59:59")
                    doc.Save(Server.MapPath(ordner & "Stempelauswertung-Tabelle 2.xml"))
                    ASPxDashboardViewer1.DashboardSource = ordner & "Stempelauswertung-Tabelle 2.xml"
                Case "Urlaubs- und Krankheits-Tage"
                    doc.Load(Server.MapPath("~/App_Data/Auswertungen/Urlaubs- und Krankheits-Tage.xml"))
                    ' The query is the same as for Einzelnachweis; only the template, and with it
                    ' the layout, differs.
                    doc.SelectSingleNode("//DataProvider/@Sql").Value = String.Format("SELECT CONVERT(VARCHAR(8),DATEADD(SECOND, DATEDIFF(SECOND, stempel.Datum, ISNULL(stempel.Datum_End,GETDATE())), 0), 114) AS Stempelzeit, stempel.Datum as Datum,ISNULL(stempel.Datum_End,GETDATE()) AS Datum_End,mitarbeiter.Vorname AS Vorname,mitarbeiter.Nachname AS Nachname,grund.Bezeichnung AS Bezeichnung FROM dbo.stempel stempel LEFT JOIN dbo.mitarbeiter mitarbeiter ON (mitarbeiter.BenutzerID = stempel.BenutzerID) LEFT JOIN dbo.grund grund ON (grund.ID = stempel.Grund) WHERE stempel.status != 2 AND stempel.sichtbar = 1 AND mitarbeiter.Aktiv = 1 AND stempel.Datum < ISNULL(stempel.Datum_End,GETDATE()) AND stempel.BenutzerID = {0} AND stempel.Datum BETWEEN '{1}' AND '{2}';", benutzerid, ASPxDateEdit1.Date.ToString("dd.MM.yyyy") & " 00:00:00", ASPxDateEdit3.Date.ToString("dd.MM.yyyy") & " 23:59:59")
                    doc.Save(Server.MapPath(ordner & "Urlaubs- und Krankheits-Tage.xml"))
                    ASPxDashboardViewer1.DashboardSource = ordner & "Urlaubs- und Krankheits-Tage.xml"

            End Select

        End If
    End Sub
    'Nach Initialisierung Dashboard festlegen [muss so sein leider]
    Protected Sub WebForm1_Init(sender As Object, e As EventArgs) Handles Me.Init

        ' This runs before Load and the date events, so the viewer has a dashboard when it
        ' initializes. It points at the shared template, which setdate may later replace with the
        ' per-user copy.
        Select Case Maincontainer.activedashboard
            Case "Einzelnachweis"
                ASPxDashboardViewer1.DashboardSource = "~/App_Data/Auswertungen/Einzelnachweis.xml"
            Case "Diagramm"
                ASPxDashboardViewer1.DashboardSource = "~/App_Data/Auswertungen/einfache Stempelauswertung.xml"
            Case "Tabelle"
                ASPxDashboardViewer1.DashboardSource = "~/App_Data/Auswertungen/Stempelauswertung-Tabelle 2.xml"
            Case "Urlaubs- und Krankheits-Tage"
                ASPxDashboardViewer1.DashboardSource = "~/App_Data/Auswertungen/Urlaubs- und Krankheits-Tage.xml"
        End Select
    End Sub
    'setzen der bearbeitung im anmeldestatus
    Protected Sub WebForm1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If Request.IsAuthenticated Then

            ' Without a chosen dashboard there is nothing to show. Response.Redirect ends the
            ' response, so the lines below do not run.
            If Maincontainer.activedashboard = Nothing Then
                Response.Redirect("~/Default.aspx")
            End If
            AuthenticatedMessagePanel.Visible = True
            AnonymousMessagePanel.Visible = False
            ' Defaults are filled only while the picker is empty. The Diagramm view starts at
            ' midnight yesterday; every other view starts at midnight today.
            If ASPxDateEdit1.Date = New DateTime Then

                If Maincontainer.activedashboard = "Diagramm" Then
                    ' The date is built as text and read back by CDate with the current culture,
                    ' so this relies on dd.MM.yyyy being parsable there.
                    ASPxDateEdit1.Date = CDate(Now.AddDays(-1).ToString("dd.MM.yyyy") & " 00:00:00")
                Else
                    ASPxDateEdit1.Date = CDate(Now.ToString("dd.MM.yyyy") & " 00:00:00")
                End If
            End If
            ' On the first request the end date is still empty, so it becomes today at 23:59:59
            ' and setdate is skipped, leaving the template from Init. On later requests the query
            ' is rebuilt with the chosen range.
            If ASPxDateEdit3.Date = New DateTime Then
                ASPxDateEdit3.Date = CDate(Now.ToString("dd.MM.yyyy") & " 23:59:59")
            Else

                setdate()
            End If

        Else
            ' Anonymous visitors get the anonymous panel, and the redirect then ends the response.
            AuthenticatedMessagePanel.Visible = False
            AnonymousMessagePanel.Visible = True
            Response.Redirect("~/Default.aspx")
        End If
    End Sub


    'datum geändert
    Protected Sub ASPxDateEdit2_DateChanged(sender As Object, e As EventArgs) Handles ASPxDateEdit3.DateChanged
        ' Load already runs setdate on each postback once both dates are set, and change events
        ' fire after Load, so a date change rebuilds the query a second time with the same values.
        setdate()

    End Sub
    'datum geändert
    Protected Sub ASPxDateEdit1_DateChanged(sender As Object, e As EventArgs) Handles ASPxDateEdit1.DateChanged
        setdate()

    End Sub
End Class
