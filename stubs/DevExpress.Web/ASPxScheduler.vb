' Stellvertreter für DevExpress.Web.ASPxScheduler (DevExpress ASP.NET): zeigt die Termine seiner Datenquelle
' (über die Mappings) für die Woche von Start und legt neue Termine über die Insert-Anweisung der Datenquelle an.
Namespace DevExpress.Web.ASPxScheduler
    Public Class ASPxAppointmentMappingInfo
        Public Property AppointmentId As String
        Public Property Start As String
        Public Property [End] As String
        Public Property Subject As String
        Public Property Description As String
        Public Property Label As String
        Public Property Status As String
    End Class

    Public Class ASPxAppointmentStorage
        <PersistenceMode(PersistenceMode.InnerProperty), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Mappings As New ASPxAppointmentMappingInfo
    End Class

    Public Class ASPxSchedulerStorage
        <PersistenceMode(PersistenceMode.InnerProperty), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Appointments As New ASPxAppointmentStorage
    End Class

    Public Class ASPxSchedulerDataInsertedEventArgs
        Inherits EventArgs
        Public Property KeyFieldValue As Object
        Public ReadOnly Property NewValues As IOrderedDictionary
        Public Sub New(newValues As IOrderedDictionary)
            Me.NewValues = newValues
        End Sub
    End Class

    Public Delegate Sub ASPxSchedulerDataInsertedEventHandler(sender As Object, e As ASPxSchedulerDataInsertedEventArgs)

    <ParseChildren(True), PersistChildren(False)>
    Public Class ASPxScheduler
        Inherits WebControl
        Implements IPostBackEventHandler

        Public Event AppointmentRowInserted As ASPxSchedulerDataInsertedEventHandler
        Public Property AppointmentDataSourceID As String
        <PersistenceMode(PersistenceMode.InnerProperty), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Storage As New ASPxSchedulerStorage
        Public Property Start As DateTime = Now

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
        End Sub

        Private ReadOnly Property M As ASPxAppointmentMappingInfo
            Get
                Return Storage.Appointments.Mappings
            End Get
        End Property

        Private Function Quelle() As DataSourceView
            Return CType(NamingContainer.FindControl(AppointmentDataSourceID), IDataSource).GetView("")
        End Function

        ' Neuer Termin aus dem Formular: Beginn, Ende und Beschreibung gehen unter den Feldnamen der Mappings an die Datenquelle.
        Public Sub RaisePostBackEvent(eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
            Dim f = Page.Request.Form, werte As New OrderedDictionary
            werte(M.Start) = DateTime.ParseExact(f(UniqueID & "$start"), "yyyy-MM-ddTHH:mm", CultureInfo.InvariantCulture)
            werte(M.End) = DateTime.ParseExact(f(UniqueID & "$end"), "yyyy-MM-ddTHH:mm", CultureInfo.InvariantCulture)
            If M.Description IsNot Nothing Then werte(M.Description) = f(UniqueID & "$description")
            Quelle().Insert(werte, Function(n, ex) False)
            ' KeyFieldValue is never read after the event, so a key that a handler assigns is
            ' ignored; the real scheduler takes it as the new appointment's id.
            RaiseEvent AppointmentRowInserted(Me, New ASPxSchedulerDataInsertedEventArgs(werte))
        End Sub

        Protected Overrides Sub RenderContents(w As HtmlTextWriter)
            ' This always shows the Monday-based week around Start, because (DayOfWeek + 6) Mod 7
            ' counts the days back to Monday: Sunday 0 gives 6 and Wednesday 3 gives 2. The real
            ' control renders its active view instead.
            Dim von = Start.Date.AddDays(-((Start.DayOfWeek + 6) Mod 7)), bis = von.AddDays(7)
            Dim termine As New List(Of Object())
            Quelle().Select(DataSourceSelectArguments.Empty,
                Sub(daten)
                    For Each r In daten
                        Dim b = CDate(DataBinder.Eval(r, M.Start)), e = DataBinder.Eval(r, M.End)
                        If b < bis AndAlso (IsDBNull(e) OrElse CDate(e) >= von) Then termine.Add({b, e, Feld(r, M.Subject), Feld(r, M.Description)})
                    Next
                End Sub)
            w.Write("<table border=""1""><caption>{0:dd.MM.yyyy} - {1:dd.MM.yyyy}</caption><tr><th>Tag</th><th>Beginn</th><th>Ende</th><th>Betreff</th><th>Beschreibung</th></tr>", von, bis.AddDays(-1))
            For Each t In termine.OrderBy(Function(x) CDate(x(0)))
                w.Write("<tr><td>{0:ddd dd.MM.yyyy}</td><td>{0:HH:mm}</td><td>{1}</td><td>{2}</td><td>{3}</td></tr>", t(0), If(IsDBNull(t(1)), "", CDate(t(1)).ToString("dd.MM.yyyy HH:mm")), HttpUtility.HtmlEncode(t(2)), HttpUtility.HtmlEncode(t(3)))
            Next
            w.Write("</table><p>Neuer Termin: Beginn <input type=""datetime-local"" name=""{0}$start"" value=""{1:yyyy-MM-ddTHH:mm}"" /> Ende <input type=""datetime-local"" name=""{0}$end"" value=""{2:yyyy-MM-ddTHH:mm}"" />", UniqueID, Start, Start.AddHours(1))
            w.Write(" Beschreibung <input type=""text"" name=""{0}$description"" /> <input type=""submit"" name=""{0}"" value=""Einfügen"" /></p>", UniqueID)
        End Sub

        Private Shared Function Feld(r As Object, name As String) As String
            Return If(name Is Nothing, "", Convert.ToString(DataBinder.Eval(r, name)))
        End Function
    End Class
End Namespace
