Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.OleDb

Public Class sql
    ''' <summary>
    ''' Runs a query and returns its rows as a DataTable. Only dbart "MSSQL" is handled; any other
    ''' value, a failed connection or a failed query returns Nothing, so callers must check for
    ''' Nothing instead of catching exceptions.
    ''' </summary>
    Public Shared Function SqlDt(ByVal sqlquery As String, ByVal constring As String, ByVal dbart As String) As DataTable

        Try
            If dbart = "MSSQL" Then
                Try
                    Dim con As New SqlConnection(constring)

                    Try
                        con.Open()
                        Dim cmd As New SqlCommand(sqlquery, con)

                        Dim da As New SqlDataAdapter(cmd)
                        Dim dt As New DataTable
                        da.Fill(dt)
                        Return dt

                    Catch ex As Exception
                        Return Nothing
                    Finally
                        ' Finally closes the connection on both the success path and the error
                        ' path, after the return value has been set.
                        con.Close()
                    End Try

                Catch ex As Exception
                    Return Nothing
                End Try
            End If
            Return Nothing
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Executes a non-query and returns the number of affected rows, rethrowing any error to the
    ''' caller. For any dbart other than "MSSQL" the function reaches its end without Return and
    ''' yields 0, the Int32 default.
    ''' </summary>
    Public Shared Function SqlSET(ByVal sqlquery As String, ByVal constring As String, ByVal dbart As String) As Int32

        Try
            If dbart = "MSSQL" Then
                Try
                    Dim con As New SqlConnection(constring)

                    Try
                        con.Open()
                        Dim cmd As New SqlCommand(sqlquery, con)
                        Return cmd.ExecuteNonQuery()

                    Catch ex As Exception
                        con.Close()
                        Throw

                    Finally
                        con.Close()
                    End Try

                Catch ex As Exception
                    Throw
                End Try
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function


    ''' <summary>
    ''' Runs each statement of query in order inside one transaction. On the first failure the
    ''' remaining statements are skipped, everything is rolled back and the original exception is
    ''' rethrown. An empty array commits an empty transaction.
    ''' </summary>
    Public Shared Sub ExecuteSqlTransaction(ByVal connectionString As String, ByVal query() As String)
        Using connection As New SqlConnection(connectionString)
            connection.Open()

            Dim command As SqlCommand = connection.CreateCommand()
            Dim transaction As SqlTransaction

            ' Start a local transaction.
            transaction = connection.BeginTransaction("Zeiterfassung - Transaction")

            ' Must assign both transaction object and connection
            ' to Command object for a pending local transaction
            command.Connection = connection
            command.Transaction = transaction

            Try
                For Each value As String In query
                    command.CommandText = value
                    command.ExecuteNonQuery()
                Next
                ' Attempt to commit the transaction.
                transaction.Commit()
                Console.WriteLine("Both records are written to database.")
            Catch ex As Exception
                Console.WriteLine("Commit Exception Type: {0}", ex.GetType())
                Console.WriteLine("  Message: {0}", ex.Message)
                ' Attempt to roll back the transaction. 
                Try
                    ' A failed rollback is only written to the console, so the original error, not
                    ' the rollback error, reaches the caller.
                    transaction.Rollback()
                Catch ex2 As Exception
                    ' This catch block will handle any errors that may have occurred 
                    ' on the server that would cause the rollback to fail, such as 
                    ' a closed connection.
                    Console.WriteLine("Rollback Exception Type: {0}", ex2.GetType())
                    Console.WriteLine("  Message: {0}", ex2.Message)
                End Try
                Throw
            End Try
        End Using


    End Sub
End Class
