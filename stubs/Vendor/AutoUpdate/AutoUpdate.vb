' Stand-in for the vendor's updater (AutoUpdate.exe), a separate program that the vendor's host
' hands out and that the program starts, with no arguments, once it has downloaded a new version
' into temp\ of its folder. It installs nothing: it reports whether that new version is there, on
' stdout and in AutoUpdate.log beside the program's files, and ends. Paths are joined with "\" as
' the program joins them, and names are matched without regard to case, as Windows does.
Module AutoUpdate
    Function Main() As Integer
        ' Its folder is what comes before the last \ or / of its own path, as on Windows: the
        ' program wrote it as folder & "\AutoUpdate.exe", one literal file name here.
        Dim self As String = Reflection.Assembly.GetEntryAssembly().Location
        Dim folder As String = self.Substring(0, self.LastIndexOfAny({"/"c, "\"c}))
        Dim expected As String = folder & "\temp\Valdetia Sonic.exe"
        Dim found As String = Directory.GetFiles(Path.GetDirectoryName(expected)).FirstOrDefault(
            Function(f) String.Equals(Path.GetFileName(f), Path.GetFileName(expected), StringComparison.OrdinalIgnoreCase))
        Dim report As String = If(found Is Nothing, "No new version at " & expected, "New version in place: " & File.ReadAllText(found))
        Console.WriteLine(report)
        File.AppendAllText(folder & "\AutoUpdate.log", DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & report & Environment.NewLine)
        Return If(found Is Nothing, 1, 0)
    End Function
End Module
