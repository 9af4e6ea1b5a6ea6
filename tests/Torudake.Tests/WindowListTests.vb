Imports System.Reflection
Imports Torudake

''' <summary>
''' The branches that window capture rests on, run on the program's FormMain default instance in
''' the test process: GetRectAry's bounds and EnumerateWindow's filters, over real X windows.
''' </summary>
Public Class WindowListTests
    Implements IDisposable

    Private ReadOnly shown As New List(Of Form)
    Private ReadOnly main As FormMain = My.Forms.FormMain

    Public Sub New()
        main.aryWinCount = 0
        main.dispLeft = 0 : main.dispTop = 0 : main.dispWidth = 1000 : main.dispHeigh = 600
    End Sub

    ''' <summary>A window at the bounds, with the X name and class EnumerateWindow reads.</summary>
    Private Function ShowWindow(bounds As Rectangle, Optional caption As String = "window", Optional className As String = "Test") As IntPtr
        Dim f As New Form With {.StartPosition = FormStartPosition.Manual, .Bounds = bounds}
        f.Show()
        Application.DoEvents()
        shown.Add(f)
        ProgramRun.Xdo("set_window", "--name", """" & caption & """", "--class", className, f.Handle.ToString())
        Return f.Handle
    End Function

    Private Sub CallPrivate(name As String, ParamArray args As Object())
        GetType(FormMain).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static).Invoke(main, args)
    End Sub

    Private Function Stored() As Rectangle
        Dim i As Integer = main.aryWinCount
        Return Rectangle.FromLTRB(main.aryWinLeft(i), main.aryWinTop(i), main.aryWinRight(i), main.aryWinBottom(i))
    End Function

    <Fact>
    Public Sub GetRectAryStoresBoundsRelativeToTheSnapshotClippedToIt()
        CallPrivate("GetRectAry", ShowWindow(New Rectangle(100, 120, 300, 200)))
        Assert.Equal(Rectangle.FromLTRB(100, 120, 400, 320), Stored())
        ' The snapshot starts at (150,200): the window is shifted and cut at the left and top.
        main.dispLeft = 150 : main.dispTop = 200
        CallPrivate("GetRectAry", shown(0).Handle)
        Assert.Equal(2, main.aryWinCount)
        Assert.Equal(Rectangle.FromLTRB(0, 0, 250, 120), Stored())
        ' Past the snapshot's right and bottom edges it is cut there.
        main.dispLeft = 0 : main.dispTop = 0 : main.dispWidth = 250 : main.dispHeigh = 200
        CallPrivate("GetRectAry", shown(0).Handle)
        Assert.Equal(Rectangle.FromLTRB(100, 120, 250, 200), Stored())
        ' Wholly outside the snapshot, nothing is left of it and it is not stored.
        main.dispWidth = 90
        CallPrivate("GetRectAry", shown(0).Handle)
        Assert.Equal(3, main.aryWinCount)
    End Sub

    <Fact>
    Public Sub EnumerateWindowSkipsHiddenUntitledAndSystemWindows()
        Dim kept As IntPtr = ShowWindow(New Rectangle(10, 10, 50, 50))
        Dim skipped As IntPtr() = {
            ShowWindow(New Rectangle(10, 10, 50, 50), caption:=""),
            ShowWindow(New Rectangle(10, 10, 50, 50), className:="Windows.UI.Core.CoreWindow"),
            ShowWindow(New Rectangle(10, 10, 50, 50), caption:="Program Manager", className:="Progman"),
            ShowWindow(New Rectangle(10, 10, 50, 50))}
        shown.Last().Hide()
        Application.DoEvents()
        For Each hWnd As IntPtr In skipped
            CallPrivate("EnumerateWindow", hWnd, IntPtr.Zero)
        Next
        Assert.Equal(0, main.aryWinCount)
        ' Progman with another caption, and any other window, are listed.
        CallPrivate("EnumerateWindow", ShowWindow(New Rectangle(10, 10, 50, 50), caption:="Desktop", className:="Progman"), IntPtr.Zero)
        CallPrivate("EnumerateWindow", kept, IntPtr.Zero)
        Assert.Equal(2, main.aryWinCount)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        shown.ForEach(Sub(f) f.Close())
    End Sub
End Class
