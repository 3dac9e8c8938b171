' Stand-in for the maker's updater DrariTraUpdate.exe, which the FTP server serves: it only
' records the arguments it was started with, a line each start, in DrariTraUpdate.txt beside it.
Module Program

    Sub Main(ByVal args() As String)
        Dim sLog As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DrariTraUpdate.txt")
        IO.File.AppendAllText(sLog, "started: " & String.Join(" ", args) & vbLf)
    End Sub

End Module
