Imports System.Threading

Namespace Torudake
''' <summary>
''' Window capture overlay, shown over the whole virtual screen with the desktop snapshot as its
''' background. The windows are the ones CaptureSelectWindow stored in FormMain's arrays, topmost
''' first, with bounds relative to the snapshot.
''' </summary>
Public Class FormCpWindow
    ''' <summary>
    ''' Array index of the outlined window; 0 while the pointer is over none.
    ''' </summary>
    Private winNo As Integer

    Private Sub FormCpWindow_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Location = New Point(0, 0)
        Me.Activate()
    End Sub

    ''' <summary>
    ''' The first window, in array order, whose rectangle holds the point; 0 if none does. Right and
    ''' bottom are outside the window.
    ''' </summary>
    Private Function FindWindowAt(pt As Point) As Integer
        For i As Integer = 1 To FormMain.aryWinCount
            If pt.X >= FormMain.aryWinLeft(i) And pt.X < FormMain.aryWinRight(i) And
               pt.Y >= FormMain.aryWinTop(i) And pt.Y < FormMain.aryWinBottom(i) Then
                Return i
            End If
        Next
        Return 0
    End Function

    Private Sub FormCpWindow_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        Dim hitNo As Integer = FindWindowAt(e.Location)
        If hitNo = winNo Then Exit Sub
        winNo = hitNo
        ' Drawing through CreateGraphics is not kept, so the refresh wipes the previous outline.
        Me.Refresh()
        If winNo = 0 Then Exit Sub
        Dim grp As Graphics = Me.CreateGraphics
        Dim pen As Pen = New Pen(Color.Red)
        pen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        grp.DrawRectangle(pen, FormMain.aryWinLeft(winNo), FormMain.aryWinTop(winNo),
                          FormMain.aryWinRight(winNo) - FormMain.aryWinLeft(winNo) - 1,
                          FormMain.aryWinBottom(winNo) - FormMain.aryWinTop(winNo) - 1)
        grp.Dispose()
        pen.Dispose()
    End Sub

    Private Sub FormCpWindow_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        If e.Button = MouseButtons.Right Then
            Thread.Sleep(250)
            Me.Close()
        End If
    End Sub

    Private Sub FormCpWindow_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        If e.Button <> MouseButtons.Left Then Exit Sub
        Dim capNo As Integer = FindWindowAt(e.Location)
        ' A click where no window is leaves the overlay open.
        If capNo = 0 Then Exit Sub

        ' The refresh erases the outline before the screen is copied.
        Me.Refresh()
        Dim img As New Bitmap(FormMain.aryWinRight(capNo) - FormMain.aryWinLeft(capNo),
                              FormMain.aryWinBottom(capNo) - FormMain.aryWinTop(capNo), Imaging.PixelFormat.Format32bppArgb)
        Dim g As Graphics = Graphics.FromImage(img)
        g.CopyFromScreen(New Point(FormMain.aryWinLeft(capNo) + FormMain.dispLeft, FormMain.aryWinTop(capNo) + FormMain.dispTop),
                         New Point(0, 0), img.Size, CopyPixelOperation.SourceCopy)
        g.Dispose()

        Call FormMain.AfterCapImg(img)  '画像処理

        ' Only the clipboard choice releases the bitmap here.
        If FormMain.Cmb_AftCapSlct.SelectedItem = FormMain.strCbShowCopy Then
            img.Dispose()
        End If
        Me.Close()
    End Sub

    Private Sub FormCpWindow_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub FormCpWindow_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        If FormMain.WindowState = FormWindowState.Minimized Then
            FormMain.WindowState = FormWindowState.Normal
        End If
        FormMain.Opacity = 1
        FormMain.Visible = True
        FormMain.Select()
        FormMain.Btn_CapWind.Select()

        Try
            FormMain.bmpAllDesktop.Dispose()
            FormMain.bmpAllDesktop = Nothing
        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
