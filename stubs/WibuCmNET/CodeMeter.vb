' Stand-in for the CodeMeter runtime API (WibuCmNET, namespace CodeMeter). There is no dongle
' and no licence server here: CmAccess never grants an entry, whatever is asked.
Namespace CodeMeter
    Public Enum CmAccessOption
        None = 0
    End Enum

    Public Enum CmGetInfoOption
        None = 0
    End Enum

    Public Enum GlobalEntryOption
        None = 0
    End Enum

    Public Class CmAccess
        Public Enum [Option]
            None = 0
        End Enum
        Public Property Ctrl As [Option]
        Public Property FirmCode As UInteger
        Public Property ProductCode As UInteger
        Public Property FeatureCode As UInteger
    End Class

    Public Class HCMSysEntry
        Implements IDisposable
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class CmTime
        Public Property Year As Integer
        Public Property Month As Integer
        Public Property Day As Integer
        Public Property Hours As Integer
        Public Property Minutes As Integer
        Public Property Seconds As Integer
    End Class

    Public Class CmBoxEntry
        Public Property SerialNumber As Integer
        Public Property SetPios As UInteger
        Public Property ProductCode As Integer
        Public Property FeatureMap As Long
        Public Property ExpirationTime As New CmTime
    End Class

    Public Class CmConvert
        Public Shared Function Cast(value As GlobalEntryOption) As UInteger
            Return CUInt(value)
        End Function
    End Class

    Public Class Api
        ''' <summary>No CodeMeter container is attached: access is always refused (no entry).</summary>
        Public Function CmAccess(accessOption As CmAccessOption, access As CmAccess) As HCMSysEntry
            Return Nothing
        End Function

        ''' <summary>Without an entry there is no information to give.</summary>
        Public Function CmGetInfo(entry As HCMSysEntry, infoOption As CmGetInfoOption) As Object
            Return Nothing
        End Function
    End Class
End Namespace
