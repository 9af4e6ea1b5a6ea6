' Main window of a screen-capture tool. Its buttons capture a dragged area, a window chosen from
' on-screen window rectangles, or the whole desktop or one monitor, optionally after a countdown
' that can be cancelled. Every capture first records the virtual-screen bounds (StartUp) and
' snapshots the desktop into bmpAllDesktop (AllDesktopToBmp), which then backs a full-screen
' overlay form. AfterCapImg copies the result to the clipboard or opens it in a numbered "Keep"
' window. Keep windows are found by title text and tag, and titles starting with "#" are mirrored
' as PNG files in the keepHold folder so they can be reopened at startup.
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Threading
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Text

Namespace Torudake
Public Class FormMain

    '定義定数・書式---------------------------------
    Friend Const myFileName As String = "Torudake"
    ''' <summary>
    ''' Only a bare file name at first. FormMain_Load prefixes it with the executable's folder
    ''' before calling ReadSetingFile, and WriteSetingFile reuses the same full path, so neither
    ''' should run before Load.
    ''' </summary>
    Dim strSetingFileName As String = "Setting.dft" ' だが実行文で指定
    ''' <summary>
    ''' Prefix of every keep-hold PNG name. It is 8 characters long, which is why ShowKeepHoldPic
    ''' starts the date part of a file name at offset 8.
    ''' </summary>
    Friend Const strkeepHoldFNameTop As String = "keepHold"
    '定義変数---------------------------------------
    Friend bmpAllDesktop As Bitmap
    ''' <summary>
    ''' Virtual-screen origin and size set by StartUp. The origin is negative when a monitor lies
    ''' left of or above the primary one, so screen coordinates are turned into snapshot coordinates
    ''' by subtracting dispLeft and dispTop.
    ''' </summary>
    Friend dispLeft As Integer
    Friend dispTop As Integer
    Friend dispWidth As Integer
    Friend dispHeigh As Integer
    Friend bfrSX As Integer
    Friend bfrEX As Integer
    Friend bfrSY As Integer
    Friend bfrEY As Integer
    '定義変数---------------------------------------
    Friend Const cstMaxWinCount As Byte = 50
    ''' <summary>
    ''' EnumerateWindow skips this class whatever its caption. Progman is skipped only when its
    ''' caption also equals strNgCaptName2.
    ''' </summary>
    Private Const strNgClassName1 As String = "Windows.UI.Core.CoreWindow"  ' 常時削除
    Private Const strNgClasName2 As String = "Progman"              ' 万能の時のみ
    Private Const strNgCaptName2 As String = "Program Manager"      ' 同上
    ''' <summary>
    ''' Copy of aryWinCount taken after enumeration finishes.
    ''' </summary>
    Friend valAllWinCount As Integer = 0
    ''' <summary>
    ''' Parallel arrays indexed 1 to aryWinCount. Coordinates are relative to the virtual-screen
    ''' origin and clipped to 0..dispWidth and 0..dispHeigh, ready to use on the snapshot bitmap.
    ''' </summary>
    Friend aryWinHwnd(cstMaxWinCount) As IntPtr
    Friend aryWinLeft(cstMaxWinCount) As Integer
    Friend aryWinTop(cstMaxWinCount) As Integer
    Friend aryWinRight(cstMaxWinCount) As Integer
    Friend aryWinBottom(cstMaxWinCount) As Integer
    Friend aryWinCount As Integer = 0
    ''' <summary>
    ''' Area CaptureDesktop copies: 0 is the whole virtual screen, 1 the main screen and any other
    ''' value the second screen. It is set to 9 after each capture, and every caller sets it again
    ''' before calling CaptureDesktop.
    ''' </summary>
    Friend flgvalDstpArea As Byte = 0
    ''' <summary>
    ''' Filled by GetTowScrnSize. "Main" is the screen whose bounds start at (0,0); "second" is the
    ''' first other screen in Screen.AllScreens. Right and Bottom are exclusive edges, so width is
    ''' Right minus Left.
    ''' </summary>
    Private mainLeft As Integer
    Private mainTop As Integer
    Private mainRight As Integer
    Private mainBottom As Integer
    Private scndLeft As Integer
    Private scndTop As Integer
    Private scndRight As Integer
    Private scndBottom As Integer
    'コンボボックスのアイテム名-----------------------------
    Friend Const strCbShowCopy As String = "　　クリップボードへコピーする"
    Friend Const strCbShowKeep As String = "　　ウインドウでキープする"
    Friend Const strCbShowKeepMin As String = "　　タスクバーでキープする"
    '----------------------------------------------------------------
    'フォームデザイナーで設定できる-----------------------------
    'ここの初期値は全て「設定ファイル」から取得する
    Friend defTimerSecond As Byte = 5
    Friend defZoomOnOff As Boolean = True
    Friend defCapSizeShow As Boolean = False
    Friend defRerunCapkey As Byte = 0
    Friend defAftCapAction As Byte = 0
    Friend defTaskbarHide As Boolean = False
    Friend defOpenMinimize As Boolean = False
    '拡大縮小された時の戻りウィンドウサイズ
    ' NOTE:キャプチャ画像が小さい場合は、ここに設定されている値で表示される。
    Friend defKeepPicX As Integer = 600
    ''' <summary>
    ''' ReadSetingFile accepts 200 to 600 here and 300 to 800 for defKeepPicX. Both values also size
    ''' the cascade in KpFormShowShift.
    ''' </summary>
    Friend defKeepPicY As Integer = 400
    ''' <summary>
    ''' When True, a new keep window is sized to its image through KpFormToPixSize instead of
    ''' defKeepPicX by defKeepPicY.
    ''' </summary>
    Friend defKeepPicRealSize As Boolean = False
    'キープしたけど閉じてしまったキープ画像
    ' 1 = 起動時必ず表示する
    ' 3 = 表示せず削除する
    ' 4 = 毎回ダイアログ表示して選択する
    Friend defKphPicShow As Byte = 1
    ''' <summary>
    ''' Read and saved with the settings. No code in this class reads it for any other purpose.
    ''' </summary>
    Friend defKeepPicFldr As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
    '----------------------------------------------------------------
    '定義変数---------------------------------------
    Private kpFormTagNo As Integer = 1   'キープフォーム用タグナンバー
    ''' <summary>
    ''' ShowKeepWindow warns when the 30th window is about to open and refuses once 30 exist.
    ''' ShowKeepHoldPic stops opening windows at this total.
    ''' </summary>
    Friend Const kpFormMax As Integer = 30
    ''' <summary>
    ''' Keep windows are recognised everywhere by a case-insensitive search for this text in the
    ''' title. Any open form whose title contains it is handled as a keep window.
    ''' </summary>
    Private Const kpFormTitleText As String = "Keep"
    ' 並べ・重ね機能実行
    Friend FrmCpFree As Form
    ''' <summary>
    ''' Seconds left in the countdown. The background task writes it and ShowEndTime reads it on the
    ''' UI thread.
    ''' </summary>
    Friend endTime As Integer 'タイマーをEND値（カウント数1～）を格納する
    ''' <summary>
    ''' Set by the cancel button and polled by the countdown loop every 500 ms. The capture handlers
    ''' reset it to False once they have seen it.
    ''' </summary>
    Friend flgTimerExit As Boolean = False
    ''' <summary>
    ''' Re-entry guard for FormMain_SizeChanged. MainFormMinimize changes WindowState, which raises
    ''' SizeChanged again.
    ''' </summary>
    Dim flgMainFmMining As Boolean = False
    ''' <summary>
    ''' Set True while ShowKeepHoldPic opens windows from saved files and when the form is closing.
    ''' ShowKeepHoldPic sets it back to False when it finishes.
    ''' </summary>
    Friend flgNoSaveUpdate As Boolean = False 'キープホールド画像保存中は「FALSE」
    ''' <summary>
    ''' True for the three seconds after a capture, while FormMain_KeyDown accepts the repeat key.
    ''' Timer_Tick clears it.
    ''' </summary>
    Dim flgTimeInModeChange As Boolean = False
    Friend flgDoMouseDown As Boolean
    Friend flgFullLineOn As Boolean
    Friend flgSizeShowStop As Boolean            ' MOVEインターバットがMAXのときは「TRUE」
    Friend sPos As MouseEventArgs
    Friend ePos As MouseEventArgs
    ''' <summary>
    ''' Set by CaptureSelectWindow from the registry build number. It selects the edge inset
    ''' GetRectAry applies to maximized windows.
    ''' </summary>
    Dim flgWinVer11 As Boolean = False

#Region "ヴァージョン特例記述"
    ''' <summary>
    ''' Calls the given delegate once for each top-level window and stops early when the delegate
    ''' returns False.
    ''' </summary>
    <DllImport("user32")>
    Private Shared Function EnumWindows(ByVal lpEnumFunc As WNDENUMPROC,
                                         ByVal lParam As IntPtr) As Boolean
    End Function

    <DllImport("user32")>
    Private Shared Function IsWindowVisible(ByVal hWnd As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Writes the caption into the StringBuilder, at most nMaxCount characters including the
    ''' terminator.
    ''' </summary>
    <DllImport("user32", CharSet:=CharSet.Auto)>
    Private Shared Function GetWindowText(ByVal hWnd As IntPtr,
                                          ByVal lpString As StringBuilder,
                                          ByVal nMaxCount As Integer) As Integer
    End Function

    <DllImport("user32", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function GetClassName(ByVal hWnd As IntPtr,
                                         ByVal lpClassName As StringBuilder,
                                         ByVal nMaxCount As Integer) As Integer
    End Function

    ''' <summary>
    ''' True when the window is minimized. EnumerateWindow skips such windows.
    ''' </summary>
    <DllImport("user32")>
    Private Shared Function IsIconic(ByVal hWnd As IntPtr) As Boolean
    End Function

    <DllImport("user32.dll", CharSet:=CharSet.Auto)>
    Private Shared Function GetSystemMetrics(ByVal nIndex As Integer) As Integer
    End Function

    ''' <summary>
    ''' Callback signature for EnumWindows. Returning True asks for the next window.
    ''' </summary>
    Private Delegate Function WNDENUMPROC(ByVal hWnd As IntPtr,
                                          ByVal lParam As IntPtr) As Boolean
    ''' <summary>
    ''' Field order left, top, right, bottom matches the Win32 RECT layout, so DwmGetWindowAttribute
    ''' can fill it directly. Marshal.SizeOf gives 16 bytes.
    ''' </summary>
    Private Structure RECT
        Dim rect_Left As Integer
        Dim rect_Top As Integer
        Dim rect_Right As Integer
        Dim rect_Bottom As Integer
    End Structure

    ''' <summary>
    ''' Members are numbered from 1 in declaration order, which makes ExtendedFrameBounds 9. That
    ''' matches the DWM attribute of the same name.
    ''' </summary>
    Public Enum DWMWINDOWATTRIBUTE As UInteger
        NCRenderingEnabled = 1
        NCRenderingPolicy
        TransitionsForceDisabled
        AllowNCPaint
        CaptionButtonBounds
        NonClientRtlLayout
        ForceIconicRepresentation
        Flip3DPolicy
        ExtendedFrameBounds
        HasIconicBitmap
        DisallowPeek
        ExcludedFromPeek
        Cloak
        Cloaked
        FreezeRepresentation
    End Enum
    'アンマネージコード
    <DllImport("dwmapi.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Private Shared Function DwmGetWindowAttribute(ByVal hwnd As IntPtr, ByVal dwAttribute As DWMWINDOWATTRIBUTE, ByRef pvAttribute As RECT, ByVal cbAttribute As Integer) As Integer
    End Function

    ''' <summary>
    ''' True when the window is maximized. Only maximized windows get the edge inset in GetRectAry.
    ''' </summary>
    <DllImport("USER32", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)>
    Private Shared Function IsZoomed(ByVal hWnd As IntPtr) As Boolean
    End Function

    <DllImport("user32.dll")>
    Private Shared Function GetForegroundWindow() As IntPtr
    End Function

    ''' <summary>
    ''' AllDesktopToBmp uses this together with GetForegroundWindow to raise the current foreground
    ''' window just before copying the screen.
    ''' </summary>
    <DllImport("user32.dll")>
    Private Shared Function BringWindowToTop(ByVal hwnd As IntPtr) As Boolean
    End Function
#End Region

#Region "キャプチャー"
    ''' <summary>
    ''' Shared handler for the free-area and window buttons. When the timer box is checked, it runs
    ''' a countdown on a worker thread, checking for a cancel every 500 ms. It then hides the main
    ''' form so the form is not in the snapshot, and chooses the capture routine by the button's
    ''' Name.
    ''' </summary>
    Private Async Sub BtnCapFreeWind_Click(sender As Object, e As EventArgs) Handles Btn_CapFree.Click,
                                                                                   Btn_CapWind.Click
        Dim buttonBase As Button = CType(sender, Button)
        ' Clears the hover colour set by Button_MouseEnter before the form is hidden.
        buttonBase.BackColor = SystemColors.Control
        If Ckb_Timer.Checked Then
            Call CancelBotmShowON()
            Me.TopMost = True
            ' Await frees the UI thread, so the cancel button still works during the countdown.
            ' With defTimerSecond 5, the label shows 5, 4, 3, 2, 1, and the loop ends when endTime
            ' reaches 0 after about five seconds.
            Await Task.Run(Sub()
                               Me.endTime = defTimerSecond
                               Do While endTime >= 1
                                   ' Label updates must run on the UI thread, so the worker
                                   ' marshals ShowEndTime through Invoke.
                                   Me.Invoke(New MethodInvoker(AddressOf ShowEndTime))
                                   Thread.Sleep(500)
                                   If flgTimerExit Then Return
                                   Thread.Sleep(500)
                                   If flgTimerExit Then Return
                                   endTime -= 1
                               Loop
                           End Sub)
            Call CancelBotmShowOFF()
            Me.TopMost = False
            ' On cancel, the form is made visible again and no capture happens. The flag is
            ' cleared first, so the next countdown does not end at once.
            If flgTimerExit Then
                flgTimerExit = False
                Opacity = 1
                Visible = True
                Exit Sub
            End If
        End If
        ' Opacity 0 hides the form at once. Then it is either hidden from the taskbar too or
        ' minimized, depending on the setting.
        Opacity = 0
        If defTaskbarHide Then
            Visible = False
        Else
            Me.WindowState = FormWindowState.Minimized
        End If
        ' Dispatches on the control name, so the designer names Btn_CapFree and Btn_CapWind must
        ' not change.
        If buttonBase.Name = "Btn_CapFree" Then
            Call CaptureFreePoint()
        Else
            Call CaptureSelectWindow()
        End If
    End Sub

    ''' <summary>
    ''' Desktop capture. It runs the same cancellable countdown as BtnCapFreeWind_Click, hides the
    ''' main form and takes the snapshot. Then it covers the screen with FormCpDesktop showing that
    ''' snapshot and copies the area chosen by flgvalDstpArea from the screen, so the copy is the
    ''' frozen image rather than whatever changes meanwhile.
    ''' </summary>
    Private Async Sub CaptureDesktop()
        If Ckb_Timer.Checked Then
            Call CancelBotmShowON()
            Me.TopMost = True
            Await Task.Run(Sub()
                               Me.endTime = defTimerSecond
                               Do While endTime >= 1
                                   Me.Invoke(New MethodInvoker(AddressOf ShowEndTime))
                                   Thread.Sleep(500)
                                   If flgTimerExit Then Return
                                   Thread.Sleep(500)
                                   If flgTimerExit Then Return
                                   endTime -= 1
                               Loop
                           End Sub)
            Call CancelBotmShowOFF()
            Me.TopMost = False
            If flgTimerExit Then
                flgTimerExit = False
                Opacity = 1
                Visible = True
                Exit Sub
            End If
        End If
        Opacity = 0
        If defTaskbarHide Then
            Visible = False
        Else
            Me.WindowState = FormWindowState.Minimized
        End If
        'キャプチャ前処理ルーティン-------------------------------
        Call StartUp()
        Call AllDesktopToBmp()
        ' The overlay is placed after Show so its bounds cover the whole virtual screen whatever
        ' its own start position is.
        Dim frmCpDsktp As FormCpDesktop = New FormCpDesktop
        With frmCpDsktp
            .BackgroundImage = bmpAllDesktop
            .Show()
            .Left = dispLeft
            .Top = dispTop
            .Width = dispWidth
            .Height = dispHeigh
            ' Painted now, so the copy below sees the snapshot (with the cursor drawn in) and
            ' not what lay under the overlay.
            .Refresh()
        End With
        'キャプチャールーティン-------------------------------------------
        Dim capBmp As Bitmap
        ' Whole virtual screen. The source origin can be negative, for example (-1280, 0) when a
        ' second monitor sits left of the primary.
        If flgvalDstpArea = 0 Then
            capBmp = New Bitmap(dispWidth, dispHeigh, PixelFormat.Format32bppArgb)
            Dim allGrphic As Graphics = Graphics.FromImage(capBmp)
            allGrphic.CopyFromScreen(New Point(dispLeft, dispTop), New Point(0, 0), capBmp.Size, CopyPixelOperation.SourceCopy)
            allGrphic.Dispose()
        Else
            ' Single-monitor rectangle from GetTowScrnSize. Example: a second screen with left
            ' -1280, top 0, right 0 and bottom 1024 gives a 1280 x 1024 copy starting at (-1280,
            ' 0).
            Dim capLeft As Integer, capTop As Integer, capWidth As Integer, capHeigh As Integer
            If flgvalDstpArea = 1 Then
                capLeft = mainLeft
                capTop = mainTop
                capWidth = mainRight - mainLeft
                capHeigh = mainBottom - mainTop
            Else
                capLeft = scndLeft
                capTop = scndTop
                capWidth = scndRight - scndLeft
                capHeigh = scndBottom - scndTop
            End If
            capBmp = New Bitmap(capWidth, capHeigh, PixelFormat.Format32bppArgb)
            Dim areaGrphic As Graphics = Graphics.FromImage(capBmp)
            areaGrphic.CopyFromScreen(New Point(capLeft, capTop), New Point(0, 0), capBmp.Size, CopyPixelOperation.SourceCopy)
            areaGrphic.Dispose()
        End If
        ' In keep mode the bitmap becomes the keep window's image and must stay alive. Only in
        ' copy mode, where the clipboard holds its own copy, is it disposed here.
        Call AfterCapImg(capBmp)
        If Cmb_AftCapSlct.SelectedItem = strCbShowCopy Then
            capBmp.Dispose()
        End If
        frmCpDsktp.Close()
        ' Marks that no area is chosen. Every entry point assigns flgvalDstpArea again before the
        ' next CaptureDesktop.
        flgvalDstpArea = 9
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
        End If
        Opacity = 1
        Visible = True
        Me.Refresh()
        Btn_CapDsktp.Select()
        ' If the snapshot is already Nothing, Dispose throws and the empty Catch ignores it.
        Try
            bmpAllDesktop.Dispose()
            bmpAllDesktop = Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows the free-selection overlay over the whole virtual screen with the snapshot behind it,
    ''' then returns at once. Nothing here waits for the selection. The overlay is kept in
    ''' FrmCpFree.
    ''' </summary>
    Private Sub CaptureFreePoint()
        'キャプチャ前処理ルーティン-------------------------------
        Call StartUp()
        Call AllDesktopToBmp()
        'キャプチャールーティン-------------------------------------------
        FrmCpFree = New FormCpFree
        With FrmCpFree
            .BackgroundImage = bmpAllDesktop
            .Show()
            .Left = dispLeft
            .Top = dispTop
            .Width = dispWidth
            .Height = dispHeigh
        End With

    End Sub


    ''' <summary>
    ''' Window capture. It sets flgWinVer11 from the registry build number, takes the snapshot and
    ''' collects the visible windows' rectangles into the aryWin arrays. When none qualify it
    ''' restores the main form; otherwise it shows FormCpWindow over the virtual screen.
    ''' </summary>
    Private Sub CaptureSelectWindow()
        '次の一文は「レジストリOSビルドNO20000以上はWin11」の前提ルーチン
        Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion", False)
        Dim currentBuild As String = key.GetValue("CurrentBuild").ToString()
        key.Close()
        ' CurrentBuild is stored as text, so it is parsed before the comparison.
        If Int32.Parse(currentBuild) > 20000 Then
            flgWinVer11 = True
        End If
        'キャプチャ前処理ルーティン-------------------------------
        Call StartUp()                 ' ディスプレイ解像度取得
        Call AllDesktopToBmp()         ' ディスプレイ全体をビットマップに
        ' Must come after StartUp: GetRectAry turns screen coordinates into snapshot coordinates
        ' with dispLeft, dispTop, dispWidth and dispHeigh.
        Call GetWindowData()           ' ウインドウ情報の取得(データ配列に格納する)
        'キャプチャールーティン-------------------------------------------
        If aryWinCount = 0 Then
            Try
                bmpAllDesktop.Dispose()
                bmpAllDesktop = Nothing
            Catch ex As Exception
            End Try
            '基本表示 Opacity=1にするとMainWindowが重くなる
            Opacity = 1
            Visible = True
            Me.Activate()
        Else
            Dim FrmCpWind As FormCpWindow = New FormCpWindow
            With FrmCpWind
                .BackgroundImage = bmpAllDesktop
                .Show()
                .Left = dispLeft
                .Top = dispTop
                .Width = dispWidth
                .Height = dispHeigh
            End With
            FrmCpWind.Activate()
        End If

    End Sub

#Region "CaptureSelectWindow()ルーティン中"
    ''' <summary>
    ''' Resets the counter and enumerates all top-level windows. EnumWindows returns only after
    ''' every callback has run, so valAllWinCount holds the final count.
    ''' </summary>
    Private Sub GetWindowData()
        aryWinCount = 0
        EnumWindows(New WNDENUMPROC(AddressOf EnumerateWindow), IntPtr.Zero)
        valAllWinCount = aryWinCount
    End Sub
    ''' <summary>
    ''' Shared because it serves as the EnumWindows callback. It reaches the arrays through the
    ''' My.Forms.FormMain default instance, so that instance is the one whose arrays are filled.
    ''' Returning True means skip this window and go on.
    ''' </summary>
    Private Shared Function EnumerateWindow(ByVal hWnd As IntPtr, ByVal lParam As IntPtr) As Boolean

        ' The arrays are full, so enumeration stops. Windows later in the order are ignored.
        If My.Forms.FormMain.aryWinCount = cstMaxWinCount Then
            Return False
        End If
        '有効なウィンドウなら処理を進める
        If IsWindowVisible(hWnd) And (Not IsIconic(hWnd)) Then
            'キャプション取得
            Dim windowText As New StringBuilder(4096)
            GetWindowText(hWnd, windowText, windowText.Capacity)
            ' The length converts to a Boolean: windows with an empty caption are skipped.
            If (windowText.Length) Then
                'クラス名取得
                Dim className As New StringBuilder(256)
                GetClassName(hWnd, className, className.Capacity)
                ' 除外するウィンドウ（レジストリOSビルドNO20000以上はWin11）
                ' Windows.UI.Core.CoreWindow                          常時　削除
                ' Progman（キャプション Program Manager）              削除
                If className.ToString = strNgClassName1 Then
                    Return True
                ElseIf className.ToString = strNgClasName2 And windowText.ToString = strNgCaptName2 Then
                    Return True
                ElseIf hWnd = My.Forms.FormMain.Handle Then
                    Return True
                End If

                '位置と大きさを取得
                Call My.Forms.FormMain.GetRectAry(hWnd)
            End If
        End If

        Return True
    End Function
    ' ie23では無いが11ではあるので書き加えた
    'Progman   Program Manager　クラス名・キャプション=windowText.ToString = "Program Manager"
    Private Sub GetRectAry(ByVal hWnd As IntPtr)
        Dim exFrameRect As RECT
        DwmGetWindowAttribute(hWnd, DWMWINDOWATTRIBUTE.ExtendedFrameBounds, exFrameRect, Marshal.SizeOf(exFrameRect))
        '　最大化（ちょうどピッタリ）でキャプチャするとFormMainのタイトルバーの厚み分もキャプチャされてしまうのでその分補正する
        ' 可視状態（状態が最大化にある時は全てのウィンドウ）
        ' この状態だった   「IsZoomed」が使える状態だったので追加した
        If IsZoomed(hWnd) Then
            ' With several screens, the frame is compared with the screen it belongs to. A left
            ' edge within 300 px of the main screen's left means the main screen, so a window
            ' whose left is 1920 with main left 0 is judged against the second screen.
            If Screen.AllScreens.Length > 1 Then
                Call GetTowScrnSize()
                If Math.Abs(exFrameRect.rect_Left - mainLeft) < 300 Then
                    ' 拡大化されているウィンドウの枠サイズ（X,Y量)
                    '　以下の「If文」は全てXとYの量を比較して大きい方を採用する
                    If (exFrameRect.rect_Right - exFrameRect.rect_Left > mainRight - mainLeft Or
                        exFrameRect.rect_Bottom - exFrameRect.rect_Top > mainBottom - mainTop) Then
                        If flgWinVer11 = True Then
                            exFrameRect.rect_Left += 1
                            exFrameRect.rect_Top += 8
                            exFrameRect.rect_Right -= 1
                            exFrameRect.rect_Bottom -= 1
                        Else
                            exFrameRect.rect_Left += 8
                            exFrameRect.rect_Top += 8
                            exFrameRect.rect_Right -= 8
                            exFrameRect.rect_Bottom -= 8
                        End If
                    End If
                Else
                    If (exFrameRect.rect_Right - exFrameRect.rect_Left > scndRight - scndLeft Or
                        exFrameRect.rect_Bottom - exFrameRect.rect_Top > scndBottom - scndTop) Then
                        If flgWinVer11 = True Then
                            exFrameRect.rect_Left += 1
                            exFrameRect.rect_Top += 8
                            exFrameRect.rect_Right -= 1
                            exFrameRect.rect_Bottom -= 1
                        Else
                            exFrameRect.rect_Left += 8
                            exFrameRect.rect_Top += 8
                            exFrameRect.rect_Right -= 8
                            exFrameRect.rect_Bottom -= 8
                        End If
                    End If
                End If
            Else
                '　以下の「If文」は全てXとYの量を比較して大きい方を採用する
                If (exFrameRect.rect_Right - exFrameRect.rect_Left > dispWidth Or
                    exFrameRect.rect_Bottom - exFrameRect.rect_Top > dispHeigh) Then
                    If flgWinVer11 = True Then
                        exFrameRect.rect_Left += 1
                        exFrameRect.rect_Top += 8
                        exFrameRect.rect_Right -= 1
                        exFrameRect.rect_Bottom -= 1
                    Else
                        exFrameRect.rect_Left += 8
                        exFrameRect.rect_Top += 8
                        exFrameRect.rect_Right -= 8
                        exFrameRect.rect_Bottom -= 8
                    End If
                End If
            End If
        End If
        ' The count is raised before writing, so the first window goes to slot 1.
        aryWinCount += 1
        aryWinHwnd(aryWinCount) = hWnd   ' このアレイはどこにも使ってない
        ' Conversion and clipping. Example: with dispLeft −1280, a window left of −1000 becomes
        ' 280 and one at −1300 clips to 0. Right and bottom are capped at dispWidth and dispHeigh.
        aryWinLeft(aryWinCount) = Math.Max(exFrameRect.rect_Left - dispLeft, 0)
        aryWinTop(aryWinCount) = Math.Max(exFrameRect.rect_Top - dispTop, 0)
        aryWinRight(aryWinCount) = Math.Min(exFrameRect.rect_Right - dispLeft, dispWidth)
        aryWinBottom(aryWinCount) = Math.Min(exFrameRect.rect_Bottom - dispTop, dispHeigh)
        'サイズがプラスマイナス０のウィンドウは配列に入れない
        If aryWinRight(aryWinCount) - aryWinLeft(aryWinCount) <= 0 Or aryWinBottom(aryWinCount) - aryWinTop(aryWinCount) <= 0 Then
            aryWinCount -= 1
        End If
    End Sub
#End Region

    ''' <summary>
    ''' With several screens, shows a menu at the cursor whose items set flgvalDstpArea and call
    ''' CaptureDesktop. GetTowScrnSize runs first because the menu's Opening handler compares the
    ''' two left edges.
    ''' </summary>
    Private Sub BtnCapDsktp_Click(sender As Object, e As EventArgs) Handles Btn_CapDsktp.Click
        If Screen.AllScreens.Length > 1 Then
            ' ＜2画面表示＞コンテクストメニュースリップ使ってメイン・サブ・両方選択
            ' コンテクストメニュースリップ設定（Cnt1_Main, Cnt1_Scnd, Cnt1_All）
            Call GetTowScrnSize()
            Dim ptPosition As Point = System.Windows.Forms.Cursor.Position
            CntMenuStrip1.Show(ptPosition)
        Else
            ' ＜1画面表示＞全てキャプチャ
            flgvalDstpArea = 0
            CaptureDesktop()
        End If
    End Sub
    ''' <summary>
    ''' Arrow labels follow the physical layout. If the main screen's left is at or left of the
    ''' second screen's, the main item gets the left-pointing arrow.
    ''' </summary>
    Private Sub CntMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CntMenuStrip1.Opening
        If mainLeft <= scndLeft Then
            Cnt1_Main.Text = "（＜－）メイン画面"
            Cnt1_Scnd.Text = "（－＞）セカンド画面"
        Else
            Cnt1_Main.Text = "（－＞）メイン画面"
            Cnt1_Scnd.Text = "（＜－）セカンド画面"
        End If
    End Sub
    Private Sub CMS1Main_Click(sender As Object, e As EventArgs) Handles Cnt1_Main.Click
        flgvalDstpArea = 1
        CaptureDesktop()
    End Sub
    Private Sub CMS1Scnd_Click(sender As Object, e As EventArgs) Handles Cnt1_Scnd.Click
        flgvalDstpArea = 2
        CaptureDesktop()
    End Sub
    Private Sub CMS1All_Click(sender As Object, e As EventArgs) Handles Cnt1_All.Click
        flgvalDstpArea = 0
        CaptureDesktop()
    End Sub

    ''' <summary>
    ''' Main is detected as the screen whose bounds start at (0,0), not through
    ''' Screen.PrimaryScreen. Only the first other screen is kept as second. If no screen starts at
    ''' (0,0), the main fields keep their earlier values, which are zero at first.
    ''' </summary>
    Private Sub GetTowScrnSize()
        Dim GetScndFlg As Boolean = False
        Dim sc As Screen
        For Each sc In Screen.AllScreens
            'プライマリスクリーンかどうか
            If sc.Bounds.X = 0 And sc.Bounds.Y = 0 Then
                'メイン
                mainLeft = sc.Bounds.X
                mainTop = sc.Bounds.Y
                mainRight = sc.Bounds.Right
                mainBottom = sc.Bounds.Bottom
            Else
                'セコンド
                If Not GetScndFlg Then
                    scndLeft = sc.Bounds.X
                    scndTop = sc.Bounds.Y
                    scndRight = sc.Bounds.Right
                    scndBottom = sc.Bounds.Bottom
                    ' 複数のスクリーンの中からセコンド配列を取得した後は以降無視
                    GetScndFlg = True
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads the virtual-screen bounds. Example: a 1920 x 1080 primary with a 1280 x 1024 monitor
    ''' to its left, both tops at 0, gives left −1280, top 0, width 3200 and height 1080.
    ''' </summary>
    Private Sub StartUp()
        ' ディスプレイ解像度取得
        dispLeft = GetSystemMetrics(76)    ' SM_XVIRTUALSCREEN   左上座標のx座標
        dispTop = GetSystemMetrics(77)     ' SM_YVIRTUALSCREEN   左上座標のy座標
        dispWidth = GetSystemMetrics(78)   ' SM_CXVIRTUALSCREEN  結合されたディスプレイの幅
        dispHeigh = GetSystemMetrics(79)   ' SM_CYVIRTUALSCREEN  結合されたディスプレイの高さ
    End Sub
    ''' <summary>
    ''' Copies the whole virtual screen into a new bmpAllDesktop, first raising the foreground
    ''' window. The cursor is painted in only when both the timer and the cursor boxes are checked.
    ''' The cursor box can only be enabled while the timer box is checked.
    ''' </summary>
    Private Sub AllDesktopToBmp()
        'ディスプレイ全体をビットマップに
        bmpAllDesktop = New Bitmap(dispWidth, dispHeigh)
        Dim foregroundHwnd As IntPtr = GetForegroundWindow() ' 一番前てきたウィンドウのHWND取得
        BringWindowToTop(foregroundHwnd)                     ' HWNDウィンドウを一番前にしてしまう
        Dim bmpGrphic As Graphics = Graphics.FromImage(bmpAllDesktop)   ' ビットマップに書き込みオブジェクト
        bmpGrphic.CopyFromScreen(New Point(dispLeft, dispTop), New Point(0, 0), bmpAllDesktop.Size, CopyPixelOperation.SourceCopy)
        'カーソル描画
        Dim curPos As Point ' このプロシージャ中のみ
        Dim curRect As Rectangle ' このプロシージャ中のみ
        'マウスカーソルを取得し、マルチディスプレイの場合にはプライマリディスプレイから見た
        'Location を計算する
        If Ckb_Timer.Checked And Ckb_Cursor.Checked Then
            curPos = System.Windows.Forms.Cursor.Position
            ' The cursor position is in screen coordinates, so the virtual-screen origin is
            ' subtracted. With dispLeft −1280, a cursor at x 100 is drawn at x 1380.
            curRect.X = curPos.X - dispLeft
            curRect.Y = curPos.Y - dispTop
            'マウスカーソルを描画する
            System.Windows.Forms.Cursor.Current.Draw(bmpGrphic, curRect)
        End If
        ' Only the Graphics object is released. The bitmap stays in bmpAllDesktop for the overlay
        ' forms.
        bmpGrphic.Dispose()
    End Sub
#End Region

    ''' <summary>
    ''' Final step of every capture. It takes ownership of CapImg: copy mode puts a fresh copy on
    ''' the clipboard and disposes CapImg, while keep mode hands CapImg to a new keep window, which
    ''' goes on using it. It then starts the three-second "done" display and the window in which the
    ''' repeat key works.
    ''' </summary>
    Friend Sub AfterCapImg(ByVal CapImg As Bitmap)
        ' キャプチャー画像処理　まとめ
        ' キャプチャー画像の最終処理を分岐させる
        If Cmb_AftCapSlct.SelectedItem = strCbShowCopy Then
            ' The clipboard gets a copy: Mono keeps the object it is handed, and CapImg is disposed.
            Clipboard.SetImage(New Bitmap(CapImg))
            CapImg.Dispose()
        Else
            Call ShowKeepWindow(CapImg)
        End If
        ' キャプチャー完了 必要な表示と必要のない非表示
        Cmb_AftCapSlct.Visible = False
        Lbl_AftSlctText.Visible = False
        ' y 53 brings the done label into the visible strip. Timer_Tick moves it back to y 225
        ' after 3000 ms, and during those 3 seconds FormMain_KeyDown accepts the repeat key.
        Lbl_ShowDidCap.Location = New Point(10, 53)
        flgTimeInModeChange = True
        Timer.Interval = 3000    ' ３秒
        Timer.Enabled = True    ' ３秒後に呼び出し元へ返る
    End Sub

    ' ユーザー定義ルーティン
    Private Sub ShowKeepWindow(CapImg As Bitmap)
        Dim ctKpFrm As Byte
        ' キープフォーム最大オーバーのチェック
        For fmCnt As Integer = 0 To My.Application.OpenForms.Count - 1
            Dim wFm As Form = My.Application.OpenForms.Item(fmCnt)
            If wFm.Text.IndexOf(kpFormTitleText, StringComparison.OrdinalIgnoreCase) >= 0 Then
                ctKpFrm += 1
            End If
        Next
        If ctKpFrm = (kpFormMax - 1) Then
            MessageBox.Show("キープウインドウは最大で" &
                            kpFormMax & "個" & vbLf & "までなのでこれが最後です。",
                            myFileName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf ctKpFrm >= kpFormMax Then
            MessageBox.Show("キープウインドウ最大数（" &
                            kpFormMax & "）を" & vbLf &
                            "超えたので表示できません。",
                            myFileName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Cmb_AftCapSlct.Select()
            Exit Sub
        End If
        'クリップボードにコピーがあれば消す
        If Cmb_AftCapSlct.SelectedItem <> strCbShowCopy Then
            Clipboard.Clear()
        End If
        'キープフォームタグ№を初期化（最初のキープの時）
        If ctKpFrm = 0 Then
            kpFormTagNo = 1
        End If
        ' キープフォームへ表示
        Dim frmKeepPic As FormKeepPic = New FormKeepPic
        With frmKeepPic
            ' Shown before the image and size are set, so these assignments override the form's
            ' own start-up layout.
            .Show()
            .PictureBox1.Image = CapImg
            .Tag = kpFormTagNo
            ' Title layout: "Keep", the tag as three digits, then "(yyyy/MM/dd HH:mm:ss)". Tag 7
            ' gives Right("007", 3) = "007", and tag 12 gives Right("0012", 3) = "012". The date
            ' part starts at index 7 and is 21 characters long, the offsets SaveKeepHoldFile and
            ' DeleteKeepHoldFile cut at.
            .Text = kpFormTitleText +
                    Strings.Right("00" + kpFormTagNo.ToString, 3) +
                    "(" + DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss") + ")"
            ' defKeepPicRealSizeがFALSEのとき、デフォルトの幅高さでキープする
            If defKeepPicRealSize = False Then
                .Size = New System.Drawing.Size(defKeepPicX, defKeepPicY)
            End If
        End With
        ' キープフォームタグ№を加算
        If defKeepPicRealSize = True Then
            ' The image's pixel size is passed explicitly; KpFormToPixSize finds the window by
            ' this tag number.
            Call KpFormToPixSize(kpFormTagNo, CapImg.Width, CapImg.Height)
        End If
        ' Incremented only after a window is actually created. The refused path exits earlier.
        kpFormTagNo += 1
    End Sub

    ''' <summary>
    ''' Runs once, three seconds after AfterCapImg. It restores the combo, moves the done label back
    ''' below the 125-pixel form height and ends the repeat-key window.
    ''' </summary>
    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
        Cmb_AftCapSlct.Visible = True
        Lbl_AftSlctText.Visible = True
        Lbl_ShowDidCap.Location = New Point(10, 225)
        Timer.Enabled = False
        flgTimeInModeChange = False
    End Sub

    ''' <summary>
    ''' If the done label is still in the visible strip (Top 53), the normal layout comes back
    ''' early. The timer keeps running, so the repeat key stays active until Timer_Tick.
    ''' </summary>
    Private Sub FormMain_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter
        If Lbl_ShowDidCap.Top < 60 Then
            Cmb_AftCapSlct.Visible = True
            Lbl_AftSlctText.Visible = True
            Lbl_ShowDidCap.Location = New Point(10, 225)
        End If
    End Sub

    ''' <summary>
    ''' In copy mode only, during the three seconds after a capture, pressing F1 (defRerunCapkey 0)
    ''' or F12 (any other value) opens a keep window from the bitmap on the clipboard. Other keys
    ''' and modes are ignored.
    ''' </summary>
    Private Sub FormMain_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        'クリップボードへコピーを選択している場合はクリップボードから貼り付ける
        If Cmb_AftCapSlct.SelectedItem <> strCbShowCopy Then
            Exit Sub
        End If
        Dim flgvalFuncKey As Keys
        'キャプチャー完了後3秒以内にF1、F12キーがクリックされたら
        If flgTimeInModeChange Then
            If defRerunCapkey = 0 Then
                flgvalFuncKey = Keys.F1
            Else
                flgvalFuncKey = Keys.F12
            End If

            If e.KeyCode = flgvalFuncKey Then
                Dim data As IDataObject
                data = Clipboard.GetDataObject
                If data.GetDataPresent(DataFormats.Bitmap) Then
                    ' GetData returns a bitmap object taken from the clipboard, and it becomes the
                    ' new keep window's image.
                    Call ShowKeepWindow(CType(data.GetData(DataFormats.Bitmap), Bitmap))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Startup: fixes the size, picks the background from the DWM colour, insists on the executable
    ''' name, loads settings, fills the combo and applies the taskbar setting. The early exit keeps
    ''' a second Load from adding the combo items twice.
    ''' </summary>
    Private Sub FormMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Mono raises Load a second time when ShowInTaskbar below recreates the handle; the combo
        ' is filled only by the first one.
        If Cmb_AftCapSlct.Items.Count > 0 Then Exit Sub
        Text = myFileName
        Me.Size = New Point(316, 125)
        'ウインドウ枠の色に合わせて背景色を決める
        Dim colorVal As Integer = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\DWM", "ColorizationColor", Nothing)
        colorVal = colorVal And &HFFFFFF
        Dim colorHex As String = colorVal.ToString("X6")
        If colorHex = "FFFFFF" Then
            BackColor = Color.LightGray
        Else
            BackColor = Color.White
        End If
        'EXEファイル名のチェック
        If Path.GetFileNameWithoutExtension(Application.ExecutablePath) <> myFileName Then
            MessageBox.Show("EXEファイルのファイル名を変更しての使用はできません。" & vbCrLf &
                            "「Torudake」に戻してから再度、起動してください。",
                            "Torudake / EXEファイル名エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If
        Dim exeFolder As String = Path.GetDirectoryName(Application.ExecutablePath)
        ' Turns the bare name into a path next to the executable; both reading and writing the
        ' settings use this path.
        strSetingFileName = exeFolder + "\" + strSetingFileName
        Call ReadSetingFile()
        With Cmb_AftCapSlct
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Add(strCbShowCopy)
            .Items.Add(strCbShowKeep)
            .Items.Add(strCbShowKeepMin)
            ' Item order matches defAftCapAction: 0 is copy, 1 is keep as a window, 2 is keep on
            ' the taskbar.
            .SelectedIndex = defAftCapAction
        End With
        zLabel3.Select()
        ' Starts disabled because the timer box starts unchecked. CkbTimer_CheckedChanged keeps
        ' the two in step afterwards.
        Ckb_Cursor.Enabled = False
        Lbl_KakkoCsr.Enabled = False
        ' Done last: changing ShowInTaskbar recreates the window handle, and the guard at the top
        ' of this handler deals with a repeated Load.
        If defTaskbarHide Then
            ShowInTaskbar = False
        Else
            ShowInTaskbar = True
        End If
    End Sub

    ''' <summary>
    ''' Deals with keep images saved by an earlier run. defKphPicShow 1 reopens them and 3 deletes
    ''' them; 4 asks, where Yes reopens, Cancel deletes and No leaves them for later. The main form
    ''' is then minimized or restored as configured.
    ''' </summary>
    Private Sub FormMain_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' CheckExistKeepHoldFileCount also creates the keepHold folder when missing, so later
        ' folder reads find it.
        If CheckExistKeepHoldFileCount() = 0 Then Exit Sub
        Dim dlgResult As DialogResult
        If defKphPicShow = 4 Then
            dlgResult = MessageBox.Show("継続キープ画像が保持されています。" & vbLf &
                                        "表示しますか？" & vbLf &
                                        "（［キャンセル］で保持ファイルを削除します ）",
                                        myFileName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
        End If
        Dim keepPicExist As Boolean
        If defKphPicShow = 1 Or dlgResult = DialogResult.Yes Then
            Call ShowKeepHoldPic(keepPicExist)
        ElseIf defKphPicShow = 3 Or dlgResult = DialogResult.Cancel Then
            ' Deletes every file in the folder, not only keepHold*.png names. Failures are
            ' swallowed, so a locked file stays and the rest may remain too.
            Dim keepHoldFolder As String = Path.GetDirectoryName(Application.ExecutablePath) + "\keepHold"
            Try
                Dim keepFiles As String() = Directory.GetFiles(keepHoldFolder)
                For Each fName As String In keepFiles
                    File.Delete(fName)
                Next
            Catch ex As Exception
            End Try
        End If
        If defOpenMinimize Then
            MainFormMinimize()
        Else
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

    ''' <summary>
    ''' Sets flgNoSaveUpdate first, then closes every keep window, then saves the settings.
    ''' </summary>
    Private Sub FormMain_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        flgNoSaveUpdate = True
        Call KpFromAllClose()
        Call WriteSetingFile()
    End Sub

#Region "キープフォーム用（文字列は定数"
    'キープフォームのサイズ＆ポジションを大きいままの画像サイズに戻す
    Friend Sub KpFormToPixSize(ByVal fTagNo As Byte, ByVal pWidth As Integer, ByVal pHeigh As Integer)
        'キープフォームが複数あるかもしれないのでループさせている
        For Each kpForm As Form In Application.OpenForms
            ' The options form is excluded by its exact title before the keep-title test is
            ' applied.
            If kpForm.Text = FormOption.Text Then
            ElseIf kpForm.Text.IndexOf(kpFormTitleText, StringComparison.OrdinalIgnoreCase) >= 0 Then
                ' Tag is compared with the tag number handed in, so only the window created under
                ' that number is resized.
                If fTagNo = kpForm.Tag Then
                    'キープフォーム中のピクチャーボックスが複数あるかもしれないのでループさせている
                    For Each ctrl In kpForm.Controls
                        If TypeOf (ctrl) Is PictureBox Then
                            ' キープピクチャーボックスのサイズを変更
                            ctrl.SizeMode = PictureBoxSizeMode.AutoSize
                            ' A size of 0 by 0 means use the image's own size.
                            If pWidth = 0 And pHeigh = 0 Then
                                ctrl.Width = ctrl.Image.Width
                                ctrl.Height = ctrl.Image.Height
                            Else
                                ctrl.Width = pWidth
                                ctrl.Height = pHeigh
                            End If
                            ctrl.Anchor = (AnchorStyles.Top Or AnchorStyles.Left)
                            ' Turning AutoSize on makes the form fit its picture box. The fitted
                            ' size is read, AutoSize is turned off, and that size is reapplied so
                            ' the user can resize freely again.
                            kpForm.AutoSize = True
                            kpForm.AutoSizeMode = AutoSizeMode.GrowAndShrink
                            Dim wWidth As Integer = kpForm.Width
                            Dim wHeight As Integer = kpForm.Height
                            kpForm.AutoSize = False
                            kpForm.AutoSizeMode = AutoSizeMode.GrowOnly
                            kpForm.Size = New Size(wWidth, wHeight)
                            ' キープホールド中の画像を保存する
                            If Microsoft.VisualBasic.Left(kpForm.Text, 1) = "#" Then
                                If kpForm.WindowState = FormWindowState.Normal Then
                                    ' The "#" is removed first because SaveKeepHoldFile cuts the
                                    ' date part at fixed offsets that assume no prefix.
                                    Call SaveKeepHoldFile(kpForm.Text.Replace("#", ""), kpForm, ctrl)
                                End If
                            End If
                        End If
                    Next
                End If
            End If
        Next
    End Sub

    'キープフォームのサイズを指定のサイズに直す
    Friend Sub KpFormToBfrSize(ByVal fTagNo As Byte, ByVal bfrWidth As Integer, ByVal bfrHeigh As Integer)
        'キープフォームが複数あるかもしれないのでループさせている
        For Each kpForm As Form In Application.OpenForms
            If kpForm.Text.IndexOf(kpFormTitleText, StringComparison.OrdinalIgnoreCase) >= 0 Then
                ' Tag number 99 selects every keep window; any other value selects only the window
                ' with that tag.
                If fTagNo = 99 Or fTagNo = kpForm.Tag Then
                    'キープフォーム中のピクチャーボックスが複数あるかもしれないのでループさせている
                    For Each ctrl In kpForm.Controls
                        If TypeOf (ctrl) Is PictureBox Then
                            ' キープピクチャーボックスのサイズを変更
                            ctrl.SizeMode = PictureBoxSizeMode.AutoSize
                            ctrl.Anchor = (AnchorStyles.Top Or AnchorStyles.Left)
                            kpForm.AutoSize = False
                            kpForm.AutoSizeMode = AutoSizeMode.GrowOnly
                            ' Sets the form to the size passed in, with AutoSize off so it stays
                            ' there. The picture box keeps AutoSize mode and is anchored top-left,
                            ' so the image is not stretched.
                            kpForm.Size = New Size(bfrWidth, bfrHeigh)
                            If Microsoft.VisualBasic.Left(kpForm.Text, 1) = "#" Then
                                If kpForm.WindowState = FormWindowState.Normal Then
                                    Call SaveKeepHoldFile(kpForm.Text.Replace("#", ""), kpForm, ctrl)
                                End If
                            End If
                        End If
                    Next
                End If
            End If
        Next
    End Sub

    'ピクチャーボックスのキープフォームを大きいサイズに戻す
    Friend Sub KpPicBoxToPixSize(ByVal fTagNo As Byte)
        'キープフォームが複数あるかもしれないのでループさせている
        For Each kpForm As Form In Application.OpenForms
            If kpForm.Text.IndexOf(kpFormTitleText, StringComparison.OrdinalIgnoreCase) >= 0 Then
                If fTagNo = 99 Or fTagNo = kpForm.Tag Then
                    'キープフォーム中のピクチャーボックスが複数あるかもしれないのでループさせている
                    For Each ctrl In kpForm.Controls
                        If TypeOf (ctrl) Is PictureBox Then
                            ' キープピクチャーボックスのサイズを変更
                            ctrl.SizeMode = PictureBoxSizeMode.AutoSize
                            ' Sizes the picture box to the image's pixels, then uses the same
                            ' AutoSize read-and-release step as KpFormToPixSize to fit the form
                            ' around it.
                            Dim wWidth As Integer = ctrl.Image.Width
                            Dim wHeight As Integer = ctrl.Image.Height
                            ctrl.Width = wWidth
                            ctrl.Height = wHeight
                            ctrl.Anchor = (AnchorStyles.Top Or AnchorStyles.Left)
                            kpForm.AutoSize = True
                            kpForm.AutoSizeMode = AutoSizeMode.GrowAndShrink
                            Dim wwWidth As Integer = kpForm.Width
                            Dim wwHeight As Integer = kpForm.Height
                            kpForm.AutoSize = False
                            kpForm.AutoSizeMode = AutoSizeMode.GrowOnly
                            kpForm.Size = New Size(wwWidth, wwHeight)
                            If Microsoft.VisualBasic.Left(kpForm.Text, 1) = "#" Then
                                If kpForm.WindowState = FormWindowState.Normal Then
                                    Call SaveKeepHoldFile(kpForm.Text.Replace("#", ""), kpForm, ctrl)
                                End If
                            End If
                        End If
                    Next
                End If
            End If
        Next
    End Sub

    'ピクチャーボックスのキープフォームのサイズをデフォルトのサイズに直す
    Friend Sub KpPicBoxToNormalSize(ByVal fTagNo As Byte)
        'キープフォームが複数あるかもしれないのでループさせている
        For Each kpForm As Form In Application.OpenForms
            If kpForm.Text.IndexOf(kpFormTitleText, StringComparison.OrdinalIgnoreCase) >= 0 Then
                If fTagNo = 99 Or fTagNo = kpForm.Tag Then
                    'キープフォーム中のピクチャーボックスが複数あるかもしれないのでループさせている
                    For Each ctrl In kpForm.Controls
                        If TypeOf (ctrl) Is PictureBox Then
                            ' キープピクチャーボックスのサイズを変更
                            ctrl.Anchor = (AnchorStyles.Top Or AnchorStyles.Left)
                            kpForm.AutoSize = False
                            kpForm.AutoSizeMode = AutoSizeMode.GrowOnly
                            ' Only the form is resized, to the default keep size. The picture box
                            ' keeps its current size mode.
                            kpForm.Size = New Size(defKeepPicX, defKeepPicY)
                            If Microsoft.VisualBasic.Left(kpForm.Text, 1) = "#" Then
                                If kpForm.WindowState = FormWindowState.Normal Then
                                    Call SaveKeepHoldFile(kpForm.Text.Replace("#", ""), kpForm, ctrl)
                                End If
                            End If
                        End If
                    Next
                End If
            End If
        Next
    End Sub
    'ピクチャーボックスの中身をフォームのサイズに合わせる
    Friend Sub KpPicBoxToFrmSize(ByVal fTagNo As Byte, ByVal flgFirst As Boolean)
        'キープフォームが複数あるかもしれないのでループさせている
        For Each kpForm As Form In Application.OpenForms
            If kpForm.Text.IndexOf(kpFormTitleText, StringComparison.OrdinalIgnoreCase) >= 0 Then
                If fTagNo = 99 Or fTagNo = kpForm.Tag Then
                    'キープフォーム中のピクチャーボックスが複数あるかもしれないのでループさせている
                    For Each ctrl In kpForm.Controls
                        If TypeOf (ctrl) Is PictureBox Then
                            ' キープピクチャーボックスのサイズを変更
                            kpForm.AutoSize = True
                            kpForm.AutoSizeMode = AutoSizeMode.GrowAndShrink
                            ctrl.Anchor = (AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right Or AnchorStyles.Bottom)
                            ctrl.SizeMode = PictureBoxSizeMode.StretchImage
                            kpForm.AutoSize = False
                            kpForm.AutoSizeMode = AutoSizeMode.GrowOnly
                            If Microsoft.VisualBasic.Left(kpForm.Text, 1) = "#" And Not flgFirst Then
                                If kpForm.WindowState = FormWindowState.Normal Then
                                    Call SaveKeepHoldFile(kpForm.Text.Replace("#", ""), kpForm, ctrl)
                                End If
                            End If
                        End If
                    Next
                End If
            End If
        Next
    End Sub
    'すべてのキープフォームを最小化する
    Friend Sub KpFromAllMinimized()
        ' Minimizing does not remove forms from OpenForms, so walking backwards is not needed
        ' here. It mirrors the close loop below.
        Dim kpCount As Byte = Application.OpenForms.Count
        For counter As Integer = kpCount - 1 To 0 Step -1
            If Application.OpenForms.Item(counter).Text.IndexOf(kpFormTitleText, StringComparison.OrdinalIgnoreCase) >= 0 Then
                Application.OpenForms.Item(counter).WindowState = FormWindowState.Minimized
            End If
        Next
    End Sub
    'すべてのキープフォームを通常化する
    Friend Sub KpFromAllNormal()
        '最小化を戻す
        Dim kpCount As Byte = Application.OpenForms.Count
        For counter As Integer = kpCount - 1 To 0 Step -1
            If Application.OpenForms.Item(counter).Text.IndexOf(kpFormTitleText, StringComparison.OrdinalIgnoreCase) >= 0 Then
                Application.OpenForms.Item(counter).WindowState = FormWindowState.Normal
            End If
        Next
    End Sub
    'すべてのキープフォームを削除させる
    Friend Sub KpFromAllClose()
        'メインフォーム以外の起動中のフォームをすべて閉じる
        Dim kpCount As Byte = Application.OpenForms.Count
        ' Walks backwards because each Close removes a form from OpenForms and shifts the later
        ' indexes. A forward loop would skip forms.
        For counter As Integer = kpCount - 1 To 0 Step -1
            If Application.OpenForms.Item(counter).Text.IndexOf(kpFormTitleText, StringComparison.OrdinalIgnoreCase) >= 0 Then
                ' The "#" mark is removed from the title before Close. The saved PNG files are not
                ' deleted here.
                Application.OpenForms.Item(counter).Text = Application.OpenForms.Item(counter).Text.Replace("#", "")
                Application.OpenForms.Item(counter).Close()
            End If
        Next
        WindowState = FormWindowState.Normal
    End Sub

    ' キープフォームを並べて表示する
    '      flgvalScrNo   = 1 メイン画面表示     = 2 セコンド画面
    '      （並べ方座標処理をここ中で行っている）
    Friend Sub KpFormShowRow(ByVal flgvalScrNo As Byte)
        ' Tiles the non-minimized keep windows on the main screen (1) or second screen (2) in a
        ' grid of at most 12. The grid and margins depend on the count, and cell sizes come from
        ' that screen's work area.
        Me.WindowState = FormWindowState.Minimized
        Dim mainWArWidth As Integer,
            mainWArHeight As Integer,
            scndWArWidth As Integer,
            scndWArHeight As Integer,
            mainDviNo As Byte,
            scndDviNo As Byte
        Call GetTowScrnWorkArea(mainWArWidth, mainWArHeight, scndWArWidth, scndWArHeight, mainDviNo, scndDviNo)
        '表示中のキープフォームをかぞえる
        Dim wkOpenForms As Byte = 0
        For Each kpForm As Form In Application.OpenForms
            If kpForm.Text.IndexOf(kpFormTitleText, StringComparison.OrdinalIgnoreCase) >= 0 Then
                If kpForm.WindowState <> FormWindowState.Minimized Then
                    wkOpenForms += 1
                End If
            End If
        Next
        '並べて表示できる最大数
        Dim wkMaxForms As Byte = 12
        ' More than 12 windows are refused. With none, the loop below places nothing.
        If wkOpenForms > wkMaxForms Then
            MessageBox.Show("キープ画像の数が並べて表示できる最大数" & vbLf &
                            "（" & (wkMaxForms) & "）を超えていますので、表示できません。",
                            myFileName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            Me.WindowState = FormWindowState.Minimized
            '縦横板数と幅高さを計算
            Dim wVBanNmb As Byte,
                wHBanNmb As Byte,
                wFormSideGap As Integer,
                wFormGap As Integer
            ' Columns (wVBanNmb) by rows (wHBanNmb) for the window count. wFormSideGap is the left
            ' and right margin, wFormGap the top and bottom one.
            Select Case wkOpenForms
                Case Is <= 2
                    wVBanNmb = 2       ' 縦板数
                    wHBanNmb = 1       ' 横板数
                    wFormSideGap = 30
                    wFormGap = 200      ' ダイアログの隙間
                Case Is <= 4
                    wVBanNmb = 2
                    wHBanNmb = 2
                    wFormSideGap = 30
                    wFormGap = 50
                Case Is <= 6
                    wVBanNmb = 3
                    wHBanNmb = 2
                    wFormSideGap = 5
                    wFormGap = 50
                Case Is <= 9
                    wVBanNmb = 3
                    wHBanNmb = 3
                    wFormSideGap = 5
                    wFormGap = 5
                Case Is <= 12
                    wVBanNmb = 4
                    wHBanNmb = 3
                    wFormSideGap = 5
                    wFormGap = 5
            End Select
            Dim wWidth As Integer,
                wHeigh As Integer
            ' The division gives a Double, and assigning it to Integer rounds to the nearest whole
            ' number.
            wWidth = (IIf(flgvalScrNo = 1, mainWArWidth, scndWArWidth) - (wFormSideGap * 2)) / wVBanNmb
            wHeigh = (IIf(flgvalScrNo = 1, mainWArHeight, scndWArHeight) - (wFormGap * 2)) / wHBanNmb
            'フォームのx個分のテーブル生成　横座標をGET
            Dim xTable(4) As Integer
            xTable(1) = wFormSideGap
            xTable(2) = wFormSideGap + (wWidth * 1)
            xTable(3) = wFormSideGap + (wWidth * 2)
            xTable(4) = wFormSideGap + (wWidth * 3)
            'フォームのx個分のテーブル生成　縦座標をGET
            Dim yTable(3) As Integer
            yTable(1) = wFormGap
            yTable(2) = wFormGap + (wHeigh * 1)
            yTable(3) = wFormGap + (wHeigh * 2)
            '指定されたスクリーンを取得
            Dim stdScrn As Screen
            ' The device index comes from GetTowScrnWorkArea. With only one screen the second
            ' index stays 0, so both choices use the first screen.
            stdScrn = Screen.AllScreens(IIf(flgvalScrNo = 1, mainDviNo, scndDviNo))
            Dim stdLeft As Integer, stdTop As Integer
            Dim wFormNmb As Byte = 1
            For Each kpForm As Form In Application.OpenForms
                If kpForm.Text.IndexOf(kpFormTitleText, StringComparison.OrdinalIgnoreCase) >= 0 Then
                    '最小化していないフォームのみ処理する
                    If kpForm.WindowState <> FormWindowState.Minimized Then
                        ' The first window is maximized on the chosen screen to find its origin.
                        ' That window's Left and Top plus 8 become the base for every cell, and
                        ' then the window is restored.
                        If wFormNmb = 1 Then
                            kpForm.Location = stdScrn.Bounds.Location
                            kpForm.WindowState = FormWindowState.Maximized
                            stdLeft = kpForm.Left + 8
                            stdTop = kpForm.Top + 8
                            kpForm.WindowState = FormWindowState.Normal
                        End If
                        '';SerialNmb=FormTagNmb-(|FormTagNmb / wVBanNmb| - 1) * wVBanNmb
                        kpForm.Left = stdLeft + xTable(wFormNmb - ((Math.Ceiling(wFormNmb / wVBanNmb)) - 1) * wVBanNmb)
                        '';rowNmb=Math(|FormTagNmb / wVBanNmb|)
                        kpForm.Top = stdTop + yTable(Math.Ceiling(wFormNmb / wVBanNmb))
                        kpForm.Width = wWidth
                        kpForm.Height = wHeigh
                        kpForm.Activate()
                        wFormNmb += 1
                    End If
                End If
            Next
        End If
    End Sub

    ' キープフォームを重ねて表示する
    '      flgvalScrNo   = 1 メイン画面表示     = 2 セコンド画面
    '      （並べ方座標処理をここ中で行っている）
    Friend Sub KpFormShowShift(ByVal flgvalScrNo As Byte)
        ' Cascades the non-minimized keep windows on the chosen screen. Each window is offset
        ' diagonally by shftGap and set to the default keep size.
        Me.WindowState = FormWindowState.Minimized
        Dim mainWArWidth As Integer,
            mainWArHeight As Integer,
            scndWArWidth As Integer,
            scndWArHeight As Integer,
            mainDviNo As Byte,
            scndDviNo As Byte
        Call GetTowScrnWorkArea(mainWArWidth, mainWArHeight, scndWArWidth, scndWArHeight, mainDviNo, scndDviNo)
        '表示中のキープフォームをかぞえる
        Dim wkOpenForms As Byte = 0
        For Each kpForm As Form In Application.OpenForms
            If kpForm.Text.IndexOf(kpFormTitleText, StringComparison.OrdinalIgnoreCase) >= 0 Then
                If kpForm.WindowState <> FormWindowState.Minimized Then
                    wkOpenForms += 1
                End If
            End If
        Next
        'フォームのX座標Y座標をGET
        Dim stdScrn As Screen
        stdScrn = Screen.AllScreens(IIf(flgvalScrNo = 1, mainDviNo, scndDviNo))
        Dim stdLeft As Integer, stdTop As Integer
        Dim wFormNmb As Byte = 1
        Dim shftGap As Integer = 28
        ' The step shrinks so the last window still fits vertically. With a 1080-pixel screen and
        ' defKeepPicY 400, 20 windows keep 28 (960 ≤ 1080). 30 windows need 1240, so the step
        ' becomes Floor(680 / 30) = 22.
        If (wkOpenForms * shftGap) + defKeepPicY > stdScrn.Bounds.Height Then
            shftGap = Math.Floor((stdScrn.Bounds.Height - defKeepPicY) / wkOpenForms)
        End If
        For Each kpForm As Form In Application.OpenForms
            If kpForm.Text.IndexOf(kpFormTitleText, StringComparison.OrdinalIgnoreCase) >= 0 Then
                '最小化していないフォームのみ処理する
                If kpForm.WindowState <> FormWindowState.Minimized Then
                    If wFormNmb = 1 Then
                        kpForm.Location = stdScrn.Bounds.Location
                        kpForm.WindowState = FormWindowState.Maximized
                        stdLeft = kpForm.Left + 8
                        stdTop = kpForm.Top + 8
                        kpForm.WindowState = FormWindowState.Normal
                    End If
                    ' wFormNmb starts at 1, so even the first window is one step from the origin.
                    kpForm.Left = stdLeft + (shftGap * wFormNmb)
                    kpForm.Top = stdTop + (shftGap * wFormNmb)
                    kpForm.Size = New System.Drawing.Size(defKeepPicX, defKeepPicY)
                    kpForm.Activate()
                    wFormNmb += 1
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same screen split as GetTowScrnSize, but it returns work-area sizes, which exclude the
    ''' taskbar, and each screen's index in Screen.AllScreens. Values for a screen that does not
    ''' exist are left as the caller passed them.
    ''' </summary>
    Private Sub GetTowScrnWorkArea(ByRef mainWArWidth As Integer,
                                   ByRef mainWArHeight As Integer,
                                   ByRef scndWArWidth As Integer,
                                   ByRef scndWArHeight As Integer,
                                   ByRef mainDviNo As Byte,
                                   ByRef scndDviNo As Byte)
        Dim flgGetSecond As Boolean = False
        Dim sc As Screen, wkDviNo As Byte = 0
        For Each sc In Screen.AllScreens
            'プライマリスクリーンかどうか
            If sc.Bounds.X = 0 And sc.Bounds.Y = 0 Then
                'メイン
                mainWArWidth = sc.WorkingArea.Width
                mainWArHeight = sc.WorkingArea.Height
                mainDviNo = wkDviNo
            Else
                'セコンド
                If Not flgGetSecond Then
                    scndWArWidth = sc.WorkingArea.Width
                    scndWArHeight = sc.WorkingArea.Height
                    scndDviNo = wkDviNo
                    ' 複数のスクリーンの中からセコンド配列を取得した後は以降無視
                    flgGetSecond = True
                End If
            End If
            ' Counts every screen, so the indexes stay aligned with Screen.AllScreens.
            wkDviNo += 1
        Next
    End Sub
#End Region

    ''' <summary>
    ''' The cursor option is only usable together with the timer, matching the condition
    ''' AllDesktopToBmp checks before drawing the cursor.
    ''' </summary>
    Private Sub CkbTimer_CheckedChanged(sender As Object, e As EventArgs) Handles Ckb_Timer.CheckedChanged
        If Ckb_Timer.Checked Then
            Ckb_Cursor.Enabled = True
            Lbl_KakkoCsr.Enabled = True
        Else
            Ckb_Cursor.Enabled = False
            Lbl_KakkoCsr.Enabled = False
        End If
    End Sub
    Private Sub BtnOption_Click(sender As Object, e As EventArgs) Handles Btn_Option.Click
        Dim ptPosition As Point = System.Windows.Forms.Cursor.Position
        CntMenuStrip2.Show(ptPosition)
    End Sub
    ''' <summary>
    ''' Opens saved keep images that are not open yet. The message appears when nothing new was
    ''' opened, either because there were no files or because all were already shown.
    ''' </summary>
    Private Sub CMS2ShowKP_Click(sender As Object, e As EventArgs) Handles Cnt2_ShowkeepPic.Click
        Dim keepPicExist As Boolean
        Call ShowKeepHoldPic(keepPicExist)
        If keepPicExist = False Then
            MessageBox.Show("保持されている継続キープ画像がないか、" + vbCrLf +
                            "もしくは既に全て表示されています。",
                            myFileName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' Modal options dialog, disposed when it closes. Settings reach this form through its Friend
    ''' fields, not through a return value.
    ''' </summary>
    Private Sub CMS2Setup_Click(sender As Object, e As EventArgs) Handles Cnt2_Setup.Click
        Dim frmOption As FormOption = New FormOption
        With frmOption
            .ShowDialog(Me)
        End With
        frmOption.Dispose()
    End Sub
    Private Sub CMS2Version_Click(sender As Object, e As EventArgs) Handles Cnt2_Version.Click
        Dim frmVersion As FormVersion = New FormVersion
        With frmVersion
            .ShowDialog(Me)
        End With
        frmVersion.Dispose()
    End Sub

#Region "キープフォーム保持用ルーティン"
    'キープホールドファイルからキープウインドウを表示するルーチン
    Friend Sub ShowKeepHoldPic(ByRef flgDoShow As Boolean)
        Dim keepHoldFolder As String
        flgNoSaveUpdate = True
        ' 現在の起動中のキープフォームの名前情報取得
        Dim ctKpFrm As Byte
        Dim aryOpnKpFms(kpFormMax) As String
        Dim ctShowFrm As Byte
        For fmCnt As Integer = 0 To My.Application.OpenForms.Count - 1
            Dim wFm As Form = My.Application.OpenForms.Item(fmCnt)
            'キープフォームなら処理
            If wFm.Text.IndexOf(kpFormTitleText, StringComparison.OrdinalIgnoreCase) >= 0 Then
                ctKpFrm += 1
                ' A held title is "#Keep" plus three digits, so its date part starts at index 8;
                ' an unheld title starts it at index 7. Both parts are 21 characters long:
                ' "(yyyy/MM/dd HH:mm:ss)".
                aryOpnKpFms(ctKpFrm) = If(
                    Microsoft.VisualBasic.Left(wFm.Text, 1) = "#",
                    wFm.Text.Substring(8, 21),   ' ホールド中
                    wFm.Text.Substring(7, 21))   ' 非ホールド
                If Microsoft.VisualBasic.Left(wFm.Text, 1) = "#" Then
                    ' ホールド中で最小化されている場合は戻す
                    wFm.WindowState = FormWindowState.Normal
                End If
            End If
        Next
        ' No keep window is open, so tag numbering restarts at 1, as in ShowKeepWindow.
        If ctKpFrm = 0 Then
            kpFormTagNo = 1
        End If
        'keepHoldフォルダのキープHOLD用ファイル
        keepHoldFolder = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "keepHold")
        Dim lstFiles As IO.FileInfo() = GetFilesOrderByDate(keepHoldFolder)
        For Each cFname As IO.FileInfo In lstFiles
            Dim Fext As String = Path.GetExtension(cFname.Name)
            If Fext = ".png" Then
                'ファイル名から日付を除外させる objname+3+日付
                'ファイルタイトル分離
                ' 'keepHold'8文字の後に機能カラムを取得
                'キープカウント中の画面名と比較する(同じなら表示しない処理)
                'キープフォーム表示
                'キープフォームサイズ＆位置切替（情報があれば）
                Dim kpFileName As String = cFname.Name
                ' The 21 characters after the 8-character prefix are the date part.
                ' SaveKeepHoldFile stored them as full-width characters, since "/" and ":" cannot
                ' appear in file names, and StrConv Narrow turns them back so they match window
                ' titles.
                Dim orgName = StrConv(kpFileName.Substring(8, 21), VbStrConv.Narrow)
                Dim wFmLeft As Integer = 0
                Dim wFmTop As Integer = 0
                Dim wFmWidth As Integer = 0
                Dim wFmHeigh As Integer = 0
                Dim wFmModF As String = "N"
                Dim wFmTopMost As Byte = 0
                ' A full name has 53 characters: 8 prefix, 21 date, 5 left, 5 top, 4 width, 4
                ' height, 1 fit mode, 1 topmost, 4 ".png". A field that overflows its width
                ' changes the length, and then the saved bounds are ignored and defaults are used.
                If Len(kpFileName) = 53 Then
                    ' Left and top are 5 wide so a minus sign fits: "-0005" parses back to −5.
                    wFmLeft = Integer.Parse(kpFileName.Substring(29, 5))
                    wFmTop = Integer.Parse(kpFileName.Substring(34, 5))
                    wFmWidth = Integer.Parse(kpFileName.Substring(39, 4))
                    wFmHeigh = Integer.Parse(kpFileName.Substring(43, 4))
                    wFmModF = kpFileName.Substring(47, 1)
                    wFmTopMost = Byte.Parse(kpFileName.Substring(48, 1))
                End If
                'キープ表示中のファイルがまだ表示されていない
                If ctKpFrm = 0 Or (ctKpFrm > 0 And Not aryOpnKpFms.Contains(orgName)) Then
                    ' キープフォームにファイル情報表示
                    Dim frmKeepPic As FormKeepPic = New FormKeepPic
                    With frmKeepPic
                        'キープフォームへ表示
                        .Show()
                        ' ImageLocation loads the file by path into the picture box.
                        .PictureBox1.ImageLocation = cFname.FullName
                        .Tag = kpFormTagNo.ToString("D3")
                        '  キープフォームサイズ＆位置切替（情報があれば）
                        If wFmWidth > 0 Then
                            .StartPosition = FormStartPosition.Manual
                            .Left = wFmLeft
                            .Top = wFmTop
                            .Width = wFmWidth
                            .Height = wFmHeigh
                            ' "N" maps to 2, PictureBoxSizeMode.AutoSize, and "F" maps to 1,
                            ' PictureBoxSizeMode.StretchImage.
                            .PictureBox1.SizeMode = If(wFmModF = "N", 2, 1)         '(F)フィット/(N)ノーマル切り替え
                            .TopMost = If(wFmTopMost = 0, False, True)
                        Else
                            .StartPosition = FormStartPosition.WindowsDefaultLocation
                            .Size = New System.Drawing.Size(defKeepPicX, defKeepPicY)
                        End If
                        ' Rebuilds the held title with the same layout ShowKeepWindow uses plus
                        ' "#", which keeps the fixed substring offsets valid for this window.
                        .Text = "#Keep" & .Tag & orgName
                        .Refresh()
                        .Select()
                    End With
                    ' Fit-mode windows get the stretch layout. flgFirst True stops the file that
                    ' was just read from being saved again.
                    If wFmModF = "F" Then
                        Call KpPicBoxToFrmSize(kpFormTagNo, True)
                    End If
                    kpFormTagNo += 1
                    flgDoShow = True
                    ctShowFrm += 1
                    ' The limit counts windows that were already open plus those opened here. When
                    ' it is reached the routine stops early, still clearing flgNoSaveUpdate.
                    If ctKpFrm + ctShowFrm >= kpFormMax Then
                        MessageBox.Show("キープウインドウ最大数（" & kpFormMax & "）に" & vbLf &
                                    "達しましたので、これ以上表示できません。",
                                    myFileName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        flgNoSaveUpdate = False
                        Exit Sub
                    End If
                End If
            End If
        Next
        Me.Select()
        flgNoSaveUpdate = False
    End Sub

    ' NOTE:
    ' ファイルの作成日時の順に並べる
    ' ファイルタイプにかかわらず、新しくできたファイルが最後に入る
    Private Function GetFilesOrderByDate(ByVal Path As String) As IO.FileInfo()
        Dim dir As New IO.DirectoryInfo(Path)
        Dim files As IO.FileInfo() = dir.GetFiles
        ' ファイルの作成日時でソート
        Dim arrtime(files.Length - 1) As DateTime
        For i As Integer = 0 To files.Length - 1
            arrtime(i) = files(i).CreationTime
        Next
        Array.Sort(arrtime, files)
        Return files
    End Function

    ' キープファイルを削除
    Friend Sub DeleteKeepHoldFile(ByVal fmText As String)
        Dim keepHoldFolder As String = Path.GetDirectoryName(Application.ExecutablePath) + "\keepHold"
        ' The "#" is removed before the date part is cut at index 7, then converted to full width
        ' as in SaveKeepHoldFile. The trailing "*" in the search matches any bounds suffix, so
        ' every saved version for that window is deleted.
        Dim strCheckFName As String = strkeepHoldFNameTop + StrConv(fmText.Replace("#", "").Substring(7, 21), VbStrConv.Wide)
        Dim ary As String() =
            System.IO.Directory.GetFiles(
            keepHoldFolder, strCheckFName + "*.png")
        For Each fName As String In ary
            File.Delete(fName)
        Next
    End Sub

    ' キープファイル保存
    Friend Sub SaveKeepHoldFile(ByVal fmText As String, ByVal fmObj As Form, ByVal PictBox As PictureBox)
        ' 最初にkeepHoldFileを削除する
        Call DeleteKeepHoldFile(fmText)
        Dim keepHoldFolder As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "keepHold")
        ' 次に指定されているファイルを作成する
        'デフォルトのKeepフォーム名 + 日付
        Dim strOfficialFName As String = strkeepHoldFNameTop + StrConv(fmText.Substring(7, 21), VbStrConv.Wide)
        '位置・サイズをパディング加工してファイル名に付ける
        Dim wkFmLeft As String = If(fmObj.Left < 0, fmObj.Left.ToString("D4"), fmObj.Left.ToString("D5"))
        Dim wkFmTop As String = If(fmObj.Top < 0, fmObj.Top.ToString("D4"), fmObj.Top.ToString("D5"))
        Dim wkFmWidth As String = fmObj.Width.ToString("D4")
        Dim wkFmHeight As String = fmObj.Height.ToString("D4")
        ' "F" records StretchImage (fit); every other size mode is stored as "N".
        Dim wkFmStyle As String = If(PictBox.SizeMode = PictureBoxSizeMode.StretchImage, "F", "N")
        Dim wkFmTopMost As String = If(fmObj.TopMost = True, "1", "0")   ' 上に固定
        'キープフォルダに画像保存
        strOfficialFName += wkFmLeft + wkFmTop + wkFmWidth + wkFmHeight + wkFmStyle + wkFmTopMost
        ' Saves the picture box's current image as PNG, for windows loaded from a file as well as
        ' for new captures.
        PictBox.Image.Save(Path.Combine(keepHoldFolder, strOfficialFName + ".png"),
                           System.Drawing.Imaging.ImageFormat.Png)
    End Sub

    ' キープファイル更新時刻書き込み
    Friend Sub UpdateKeepHoldFile(ByVal strCheckFName As String)
        Dim keepHoldFolder As String = Path.GetDirectoryName(Application.ExecutablePath) + "\keepHold"
        Dim chainedEnum As IEnumerable(Of String) =
            System.IO.Directory.EnumerateFiles(keepHoldFolder, strCheckFName + "*.png")
        System.IO.File.SetCreationTime(chainedEnum(0), Date.Now)
    End Sub

    ' キープ保持ファイルを取得して件数をリターンする
    Friend Function CheckExistKeepHoldFileCount() As Byte
        Dim strCheckFName As String = "keepHold*.png"
        Dim ctKpFrm As Byte
        Dim keepHoldDir As DirectoryInfo
        keepHoldDir = New DirectoryInfo(Path.GetDirectoryName(Application.ExecutablePath) + "\keepHold")
        If Not keepHoldDir.Exists Then
            keepHoldDir.Create()
        End If
        Dim ary As String() = System.IO.Directory.GetFiles(
            keepHoldDir.ToString, strCheckFName)
        ctKpFrm = ary.Count()
        Return ctKpFrm
    End Function
#End Region

    '設定ファイルの読み込み
    Private Sub ReadSetingFile()
        If Not System.IO.File.Exists(strSetingFileName) Then Exit Sub
        Dim stlWork As String
        Dim strmrSetingFile As New IO.StreamReader(strSetingFileName, System.Text.Encoding.Default)
        Try
            ' stlWork is a String, so the parsed number is stored as text and converted back to a
            ' number for each comparison and assignment.
            stlWork = Byte.Parse(strmrSetingFile.ReadLine())
            If stlWork < 1 Or stlWork > 10 Then Throw New Exception
            defTimerSecond = stlWork
            defZoomOnOff = Boolean.Parse(strmrSetingFile.ReadLine())
            defCapSizeShow = Boolean.Parse(strmrSetingFile.ReadLine())
            defTaskbarHide = Boolean.Parse(strmrSetingFile.ReadLine())
            defAftCapAction = Byte.Parse(strmrSetingFile.ReadLine())
            stlWork = Integer.Parse(strmrSetingFile.ReadLine())
            If stlWork < 300 Or stlWork > 800 Then Throw New Exception
            defKeepPicX = stlWork
            stlWork = Integer.Parse(strmrSetingFile.ReadLine())
            ' Default keep height must be 200 to 600, the range the settings dialog accepts.
            If stlWork < 200 Or stlWork > 600 Then Throw New Exception
            defKeepPicY = stlWork
            ' Assigned from text without a range check. FormMain_Shown simply ignores values other
            ' than 1, 3 and 4.
            defKphPicShow = strmrSetingFile.ReadLine()
            defKeepPicFldr = strmrSetingFile.ReadLine()
            defRerunCapkey = Byte.Parse(strmrSetingFile.ReadLine())
            defKeepPicRealSize = Boolean.Parse(strmrSetingFile.ReadLine())
            defOpenMinimize = Boolean.Parse(strmrSetingFile.ReadLine())
        Catch ex As Exception
        End Try
        ' Closing happens after the Try block, so the reader is closed even when parsing stopped
        ' early.
        strmrSetingFile.Close()
    End Sub
    '設定ファイルの更新（書き換え）を行うルーティン
    Friend Sub WriteSetingFile()
        Try
            Dim strmrSetingFile As New IO.StreamWriter(strSetingFileName, False, System.Text.Encoding.Default)
            strmrSetingFile.WriteLine(defTimerSecond.ToString)
            strmrSetingFile.WriteLine(defZoomOnOff.ToString)
            strmrSetingFile.WriteLine(defCapSizeShow.ToString)
            strmrSetingFile.WriteLine(defTaskbarHide.ToString)
            strmrSetingFile.WriteLine(defAftCapAction.ToString)
            strmrSetingFile.WriteLine(defKeepPicX.ToString)
            strmrSetingFile.WriteLine(defKeepPicY.ToString)
            strmrSetingFile.WriteLine(defKphPicShow.ToString)
            strmrSetingFile.WriteLine(defKeepPicFldr)
            strmrSetingFile.WriteLine(defRerunCapkey)
            strmrSetingFile.WriteLine(defKeepPicRealSize)
            strmrSetingFile.WriteLine(defOpenMinimize)
            strmrSetingFile.Close()
        Catch ex As Exception
        End Try
    End Sub

    ' イベント
    Private Sub BtnTimrCancel_Click(sender As Object, e As EventArgs) Handles Btn_TimrCancel.Click
        ' Only sets the flag. The countdown loop sees it within 500 ms and ends the wait.
        flgTimerExit = True
    End Sub

    ''' <summary>
    ''' Runs on the UI thread through Invoke from the countdown task. At 1 the cancel button is
    ''' disabled, so the last second cannot be cancelled.
    ''' </summary>
    Private Sub ShowEndTime()
        Lbl_ShowTimeVal.Text = endTime.ToString
        If endTime = 1 Then
            Btn_TimrCancel.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Moves the cancel panel into the visible strip at y 53 and disables the main buttons, so no
    ''' second capture can start during the countdown.
    ''' </summary>
    Private Sub CancelBotmShowON()
        Cmb_AftCapSlct.Visible = False
        Lbl_AftSlctText.Visible = False
        Pnl_TimerCancel.Location = New Point(6, 53)
        Btn_TimrCancel.Enabled = True
        Pnl_TimerCancel.Enabled = True
        Pnl_MainBtn.Enabled = False
    End Sub

    Private Sub CancelBotmShowOFF()
        Cmb_AftCapSlct.Visible = True
        Lbl_AftSlctText.Visible = True
        ' y 173 is below the 125-pixel form height set in Load, which hides the panel again.
        Pnl_TimerCancel.Location = New Point(6, 173)
        Pnl_MainBtn.Enabled = True
    End Sub
    'マウスエンターボタン
    Private Sub Button_MouseEnter(sender As Object, e As EventArgs) Handles Btn_CapFree.MouseEnter,
                                                                            Btn_CapWind.MouseEnter,
                                                                            Btn_CapDsktp.MouseEnter,
                                                                            Btn_Option.MouseEnter,
                                                                            Btn_TimrCancel.MouseEnter
        Dim buttonBase As Button = CType(sender, Button)

        ' Hover colour. BtnCapFreeWind_Click and Button_MouseLeave reset it to
        ' SystemColors.Control.
        buttonBase.BackColor = Color.FromArgb(229, 241, 251)

    End Sub
    'マウスリーヴから元の色
    Private Sub Button_MouseLeave(sender As Object, e As EventArgs) Handles Btn_CapFree.MouseLeave,
                                                                            Btn_CapWind.MouseLeave,
                                                                            Btn_CapDsktp.MouseLeave,
                                                                            Btn_Option.MouseLeave,
                                                                            Btn_TimrCancel.MouseLeave

        Dim buttonBase As Button = CType(sender, Button)
        buttonBase.BackColor = SystemColors.Control

    End Sub

    'マウスエンターCB
    Private Sub ComboBox_MouseEnter(sender As Object, e As EventArgs) Handles Cmb_AftCapSlct.MouseEnter
        Dim cbBase As ComboBox = CType(sender, ComboBox)
        Dim oldFont As Font = cbBase.Font
        ' A new Font is built from the old one with the bold style. The old font is disposed only
        ' when the control actually took the new object, so a font still in use is never released.
        cbBase.Font = New Font(oldFont, FontStyle.Bold)
        If cbBase.Font IsNot oldFont Then oldFont.Dispose()
    End Sub

    Private Sub ComboBox_MouseLeave(sender As Object, e As EventArgs) Handles Cmb_AftCapSlct.MouseLeave
        Dim cbBase As ComboBox = CType(sender, ComboBox)
        Dim oldFont As Font = cbBase.Font
        cbBase.Font = New Font(oldFont, FontStyle.Regular)
        If cbBase.Font IsNot oldFont Then oldFont.Dispose()
    End Sub

    Private Sub CkbTimer_MouseEnter(sender As Object, e As EventArgs) Handles Ckb_Timer.MouseEnter
        Dim oldFont As Font = Ckb_Timer.Font
        Ckb_Timer.Font = New Font(oldFont, FontStyle.Bold)
        If Ckb_Timer.Font IsNot oldFont Then oldFont.Dispose()
    End Sub

    Private Sub CkbTimer_MouseLeave(sender As Object, e As EventArgs) Handles Ckb_Timer.MouseLeave
        Dim oldFont As Font = Ckb_Timer.Font
        Ckb_Timer.Font = New Font(oldFont, FontStyle.Regular)
        If Ckb_Timer.Font IsNot oldFont Then oldFont.Dispose()
    End Sub

    Private Sub CkbCursor_MouseEnter(sender As Object, e As EventArgs) Handles Ckb_Cursor.MouseEnter,
                                                                               Lbl_KakkoCsr.MouseEnter
        ' Entering either the check box or its label highlights both, so the pair reads as one
        ' control.
        Dim oldFonts As Font() = {Ckb_Cursor.Font, Lbl_KakkoCsr.Font}
        Ckb_Cursor.Font = New Font(oldFonts(0), FontStyle.Bold)
        Lbl_KakkoCsr.Font = New Font(oldFonts(1), FontStyle.Bold)
        If Ckb_Cursor.Font IsNot oldFonts(0) Then oldFonts(0).Dispose()
        If Lbl_KakkoCsr.Font IsNot oldFonts(1) Then oldFonts(1).Dispose()
    End Sub

    Private Sub CkbCursor_MouseLeave(sender As Object, e As EventArgs) Handles Ckb_Cursor.MouseLeave,
                                                                               Lbl_KakkoCsr.MouseLeave
        Dim oldFonts As Font() = {Ckb_Cursor.Font, Lbl_KakkoCsr.Font}
        Ckb_Cursor.Font = New Font(oldFonts(0), FontStyle.Regular)
        Lbl_KakkoCsr.Font = New Font(oldFonts(1), FontStyle.Regular)
        If Ckb_Cursor.Font IsNot oldFonts(0) Then oldFonts(0).Dispose()
        If Lbl_KakkoCsr.Font IsNot oldFonts(1) Then oldFonts(1).Dispose()
    End Sub


    Private Sub ComboBox_KeyDown(sender As Object, e As KeyEventArgs) Handles Cmb_AftCapSlct.KeyDown
        'コンボボックス内の矢印キーにより誤操作を防ぐ
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Only in hide-from-taskbar mode: minimizing turns the taskbar button on and runs
    ''' MainFormMinimize, while any other state turns it off again. flgMainFmMining stops the
    ''' SizeChanged events that MainFormMinimize raises from re-entering this code.
    ''' </summary>
    Private Sub FormMain_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        If defTaskbarHide Then
            If flgMainFmMining Then
                Exit Sub
            End If
            If Me.WindowState = FormWindowState.Minimized Then
                flgMainFmMining = True
                ShowInTaskbar = True
                MainFormMinimize()
                flgMainFmMining = False
            Else
                ShowInTaskbar = False
                Me.Select()
            End If
        End If
    End Sub

    'MainFormの最小化
    Private Sub MainFormMinimize()
        Opacity = 0
        Me.WindowState = FormWindowState.Normal
        Me.Refresh()
        Me.WindowState = FormWindowState.Minimized
        Opacity = 1
    End Sub
End Class
End Namespace
