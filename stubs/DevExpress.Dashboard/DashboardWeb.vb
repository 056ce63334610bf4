' Stellvertreter für DevExpress.DashboardWeb.ASPxDashboardViewer (DevExpress ASP.NET): zeigt die Zeilen der
' Datenquellen der Dashboard-Datei als Tabellen. Wie das Original holt er seinen Inhalt nach dem Laden der Seite per
' Callback, also nachdem die Seite Load und ihre Änderungsereignisse mit den gesendeten Werten durchlaufen hat.
Namespace DevExpress.DashboardWeb
    Public Class ConfigureDataConnectionWebEventArgs
        Inherits DevExpress.DataAccess.Sql.ConfigureDataConnectionEventArgs
        Public Sub New(connectionName As String, connectionParameters As DataConnectionParametersBase)
            MyBase.New(connectionName, connectionParameters)
        End Sub
    End Class

    Public Delegate Sub ConfigureDataConnectionWebEventHandler(sender As Object, e As ConfigureDataConnectionWebEventArgs)

    Public Class ASPxDashboardViewer
        Inherits WebControl
        Implements ICallbackEventHandler

        Public Event ConfigureDataConnection As ConfigureDataConnectionWebEventHandler
        Public Property DashboardSource As Object

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
        End Sub

        Protected Overrides Sub OnPreRender(e As EventArgs)
            MyBase.OnPreRender(e)
            Dim ziel = $"function(r){{document.getElementById('{ClientID}').innerHTML=r;}}"
            Page.ClientScript.RegisterStartupScript(GetType(ASPxDashboardViewer), ClientID, "window.addEventListener('load',function(){" & Page.ClientScript.GetCallbackEventReference(Me, "''", ziel, "null", ziel, True) & ";});", True)
        End Sub

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            writer.Write("Dashboard wird geladen ...")
        End Sub

        Public Sub RaiseCallbackEvent(eventArgument As String) Implements ICallbackEventHandler.RaiseCallbackEvent
        End Sub

        Public Function GetCallbackResult() As String Implements ICallbackEventHandler.GetCallbackResult
            If DashboardSource Is Nothing Then Return ""
            ' Only a virtual path string works here, since CStr and MapPath turn DashboardSource
            ' into a file; the real viewer also accepts a dashboard Type, which CStr cannot
            ' convert.
            Dim datei = HttpContext.Current.Server.MapPath(CStr(DashboardSource)), html As New Text.StringBuilder
            html.AppendFormat("<h2>{0}</h2>", HttpUtility.HtmlEncode(IO.Path.GetFileNameWithoutExtension(datei)))
            For Each t In DevExpress.DashboardCommon.DashboardDaten.Laden(datei, Function(n, p)
                                                                                    Dim e As New ConfigureDataConnectionWebEventArgs(n, p)
                                                                                    RaiseEvent ConfigureDataConnection(Me, e)
                                                                                    Return e.ConnectionParameters
                                                                                End Function)
                html.AppendFormat("<table border=""1""><caption>{0}</caption><tr>", HttpUtility.HtmlEncode(t.TableName))
                For Each c As DataColumn In t.Columns
                    html.AppendFormat("<th>{0}</th>", HttpUtility.HtmlEncode(c.ColumnName))
                Next
                For Each r As DataRow In t.Rows
                    html.Append("</tr><tr>")
                    For Each v In r.ItemArray
                        html.AppendFormat("<td>{0}</td>", HttpUtility.HtmlEncode(Convert.ToString(v)))
                    Next
                Next
                html.Append("</tr></table>")
            Next
            Return html.ToString()
        End Function
    End Class
End Namespace
