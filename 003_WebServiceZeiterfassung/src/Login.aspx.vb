Imports System.Web.UI.WebControls
Imports System.Web.Security
Imports System.Security.Cryptography
Imports System.IO
Imports System.Data.SqlClient

Partial Public Class Login
    Inherits System.Web.UI.Page

    Protected Sub LoginButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoginButton.Click

        If CheckUser() = True Then
            FormsAuthentication.RedirectFromLoginPage(UserName.Text, RememberMe.Checked)
        Else
            InvalidCredentialsMessage.Visible = True
        End If
    End Sub

    Protected Sub Login_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If My.User.IsAuthenticated = True Then
            FormsAuthentication.RedirectFromLoginPage(My.User.CurrentPrincipal.Identity.Name, RememberMe.Checked)
        End If
    End Sub

    ''' <summary>BenutzerID des angemeldeten Namens, unter denselben Bedingungen wie in CheckUser.</summary>
    Public Shared Function BenutzeridVon(winusername As String) As String
        Using con As New SqlConnection(System.Configuration.ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString), cmd As New SqlCommand("SELECT BenutzerID FROM mitarbeiter WHERE BenutzerID > 0 AND winusername = @name;", con)
            cmd.Parameters.AddWithValue("@name", winusername)
            con.Open()
            Return Convert.ToString(cmd.ExecuteScalar())
        End Using
    End Function

    Protected Function CheckUser() As Boolean

        Dim sqlstr As String = String.Format("SELECT winusername,passwort,benutzerID FROM mitarbeiter WHERE BenutzerID > 0 AND winusername = '{0}';", Replace(UserName.Text, "'", "''"))
        Dim sqlconnstr As String = System.Configuration.ConfigurationManager.ConnectionStrings("dbconnection").ConnectionString

        Dim benutzerDt As DataTable = sql.SqlDt(sqlstr, sqlconnstr, "MSSQL")
        If benutzerDt.Rows.Count > 0 Then

            Dim userList As New List(Of String())

            For al As Integer = 0 To benutzerDt.Rows.Count - 1
                userList.Add({Convert.ToString(benutzerDt.Rows(al)("winusername")), Entschlüsseln(Convert.ToString(benutzerDt.Rows(al)("passwort")), "SYRINEX-Zeiterfassung")})
            Next

            For al As Integer = 0 To userList.Count - 1
                Dim entry() As String = userList.Item(al).ToArray

                If (entry(1) IsNot Nothing) And (entry(0) = UserName.Text) And (entry(1) = Password.Text) Then

                    Return True
                End If
            Next
            Return False 'Passwort falsch
        Else

            Return False 'Benutzer nicht vorhanden
        End If
    End Function

    Protected Shared Function Entschlüsseln(ByVal text As String, ByVal Passwort As String) As String
        Dim des As RijndaelManaged
        Dim desphrase As MD5CryptoServiceProvider
        Dim deskey() As Byte                        ' Byte-Array für den Schlüssel
        Dim des_iv(15) As Byte      ' Puffer für den Initialisierungsvektor
        Dim desms As MemoryStream   ' Der Eingabestream
        Dim desread As Integer      ' Anzahl der gelesenen Bytes
        Dim text_byte() As Byte     ' Byte-Array für den Text
        Dim textdec As String    ' Der entschlüsselte String


        Try
            des = New RijndaelManaged
            desphrase = New MD5CryptoServiceProvider

            ' Den Schlüssel erstellen
            deskey = desphrase.ComputeHash(System.Text.Encoding.UTF8.GetBytes(Passwort))

            ' Die Ressourcen des Hash-Algorithmus freigeben
            desphrase.Clear()

            ' Den zu entschlüsselnden Text in den Stream einlesen
            text_byte = Convert.FromBase64String(text)
            If text_byte.Length <= 0 Then
                Return "^^^"
            End If
            desms = New MemoryStream(text_byte)

            ' Die ersten 16 Bytes des Eingabestrings als Initialisierungsvektor auslesen
            desms.Read(des_iv, 0, 16)

            ' Das Byte-Array des Vektors reinschreiben
            des.IV = des_iv

            ' Den Schlüssel rinpacken
            des.Key = deskey

            ' Einen entschlüsselnden Stream erstellen
            Dim cstream As New CryptoStream(desms, des.CreateDecryptor, CryptoStreamMode.Read)

            ' Die restlichen zu entschlüsselnden Zeichen auslesen
            ReDim text_byte(CType(desms.Length - 16, Integer))
            desread = cstream.Read(text_byte, 0, text_byte.Length)

            ' Zurückwandeln von Byte-Array in String
            textdec = System.Text.Encoding.UTF8.GetString(text_byte, 0, desread)

            ' Den Stream schließen
            cstream.Close()

            ' Die Ressourcen des Algorithmus freigeben
            des.Clear()

            'Return the final string
            Return textdec
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Class
