' Stand-in for Windows Explorer, which is not on this machine. Form1 ends each run with
' Shell("explorer.exe ""<folder>""") to open the output folder; this prints that folder and lists
' its files instead of opening a window.
Module Program
    Sub Main(args As String())
        Console.WriteLine(args(0))
        For Each found As String In IO.Directory.GetFiles(args(0))
            Console.WriteLine(found)
        Next
    End Sub
End Module
