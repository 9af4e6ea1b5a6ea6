Imports System.Diagnostics

''' <summary>
''' Each capture started from the main window's button, with the after-capture combo on
''' ウインドウでキープする. The captured image is read back from keepHold after 継続キープ.
''' </summary>
Public Class CaptureTests
    ''' <summary>継続キープ on each keep window, then the sizes of the held images.</summary>
    Private Shared Function HeldSizes(run As ProgramRun) As Size()
        For Each keep As String In ProgramRun.Windows("^Keep")
            Dim r As Rectangle = ProgramRun.Bounds(keep)
            ProgramRun.MenuItem(r.X + 20, r.Y + 20, 129)
        Next
        Assert.True(ProgramRun.WaitFor(Function() ProgramRun.Windows("^#Keep").Length = run.KeepHoldFiles.Length))
        Return run.KeepHoldSizes()
    End Function

    Private Shared Function ScreenSize() As Size
        Dim wh As String() = ProgramRun.Xdo("getdisplaygeometry").Split(" "c)
        Return New Size(Integer.Parse(wh(0)), Integer.Parse(wh(1)))
    End Function

    <Fact>
    Public Sub DesktopCaptureTakesTheWholeScreen()
        Using run As New ProgramRun(ProgramRun.KeepSettings())
            run.MainWindow()
            ProgramRun.ClickControl("^デスク")
            ProgramRun.WaitWindow("^Keep001")
            Assert.Equal({ScreenSize()}, HeldSizes(run))
        End Using
    End Sub

    <Fact>
    Public Sub FreeCaptureTakesTheDraggedAreaAndTheRepeatKeyTakesItAgain()
        Using run As New ProgramRun(ProgramRun.KeepSettings())
            run.MainWindow()
            ProgramRun.ClickControl("^フリー")
            ProgramRun.WaitWindow("^FormCpFree$")
            ProgramRun.Drag(600, 300, 799, 449)
            ProgramRun.WaitWindow("^Keep001")
            ProgramRun.ClickControl("^フリー")
            ProgramRun.WaitWindow("^FormCpFree$")
            ProgramRun.Key("F1")
            ProgramRun.WaitWindow("^Keep002")
            Assert.Equal({New Size(200, 150), New Size(200, 150)}, HeldSizes(run))
        End Using
    End Sub

    <Fact>
    Public Sub FreeCaptureWithTheZoomOnTakesAnAreaAtTheScreenEdge()
        Dim settings As String() = ProgramRun.KeepSettings()
        settings(1) = "True"
        Using run As New ProgramRun(settings)
            run.MainWindow()
            ProgramRun.ClickControl("^フリー")
            ' Activated, raised as a window manager raises it, hides the dummy button at (0,0).
            ProgramRun.ActivateWindow(ProgramRun.WaitWindow("^FormCpFree$"))
            ' The zoom's source reaches past the screen's top and left edges here.
            ProgramRun.Xdo("mousemove", "640", "2", "sleep", "0.5", "mousemove", "2", "400", "sleep", "0.5")
            Assert.False(run.Program.HasExited)
            ProgramRun.Drag(0, 0, 119, 79)
            ProgramRun.WaitWindow("^Keep001")
            Assert.Equal({New Size(120, 80)}, HeldSizes(run))
        End Using
    End Sub

    <Fact>
    Public Sub CopyCaptureSurvivesTheRepeatKeyAndCapturesAgain()
        Using run As New ProgramRun(ProgramRun.DefaultSettings)
            Dim main As String = run.MainWindow()
            Dim top As Integer = ProgramRun.Bounds(main).Y
            Dim doneShown As Func(Of Boolean) = Function() ProgramRun.Bounds(ProgramRun.WaitWindow("キャプチャしました")).Y < top + 100
            ' The pointer leaves the window at once, since entering it takes the done label back.
            Dim button As Rectangle = ProgramRun.Bounds(ProgramRun.WaitWindow("^デスク"))
            Dim captureAndLeave As Action = Sub() ProgramRun.Xdo("mousemove", (button.X + 10).ToString(), (button.Y + 10).ToString(),
                                                                 "sleep", "0.2", "click", "1", "mousemove", "900", "650")
            captureAndLeave()
            Assert.True(ProgramRun.WaitFor(doneShown))
            ' F1 reads the clipboard in FormMain_KeyDown; the window has the focus, as after a click.
            ProgramRun.Xdo("windowfocus", main, "key", "F1", "sleep", "1")
            Assert.False(run.Program.HasExited)
            Assert.True(ProgramRun.WaitFor(Function() Not doneShown()))
            captureAndLeave()
            Assert.True(ProgramRun.WaitFor(doneShown))
            Assert.Empty(ProgramRun.Windows("^Keep"))
        End Using
    End Sub

    <Fact>
    Public Sub FreeCaptureIsCancelledByEscape()
        Using run As New ProgramRun(ProgramRun.KeepSettings())
            run.MainWindow()
            ProgramRun.ClickControl("^フリー")
            ProgramRun.WaitWindow("^FormCpFree$")
            ProgramRun.Key("Escape")
            Assert.True(ProgramRun.WaitFor(Function() ProgramRun.Windows("^FormCpFree$").Length = 0))
            Assert.Empty(ProgramRun.Windows("^Keep"))
        End Using
    End Sub

    <Fact>
    Public Sub WindowCaptureTakesTheClickedWindowOnly()
        ' The second clock is shown later, so it is on top: first in the overlay's list.
        Dim lower As Process = Process.Start("xclock", "-geometry 150x150+700+200")
        Dim upper As Process = Process.Start("xclock", "-geometry 200x120+780+260")
        Try
            Using run As New ProgramRun(ProgramRun.KeepSettings())
                ProgramRun.WaitWindow("^xclock$")
                run.MainWindow()
                ProgramRun.ClickControl("^ウイン")
                ProgramRun.WaitWindow("^FormCpWindow$")
                ' Where no window is, a click captures nothing and the overlay stays.
                ProgramRun.Click(1200, 700)
                Assert.NotEmpty(ProgramRun.Windows("^FormCpWindow$"))
                Assert.Empty(ProgramRun.Windows("^Keep"))
                ' Inside the lower clock, outside the upper one.
                ProgramRun.Click(720, 220)
                ProgramRun.WaitWindow("^Keep001")
                Assert.Empty(ProgramRun.Windows("^FormCpWindow$"))
                Assert.Equal({New Size(150, 150)}, HeldSizes(run))
            End Using
        Finally
            lower.Kill()
            upper.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub TimerCaptureWaitsCanBeCancelledAndDrawsTheCursor()
        Using run As New ProgramRun(ProgramRun.KeepSettings(timer:="3"))
            run.MainWindow()
            ProgramRun.ClickControl("^タイマー使用$")
            ProgramRun.ClickControl("^デスク")
            ProgramRun.ClickControl("^キャンセル$")
            Threading.Thread.Sleep(4000)
            Assert.Empty(ProgramRun.Windows("^Keep"))
            ' カーソル表示: the pointer, left on the empty screen, is drawn into the capture.
            ProgramRun.ClickControl("^カーソル表示")
            ProgramRun.ClickControl("^デスク")
            ProgramRun.Xdo("mousemove", "900", "650")
            Threading.Thread.Sleep(1500)
            Assert.Empty(ProgramRun.Windows("^Keep"))
            ProgramRun.WaitWindow("^Keep001")
            HeldSizes(run)
            Using img As New Bitmap(run.KeepHoldFiles(0))
                Assert.Contains(Enumerable.Range(0, 256), Function(i) img.GetPixel(900 + i Mod 16, 650 + i \ 16).GetBrightness() > 0.5)
            End Using
        End Using
    End Sub
End Class
