' Stands in for the vendor's CodeMeter runtime setup (CodeMeterRuntime.exe beside P1's program), a host
' program: it installs nothing and ends with 0. The licence check stays refused (stubs/WibuCmNET).
Module CodeMeterRuntime
    Sub Main()
    End Sub
End Module
