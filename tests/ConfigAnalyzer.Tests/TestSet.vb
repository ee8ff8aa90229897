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

    ''' <summary>
    ''' Writes a copy of a sample to the temporary folder, each pair of lines (old, new) replaced in
    ''' turn at the first line that still reads old, and returns its path.
    ''' </summary>
    Friend Function Changed(ByVal name As String, ByVal ParamArray lines() As String) As String
        Dim text As List(Of String) = File.ReadAllLines(DataFile(name)).ToList()
        For i = 0 To lines.Length - 1 Step 2
            text(text.IndexOf(lines(i))) = lines(i + 1)
        Next
        Dim copy As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & "-" & name)
        File.WriteAllLines(copy, text)
        Return copy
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

    ''' <summary>
    ''' Answers the file dialog that the action opens with the path, through Mono's file name box
    ''' and its Open or Save button, and closes a message box that follows it.
    ''' </summary>
    Friend Sub AnswerFileDialog(ByVal path As String, ByVal action As Action)
        Dim answer As New Timer With {.Interval = 200}
        AddHandler answer.Tick, Sub()
                                    For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If open.Modal AndAlso open.Controls.OfType(Of ComboBox).Any() Then
                                            open.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = path
                                            open.Controls.OfType(Of Button).First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick()
                                        ElseIf open.Modal Then
                                            answer.Stop()
                                            open.Close()
                                        End If
                                    Next
                                End Sub
        answer.Start()
        action()
        answer.Stop()
    End Sub

    ''' <summary>
    ''' Closes the modal window that the action opens, once its message loop runs.
    ''' </summary>
    Friend Function CloseModal(ByVal action As Action) As Form
        Dim shown As Form = Nothing
        Dim closer As New Timer With {.Interval = 200}
        AddHandler closer.Tick, Sub()
                                    For Each open As Form In Application.OpenForms
                                        If open.Modal Then shown = open
                                    Next
                                    If shown IsNot Nothing Then
                                        closer.Stop()
                                        shown.Close()
                                    End If
                                End Sub
        closer.Start()
        action()
        Return shown
    End Function

End Module
