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
		End Try

		Return Success
	End Function

	Public Shared Function HoleLDAPBenutzer() As List(Of String)
		Dim groupPrincipal As Principal = New UserPrincipal(New PrincipalContext(ContextType.Domain))
		Dim searcher As PrincipalSearcher = New PrincipalSearcher(groupPrincipal)
		Dim uList As New List(Of String)
		For Each principal As Principal In searcher.FindAll()
			uList.Add(principal.SamAccountName)
		Next
		Return uList
	End Function
End Class
End Namespace
