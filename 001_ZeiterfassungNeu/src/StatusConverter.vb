' Gives the scheduler the Grund value of the row passed as the parameter, as text, or an empty
' string when there is no row or no value. Converting back is not supported and throws.
Imports System.Data.SqlClient
Imports DevExpress.XtraScheduler
Imports System.Data.OleDb

Public Class StatusConverter
    Implements ISchedulerMappingConverter

    Public Function Convert(ByVal obj As Object, ByVal targetType As Type, parameter As Object) As Object Implements ISchedulerMappingConverter.Convert
        Dim text As String = String.Empty
        Dim rView As DataRowView = DirectCast(parameter, DataRowView)
        ' A DBNull Grund gives "" from ToString, so database nulls also end as an empty string.
        If rView IsNot Nothing AndAlso rView.Row("Grund").ToString() IsNot Nothing AndAlso Not String.IsNullOrEmpty(rView.Row("Grund").ToString()) Then
            Dim temp As Object = rView.Row("Grund")
            text = temp.ToString()
        End If

        Return text
    End Function

    Public Function ConvertBack(ByVal obj As Object, ByVal targetType As Type, ByVal parameter As Object) As Object Implements ISchedulerMappingConverter.ConvertBack
        Throw New System.NotImplementedException()
    End Function
End Class
