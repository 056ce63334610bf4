Imports System.DirectoryServices
Imports System.DirectoryServices.AccountManagement

Namespace HelperClass
Public Class ADInfo

	Public Shared Function ValidateLogin(ByVal Domain As String,
											 ByVal Username As String,
											 ByVal Password As String) As Boolean
		Dim Success As Boolean = False
		Dim Entry As New DirectoryEntry("LDAP://" & Domain, Username, Password)
		Dim Searcher As New DirectorySearcher(Entry)
		Searcher.SearchScope = SearchScope.OneLevel

		Try
			Success = (Searcher.FindOne IsNot Nothing)
		Catch
			Success = False
		Finally
			Searcher.Dispose()
			Entry.Dispose()
		End Try

		Return Success
	End Function

	''' <summary>
	''' Returns the SAM account name of every user in the default domain context, using an empty
	''' UserPrincipal as the query filter.
	''' </summary>
	Public Shared Function HoleLDAPBenutzer() As List(Of String)
		Using ctx As New PrincipalContext(ContextType.Domain)
		Dim groupPrincipal As Principal = New UserPrincipal(ctx)
		Using searcher As PrincipalSearcher = New PrincipalSearcher(groupPrincipal)
		Dim uList As New List(Of String)
		Using results As PrincipalSearchResult(Of Principal) = searcher.FindAll()
		For Each principal As Principal In results
			uList.Add(principal.SamAccountName)
		Next
		End Using
		Return uList
		End Using
		End Using
	End Function
End Class
End Namespace
