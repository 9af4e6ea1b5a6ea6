''' <summary>The option button's menu, the settings and version dialogs.</summary>
Public Class OptionTests
    ''' <summary>Picks the option menu's item that far below the pointer.</summary>
    Private Shared Sub OptionMenu(itemOffset As Integer)
        ' The menu opens with the left button (menuButton 1) at 10,10 inside the option button,
        ' and MenuItem then clicks 40 pixels right and itemOffset pixels lower; offset 56, for
        ' example, clicks at (r.X + 50, r.Y + 66).
        Dim r As Rectangle = ProgramRun.Bounds(ProgramRun.WaitWindow("^オプ"))
        ProgramRun.MenuItem(r.X + 10, r.Y + 10, itemOffset, menuButton:=1)
    End Sub

    <Fact>
    Public Sub VersionDialogShowsTheAssemblyVersion()
        Using run As New ProgramRun()
            run.MainWindow()
            OptionMenu(56)       ' バージョン情報
            ProgramRun.WaitWindow("^バージョン情報$")
            ' The expected version comes from the copied exe's metadata, the same assembly
            ' FormVersion reads its label from.
            Dim version As Version = Reflection.AssemblyName.GetAssemblyName(Path.Combine(run.Folder, "Torudake.exe")).Version
            ' Escaped so that the version's dots match only dots.
            Assert.NotEmpty(ProgramRun.Windows("^バージョン " & Text.RegularExpressions.Regex.Escape(version.ToString()) & "$"))
            ProgramRun.ClickControl("^OK$")
            Assert.True(ProgramRun.WaitFor(Function() ProgramRun.Windows("^バージョン情報$").Length = 0))
        End Using
    End Sub

    <Fact>
    Public Sub StartUpBoxWritesAndDeletesTheShortcut()
        Using run As New ProgramRun()
            run.MainWindow()
            OptionMenu(34)       ' 設定
            Dim dialog As Rectangle = ProgramRun.Bounds(ProgramRun.WaitWindow("^設定$"))
            ProgramRun.Click(dialog.X + 119, dialog.Y + 12)      ' tab 起動
            ProgramRun.Click(dialog.X + 227, dialog.Y + 53)      ' スタートアップに登録する
            Dim shortcut As String = Path.Combine(run.Folder, "Torudake.lnk")
            Assert.True(ProgramRun.WaitFor(Function() File.Exists(shortcut)))
            Assert.Contains("TargetPath=" & Path.Combine(run.Folder, "Torudake.exe"), File.ReadAllLines(shortcut))
            ProgramRun.ClickControl("^OK$")
            ProgramRun.Click(dialog.X + 227, dialog.Y + 53)
            Assert.True(ProgramRun.WaitFor(Function() Not File.Exists(shortcut)))
        End Using
    End Sub

    <Fact>
    Public Sub TimerOutOfRangeKeepsTheDialogOpenUntilMended()
        Using run As New ProgramRun(ProgramRun.DefaultSettings)
            run.MainWindow()
            OptionMenu(34)       ' 設定
            Dim dialog As String = ProgramRun.WaitWindow("^設定$")
            Dim box As Rectangle = ProgramRun.Bounds(dialog)
            ProgramRun.Click(box.X + 169, box.Y + 48)         ' タイマー遅延秒数
            ' End and one BackSpace remove the default 5, so the box then holds 11, outside the 1
            ' to 10 range.
            ProgramRun.Xdo("key", "End", "BackSpace", "type", "11")
            ' Sent as WM_DELETE_WINDOW, as a window manager's close button sends it.
            ProgramRun.CloseWindow(dialog)
            ' 秒数は1～10の間となります。 in a message box of the program's name; the dialog stays.
            ProgramRun.ClickControl("^OK$")
            Assert.NotEmpty(ProgramRun.Windows("^設定$"))
            ProgramRun.Click(box.X + 169, box.Y + 48)
            ' Two BackSpaces clear the 11, leaving 7, which lets the dialog close.
            ProgramRun.Xdo("key", "End", "BackSpace", "BackSpace", "type", "7")
            ProgramRun.CloseWindow(dialog)
            Assert.True(ProgramRun.WaitFor(Function() ProgramRun.Windows("^設定$").Length = 0))
            ' The timer seconds are the settings file's first line, as in DefaultSettings and
            ' KeepSettings.
            Assert.Equal("7", File.ReadAllLines(run.SettingFile)(0))
        End Using
    End Sub
End Class
