' A movable zoom window that the user drags with the left mouse button, hides with a left
' double-click and drives from the keyboard. Mouse down records where the press landed inside the
' clicked control, and each move with the button held shifts the form by the distance from that
' point. Key handling reads and writes shared fields on FormMain: Escape closes FormMain.FrmCpFree
' and hides this form, the rerun key either repeats the previous capture or toggles full-line
' drawing, and arrow keys nudge the cursor by one pixel.
Namespace Torudake
Public Class FormFreeZoom

    Private mousePoint As Point

    Private Sub FormFreeZoom_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown, PictureBox1.MouseDown, Label1.MouseDown, Label2.MouseDown
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            'button1でマウスがクリックされている間は、mosuePointにマウスのカーソル位置が格納される
            mousePoint = new Point(e.X, e.Y)
        End If
    End Sub

    Private Sub FormFreeZoom_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove, PictureBox1.MouseMove, Label1.MouseMove, Label2.MouseMove
        ' The shift is the pointer's offset from the recorded press point, e.g. press at (10,5)
        ' then move to (13,5) moves the form 3 pixels right.
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            'button1でマウスがクリックされている間は、フォームの位置が変更される
            Me.Location = New Point(Me.Location.X + e.X - Me.mousePoint.X, Me.Location.Y + e.Y - Me.mousePoint.Y)
        End If
    End Sub

    Private Sub FormFreeZoom_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Activate()
    End Sub

    Private Sub PictureBox1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles Me.MouseDoubleClick, PictureBox1.MouseDoubleClick, Label1.MouseDoubleClick, Label2.MouseDoubleClick
        If e.Button = MouseButtons.Left Then
            Me.Visible = False
        End If
    End Sub
    Private Sub FormFreeZoom_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Dim rerun As Keys

        If e.KeyCode = Keys.Escape Then
            FormMain.FrmCpFree.Close()
            Me.Visible = False
            Return
        End If

        ' A defRerunCapkey of 0 selects F1, and any other value selects F12.
        If FormMain.defRerunCapkey = 0 Then
            rerun = Keys.F1
        Else
            rerun = Keys.F12
        End If
        If e.KeyCode = rerun Then
            ' A previous area counts as set when any of its four stored coordinates is nonzero,
            ' and it is recaptured only when no mouse drag is in progress.
            If (Math.Abs(FormMain.bfrSX) + Math.Abs(FormMain.bfrEX) +
                Math.Abs(FormMain.bfrSY) + Math.Abs(FormMain.bfrEY)) > 0 And FormMain.flgDoMouseDown = False Then
                FormCpFree.DoCapture(FormMain.bfrSX, FormMain.bfrEX,
                                     FormMain.bfrSY, FormMain.bfrEY)
                FormMain.FrmCpFree.Close()
                Return
            End If
            If FormMain.flgDoMouseDown = True Then
                FormMain.flgFullLineOn = Not FormMain.flgFullLineOn
                Dim pos As Point = Cursor.Position
                FormCpFree.DrawFreeLine(pos)
                ' The size display stays stopped while a left/right key pair that ends where it
                ' began is sent, and at X 0 the order is reversed so the first step does not start
                ' at the screen edge.
                FormMain.flgSizeShowStop = True
                ' centering  LEFT/RIGHT  key off use
                If pos.X = 0 Then
                    System.Windows.Forms.SendKeys.SendWait("{RIGHT}")
                    System.Windows.Forms.SendKeys.SendWait("{LEFT}")
                Else
                    System.Windows.Forms.SendKeys.SendWait("{LEFT}")
                    System.Windows.Forms.SendKeys.SendWait("{RIGHT}")
                End If
                FormMain.flgSizeShowStop = False
            End If
        End If

        ' The arrow keys are still handled after the rerun branch unless that branch returned.
        Dim curX As Integer = Cursor.Position.X
        Dim curY As Integer = Cursor.Position.Y
        Select Case e.KeyCode
            Case Keys.Left
                Cursor.Position = New Point(curX - 1, curY)
            Case Keys.Right
                Cursor.Position = New Point(curX + 1, curY)
            Case Keys.Up
                Cursor.Position = New Point(curX, curY - 1)
            Case Keys.Down
                Cursor.Position = New Point(curX, curY + 1)
        End Select
    End Sub

    Private Sub FormFreeZoom_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        PictureBox1.Dispose() : PictureBox1 = Nothing
    End Sub
End Class
End Namespace
