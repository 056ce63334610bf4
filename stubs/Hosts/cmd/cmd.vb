' Stands in for the Windows command processor (cmd.exe), a host program: reads the commands typed into
' standard input up to "exit", runs none of them and ends with 0.
Module cmd
    Sub Main()
        Dim zeile = Console.ReadLine()
        Do Until zeile Is Nothing OrElse zeile.Trim().ToLower() = "exit"
            zeile = Console.ReadLine()
        Loop
    End Sub
End Module
