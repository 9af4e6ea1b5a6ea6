Imports System.Diagnostics
Imports System.Runtime.InteropServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Torudake.exe started as a user starts it, under Mono on the test run's display, from a fresh
''' copy of the build output, so that Setting.dft, keepHold and the start-up shortcut are its own.
''' It is worked through xdotool: windows are found by their title, and Mono names each control's
''' X window after the control's text.
''' </summary>
Public NotInheritable Class ProgramRun
    Implements IDisposable

    ''' <summary>The settings the program writes when it has read none, in file order.</summary>
    Public Shared ReadOnly DefaultSettings As String() = {"5", "True", "False", "False", "0", "600", "400", "1",
        Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), "0", "False", "False"}

    ''' <summary>Settings for keeping captures in a window, with the zoom window off.</summary>
    Public Shared Function KeepSettings(Optional timer As String = "5") As String()
        Return {timer, "False", "False", "False", "1", "600", "400", "1", "/tmp", "0", "False", "False"}
    End Function

    Public ReadOnly Folder As String
    Public Program As Process

    ''' <summary>
    ''' Copies the program, writes the settings file when settings are given, and with keepHoldFile
    ''' a held keep image of 200x100 placed at (100,120) in a 300x200 window, then starts the program.
    ''' </summary>
    Public Sub New(Optional settings As String() = Nothing, Optional exeName As String = "Torudake.exe", Optional keepHoldFile As Boolean = False)
        Folder = Path.Combine(Path.GetTempPath(), "torudake-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        For Each file As String In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            IO.File.Copy(file, Path.Combine(Folder, Path.GetFileName(file).Replace("Torudake.exe", exeName)))
        Next
        If settings IsNot Nothing Then IO.File.WriteAllLines(SettingFile, settings)
        If keepHoldFile Then
            Directory.CreateDirectory(Path.Combine(Folder, "keepHold"))
            Using img As New Bitmap(200, 100)
                img.Save(Path.Combine(Folder, "keepHold", "keepHold" & StrConv("(2026/01/02 03:04:05)", VbStrConv.Wide) &
                                      "001000012003000200N0.png"), Imaging.ImageFormat.Png)
            End Using
        End If
        Me.exeName = exeName
        Start()
    End Sub

    Private ReadOnly exeName As String

    ''' <summary>Starts the program in its folder, again after Quit.</summary>
    Public Sub Start()
        Program = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Folder, exeName) & """") With {
            .WorkingDirectory = Folder, .UseShellExecute = False})
    End Sub

    Public ReadOnly Property SettingFile As String
        Get
            Return Path.Combine(Folder, "Setting.dft")
        End Get
    End Property

    Public ReadOnly Property KeepHoldFiles As String()
        Get
            Return Directory.GetFiles(Path.Combine(Folder, "keepHold"))
        End Get
    End Property

    ''' <summary>
    ''' Waits for the main window and makes it the active one, as a window manager does, which also
    ''' lets the program settle after Shown. With no active window Form.ActiveForm is Nothing, and
    ''' FormCpFree_Shown sends Esc through Mono's SendKeys, which at times crashes.
    ''' </summary>
    Public Function MainWindow() As String
        Dim id As String = WaitWindow("^Torudake$")
        ActivateWindow(id)
        Return id
    End Function

    Public Shared Function Run(command As String, arguments As String) As String
        Dim p As Process = Process.Start(New ProcessStartInfo(command, arguments) With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        Dim text As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return text.Trim()
    End Function

    Public Shared Function Xdo(ParamArray args As String()) As String
        Return Run("xdotool", String.Join(" ", args))
    End Function

    ''' <summary>
    ''' The visible windows whose title matches the pattern, topmost last. The titles are matched
    ''' here, since xdotool's own pattern does not match Japanese text.
    ''' </summary>
    Public Shared Function Windows(pattern As String) As String()
        Return Xdo("search", "--onlyvisible", "--name", ".").Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries).
            Where(Function(id) Text.RegularExpressions.Regex.IsMatch(Xdo("getwindowname", id), pattern)).ToArray()
    End Function

    Public Shared Function WaitFor(condition As Func(Of Boolean), Optional timeoutMs As Integer = 15000) As Boolean
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do Until condition()
            If watch.ElapsedMilliseconds > timeoutMs Then Return False
            Thread.Sleep(200)
        Loop
        Return True
    End Function

    Public Shared Function WaitWindow(pattern As String) As String
        Dim found As String() = {}
        Assert.True(WaitFor(Function()
                                found = Windows(pattern)
                                Return found.Length > 0
                            End Function), "no window " & pattern)
        Return found.Last()
    End Function

    ''' <summary>
    ''' The window's bounds on the screen, from xwininfo (xdotool misplaces child windows).
    ''' </summary>
    Public Shared Function Bounds(id As String) As Rectangle
        Dim values As New Dictionary(Of String, Integer)
        For Each line As String In Run("xwininfo", "-id " & id).Split(ControlChars.Lf)
            Dim pair As String() = line.Split(":"c)
            If pair.Length = 2 Then values(pair(0).Trim()) = CInt(Val(pair(1)))
        Next
        Return New Rectangle(values("Absolute upper-left X"), values("Absolute upper-left Y"), values("Width"), values("Height"))
    End Function

    Public Shared Sub Click(x As Integer, y As Integer, Optional button As Integer = 1)
        Xdo("mousemove", x.ToString(), y.ToString(), "sleep", "0.2", "click", button.ToString(), "sleep", "0.5")
    End Sub

    ''' <summary>Clicks the middle of the visible control whose text matches the pattern.</summary>
    Public Shared Sub ClickControl(pattern As String)
        Dim r As Rectangle = Bounds(WaitWindow(pattern))
        Click(r.X + r.Width \ 2, r.Y + r.Height \ 2)
    End Sub

    Public Shared Sub Drag(x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer)
        Xdo("mousemove", x1.ToString(), y1.ToString(), "sleep", "0.2", "mousedown", "1",
            "mousemove", ((x1 + x2) \ 2).ToString(), ((y1 + y2) \ 2).ToString(), "sleep", "0.2",
            "mousemove", x2.ToString(), y2.ToString(), "sleep", "0.2", "mouseup", "1", "sleep", "0.5")
    End Sub

    Public Shared Sub Key(name As String)
        Xdo("key", name, "sleep", "0.5")
    End Sub

    ''' <summary>Opens the context menu at the point and picks the item that far below it.</summary>
    Public Shared Sub MenuItem(x As Integer, y As Integer, itemOffset As Integer, Optional menuButton As Integer = 3)
        Click(x, y, menuButton)
        Click(x + 40, y + itemOffset)
    End Sub

    ''' <summary>The size of each image in keepHold.</summary>
    Public Function KeepHoldSizes() As Size()
        Return KeepHoldFiles.Select(Function(f)
                                        Using img As Image = Image.FromFile(f)
                                            Return img.Size
                                        End Using
                                    End Function).ToArray()
    End Function

#Region "Closing a window as a window manager does (WM_DELETE_WINDOW)"
    <StructLayout(LayoutKind.Sequential, Size:=192)>
    Private Structure XClientMessageEvent
        Dim type As Integer
        Dim serial As IntPtr
        Dim sendEvent As Integer
        Dim display As IntPtr
        Dim window As IntPtr
        Dim messageType As IntPtr
        Dim format As Integer
        Dim data0 As IntPtr
        Dim data1 As IntPtr
    End Structure

    <DllImport("libX11.so.6")>
    Private Shared Function XOpenDisplay(name As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")>
    Private Shared Function XInternAtom(display As IntPtr, name As String, onlyIfExists As Boolean) As IntPtr
    End Function
    <DllImport("libX11.so.6")>
    Private Shared Function XSendEvent(display As IntPtr, window As IntPtr, propagate As Boolean, mask As IntPtr, ByRef e As XClientMessageEvent) As Integer
    End Function
    <DllImport("libX11.so.6")>
    Private Shared Function XCloseDisplay(display As IntPtr) As Integer
    End Function

    Public Shared Sub CloseWindow(id As String)
        Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
        Dim e As New XClientMessageEvent With {.type = 33, .window = New IntPtr(Long.Parse(id)), .format = 32,
            .messageType = XInternAtom(display, "WM_PROTOCOLS", False), .data0 = XInternAtom(display, "WM_DELETE_WINDOW", False)}
        XSendEvent(display, e.window, False, IntPtr.Zero, e)
        XCloseDisplay(display)
    End Sub
#End Region

#Region "Activating a window as a window manager does (_NET_ACTIVE_WINDOW on the root window)"
    <DllImport("libX11.so.6")>
    Private Shared Function XDefaultRootWindow(display As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")>
    Private Shared Function XChangeProperty(display As IntPtr, window As IntPtr, [property] As IntPtr, type As IntPtr, format As Integer,
                                            mode As Integer, ByRef data As IntPtr, count As Integer) As Integer
    End Function

    ''' <summary>Sets the root window's _NET_ACTIVE_WINDOW (type WINDOW, 33) to the window; Mono raises Activated.</summary>
    Public Shared Sub ActivateWindow(id As String)
        Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
        XChangeProperty(display, XDefaultRootWindow(display), XInternAtom(display, "_NET_ACTIVE_WINDOW", False), New IntPtr(33), 32, 0,
                        New IntPtr(Long.Parse(id)), 1)
        XCloseDisplay(display)
        Thread.Sleep(1000)
    End Sub
#End Region

    ''' <summary>Closes the main window and waits for the program to end.</summary>
    Public Sub Quit()
        CloseWindow(WaitWindow("^Torudake$"))
        Assert.True(Program.WaitForExit(15000), "the program did not end")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Program.HasExited Then Program.Kill()
        Program.WaitForExit()
        Directory.Delete(Folder, True)
    End Sub
End Class
