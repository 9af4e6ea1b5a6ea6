''' <summary>The start, Setting.dft read at load and written at close.</summary>
Public Class StartTests
    <Fact>
    Public Sub MainWindowReadsSettingsAndWritesThemBackOnClose()
        ' Every value differs from its default; the keep height 500 is inside the dialog's range.
        Dim settings As String() = {"7", "False", "True", "True", "2", "700", "500", "3", "/tmp", "1", "True", "False"}
        Using run As New ProgramRun(settings.Select(Function(s) s.ToLower()).ToArray())
            Dim main As String = run.MainWindow()
            ' Taskbar hiding, read from the file, reaches the window.
            Assert.Contains("_NET_WM_STATE_SKIP_TASKBAR", ProgramRun.Run("xprop", "-id " & main & " _NET_WM_STATE"))
            run.Quit()
            Assert.Equal(settings, IO.File.ReadAllLines(run.SettingFile))
        End Using
    End Sub

    <Fact>
    Public Sub SettingOutOfRangeLeavesTheRestAtDefaults()
        ' Timer 11 is out of range: everything from there on keeps its default.
        Using run As New ProgramRun({"11", "False", "True", "False", "2", "700", "500", "3", "/tmp", "1", "True", "False"})
            run.MainWindow()
            run.Quit()
            Assert.Equal(ProgramRun.DefaultSettings, IO.File.ReadAllLines(run.SettingFile))
        End Using
        ' A keep width of 900 is out of range: the fields before it keep the file's values.
        Using run As New ProgramRun({"7", "False", "True", "False", "2", "900", "500", "3", "/tmp", "1", "True", "False"})
            run.MainWindow()
            run.Quit()
            Assert.Equal({"7", "False", "True", "False", "2"}.Concat(ProgramRun.DefaultSettings.Skip(5)), IO.File.ReadAllLines(run.SettingFile))
        End Using
    End Sub

    <Fact>
    Public Sub RenamedExeStopsAtTheNameCheck()
        Using run As New ProgramRun(exeName:="Other.exe")
            ProgramRun.CloseWindow(ProgramRun.WaitWindow("EXEファイル名エラー"))
            Assert.True(run.Program.WaitForExit(15000))
            Assert.False(File.Exists(run.SettingFile))
        End Using
    End Sub

    <Fact>
    Public Sub HeldKeepImagesAreDeletedAtStartWhenSetSo()
        Dim settings As String() = ProgramRun.DefaultSettings.ToArray()
        settings(7) = "3"
        Using run As New ProgramRun(settings, keepHoldFile:=True)
            run.MainWindow()
            Assert.Empty(run.KeepHoldFiles)
            Assert.Empty(ProgramRun.Windows("Keep"))
        End Using
    End Sub
End Class
