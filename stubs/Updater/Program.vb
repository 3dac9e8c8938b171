' Stand-in for the maker's updater DrariTraUpdate.exe, which the FTP server serves: it only
' records the arguments it was started with, a line each start, in DrariTraUpdate.txt in the folder
' it was started from (the program's).
Module Program

    Sub Main(ByVal args() As String)
        IO.File.AppendAllText("DrariTraUpdate.txt", "started: " & String.Join(" ", args) & vbLf)
    End Sub

End Module
