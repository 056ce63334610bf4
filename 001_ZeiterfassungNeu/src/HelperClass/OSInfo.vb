Imports System.Management

Namespace HelperClass
Public Class OSInfo
	''' <summary>
	''' Returns ProductType of the last Win32_OperatingSystem instance read as UInteger, or 0 if
	''' none is returned.
	''' </summary>
	Public Shared Function GetOSProductType() As Integer
		Dim producttype As Integer = 0
		Using moSearcher As New ManagementObjectSearcher("SELECT * FROM Win32_OperatingSystem")
			For Each os As ManagementObject In moSearcher.Get()
				producttype = CType(os.GetPropertyValue("ProductType"), UInteger)
			Next
		End Using
		Return producttype
	End Function
End Class
End Namespace
