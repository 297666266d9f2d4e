' Stand-in for the browser hand-off of System.Diagnostics.Process.Start(url), which fails under
' Mono here. Built into the program only off Windows: it writes the URL that Form1 asked to open
' to standard output as one line and opens nothing.
Public Class Process

    Public Shared Sub Start(ByVal url As String)
        Console.WriteLine(url)
    End Sub

End Class
