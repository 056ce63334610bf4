' Stellvertreter für DevExpress.Web.ASPxDateEdit (DevExpress ASP.NET): Datumsfeld als HTML-Eingabe vom Typ "date".
Namespace DevExpress.Web
    Public Class ASPxDateEdit
        Inherits WebControl
        Implements IPostBackDataHandler

        Public Event DateChanged As EventHandler
        Public Property AutoPostBack As Boolean
        Private postBackSkript As String

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Input)
        End Sub

        Public Property [Date] As DateTime
            Get
                Return If(ViewState("Date"), DateTime.MinValue)
            End Get
            Set(value As DateTime)
                ViewState("Date") = value
            End Set
        End Property

        Protected Overrides Sub OnPreRender(e As EventArgs)
            MyBase.OnPreRender(e)
            If AutoPostBack Then postBackSkript = Page.ClientScript.GetPostBackEventReference(Me, "")
        End Sub

        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            MyBase.AddAttributesToRender(writer)
            writer.AddAttribute(HtmlTextWriterAttribute.Type, "date")
            writer.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID)
            If [Date] <> DateTime.MinValue Then writer.AddAttribute(HtmlTextWriterAttribute.Value, [Date].ToString("yyyy-MM-dd", CultureInfo.InvariantCulture))
            If postBackSkript IsNot Nothing Then writer.AddAttribute(HtmlTextWriterAttribute.Onchange, postBackSkript)
        End Sub

        Public Function LoadPostData(postDataKey As String, postCollection As NameValueCollection) As Boolean Implements IPostBackDataHandler.LoadPostData
            Dim neu As DateTime
            ' An empty or unparsable field keeps the previous date and raises no DateChanged; the
            ' real control lets the user clear the value.
            If Not DateTime.TryParseExact(postCollection(postDataKey), "yyyy-MM-dd", CultureInfo.InvariantCulture, DateTimeStyles.None, neu) OrElse neu = [Date].Date Then Return False
            [Date] = neu
            Return True
        End Function

        Public Sub RaisePostDataChangedEvent() Implements IPostBackDataHandler.RaisePostDataChangedEvent
            RaiseEvent DateChanged(Me, EventArgs.Empty)
        End Sub
    End Class
End Namespace
