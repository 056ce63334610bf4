' Stands in for Windows Installer (msiexec.exe), a host program. "/i <paket.msi> /qn EIGENSCHAFT=wert":
' ends with 1619 when the package is missing, else 0, and records what it would install in
' msiexec.log beside this program.
Module msiexec
    Function Main(ByVal args() As String) As Integer
        Dim i = Array.FindIndex(args, Function(a) a.ToLower() = "/i")
        Dim paket = If(i >= 0 AndAlso i + 1 < args.Length, args(i + 1), "")
        Dim ergebnis = If(IO.File.Exists(paket), 0, 1619)
        IO.File.AppendAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "msiexec.log"),
                              Date.Now & "  msiexec " & String.Join(" ", args) & "  -> " & ergebnis & vbCrLf)
        Return ergebnis
    End Function
End Module
