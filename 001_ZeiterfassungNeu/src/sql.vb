' Static helpers for SQL Server access. SqlDt and SqlSET run a parameterised statement that the
' caller passes in, on a connection string the caller also passes in. Rimage, InsertInSQL and
' InsertInDokumentSQL instead use the connection string from the application configuration: they
' read or store the Bild column of Mitarbeiter and add rows to dokumente, taking the file bytes
' from ImageToBinary. Each database method opens its own connection per call and closes it before
' returning. Failures are logged with log4net and are reported through the return value (Nothing,
' False or an empty list) or not at all, instead of being thrown.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports System.Windows.Forms

Public Class sql
    ''' <summary>
    ''' Returns the filled result table, or Nothing if opening, executing or filling fails. A query
    ''' that finds no rows gives an empty table rather than Nothing, so callers can tell the two
    ''' cases apart.
    ''' </summary>
    Public Shared Function SqlDt(ByVal sqlquery As String, ByVal constring As String, dbart As String, ParamArray parameter As SqlParameter()) As DataTable
        Dim log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
        Try
            Dim sqlConnection1 As New SqlConnection(constring)
            Try
                sqlConnection1.Open()
                Dim cmd As New SqlCommand(sqlquery, sqlConnection1)
                ' With no ParamArray arguments the array is empty, and the statement runs without
                ' parameters.
                cmd.Parameters.AddRange(parameter)
                Dim da As New SqlDataAdapter(cmd)
                Dim dt As DataTable = New DataTable
                da.Fill(dt)
                Return dt
            Catch ex As Exception
                log.Error(ex.Message, ex)
                Return Nothing
            Finally
                sqlConnection1.Close()
            End Try
        Catch ex As Exception
            log.Error(ex.Message, ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Runs a statement whose result is not needed, using Fill on a throwaway table. Errors are
    ''' only logged, so the caller gets no signal that the statement failed.
    ''' </summary>
    Public Shared Sub SqlSET(ByVal sqlquery As String, ByVal constring As String, dbart As String, ParamArray parameter As SqlParameter())
        Dim log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
        Try
            Dim sqlConnection1 As New SqlConnection(constring)
            Try
                sqlConnection1.Open()
                Dim cmd As New SqlCommand(sqlquery, sqlConnection1)
                cmd.Parameters.AddRange(parameter)
                Dim da As New SqlDataAdapter(cmd)
                Dim dt As DataTable = New DataTable
                da.Fill(dt)
            Catch ex As Exception
                log.Error(ex.Message, ex)
                sqlConnection1.Close()
            Finally
                sqlConnection1.Close()
            End Try
        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a table holding the Bild column of each Mitarbeiter row that matches the id, with
    ''' zero rows for an unknown id, or Nothing when the query fails.
    ''' </summary>
    Public Shared Function Rimage(benutzerid As String) As DataTable
        Dim log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
        Try
            Dim connection = New SqlConnection() With {
                    .ConnectionString = AppconfigHelper.ReadConfigValue("DB_Connectionstring")
                    }
            Dim command = New SqlCommand() With {
                            .CommandText = "SELECT Bild from Mitarbeiter where BenutzerID = @id;",
                            .Connection = (connection)
                        }
            command.Parameters.AddWithValue("@id", benutzerid)

            Dim dataAdapter = New SqlDataAdapter(command)
            Dim dataTable = New DataTable()
            Try
                connection.Open()
                dataAdapter.Fill(dataTable)
            Finally
                connection.Close()
            End Try
            Return dataTable
        Catch ex As Exception
            log.Error(ex.Message, ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when dbart is "MSSQL" and the connection opens. A failed open is logged
    ''' and also shown to the user in a message box, while any other dbart returns False with no
    ''' message.
    ''' </summary>
    Public Shared Function SQLTestConnection(constring As String, dbart As String) As Boolean
        Dim log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
        If dbart = "MSSQL" Then
            Try
                Using sqlConnection1 As New SqlConnection(constring)
                    Try
                        sqlConnection1.Open()
                        sqlConnection1.Close()
                        Return True
                    Catch ex As Exception
                        log.Error(ex.Message, ex)
                        XtraMessageBox.Show(String.Format("Es kann keine Datenbankverbindung aufgebaut werden.{0}{0}{1}", vbNewLine, ex.Message), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        sqlConnection1.Close()
                        Return False
                    Finally
                        sqlConnection1.Close()
                    End Try
                End Using
            Catch ex As Exception
                log.Error(ex.Message, ex)
                XtraMessageBox.Show(String.Format("Es kann keine Datenbankverbindung aufgebaut werden.{0}{1}", vbNewLine, ex.Message), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End If
        Return False
    End Function

    Public Shared Function MsDatabases(connstr As String) As List(Of String)
        Dim log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
        Try
            Dim conn As New SqlConnection(connstr)
            Dim DT As New DataTable
            Try
                conn.Open()
                ' In SQL Server, database_id values 1 to 4 are the system databases master,
                ' tempdb, model and msdb, so only user databases are listed.
                Dim DBAdapter As New SqlDataAdapter("SELECT * FROM sys.databases d WHERE d.database_id > 4", conn)
                DT = New DataTable
                DBAdapter.Fill(DT)
                conn.Close()
            Catch ex As Exception
                log.Error(ex.Message, ex)
                conn.Close()
            End Try
            ' If the query failed, DT is still the empty table from its declaration, so the result
            ' is an empty list rather than Nothing.
            Dim l As List(Of String) = New List(Of String)
            For i = 0 To DT.Rows.Count - 1
                ' Column 0 of sys.databases is the database name.
                l.Add(DT.Rows(i)(0).ToString())
            Next
            Return l
        Catch ex As Exception
            log.Error(ex.Message, ex)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Overwrites the Bild column of the Mitarbeiter row for id with the raw bytes of the file at
    ''' path. An id that matches no row updates nothing and raises no error.
    ''' </summary>
    Public Shared Sub InsertInSQL(ByVal path As String, ByVal id As String)
        Dim log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
        Try
            Dim SqlConnection1 = New SqlConnection() With {
                         .ConnectionString = (AppconfigHelper.ReadConfigValue("DB_Connectionstring"))
                         }
            Dim SqlCommand1 As String
            SqlCommand1 = "UPDATE Mitarbeiter SET Bild =@p WHERE BenutzerID = @id;"
            Dim cmd = New SqlCommand(SqlCommand1, SqlConnection1)
            cmd.Parameters.AddWithValue("@p", ImageToBinary(path))
            cmd.Parameters.AddWithValue("@id", id)
            Try
                SqlConnection1.Open()
                cmd.ExecuteNonQuery()
            Finally
                SqlConnection1.Close()
            End Try
        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Adds a new dokumente row holding the file's bytes and the StempelID. Each call inserts
    ''' again, so repeating it stores duplicate rows.
    ''' </summary>
    Public Shared Sub InsertInDokumentSQL(ByVal path As String, ByVal id As String)
        Dim log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
        Try
            Dim SqlConnection1 = New SqlConnection() With {
                         .ConnectionString = (AppconfigHelper.ReadConfigValue("DB_Connectionstring"))
                         }
            Dim SqlCommand1 As String
            SqlCommand1 = "INSERT INTO dokumente (Dokument, StempelID) VALUES(@p,@id);"
            Dim cmd = New SqlCommand(SqlCommand1, SqlConnection1)
            cmd.Parameters.AddWithValue("@p", ImageToBinary(path))
            cmd.Parameters.AddWithValue("@id", id)
            Try
                SqlConnection1.Open()
                cmd.ExecuteNonQuery()
            Finally
                SqlConnection1.Close()
            End Try
        Catch ex As Exception
            log.Error(ex.Message, ex)
        End Try
    End Sub
    Public Shared Function ImageToBinary(ByVal path As String) As Byte()
        Dim log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
        Try
            Dim FS As New IO.FileStream(path, IO.FileMode.Open, IO.FileAccess.Read)
            ' A VB array is declared by its upper bound, so Length - 1 gives exactly Length bytes,
            ' and an empty file yields an empty array. CInt throws OverflowException for files
            ' beyond Integer range; that is logged and gives Nothing.
            Dim ImgByte(CInt(FS.Length - 1)) As Byte
            FS.Read(ImgByte, 0, CInt(FS.Length))
            FS.Close()
            Return ImgByte
        Catch ex As Exception
            log.Error(ex.Message, ex)
            Return Nothing
        End Try
    End Function
End Class
