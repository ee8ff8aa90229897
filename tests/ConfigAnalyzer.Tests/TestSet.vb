''' <summary>
''' Loads sample files from tests/data into a new config set through MDIMain and
''' main.FileProcess, as a reload runs them (FileProcess shows no file dialog then).
''' </summary>
Friend Module TestSet

    Friend Function DataFile(ByVal name As String) As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(dir, "tests", "data"))
            dir = Path.GetDirectoryName(dir.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return Path.Combine(dir, "tests", "data", name)
    End Function

    Friend Function Load(ByVal ParamArray names() As String) As main
        Dim parent As MDIMain = Config_Analyzer.My.MyProject.Forms.MDIMain
        parent.ConfigSetCount += 1
        Dim configSet As New main
        parent.CurrentConfigSet = configSet
        For Each name As String In names
            configSet.LoadedFiles.Add(DataFile(name))
        Next
        configSet.filename = configSet.LoadedFiles.Last
        configSet.FileProcess(True, True)
        Return configSet
    End Function

End Module
