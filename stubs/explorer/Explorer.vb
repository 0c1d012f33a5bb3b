' Stand-in for Windows Explorer: "explorer.exe <folder>" shows the folder by listing what it holds.
Module Explorer

    Sub Main(ByVal args As String())
        Dim folder As String = String.Join(" ", args).Replace("\"c, "/"c)
        Console.WriteLine(folder)
        For Each entry As String In IO.Directory.GetFileSystemEntries(folder)
            Console.WriteLine("  " & IO.Path.GetFileName(entry))
        Next
    End Sub

End Module
