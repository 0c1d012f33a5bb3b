' Stand-in for MakeLink.exe, the Windows junction tool that LMM1 runs from its own folder.
' It does the same work with a symbolic link:
'   MakeLink.exe "<link>" "<target>"  makes <link>, a folder the caller has just created empty,
'                                      a link to the folder <target>.
'   MakeLink.exe /D "<folder>"         removes the link at <folder> and leaves an empty folder in
'                                      its place; a folder that is no link is left as it is.
' The paths come with backslashes, as LMM1 builds them.
Module MakeLink

    <System.Runtime.InteropServices.DllImport("libc", SetLastError:=True)>
    Private Function symlink(ByVal target As String, ByVal linkPath As String) As Integer
    End Function

    <System.Runtime.InteropServices.DllImport("libc", SetLastError:=True)>
    Private Function unlink(ByVal path As String) As Integer
    End Function

    <System.Runtime.InteropServices.DllImport("libc", SetLastError:=True)>
    Private Function readlink(ByVal path As String, ByVal buffer As Byte(), ByVal size As Integer) As Integer
    End Function

    Function Main(ByVal args As String()) As Integer
        If args.Length <> 2 Then
            Console.Error.WriteLine("usage: MakeLink.exe <link> <target> | MakeLink.exe /D <folder>")
            Return 1
        End If
        Dim first As String = args(0).Replace("\"c, "/"c).TrimEnd("/"c)
        Dim second As String = args(1).Replace("\"c, "/"c).TrimEnd("/"c)
        If args(0).ToUpper() = "/D" Then
            If readlink(second, New Byte(0) {}, 1) < 0 Then Return 0
            If unlink(second) <> 0 Then Return 1
            IO.Directory.CreateDirectory(second)
            Return 0
        End If
        If IO.Directory.Exists(first) AndAlso IO.Directory.GetFileSystemEntries(first).Length = 0 Then
            IO.Directory.Delete(first)
        End If
        If symlink(second, first) <> 0 Then
            Console.Error.WriteLine("MakeLink: cannot link " & first & " to " & second)
            Return 1
        End If
        Return 0
    End Function

End Module
