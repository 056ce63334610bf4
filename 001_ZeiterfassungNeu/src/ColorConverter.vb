Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Native

Public Class ColorConverter
	Implements ISchedulerMappingConverter

	''' <summary>
	''' Turns a stored string such as "255,0,128,255" into a Color. The four comma-separated numbers
	''' go to Color.FromArgb as alpha, red, green and blue, so this example gives an opaque color
	''' with R=0, G=128, B=255.
	''' </summary>
	Public Function Convert(ByVal obj As Object, ByVal targetType As Type, ByVal parameter As Object) As Object Implements ISchedulerMappingConverter.Convert
		Dim defcolor = Color.WhiteSmoke
		Try


			If obj IsNot Nothing Then
				Dim arr() As String = obj.trim().Split(",")
				If arr.Length > 1 Then
					defcolor = Color.FromArgb(CInt(arr(0)), CInt(arr(1)), CInt(arr(2)), CInt(arr(3)))
				End If

			End If
		Catch ex As Exception
			' Any parse or range failure, such as a part above 255, returns the default
			' WhiteSmoke.
			Return defcolor
		End Try

		Return defcolor
	End Function

	Public Function ConvertBack(ByVal obj As Object, ByVal targetType As Type, ByVal parameter As Object) As Object Implements ISchedulerMappingConverter.ConvertBack
		Throw New NotSupportedException()
	End Function
End Class
