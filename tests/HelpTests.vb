''' <summary>
''' Help > Game Rules and the rules PDF, with the programs they hand work to replaced by a script
''' that records its argument.
''' </summary>
Public Class HelpTests

    ''' <summary>
    ''' Recorded puts a shell script named program in a fresh temp folder, puts that folder first on
    ''' PATH and points MONO_HELP_VIEWER at the script, then runs start and returns whatever the
    ''' script received as its first argument.
    ''' </summary>
    Private Shared Function Recorded(program As String, start As Action) As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Dim script As String = IO.Path.Combine(folder, program)
        Dim record As String = IO.Path.Combine(folder, "argument")
        ' printf '%s' writes the argument with no newline, so the recorded text is exactly the
        ' path that was handed over.
        IO.File.WriteAllText(script, "#!/bin/sh" & vbLf & "printf '%s' ""$1"" > """ & record & """" & vbLf)
        ' chmod is waited on because the script must be executable before start can launch it.
        Diagnostics.Process.Start("chmod", "+x """ & script & """").WaitForExit()
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", folder & ":" & path)
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", script)
        Try
            start()
            ' The program runs in its own process, so the record is polled up to 100 times at 50
            ' ms, about five seconds; if it never appears, ReadAllText throws.
            For i As Integer = 1 To 100
                If IO.File.Exists(record) Then Exit For
                Threading.Thread.Sleep(50)
            Next
            Return IO.File.ReadAllText(record)
        Finally
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
    End Function

    <Fact>
    Public Sub GameRulesHandsTheHelpViewerAnExistingRulesChm()
        Dim frm As MainFrm = Board.Main()
        Dim argument As String = Recorded("helpviewer", Sub() Handler(frm, "GameRulesToolStripMenuItem_Click"))
        ' The handler must hand over a path that names Rules.chm and points at a file that exists.
        Assert.Equal("Rules.chm", IO.Path.GetFileName(argument))
        Assert.True(IO.File.Exists(argument), argument)
    End Sub

    <Fact>
    Public Sub ThePdfMenuHandsXdgOpenAnExistingSenetPdf()
        Dim frm As MainFrm = Board.Main()
        Dim argument As String = Recorded("xdg-open", Sub() Handler(frm, "ProfessorFinkelsAgonGameToolStripMenuItem_Click"))
        Assert.Equal("Senet.pdf", IO.Path.GetFileName(argument))
        Assert.True(IO.File.Exists(argument), argument)
    End Sub

End Class
