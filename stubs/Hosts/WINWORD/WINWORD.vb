' Stands in for Microsoft Word (WINWORD.EXE), a host program that P1 starts to open the filled
' vacation request: records the document it was asked to open in winword.log beside this program.
Module WINWORD
    Function Main(ByVal args() As String) As Integer
        Dim dokument = String.Join(" ", args).Trim(""""c)
        IO.File.AppendAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "winword.log"),
                              Date.Now & "  geöffnet: " & dokument & If(IO.File.Exists(dokument), "", " (fehlt)") & vbCrLf)
        Return If(IO.File.Exists(dokument), 0, 1)
    End Function
End Module
