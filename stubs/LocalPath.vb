' Shared by the stand-ins: turns the program's Windows-style paths into this machine's paths.
Friend Module LocalPath
    ''' <summary>
    ''' Maps "\" to the local separator and, where a part of the path does not exist, takes an
    ''' existing entry whose name differs only in case (the program writes Temp.jpg and mails
    ''' temp.jpg).
    ''' </summary>
    Friend Function Map(ByVal path As String) As String
        If String.IsNullOrEmpty(path) Then Return ""
        Dim p As String = path.Replace("\"c, IO.Path.DirectorySeparatorChar)
        If IO.File.Exists(p) OrElse IO.Directory.Exists(p) Then Return p
        Dim parent As String = IO.Path.GetDirectoryName(p)
        Dim name As String = IO.Path.GetFileName(p)
        If String.IsNullOrEmpty(parent) OrElse String.IsNullOrEmpty(name) Then Return p
        parent = Map(parent)
        If IO.Directory.Exists(parent) Then
            For Each entry As String In IO.Directory.GetFileSystemEntries(parent)
                If String.Equals(IO.Path.GetFileName(entry), name, StringComparison.OrdinalIgnoreCase) Then Return entry
            Next
        End If
        Return IO.Path.Combine(parent, name)
    End Function
End Module
