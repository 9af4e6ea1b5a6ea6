' Runs a free-selection screen capture on an overlay form: a left-button drag draws a dashed
' guide, and release copies the screen area inside it into a bitmap for FormMain.AfterCapImg. The
' drag state lives on FormMain. MouseDown sets sPos and ePos, MouseMove and DrawFreeLine update
' ePos and set flgDoMouseDown, and MouseUp reads them. The last accepted rectangle is kept in the
' bfr fields so F1 or F12 can repeat it. Form coordinates are shifted by dispLeft and dispTop to
' get screen coordinates. Shown resets the drag flags, and Closed restores the main form and
' releases bmpAllDesktop.
Imports System.Threading
Imports System.Windows.Forms

Namespace Torudake
Public Class FormCpFree

    Private Sub FormCpFree_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        If e.Button = MouseButtons.Right Then
            Thread.Sleep(250)
            Me.Close()
        ElseIf e.Button = MouseButtons.Left Then
            ' Both points start at the press point, so the selection is empty until the mouse
            ' moves. MouseUp later uses ePos as the far corner.
            FormMain.sPos = e
            FormMain.ePos = e
        End If
    End Sub

    Private Sub FormCpFree_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        FormFreeZoom.Activate()

        If e.Button = MouseButtons.Left Then
            Call DrawFreeLine(e.Location)
            ' ePos holds the last dragged position, and MouseUp reads it instead of its own event
            ' location.
            FormMain.ePos = e
        End If

        If FormFreeZoom.Visible And Not FormMain.flgSizeShowStop Then
            ' The bitmap is half the picture box size, so the zoom form shows it doubled. The
            ' source is offset by a quarter to centre the cursor; e.g. a 200x160 box copies 100x80
            ' from cursor minus (50,40). Only the part on the screen is copied, to the same place
            ' in the bitmap; near an edge the rest stays empty.
            Dim bmp As New Bitmap(CInt(FormFreeZoom.PictureBox1.Width / 2), CInt(FormFreeZoom.PictureBox1.Height / 2), Imaging.PixelFormat.Format32bppArgb)
            Dim g As Graphics = Graphics.FromImage(bmp)
            Dim srcRect As New Rectangle(New Point(CInt(e.X + FormMain.dispLeft - (FormFreeZoom.PictureBox1.Width / 4)), CInt(e.Y + FormMain.dispTop - (FormFreeZoom.PictureBox1.Height / 4))), bmp.Size)
            Dim onScreen As Rectangle = Rectangle.Intersect(srcRect, New Rectangle(FormMain.dispLeft, FormMain.dispTop, FormMain.dispWidth, FormMain.dispHeigh))
            '画面をコピーする
            g.CopyFromScreen(onScreen.Location, New Point(onScreen.X - srcRect.X, onScreen.Y - srcRect.Y), onScreen.Size, CopyPixelOperation.SourceCopy)
            g.Dispose()
            'Imageプロパティにセット
            Dim oldBmp As Image = FormFreeZoom.PictureBox1.Image
            FormFreeZoom.PictureBox1.Image = bmp
            If oldBmp IsNot Nothing Then oldBmp.Dispose()
            FormFreeZoom.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Redraws the guide from the press point sPos to eLocation. It is called on mouse move, and
    ''' also from KeyDown when the repeat key toggles full-line mode during a drag.
    ''' </summary>
    Friend Sub DrawFreeLine(eLocation As Point)
        Dim grp As Graphics = Me.CreateGraphics
        Dim pen As Pen = New Pen(Color.Red)
        pen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash

        ' Drawing through CreateGraphics is not kept by the form, so this repaint wipes the
        ' previous guide before the new one is drawn.
        Me.Refresh()

        ' The corners are normalised so a drag in any direction works. For example, a press at
        ' (300,200) and a cursor at (100,50) give x 100..300 and y 50..200.
        Dim drSX As Integer = Math.Min(FormMain.sPos.X, eLocation.X)
        Dim drEX As Integer = Math.Max(FormMain.sPos.X, eLocation.X)
        Dim drSY As Integer = Math.Min(FormMain.sPos.Y, eLocation.Y)
        Dim drEY As Integer = Math.Max(FormMain.sPos.Y, eLocation.Y)

        ' A drag wider and taller than one pixel arms the capture. Until then MouseUp does
        ' nothing, so a plain click never captures.
        If drEX - drSX > 1 And drEY - drSY > 1 Then FormMain.flgDoMouseDown = True

        ' In full-line mode the two x edges and two y edges run across the form as long lines
        ' instead of forming a box.
        If FormMain.flgFullLineOn Then  '全画面表示ON
            grp.DrawLine(pen, drSX, 0, drSX, 2000)
            grp.DrawLine(pen, drEX, 0, drEX, 2000)
            grp.DrawLine(pen, 0, drSY, 5000, drSY)
            grp.DrawLine(pen, 0, drEY, 5000, drEY)
        Else
            grp.DrawRectangle(pen, drSX, drSY, drEX - drSX, drEY - drSY)
        End If

        If FormMain.defCapSizeShow And Not FormMain.flgSizeShowStop Then
            CaptureSizeShow(drSX, drSY, drEX, drEY)
        End If

        grp.Dispose()
        pen.Dispose()

    End Sub


    Private Sub FormCpFree_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        ' Without an armed drag the release is ignored and the overlay stays open.
        If Not FormMain.flgDoMouseDown Then Exit Sub

        If e.Button = MouseButtons.Left Then
            Me.Label1.Visible = False

            Me.Refresh()

            Dim grp As Graphics = Me.CreateGraphics
            Dim pen As Pen = New Pen(Color.Red)
            pen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash

            Dim drSX As Integer = Math.Min(FormMain.sPos.X, FormMain.ePos.X)
            Dim drEX As Integer = Math.Max(FormMain.sPos.X, FormMain.ePos.X)
            Dim drSY As Integer = Math.Min(FormMain.sPos.Y, FormMain.ePos.Y)
            Dim drEY As Integer = Math.Max(FormMain.sPos.Y, FormMain.ePos.Y)

            grp.DrawRectangle(pen, drSX, drSY, drEX - drSX, drEY - drSY)

            ' This second repaint erases the rectangle drawn just above, so the guide is gone from
            ' the form before DoCapture reads the screen.
            Me.Refresh()

            grp.Dispose()
            pen.Dispose()

            Call DoCapture(drSX, drEX, drSY, drEY)

            FormMain.flgDoMouseDown = False

            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Copies the inclusive area from (drSX,drSY) to (drEX,drEY), given in form coordinates, and
    ''' records it for a later repeat.
    ''' </summary>
    Friend Sub DoCapture(drSX As Integer, drEX As Integer, drSY As Integer, drEY As Integer)

        ' Spans under two pixels are rejected, the same threshold DrawFreeLine uses to arm a drag;
        ' a rejected rectangle also leaves the bfr fields unchanged.
        If drEX - drSX < 2 Or drEY - drSY < 2 Then Exit Sub

        FormFreeZoom.Visible = False

        ' The bounds are inclusive, hence the +1: a drag from x=100 to x=300 gives a bitmap 201
        ' pixels wide.
        Dim img As New Bitmap(drEX - drSX + 1, drEY - drSY + 1, Imaging.PixelFormat.Format32bppArgb)
        Dim g As Graphics = Graphics.FromImage(img)
        g.CopyFromScreen(New Point(drSX + FormMain.dispLeft, drSY + FormMain.dispTop), New Point(0, 0), img.Size, CopyPixelOperation.SourceCopy)
        g.Dispose()

        Call FormMain.AfterCapImg(img)  '画像処理

        ' The bitmap is disposed here only for the show-copy choice; for any other selection it is
        ' left undisposed after AfterCapImg.
        If FormMain.Cmb_AftCapSlct.SelectedItem = FormMain.strCbShowCopy Then
            img.Dispose()     '　リソース解放
        End If

        ' These are stored only after the size check passes. KeyDown and Shown treat them as "no
        ' previous rectangle" when all four are zero.
        FormMain.bfrSX = drSX : FormMain.bfrEX = drEX : FormMain.bfrSY = drSY : FormMain.bfrEY = drEY

    End Sub

    Private Sub FormCpFree_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Location = New Point(0, 0)
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Escape hides the zoom form and closes. The repeat key is F1 when defRerunCapkey is 0 and F12
    ''' otherwise, and the arrow keys nudge the cursor.
    ''' </summary>
    Private Sub FormCpFree_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            FormFreeZoom.Visible = False
            Me.Close()
        Else
            Dim key As Keys
            If FormMain.defRerunCapkey = 0 Then
                key = Keys.F1
            Else
                key = Keys.F12
            End If

            If e.KeyCode = key Then
                ' Outside a drag, any non-zero stored value counts as a previous rectangle, which
                ' is captured again before the form closes at once.
                If (Math.Abs(FormMain.bfrSX) + Math.Abs(FormMain.bfrEX) + Math.Abs(FormMain.bfrSY) + Math.Abs(FormMain.bfrEY)) > 0 And Not FormMain.flgDoMouseDown Then
                    DoCapture(FormMain.bfrSX, FormMain.bfrEX, FormMain.bfrSY, FormMain.bfrEY)
                    Me.Close()
                    Exit Sub
                ElseIf FormMain.flgDoMouseDown Then
                    FormMain.flgFullLineOn = Not FormMain.flgFullLineOn
                    Dim eLocation As Point = Me.PointToClient(System.Windows.Forms.Cursor.Position)
                    Call DrawFreeLine(eLocation)
                End If
            End If


            ' The arrow keys move the real cursor by one pixel for fine placement; Escape never
            ' reaches this code, and a repeat capture exits before it.
            Dim curX, curY As Integer

            curX = System.Windows.Forms.Cursor.Position.X
            curY = System.Windows.Forms.Cursor.Position.Y

            Select Case e.KeyCode
                Case Keys.Left      ' ←キーが押されたとき
                    System.Windows.Forms.Cursor.Position = New Point(curX - 1, curY)
                Case Keys.Right     ' →キーが押されたとき
                    System.Windows.Forms.Cursor.Position = New Point(curX + 1, curY)
                Case Keys.Up        ' ↑キーが押されたとき
                    System.Windows.Forms.Cursor.Position = New Point(curX, curY - 1)
                Case Keys.Down      ' ↓キーが押されたとき
                    System.Windows.Forms.Cursor.Position = New Point(curX, curY + 1)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Reopens the zoom form centred on the double-click point in screen coordinates. For example,
    ''' a 300x200 zoom form at client (500,400) with zero offsets lands at (350,300).
    ''' </summary>
    Private Sub FormCpFree_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles Me.MouseDoubleClick
        If e.Button = MouseButtons.Left Then
            Dim dblX As Integer = CInt(e.X + FormMain.dispLeft - (FormFreeZoom.Width / 2))
            Dim dblY As Integer = CInt(e.Y + FormMain.dispTop - (FormFreeZoom.Height / 2))
            FormFreeZoom.Visible = True
            FormFreeZoom.Location = New Point(dblX, dblY)
        End If
    End Sub

    ''' <summary>
    ''' Brings the main form back unminimised, fully opaque and focused on the free-capture button.
    ''' </summary>
    Private Sub FormCpFree_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        If FormMain.WindowState = FormWindowState.Minimized Then
            FormMain.WindowState = FormWindowState.Normal
        End If
        FormMain.Opacity = 1
        FormMain.Visible = True
        FormMain.Select()
        FormMain.Btn_CapFree.Select()

        ' If bmpAllDesktop is already Nothing, Dispose throws, and the exception is caught here so
        ' closing still completes.
        Try
            FormFreeZoom.Visible = False
            FormMain.bmpAllDesktop.Dispose()
            FormMain.bmpAllDesktop = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub FormCpFree_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim fm As Form

        ' If no form of this application is active after activation, an Escape keystroke is sent.
        Activate()
        fm = Form.ActiveForm
        If fm Is Nothing Then
            SendKeys.SendWait("{ESC}")
        End If

        ' With no stored rectangle the zoom form is shown first. Its visibility is then set from
        ' defZoomOnOff in every case.
        If (Math.Abs(FormMain.bfrSX) + Math.Abs(FormMain.bfrEX) + Math.Abs(FormMain.bfrSY) + Math.Abs(FormMain.bfrEY)) = 0 Then
            FormFreeZoom.Show()
        End If

        If FormMain.defZoomOnOff Then
            FormFreeZoom.Visible = True
        Else
            FormFreeZoom.Visible = False
        End If

        ' These are reset each time the overlay opens, so a drag or full-line mode from an earlier
        ' session does not carry over.
        FormMain.flgDoMouseDown = False
        FormMain.flgFullLineOn = False

    End Sub

    Private Sub FormCpFree_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        Me.Button_Dmy.Show()
        Me.Button_Dmy.PerformClick()
        Me.Button_Dmy.Hide()
    End Sub

    ''' <summary>
    ''' Shows the inclusive selection size in Label1, centred on the selection. For example, corners
    ''' (100,50)-(300,200) give "201 x 151" with the label at (150,115).
    ''' </summary>
    Private Sub CaptureSizeShow(sx As Integer, sy As Integer, ex As Integer, ey As Integer)
        Dim dsX As Integer = Math.Abs(ex - sx) + 1
        Dim dsY As Integer = Math.Abs(ey - sy) + 1
        ' Selections up to 100 wide or 20 tall hide the label; the centring subtracts half of
        ' 100x20.
        If dsX <= 100 Or dsY <= 20 Then
            Me.Label1.Visible = False
            Exit Sub
        Else
            Me.Label1.Visible = True
            Me.Label1.Text = dsX.ToString & " x " & dsY.ToString

            Dim lbX As Integer = Math.Min(sx, ex) + (Math.Max(sx, ex) - Math.Min(sx, ex)) / 2 - 50
            Dim lbY As Integer = Math.Min(sy, ey) + (Math.Max(sy, ey) - Math.Min(sy, ey)) / 2 - 10

            Me.Label1.Location = New Point(lbX, lbY)
        End If

    End Sub

End Class
End Namespace
