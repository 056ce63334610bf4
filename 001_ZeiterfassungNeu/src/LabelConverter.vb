' Supplies a scheduler appointment's label from the gruppe column of the data row passed as the
' converter parameter. It returns an empty string when the row or the value is missing. Converting
' back is not supported and throws.
Imports DevExpress.XtraScheduler
Imports System.Data

Friend Class LabelConverter
   Implements ISchedulerMappingConverter
    Public Function Convert(ByVal obj As Object, ByVal targetType As System.Type, ByVal parameter As Object) As Object Implements DevExpress.XtraScheduler.ISchedulerMappingConverter.Convert
        Dim gruppe = String.Empty
        ' DirectCast throws if the parameter is anything other than a DataRowView or Nothing.
        Dim dsData As DataRowView = DirectCast(parameter, DataRowView)
        If (Not dsData Is Nothing) AndAlso (Not dsData.Row.Item("gruppe").ToString Is Nothing) AndAlso (Not String.IsNullOrEmpty(dsData.Row.Item("gruppe").ToString)) Then
            gruppe = dsData.Row.Item("gruppe").ToString
        End If
        Return gruppe
    End Function

    Public Function ConvertBack(ByVal obj As Object, ByVal targetType As System.Type, ByVal parameter As Object) As Object Implements DevExpress.XtraScheduler.ISchedulerMappingConverter.ConvertBack
        Throw New NotImplementedException
    End Function
End Class
