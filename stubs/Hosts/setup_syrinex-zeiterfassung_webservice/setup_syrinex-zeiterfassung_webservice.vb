' Stands in for the web service setup (setup_syrinex-zeiterfassung_webservice.exe beside P1's program),
' a host program: it installs nothing and ends with 0; 003_WebServiceZeiterfassung/start.sh serves the web application instead.
Module setup_webservice
    Sub Main()
    End Sub
End Module
