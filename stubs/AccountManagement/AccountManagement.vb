' Stand-in for System.DirectoryServices.AccountManagement (not in Mono). The Windows domain is a
' sign-in service; its accounts here are those of the domain stand-in's account file
' stubs/Ldap/accounts.txt ("Benutzername;Passwort;Anzeigename" per line, # starts a comment),
' which the build copies beside this assembly as accounts.txt.
Namespace System.DirectoryServices.AccountManagement
    Public Enum ContextType
        Domain = 1
    End Enum

    Public Class PrincipalContext
        Implements IDisposable

        Public Sub New(contextType As ContextType)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ''' <summary>The fields of each account line of the account file.</summary>
        Friend Function Konten() As IEnumerable(Of String())
            Dim datei = Path.Combine(Path.GetDirectoryName(New Uri(GetType(PrincipalContext).Assembly.CodeBase).LocalPath), "accounts.txt")
            Return File.ReadAllLines(datei).Where(Function(z) z.Trim() <> "" AndAlso Not z.StartsWith("#")).Select(Function(z) z.Split(";"c))
        End Function

        Public Function ValidateCredentials(userName As String, password As String) As Boolean
            Return Konten().Any(Function(k) String.Equals(k(0), userName, StringComparison.OrdinalIgnoreCase) AndAlso k(1) = password)
        End Function
    End Class

    Public Class Principal
        Public Property Context As PrincipalContext
        Public Property SamAccountName As String
        Public Property DisplayName As String
    End Class

    Public Class UserPrincipal
        Inherits Principal

        Public Sub New(context As PrincipalContext)
            Me.Context = context
        End Sub
    End Class

    Public Class PrincipalSearcher
        Implements IDisposable

        Private ReadOnly _filter As Principal

        Public Sub New(queryFilter As Principal)
            _filter = queryFilter
        End Sub

        ''' <summary>All user accounts of the filter's context.</summary>
        Public Function FindAll() As PrincipalSearchResult(Of Principal)
            Dim ergebnis As New PrincipalSearchResult(Of Principal)
            ergebnis.AddRange(_filter.Context.Konten().Select(Function(k) New UserPrincipal(_filter.Context) With {.SamAccountName = k(0), .DisplayName = If(k.Length > 2, k(2), k(0))}))
            Return ergebnis
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class PrincipalSearchResult(Of T)
        Inherits List(Of T)
        Implements IDisposable

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
