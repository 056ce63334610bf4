' Stellvertreter für DevExpress.DataAccess (DevExpress): Verbindungsparameter und die Ereignisdaten, mit denen der
' Aufrufer die Datenverbindung eines Dashboards festlegt.
Namespace DevExpress.DataAccess.ConnectionParameters
    Public Enum MsSqlAuthorizationType
        Windows
        SqlServer
    End Enum

    Public MustInherit Class DataConnectionParametersBase
    End Class

    Public Class MsSqlConnectionParameters
        Inherits DataConnectionParametersBase
        Public Property ServerName As String
        Public Property DatabaseName As String
        Public Property UserName As String
        Public Property Password As String
        Public Property AuthorizationType As MsSqlAuthorizationType
    End Class
End Namespace

Namespace DevExpress.DataAccess.Sql
    Public Class ConfigureDataConnectionEventArgs
        Inherits EventArgs
        Public ReadOnly Property ConnectionName As String
        Public Property ConnectionParameters As ConnectionParameters.DataConnectionParametersBase
        Public Sub New(connectionName As String, connectionParameters As ConnectionParameters.DataConnectionParametersBase)
            Me.ConnectionName = connectionName
            Me.ConnectionParameters = connectionParameters
        End Sub
    End Class
End Namespace
