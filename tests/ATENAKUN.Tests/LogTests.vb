''' <summary>
''' Deletes ATENAKUN.log beside the exe, starts the program and reads the log after it closes.
''' Quitting with btnQuit logs a begin and an end line, and an autosave that fails on close logs an
''' Abend line naming MainForm_FormClosing.
''' </summary>
Public Class LogTests
    Private ReadOnly LogFile As String = IO.Path.Combine(Folder, "ATENAKUN.log")

    <Fact>
    Public Sub StartAndQuitAreLogged()
        Reset() : IO.File.Delete(LogFile)
        Answer(Press(DialogResult.OK))
        Run(Sub(main) main.btnQuit.PerformClick())
        Dim log As String = IO.File.ReadAllText(LogFile)
        Assert.Contains("Begin AtenaKun", log)
        Assert.Contains("End AtenaKun", log)
    End Sub

    <Fact>
    Public Sub AnAutosaveThatCannotBeWrittenIsLogged()
        Reset() : IO.File.Delete(LogFile)
        Dim blocked As String = IO.Path.Combine(Folder, "AtenaRecent.csv")
        ' A folder under the autosave file's name makes writing that file fail.
        IO.Directory.CreateDirectory(blocked)
        Try
            Run(Sub(main)
                End Sub)
        Finally
            IO.Directory.Delete(blocked)
        End Try
        Assert.Contains("Abend MainForm_FormClosing", IO.File.ReadAllText(LogFile))
    End Sub
End Class
