' Stands in for SQL Server Management Objects (Microsoft.SqlServer.Management.Smo/.Common):
' the members the code calls; scripts are split on GO lines and run through System.Data.SqlClient.
Namespace Microsoft.SqlServer.Management.Common
    ''' <summary>
    ''' The SMO enum also has NoCommands, NoExec, ParseOnly and QuotedIdentifierOn flags. Here only
    ''' two values exist, and ExecuteNonQuery tests ContinueOnError by equality, so combined flags
    ''' stop on error.
    ''' </summary>
    Public Enum ExecutionTypes
        [Default] = 0
        ContinueOnError = 2
    End Enum

    Public Class ServerConnection
        Public ReadOnly Property SqlConnectionObject As System.Data.SqlClient.SqlConnection

        Public Sub New(sqlConnection As System.Data.SqlClient.SqlConnection)
            SqlConnectionObject = sqlConnection
        End Sub

        Public Function ExecuteNonQuery(sqlCommand As String, executionType As ExecutionTypes) As Integer
            Dim total = 0
            Dim wasOpen = SqlConnectionObject.State = System.Data.ConnectionState.Open
            If Not wasOpen Then SqlConnectionObject.Open()
            Try
                For Each batch In System.Text.RegularExpressions.Regex.Split(sqlCommand, "^\s*GO\s*(?:--.*)?$", System.Text.RegularExpressions.RegexOptions.Multiline Or System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                    If batch.Trim() = "" Then Continue For
                    Try
                        Using cmd As New System.Data.SqlClient.SqlCommand(batch, SqlConnectionObject)
                            total += Math.Max(cmd.ExecuteNonQuery(), 0)
                        End Using
                    Catch ex As System.Data.SqlClient.SqlException When executionType = ExecutionTypes.ContinueOnError
                    End Try
                Next
            Finally
                If Not wasOpen Then SqlConnectionObject.Close()
            End Try
            Return total
        End Function
    End Class
End Namespace

Namespace Microsoft.SqlServer.Management.Smo
    Public Class Server
        Public ReadOnly Property ConnectionContext As Microsoft.SqlServer.Management.Common.ServerConnection

        Public Sub New(serverConnection As Microsoft.SqlServer.Management.Common.ServerConnection)
            ConnectionContext = serverConnection
        End Sub
    End Class
End Namespace
