' Stand-in for Windows' shutdown.exe, a host that can't be had here: it shuts nothing down. It
' records the request with its arguments, as a line on its output and in shutdown.log in the
' current directory, so that a run and a test can see it.
Imports System.IO

Module Shutdown

    Sub Main(ByVal args As String())
        Dim line As String = DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss") & " shutdown " & String.Join(" ", args)
        Console.WriteLine(line)
        File.AppendAllText("shutdown.log", line & Environment.NewLine)
    End Sub

End Module
