''' <summary>The keep window's menu, its mouse handling and continue-keep.</summary>
Public Class KeepTests
    ''' <summary>A free capture of 200x150 kept in a window; the keep window's id.</summary>
    Private Shared Function FreeCapture(number As String) As String
        ProgramRun.ClickControl("^フリー")
        ProgramRun.WaitWindow("^FormCpFree$")
        ProgramRun.Drag(600, 300, 799, 449)
        Return ProgramRun.WaitWindow("^Keep" & number)
    End Function

    <Fact>
    Public Sub HeldKeepWindowComesBackAfterRestart()
        Using run As New ProgramRun(ProgramRun.KeepSettings())
            run.MainWindow()
            Dim keep As String = FreeCapture("001")
            Dim r As Rectangle = ProgramRun.Bounds(keep)
            ProgramRun.MenuItem(r.X + 20, r.Y + 20, 129)     ' 継続キープする
            ProgramRun.WaitWindow("^#Keep001")
            ' Activated again after another window, it moves its file to the end of the reopening order.
            ProgramRun.ActivateWindow(ProgramRun.WaitWindow("^Torudake$"))
            ProgramRun.ActivateWindow(keep)
            Assert.False(run.Program.HasExited)
            ProgramRun.MenuItem(r.X + 20, r.Y + 20, 100)     ' 常時前面表示にする
            ProgramRun.Drag(r.X + 100, r.Y + 100, r.X + 150, r.Y + 130)
            Dim held As Rectangle = ProgramRun.Bounds(keep)
            Assert.Equal(New Point(r.X + 50, r.Y + 30), held.Location)
            ' One file, whose name carries the layout: normal size mode, top-most.
            Dim file As String = Path.GetFileName(Assert.Single(run.KeepHoldFiles))
            Assert.Equal(53, file.Length)
            Assert.EndsWith("N1.png", file)
            run.Quit()

            run.Start()
            run.MainWindow()
            Dim restored As String = ProgramRun.WaitWindow("^#Keep001")
            Assert.Equal(held, ProgramRun.Bounds(restored))
            Assert.Equal({New Size(200, 150)}, run.KeepHoldSizes())
            ' 継続キープ画像を表示 opens nothing more: the image is already shown.
            Dim main As Rectangle = ProgramRun.Bounds(ProgramRun.WaitWindow("^オプ"))
            ProgramRun.MenuItem(main.X + 10, main.Y + 10, 12, menuButton:=1)
            Assert.True(ProgramRun.WaitFor(Function() ProgramRun.Windows("^Torudake$").Length = 2))
            Assert.Single(ProgramRun.Windows("Keep"))
            ProgramRun.ClickControl("^OK$")
            ' Closing a held window asks; Yes deletes its file.
            ProgramRun.CloseWindow(restored)
            ProgramRun.ClickControl("^Yes$")
            Assert.True(ProgramRun.WaitFor(Function() ProgramRun.Windows("Keep").Length = 0))
            Assert.Empty(run.KeepHoldFiles)
        End Using
    End Sub

    <Fact>
    Public Sub SavesAsJpgAndTheCopiedImageOutlivesItsClosedWindow()
        Using run As New ProgramRun(ProgramRun.KeepSettings())
            run.MainWindow()
            Dim r As Rectangle = ProgramRun.Bounds(FreeCapture("001"))
            ' ファイルに保存, with the short JPEG extension typed into the save dialog.
            Dim saved As String = Path.Combine(run.Folder, "shot.jpg")
            ProgramRun.MenuItem(r.X + 20, r.Y + 20, 34)
            ProgramRun.WaitWindow("^Save")
            ProgramRun.Xdo("type", "--delay", "50", saved)
            ProgramRun.Key("Return")
            Assert.True(ProgramRun.WaitFor(Function() IO.File.Exists(saved)), "no file " & saved)
            Using img As Image = Image.FromFile(saved)
                Assert.Equal(Imaging.ImageFormat.Jpeg, img.RawFormat)
            End Using
            ProgramRun.MenuItem(r.X + 20, r.Y + 20, 12)      ' 画像をコピー
            ProgramRun.MenuItem(r.X + 20, r.Y + 20, 209)     ' 全て閉じる
            Assert.True(ProgramRun.WaitFor(Function() ProgramRun.Windows("Keep").Length = 0))
            ' Another X client reads the clipboard, which the program serves from the copied bitmap.
            Assert.NotEmpty(ProgramRun.Run("timeout", "5 xclip -selection clipboard -t BITMAP -o"))
            Assert.False(run.Program.HasExited)
        End Using
    End Sub

    <Fact>
    Public Sub DoubleClickFitsTheWindowAndCloseAllClosesEveryKeepWindow()
        Using run As New ProgramRun(ProgramRun.KeepSettings())
            run.MainWindow()
            FreeCapture("001")
            Dim keep As String = FreeCapture("002")
            Dim r As Rectangle = ProgramRun.Bounds(keep)
            ProgramRun.Xdo("mousemove", (r.X + 20).ToString(), (r.Y + 20).ToString(), "click", "--repeat", "2", "1", "sleep", "1")
            Dim fitted As Rectangle = ProgramRun.Bounds(keep)
            Assert.True(fitted.Width < r.Width And fitted.Height < r.Height, fitted.ToString())
            ProgramRun.Xdo("mousemove", (r.X + 20).ToString(), (r.Y + 20).ToString(), "click", "--repeat", "2", "1", "sleep", "1")
            Assert.Equal(r.Size, ProgramRun.Bounds(keep).Size)
            ProgramRun.MenuItem(r.X + 20, r.Y + 20, 209)     ' 全て閉じる
            Assert.True(ProgramRun.WaitFor(Function() ProgramRun.Windows("Keep").Length = 0))
        End Using
    End Sub
End Class
