' Shows one captured image in a small window that the user drags with the left button, fits to the
' picture by double-click, and drives through a right-click menu: copy, save to a file, resize the
' picture box, toggle always-on-top, hold or release the window, and act on all such windows at
' once. Most work is passed to FormMain, with Me.Tag naming this window there. A "#" at the start
' of the title is the shared marker that a window is held. The menu, move, resize, activate and
' close handlers all check that marker to save, update or delete its stored record.
' FormMain.flgNoSaveUpdate turns off the automatic saves.
Namespace Torudake
Public Class FormKeepPic
    ''' <summary>
    ''' The size before the last double-click fit; the next double-click restores it.
    ''' </summary>
    Dim bfrWidth As Integer
    Dim bfrHeigh As Integer
    ''' <summary>
    ''' The size right after the last fit; a double-click only restores when the window still has
    ''' exactly this size.
    ''' </summary>
    Dim fitWidth As Integer
    Dim fitHeigh As Integer
    ''' <summary>
    ''' Where the left button went down, in the coordinates of whichever control raised the event;
    ''' MouseMove measures drag offsets from it.
    ''' </summary>
    Dim mousePoint As Point

    '--------------------------------------------------------------------------------
    Private Sub FormKeepPic_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown, Me.MouseDown

        '[左クリックによる開始]
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            'mousePointを取得
            mousePoint = New Point(e.X, e.Y)
        End If

        '[右クリックによるメニュー切替]
        If (e.Button And MouseButtons.Right) = MouseButtons.Right Then
            ' The multi-screen items 411, 412, 421 and 422 appear only when more than one screen
            ' exists; on a single screen, the 410 and 420 handlers do the work instead.
            If Screen.AllScreens.Length = 1 Then
                RightMenu411.Visible = False
                RightMenu421.Visible = False
                RightMenu412.Visible = False
                RightMenu422.Visible = False
            Else
                RightMenu411.Visible = True
                RightMenu421.Visible = True
                RightMenu412.Visible = True
                RightMenu422.Visible = True
            End If
        End If
    End Sub

    '--------------------------------------------------------------------------------
    Private Sub FormKeepPic_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove, Me.MouseMove

        ' The bit mask still drags when another button is held along with the left one.
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' The form moves by the cursor's offset from the press point, so the grabbed pixel
            ' stays under the cursor; pressing at (10,10) and moving to (15,12) shifts the window
            ' by (5,2).
            Me.Location = New Point(Me.Location.X + e.X - mousePoint.X, Me.Location.Y + e.Y - mousePoint.Y)
        End If
    End Sub

    '--------------------------------------------------------------------------------
    Private Sub FormKeepPic_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDoubleClick, Me.MouseDoubleClick
        ' Unlike MouseDown, this needs the left button alone.
        If e.Button = MouseButtons.Left Then
            ' The fit fields start at zero, so the first double-click fits. If the window is later
            ' resized by hand, it no longer matches, and the next double-click fits again instead
            ' of restoring; e.g. 400x300 fitted to 640x480 goes back to 400x300 only while it is
            ' still 640x480.
            If Me.Width = fitWidth And Me.Height = fitHeigh Then
                FormMain.KpFormToBfrSize(Me.Tag, bfrWidth, bfrHeigh)
            Else
                bfrWidth = Me.Width
                bfrHeigh = Me.Height
                ' The size is read right after this call, so the fit must have resized this form
                ' by the time the call returns.
                FormMain.KpFormToPixSize(Me.Tag, 0, 0)
                fitWidth = Me.Width
                fitHeigh = Me.Height
            End If
        End If
    End Sub

    '--------------------------------------------------------------------------------
    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' The labels are set each time the menu opens, so they always describe the action that
        ' clicking will take from the current state.
        If Microsoft.VisualBasic.Left(Me.Text, 1) = "#" Then
            RightMenu600.Text = "継続キープしない"
        Else
            RightMenu600.Text = "継続キープする"
        End If
        If Me.TopMost = True Then
            RightMenu500.Text = "常時前面表示をやめる"
        Else
            RightMenu500.Text = "常時前面表示にする"
        End If
    End Sub

    '--------------------------------------------------------------------------------
    Private Sub RightMenu11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RightMenu11.Click
        ' The clipboard gets a copy: Mono keeps the object it is handed, and closing the window disposes the image.
        Clipboard.SetImage(New Bitmap(Me.PictureBox1.Image))
    End Sub

    '--------------------------------------------------------------------------------
    Private Sub RightMenu21_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RightMenu21.Click
        ' Using disposes the dialog whether or not the user confirms.
        Using sfd = New SaveFileDialog()

            ' The format comes from the typed extension, not from the filter the user picked.
            sfd.Filter = "GIF形式|*.gif|JPEG形式|*.jpeg|PNG形式|*.png|BMP形式|*.bmp"
            ' Falls back to the desktop when the remembered folder no longer exists.
            If IO.Directory.Exists(FormMain.defKeepPicFldr) Then
                sfd.InitialDirectory = FormMain.defKeepPicFldr
            Else
                sfd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
            End If
            '↑初期表示するディレクトリ

            If sfd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The extension is compared without regard to case. A name ending in none of the
                ' listed extensions writes no file and says so; its folder is still remembered below.
                Select Case IO.Path.GetExtension(sfd.FileName).ToUpper()
                    Case ".GIF" : Me.PictureBox1.Image.Save(sfd.FileName, System.Drawing.Imaging.ImageFormat.Gif)
                    Case ".JPEG", ".JPG" : Me.PictureBox1.Image.Save(sfd.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Case ".PNG" : Me.PictureBox1.Image.Save(sfd.FileName, System.Drawing.Imaging.ImageFormat.Png)
                    Case ".BMP" : Me.PictureBox1.Image.Save(sfd.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    Case Else : MessageBox.Show("拡張子が .gif .jpeg .jpg .png .bmp 以外なので、" & vbLf & "画像は保存されていません。",
                                                "Torudake", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Select
                FormMain.defKeepPicFldr = IO.Path.GetDirectoryName(sfd.FileName)
            End If
        End Using
    End Sub

    '--------------------------------------------------------------------------------
    Private Sub RightMenu310_Click(sender As Object, e As EventArgs) Handles RightMenu310.Click
        ' Holding Shift passes 99 in place of this window's Tag; the next two handlers use the
        ' same Shift switch.
        If My.Computer.Keyboard.ShiftKeyDown = True Then
            FormMain.KpPicBoxToPixSize(99)
        Else
            FormMain.KpPicBoxToPixSize(Me.Tag)
        End If
    End Sub

    '--------------------------------------------------------------------------------
    Private Sub RightMenu320_Click(sender As Object, e As EventArgs) Handles RightMenu320.Click
        If My.Computer.Keyboard.ShiftKeyDown = True Then
            FormMain.KpPicBoxToNormalSize(99)
        Else
            FormMain.KpPicBoxToNormalSize(Me.Tag)
        End If
    End Sub

    '--------------------------------------------------------------------------------
    Private Sub RightMenu330_Click(sender As Object, e As EventArgs) Handles RightMenu330.Click
        If My.Computer.Keyboard.ShiftKeyDown = True Then
            ' The second argument is False in both branches.
            FormMain.KpPicBoxToFrmSize(99, False)
        Else
            FormMain.KpPicBoxToFrmSize(Me.Tag, False)
        End If
    End Sub

    '--------------------------------------------------------------------------------
    Private Sub RightMenu500_Click(sender As Object, e As EventArgs) Handles RightMenu500.Click
        ' After toggling, a held window is saved again under its title without the "#".
        If Me.TopMost = True Then
            Me.TopMost = False
        Else
            Me.TopMost = True
        End If

        If Microsoft.VisualBasic.Left(Me.Text, 1) = "#" Then
            FormMain.SaveKeepHoldFile(Text.Replace("#", ""), Me, PictureBox1)
        End If
    End Sub

    '--------------------------------------------------------------------------------
    Private Sub RightMenu600_Click(sender As Object, e As EventArgs) Handles RightMenu600.Click

        ' Releasing deletes using the full title, "#" included, and only then strips it. Replace
        ' removes every "#" in the title, not just the first.
        If Microsoft.VisualBasic.Left(Me.Text, 1) = "#" Then '削除
            FormMain.DeleteKeepHoldFile(Me.Text)
            Me.Text = Text.Replace("#", "")
        Else
            '登録数チェック
            If FormMain.CheckExistKeepHoldFileCount = FormMain.kpFormMax Then
                ' The cap of kpFormMax (30) is checked only when adding, and only an exact count of 30
                ' blocks it.
                MessageBox.Show("継続キープにできるウインドウ数は最大で" & FormMain.kpFormMax & "個なので、" & vbLf &
                    "このウインドウは継続キープに出来ません。",
                    "Torudake", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                ' Saving comes before the prefix, so SaveKeepHoldFile gets the plain title, as the
                ' other handlers' calls also pass it.
                FormMain.SaveKeepHoldFile(Me.Text, Me, PictureBox1)
                ' From here on, the Move, Resize, Activated and Closing handlers treat this window
                ' as held.
                Me.Text = "#" & Me.Text
            End If
        End If

    End Sub

    '--------------------------------------------------------------------------------
    Private Sub RightMenu700_Click(sender As Object, e As EventArgs) Handles RightMenu700.Click
        FormMain.KpFromAllMinimized()
    End Sub

    '--------------------------------------------------------------------------------
    Private Sub RightMenu800_Click(sender As Object, e As EventArgs) Handles RightMenu800.Click
        FormMain.KpFromAllNormal()
    End Sub

    '--------------------------------------------------------------------------------
    Private Sub RightMenu900_Click(sender As Object, e As EventArgs) Handles RightMenu900.Click

        '常駐中のFormKeepPicのチェック
        Dim flgKeepHoldHoldng As Byte
        ' Every open form is scanned, not only image windows; any title starting with "#" counts.
        For Each changeForm As Form In System.Windows.Forms.Application.OpenForms
            If Microsoft.VisualBasic.Left(changeForm.Text, 1) = "#" Then
                ' Any nonzero Byte tests as True below; it stays 0 when nothing is held.
                flgKeepHoldHoldng = 255
            End If
        Next

        If flgKeepHoldHoldng Then
            '・表示するメッセージより↑二つのボタンを押したすべてのフォームを処理します。

            Dim mb As DialogResult = MessageBox.Show("継続キープで保持されている画像があります。" & vbLf &
                    "削除してよろしいですか？",
                    "Torudake", System.Windows.Forms.MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If mb = DialogResult.Yes Then
                ' Yes deletes each held window's stored record and clears its marker. No clears
                ' the markers but leaves the records. Both then fall through to closing all
                ' windows.
                For Each changeForm As Form In System.Windows.Forms.Application.OpenForms
                    If Microsoft.VisualBasic.Left(changeForm.Text, 1) = "#" Then
                        FormMain.DeleteKeepHoldFile(changeForm.Text)
                        changeForm.Text = Me.Text.Replace("#", "")
                    End If
                Next
            ElseIf mb = Windows.Forms.DialogResult.No Then
                For Each changeForm As Form In System.Windows.Forms.Application.OpenForms
                    If Microsoft.VisualBasic.Left(changeForm.Text, 1) = "#" Then
                        changeForm.Text = Me.Text.Replace("#", "")
                    End If
                Next
            ElseIf mb = Windows.Forms.DialogResult.Cancel Then
                ' Cancel, which the dialog's close box also returns, leaves every window and
                ' record as it is.
                Exit Sub
            End If
        End If

        ' Reached when nothing was held, or after Yes or No.
        FormMain.KpFromAllClose()

    End Sub


    '--------------------------------------------------------------------------------
    Private Sub RightMenu410_Click(sender As Object, e As EventArgs) Handles RightMenu410.Click
        ' Acts only on a single screen; with several screens, items 411 and 412 carry the choice
        ' of screen.
        If Screen.AllScreens.Length = 1 Then
            FormMain.KpFormShowRow(1)
        End If
    End Sub

    '--------------------------------------------------------------------------------
    Private Sub RightMenu411_Click(sender As Object, e As EventArgs) Handles RightMenu411.Click
        ' Item 411 passes 1 and item 412 passes 2 to the same FormMain call.
        FormMain.KpFormShowRow(1)
    End Sub

    '--------------------------------------------------------------------------------
    Private Sub RightMenu412_Click(sender As Object, e As EventArgs) Handles RightMenu412.Click
        FormMain.KpFormShowRow(2)
    End Sub

    '--------------------------------------------------------------------------------
    Private Sub RightMenu420_Click(sender As Object, e As EventArgs) Handles RightMenu420.Click
        ' Same single-screen guard as 410; with several screens, items 421 and 422 are used.
        If Screen.AllScreens.Length = 1 Then
            FormMain.KpFormShowShift(1)
        End If
    End Sub

    '--------------------------------------------------------------------------------
    Private Sub RightMenu421_Click(sender As Object, e As EventArgs) Handles RightMenu421.Click
        FormMain.KpFormShowShift(1)
    End Sub

    '--------------------------------------------------------------------------------
    Private Sub RightMenu422_Click(sender As Object, e As EventArgs) Handles RightMenu422.Click
        FormMain.KpFormShowShift(2)
    End Sub

    '--------------------------------------------------------------------------------
    Private Sub FormKeepPic_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Refreshing both before and after the state change paints the image whether or not the
        ' window is minimized.
        Me.Refresh()

        '最小化
        If FormMain.Cmb_AftCapSlct.SelectedIndex = 2 And Microsoft.VisualBasic.Left(Me.Text, 1) <> "#" Then
            ' Only when the combo's third entry is selected; a held window always stays shown.
            Me.WindowState = FormWindowState.Minimized
        End If

        Me.Refresh()

    End Sub

    '--------------------------------------------------------------------------------
    Private Sub FormKeepPic_Move(sender As Object, e As EventArgs) Handles Me.Move
        ' The same gate opens the Resize and Activated handlers; while it is set, none of the
        ' three writes anything.
        If FormMain.flgNoSaveUpdate = True Then
            Exit Sub
        End If

        If Microsoft.VisualBasic.Left(Me.Text, 1) = "#" Then
            ' Only a window in normal state is saved, so the moves and resizes caused by
            ' minimizing or maximizing don't overwrite its record.
            If Me.WindowState = FormWindowState.Normal Then
                FormMain.SaveKeepHoldFile(Text.Replace("#", ""), Me, PictureBox1)
            End If
        End If
    End Sub

    '--------------------------------------------------------------------------------
    Private Sub FormKeepPic_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If FormMain.flgNoSaveUpdate = True Then
            Exit Sub
        End If

        If Microsoft.VisualBasic.Left(Me.Text, 1) = "#" Then
            If Me.WindowState = FormWindowState.Normal Then
                FormMain.SaveKeepHoldFile(Text.Replace("#", ""), Me, PictureBox1)
            End If
        End If
    End Sub

    '--------------------------------------------------------------------------------
    Private Sub FormKeepPic_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If FormMain.flgNoSaveUpdate = True Then
            Exit Sub
        End If

        If Microsoft.VisualBasic.Left(Me.Text, 1) = "#" Then
            ' The key SaveKeepHoldFile builds from the title, for restored and newly held windows alike.
            Dim keepHoldName As String = FormMain.strkeepHoldFNameTop + StrConv(Text.Replace("#", "").Substring(7, 21), VbStrConv.Wide)   '29=KeepHoldの連番
            FormMain.UpdateKeepHoldFile(keepHoldName)
        End If
    End Sub

    '--------------------------------------------------------------------------------
    Private Sub FormKeepPic_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' If no image is set, Dispose throws; the empty Catch swallows it, and the close still
        ' goes ahead.
        Try
            Me.PictureBox1.Image.Dispose()
            Me.PictureBox1.Image = Nothing
        Catch ex As Exception
        End Try
    End Sub

    '--------------------------------------------------------------------------------
    Private Sub FormKeepPic_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        '[×ボタンで閉じようとした場合]
        If e.CloseReason = CloseReason.UserClosing Then
            ' Only a close with the UserClosing reason prompts; other reasons close a held window
            ' without touching its record.
            If Microsoft.VisualBasic.Left(Me.Text, 1) = "#" Then '削除

                Dim mb As DialogResult = MessageBox.Show("この画像は継続キープされています。" & vbLf &
                    "削除してよろしいですか？",
                    "Torudake", System.Windows.Forms.MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                ' Yes deletes the record, Cancel keeps the window open, and No saves the record
                ' again before the window closes, so it stays held.
                If mb = DialogResult.Yes Then
                    FormMain.DeleteKeepHoldFile(Me.Text)
                ElseIf mb = DialogResult.Cancel Then
                    e.Cancel = True
                Else
                    FormMain.SaveKeepHoldFile(Text.Replace("#", ""), Me, PictureBox1)
                End If

            End If
        End If
    End Sub

End Class
End Namespace
