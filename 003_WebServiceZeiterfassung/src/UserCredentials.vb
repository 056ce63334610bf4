Imports Microsoft.VisualBasic

''' <summary>
''' SOAP header that carries a user name and password alongside a web service call.
''' </summary>
Public Class UserCredentials
    Inherits System.Web.Services.Protocols.SoapHeader
    Public userName As String
    Public password As String
End Class
