''' <summary>
''' Master page whose Shared fields hold one value for every request and page in the application
''' process.
''' </summary>
Public Class Maincontainer
    Inherits System.Web.UI.MasterPage
    Public Shared activedashboard As String
    Public Shared service As New SOAPHeaderService
End Class
