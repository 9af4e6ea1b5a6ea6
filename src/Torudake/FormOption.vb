' Edits the capture preferences held on FormMain: Load copies them into the checkboxes, combo
' boxes, numeric text boxes and radio buttons, and closing writes them back and has FormMain
' persist them. The three numeric boxes are validated twice. On Leave, a bad value shows a
' message, takes focus back and sets a flag that the next tab Deselecting uses to block that
' switch; on Closing, the same checks cancel the close until every value is in range. The radio
' buttons write their choice at once on click, and the startup checkbox creates or deletes a
' shortcut in the user's Startup folder right away. Hover and focus handlers show a hint label for
' each checkbox and bold the combo and radio text.
Imports System.ComponentModel
Imports System.IO
Imports IWshRuntimeLibrary

Namespace Torudake
Public Class FormOption

    ''' <summary>
    ''' SaveOption compares this index, captured at the end of Load, with the current selection and
    ''' only pushes a changed value into FormMain's own combo box.
    ''' </summary>
    Dim tmpIndex As Byte                    '設定画面表示時のAfterCap選択内容を一時保存
    ''' <summary>
    ''' Set by the Leave handlers when a value is out of range and cleared by
    ''' TabConOption_Deselecting once it has blocked a tab change, so each failed Leave blocks one
    ''' switch.
    ''' </summary>
    Dim flgTimerErr As Boolean
    Dim flgWidthErr As Boolean              'タブ移動防止フラグ
    Dim flgHeightErr As Boolean
    ''' <summary>
    ''' Load reads whether this file exists to set the startup checkbox, StartUp_Add writes the
    ''' shortcut here and the uncheck path deletes it, so all three must use this same path.
    ''' </summary>
    Public startupPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Startup), "Torudake.lnk")
    Const mlAdrsStr As String = "user@mail.example"


    ''' <summary>
    ''' Items are added here, and setting Checked or SelectedIndex programmatically raises the
    ''' controls' change events during Load, which Ckb_StartUp_CheckedChanged has to ignore.
    ''' </summary>
    Private Sub FormOption_Load(sender As Object, e As EventArgs) Handles MyBase.Load                   ''ロード時、設定内容の反映
        If FormMain.defZoomOnOff = True Then Ckb_ShowZoom.Checked = True _                              '最初からズームウインドウを表示する
            Else Ckb_ShowZoom.Checked = False                                                           '
        If FormMain.defCapSizeShow = True Then Ckb_ShowSize.Checked = True _                            '範囲ドラッグ中にサイズを表示する
            Else Ckb_ShowSize.Checked = False
        With Cmb_RerunCapKey
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.Add("F1")                                                                            'ファンクションキーの選択
            .Items.Add("F12")
            ' The stored value is the index itself, so index 0 means F1 and 1 means F12; a stored
            ' value outside 0–1 makes this assignment throw.
            .SelectedIndex = FormMain.defRerunCapkey
        End With
        If FormMain.defTaskbarHide = True Then Ckb_EraseTskber.Checked = True _                         'タスクバーにこのソフトのアイコンを表示しない
            Else Ckb_EraseTskber.Checked = False
        Txb_TimVal.Text = FormMain.defTimerSecond.ToString                                              'タイマー遅延秒数をセットする
        With Cmb_AftCapSlct                                                                             'キャプチャ後の基本動作を選択する（タイマーでキャプチャ後）
            .DropDownStyle = ComboBoxStyle.DropDownList
            ' The item order must match FormMain's combo box, because SaveOption copies the
            ' selected index across rather than the text.
            .Items.Add(FormMain.strCbShowCopy)
            .Items.Add(FormMain.strCbShowKeep)
            .Items.Add(FormMain.strCbShowKeepMin)
            .SelectedIndex = FormMain.defAftCapAction                                                   '
        End With
        Txb_KpWidth.Text = FormMain.defKeepPicX.ToString                                                '*キープウインドウの基本サイズ
        Txb_KpHeigh.Text = FormMain.defKeepPicY.ToString                                                '
        If FormMain.defKeepPicRealSize = True Then Ckb_RealSize.Checked = True _                        '最初は原寸で表面
            Else Ckb_RealSize.Checked = False
        ' Values 1, 2 and 3 pick the first three buttons; any other value, such as 0 or 4, selects
        ' RdoBtn4.
        Select Case FormMain.defKphPicShow                                                              '継続キープ画像の保持後の動作を設定
            Case Is = 1                                                                                 '表示する
                RdoBtn1.Checked = True
            Case Is = 2                                                                                 '表示しない
                RdoBtn2.Checked = True
            Case Is = 3                                                                                 '現在のキープを取り止め画像を削除する
                RdoBtn3.Checked = True
            Case Else                                                                                   '現在のキープを取り止めその都度確認する
                RdoBtn4.Checked = True
        End Select
        ' Captured only after SelectedIndex is set above, so it holds the loaded value and not -1.
        tmpIndex = Cmb_AftCapSlct.SelectedIndex                                                         'AftcapACtionComboBoxの現在の選択値をtmpに保存
        ' The checkbox reflects whether the shortcut file exists on disk, not a stored setting, so
        ' deleting the shortcut by hand is picked up on the next Load.
        If File.Exists(startupPath) = True Then Ckb_StartUp.Checked = True _                            'スタートアップへ登録している
            Else Ckb_StartUp.Checked = False

        If FormMain.defOpenMinimize = True Then Ckb_Minimize.Checked = True _                           '最小化で起動
            Else Ckb_Minimize.Checked = False

        ' ''システム設定のハイライトカラーをセット
        Dim hlColor As Color = SystemColors.HotTrack
        Lbl_SlctdTab1.BackColor = hlColor
        Lbl_SlctdTab2.BackColor = hlColor
        Lbl_SlctdTab3.BackColor = hlColor
        Lbl_SlctdTab4.BackColor = hlColor

        ' The form and every tab page copy FormMain's background, so the two windows match
        ' whatever color FormMain uses.
        Me.BackColor = FormMain.BackColor
        TabPage1.BackColor = FormMain.BackColor
        TabPage2.BackColor = FormMain.BackColor
        TabPage4.BackColor = FormMain.BackColor
        TabPage3.BackColor = FormMain.BackColor


    End Sub
    ''-----------------------------------------------------------------------------------------------------------
    ''キー入力テキストボックスに数字以外を入力させない処理
    Private Sub Txb_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txb_TimVal.KeyPress, Txb_KpWidth.KeyPress, Txb_KpHeigh.KeyPress
        ' Only digits and Backspace get through; Backspace can still empty the box, so the check
        ' functions parse inside Try and treat a parse failure as invalid.
        If (e.KeyChar < "0"c OrElse e.KeyChar > "9"c) AndAlso e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
    End Sub
    ''-----------------------------------------------------------------------------------------------------------
    ''入力値のチェック（秒数、ウインドウサイズ）、チェックが問題なかった場合のみ設定値を書き込む

    Private Sub TxbTimVal_Leave(sender As Object, e As EventArgs) Handles Txb_TimVal.Leave       'タイマーテキストに値を入力しLeave
        ' The Check functions return True when the value is bad; the flag lets the next tab
        ' Deselecting cancel a switch while focus is returned to this box.
        If CheckTimerVal() = True Then                                                                  '秒数に問題あり？
            ShowMessage("T")
            Txb_TimVal.Select()
            flgTimerErr = True
        Else
            flgTimerErr = False
        End If
    End Sub
    Private Sub TxbKpWidth_Leave(sender As Object, e As EventArgs) Handles Txb_KpWidth.Leave        'キープ横幅テキストに値を入力しLeave
        ' Same pattern for the width box: message, refocus, and a flag that blocks one tab change.
        If CheckKpWindWidth() = True Then
            ShowMessage("W")
            Txb_KpWidth.Select()
            flgWidthErr = True
        Else
            flgWidthErr = False
        End If
    End Sub
    Private Sub TxbKpHeigh_Leave(sender As Object, e As EventArgs) Handles Txb_KpHeigh.Leave        'キープ縦幅テキストに値を入力しLeave
        ' Same pattern for the height box.
        If CheckKpWindHeigh() = True Then
            ShowMessage("H")
            Txb_KpHeigh.Select()
            flgHeightErr = True
        Else
            flgHeightErr = False
        End If
    End Sub
    ''-----------------------------------------------------------------------------------------------------------
    Private Sub SaveOption()
        '====== クローズ時に各オプション設定をFormMain変数へセット
        If Ckb_ShowZoom.Checked = True Then FormMain.defZoomOnOff = True _                              '常時ズームウインドウの表示
            Else FormMain.defZoomOnOff = False
        ' SaveOption assumes the Closing checks have already passed; it does no validation of its
        ' own.
        If Ckb_ShowSize.Checked = True Then FormMain.defCapSizeShow = True _                            ''範囲ドラッグ中にサイズを表示する
            Else FormMain.defCapSizeShow = False
        If Ckb_RealSize.Checked = True Then FormMain.defKeepPicRealSize = True _                        '最初は原寸で表示する
            Else FormMain.defKeepPicRealSize = False
        If Ckb_Minimize.Checked = True Then FormMain.defOpenMinimize = True _                           '最小化状態で起動する
            Else FormMain.defOpenMinimize = False
        ' ShowInTaskbar is set on FormMain as well as the saved flag, so the taskbar change
        ' applies immediately and not only at the next start.
        If Ckb_EraseTskber.Checked = True Then                                                          'タスクバーにこのソフトのアイコンを表示しない
            FormMain.defTaskbarHide = True
            FormMain.ShowInTaskbar = False
        Else
            FormMain.defTaskbarHide = False
            FormMain.ShowInTaskbar = True
        End If
        ' Byte.Parse and the Integer.Parse calls below cannot fail here only because Closing has
        ' confirmed that each box holds a number in range, for example 1–10 for the seconds.
        FormMain.defTimerSecond = Byte.Parse(Txb_TimVal.Text)                                           'タイマー遅延秒数
        FormMain.defAftCapAction = Cmb_AftCapSlct.SelectedIndex                                         '*キャプチャ後の基本動作
        FormMain.defKeepPicX = Integer.Parse(Txb_KpWidth.Text)                                          '*キープウインドウのデフォルトサイズ
        FormMain.defKeepPicY = Integer.Parse(Txb_KpHeigh.Text)
        ' The index is stored in the same order as the items, 0 = F1 and 1 = F12.
        FormMain.defRerunCapkey = Cmb_RerunCapKey.SelectedIndex                                         '*フリーキャプチャ再実行を行うキー（ComboBox.Item = Indexと同順
        ' Runs after every field is assigned; defKphPicShow was already set by the radio click
        ' handler, so the file includes it as well.
        FormMain.WriteSetingFile()                                                                      'セッティングファイルに書き込み
        ' Only a changed selection is pushed across; assigning FormMain's SelectedIndex can raise
        ' that combo's SelectedIndexChanged on FormMain.
        If tmpIndex <> Cmb_AftCapSlct.SelectedIndex Then _
            FormMain.Cmb_AftCapSlct.SelectedIndex = Cmb_AftCapSlct.SelectedIndex        'このフォームを開いたまま設定後にClickCMBから変更があったときは値を渡す

    End Sub
    ''-----------------------------------------------------------------

    Private Sub RdoBtnGroupBox_Click(sender As Object, e As EventArgs) Handles RdoBtn1.Click, RdoBtn2.Click, RdoBtn3.Click, RdoBtn4.Click                    'キープウインドウ上の継続キープがある場合の行動選択
        ' Select Case True takes the first button whose Checked is True; the value goes to
        ' FormMain immediately rather than waiting for SaveOption.
        Select Case True
            Case Is = RdoBtn1.Checked
                FormMain.defKphPicShow = 1
            Case Is = RdoBtn2.Checked
                FormMain.defKphPicShow = 2
            Case Is = RdoBtn3.Checked
                FormMain.defKphPicShow = 3
            Case Is = RdoBtn4.Checked
                FormMain.defKphPicShow = 4
        End Select
    End Sub
    ''-----------------------------------------------------------------
    Private Sub BtnAboutFKey_Click(sender As Object, e As EventArgs) Handles Btn_AboutFKey.Click             'ファンクションキーの動作説明を表示
        ' Static help text for the function key; it reads no settings.
        MessageBox.Show("ファンクションキーの動作は次の通りです。" + vbLf + "◆直前同範囲での再キャプチャ（フリーキャプチャ時）" +
                             vbLf + " ・範囲指定を開始する前にファンクションキーを押下することで" + vbLf + "  直前と同じ位置、範囲での取り直しが容易にできます。" +
                             vbLf + "◆枠線を画面の端まで拡張表示（〃）" + vbLf + " ・範囲指定の途中で、" +
                             vbLf + "  通常の四角枠から画面端まで伸びた拡張線を表示します。" + vbLf + " ・ファンクションキー押下で表示が切り替わります。" +
                             vbLf + "◆キャプチャ直後のキープ画像表示" + vbLf + " ・基本設定で「クリップボードにコピー」にしていても、" +
                             vbLf + "  キャプチャー後３秒以内であれば" + vbLf + "  ファンクションキー押下によりキープ画像を表示します。",
                        "Torudake", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    Private Sub Ckb_StartUp_CheckedChanged(sender As Object, e As EventArgs) Handles Ckb_StartUp.CheckedChanged
        ' Load sets Checked programmatically, which also raises this event; only a change made
        ' while the checkbox is the active control creates or deletes the shortcut, otherwise
        ' opening the form would do it.
        If Me.ActiveControl IsNot Ckb_StartUp Then Exit Sub
        If Ckb_StartUp.Checked = True Then                                                          'Checkされた場合は登録
            StartUp_Add()
        Else                                                                                        '解除された場合は削除
            ' If the shortcut is already gone, unchecking does nothing and shows no message.
            If File.Exists(startupPath) Then
                File.Delete(startupPath)
                MessageBox.Show("スタートアップへの登録を解除しました。", "Torudake", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Takes focus off the checkbox after the message, so a later programmatic change
                ' of Checked is ignored by the guard above.
                Me.ActiveControl = Nothing                                                          '追記
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the .lnk through the Windows Script Host COM objects. CreateShortcut returns an
    ''' object for the path and Save writes the file. If any step throws, the COM release and the
    ''' message are skipped while the checkbox stays checked.
    ''' </summary>
    Private Sub StartUp_Add()                                                                   'スタートアップへ登録
        Dim MyPath As String = Application.ExecutablePath   'このソフトの場所
        Dim ShortCutPath As String = startupPath                                                '作成するショートカット場所
        Dim wsh As New WshShell                                                                 'WshShellの作成
        Dim Shortcut As IWshShortcut = wsh.CreateShortcut(ShortCutPath)                         'WshShortcutを取得
        Shortcut.TargetPath = MyPath                                                '実際のファイルの存在する場所を指定
        ' The working folder is the executable's own folder, so relative paths behave the same
        ' when started from the Startup folder.
        Shortcut.WorkingDirectory = Path.GetDirectoryName(MyPath)                   '作業フォルダを指定
        ' WSH window style 1 opens a normal window.
        Shortcut.WindowStyle = 1                                                    '通常
        Shortcut.Description = "エクスプローラセレクター"                           'ショートカットの説明
        ' The ",0" suffix selects the first icon embedded in the executable.
        Shortcut.IconLocation = Application.ExecutablePath & ",0"                   'アイコンの場所
        Shortcut.Save()                                                             'ショートカットを作成
        ' Releases the COM wrappers at once instead of waiting for garbage collection.
        System.Runtime.InteropServices.Marshal.FinalReleaseComObject(Shortcut)      'ShortcutとWshShellのリソースを解放
        System.Runtime.InteropServices.Marshal.FinalReleaseComObject(wsh)
        MessageBox.Show("スタートアップへ登録しました。", "Torudake", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''-----------------------------------------------------------------------------------------------------------
    Private Sub FormOption_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing   'クローズ前の処理
        ' The checks run in a fixed order (seconds, width, height); the first failure cancels the
        ' close and focuses that box. Every close that passes all three saves, since there is no
        ' discard path.
        If CheckTimerVal() = True Then                                                              '秒数に問題あり？
            ShowMessage("T")
            Txb_TimVal.Select()
            e.Cancel = True
            Exit Sub
        End If
        If CheckKpWindWidth() = True Then                                                           '横幅に問題あり？
            ShowMessage("W")
            Txb_KpWidth.Select()
            e.Cancel = True
            Exit Sub
        End If
        If CheckKpWindHeigh() = True Then                                                           '縦幅に問題あり？
            ShowMessage("H")
            Txb_KpHeigh.Select()
            e.Cancel = True
            Exit Sub
        End If
        ' Reached only when all three values are valid, which SaveOption's Parse calls depend on.
        SaveOption()    'クローズ時処理
    End Sub
    ''-----------------------------------------------------------------------------------------------------------
    Private Sub TabConOption_Deselecting(sender As Object, e As TabControlCancelEventArgs) _
        Handles TabCon_Option.Deselecting                                                                           'タブリーブ時（タブ移動確認処理）

        ' Each flag is cleared as it is used, so it blocks one tab change; if several are set,
        ' only the first one checked is consumed on this attempt.
        If flgTimerErr = True Then
            flgTimerErr = False
            e.Cancel = True
            Exit Sub
        End If
        If flgWidthErr = True Then
            flgWidthErr = False
            e.Cancel = True
            Exit Sub
        End If
        If flgHeightErr = True Then
            flgHeightErr = False
            e.Cancel = True
            Exit Sub
        End If

    End Sub
    ''-----------------------------------------------------------------------------------------------------------
    Private Sub ShowMessage(ByVal flgTextBox As String)
        ' The ranges in these messages must match the limits in the three Check functions; any
        ' code other than T, W or H leaves cnt as Nothing and shows an empty message.
        Dim cnt As String = Nothing
        Select Case flgTextBox                  '引数に入れたテキストボックスの種類に応じた値違いメッセージを表示
            Case Is = "T"  'タイマーテキストエラー
                cnt = "秒数は1～10の間となります。"
            Case Is = "W"   'キープウインドウ横幅テキストエラー
                cnt = "横幅は300～800の間となります。"
            Case Is = "H"   'キープウインドウ縦幅テキストエラー
                cnt = "縦幅は200～600の間となります。"
        End Select
        MessageBox.Show(cnt, "Torudake", MessageBoxButtons.OK, MessageBoxIcon.Stop)
    End Sub
    ''-----------------------------------------------------------------------------------------------------------
    Private Function CheckTimerVal() As Boolean     ''タイマーテキストぼっくすの値チェック処理  （戻り値：Bool）
        ' Returns True for an invalid value. Empty or non-numeric text makes Integer.Parse throw,
        ' and the catch treats that the same as out of range. For example "0" gives 0 < 1, so it
        ' throws and returns True; "10" returns False.
        Try
            If Integer.Parse(Txb_TimVal.Text) < 1 _
                Or Integer.Parse(Txb_TimVal.Text) > 10 Then
                Throw New System.Exception
            End If
            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function
    Private Function CheckKpWindWidth() As Boolean  ''キープウインドウテキストぼっくす（横）の値チェック処理
        ' Valid width is 300–800 inclusive; "800" returns False and "801" returns True.
        Try
            If Integer.Parse(Txb_KpWidth.Text) < 300 _
                Or Integer.Parse(Txb_KpWidth.Text) > 800 Then
                Throw New System.Exception
            End If
            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function
    Private Function CheckKpWindHeigh() As Boolean  ''キープウインドウテキストぼっくす（縦）の値チェック処理
        ' Valid height is 200–600 inclusive; "199" returns True.
        Try
            If Integer.Parse(Txb_KpHeigh.Text) < 200 _
                Or Integer.Parse(Txb_KpHeigh.Text) > 600 Then
                Throw New System.Exception
            End If
            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''-----------------------------------------------------------------------------------------------------------
    Private Sub TextBox_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) _
        Handles Txb_KpWidth.MouseEnter, Txb_KpHeigh.MouseEnter, Txb_TimVal.MouseEnter
        Dim Selected As TextBox = CType(sender, TextBox)                                                            'ラベルマウスオン
        ' The hover tint is undone by TextBox_MouseLeave, which sets WhiteSmoke and does not
        ' restore any earlier color.
        Selected.BackColor = Color.FromArgb(229, 241, 251)                                                          '

    End Sub
    Private Sub TextBox_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) _
        Handles Txb_KpWidth.MouseLeave, Txb_KpHeigh.MouseLeave, Txb_TimVal.MouseLeave
        Dim Selected As TextBox = CType(sender, TextBox)                                                            'ラベルマウスリーブ
        Selected.BackColor = Color.WhiteSmoke
    End Sub
    '' ''--- チェックボックス用ラベルメッセージ表示処理
    Private Sub Ckb_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) _
                Handles Ckb_Minimize.MouseEnter, Ckb_ShowSize.MouseEnter,
                Ckb_ShowZoom.MouseEnter, Ckb_RealSize.MouseEnter, Ckb_EraseTskber.MouseEnter,
                Ckb_StartUp.MouseEnter                                               'チェックボックスのマウスオン
        Dim Selected As CheckBox = CType(sender, CheckBox)                          '呼び出し元の名前（チェックボックス)
        ' The hint label name comes from the checkbox name. "Ckb_ShowSize" becomes "ShowSize"
        ' after Substring(4), then "LblBox_ShowSize". Each checkbox therefore needs the
        ' four-character "Ckb_" prefix and a matching label.
        Dim temp As String = Selected.Name.Substring(4)                             '"Ckb_" Substring (4)
        Dim strLbl As String = "LblBox_" + temp                                     '"LblBox_Minimize"
        ' Find searches nested containers too, since the labels sit on tab pages; if no label
        ' matches, temps(0) throws.
        Dim temps As Control() = Controls.Find(strLbl, True)
        temps(0).Visible = True
    End Sub
    Private Sub Ckb_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) _
        Handles Ckb_Minimize.MouseLeave, Ckb_ShowSize.MouseLeave,
                Ckb_ShowZoom.MouseLeave, Ckb_RealSize.MouseLeave, Ckb_EraseTskber.MouseLeave,
                Ckb_StartUp.MouseLeave                                               'チェックボックスのマウスリーブ
        Dim Selected As CheckBox = CType(sender, CheckBox)                          '呼び出し元の名前（チェックボックス)
        Dim temp As String = Selected.Name.Substring(4)                             '"Ckb_" Substring (4)
        Dim strLbl As String = "LblBox_" + temp                                     '"LblBox_Minimize"
        Dim temps As Control() = Controls.Find(strLbl, True)
        ' Leaving with the mouse hides the label even if the checkbox still has keyboard focus.
        temps(0).Visible = False
    End Sub
    Private Sub Ckb_GotFocus(ByVal sender As Object, ByVal e As EventArgs) _
        Handles Ckb_Minimize.GotFocus, Ckb_ShowSize.GotFocus,
                Ckb_ShowZoom.GotFocus, Ckb_RealSize.GotFocus, Ckb_EraseTskber.GotFocus,
                Ckb_StartUp.GotFocus                                                 'チェックボックスのゲットフォーカス
        Dim Selected As CheckBox = CType(sender, CheckBox)                          '呼び出し元の名前（チェックボックス)
        Dim temp As String = Selected.Name.Substring(4)                             '"Ckb_" Substring (4)
        Dim strLbl As String = "LblBox_" + temp                                     '"LblBox_Minimize"
        Dim temps As Control() = Controls.Find(strLbl, True)
        ' Keyboard focus shows the same hint label as mouse hover, found the same way.
        temps(0).Visible = True
    End Sub
    Private Sub Ckb_LostFocus(ByVal sender As Object, ByVal e As EventArgs) _
        Handles Ckb_Minimize.LostFocus, Ckb_ShowSize.LostFocus,
                Ckb_ShowZoom.LostFocus, Ckb_RealSize.LostFocus, Ckb_EraseTskber.LostFocus,
                Ckb_StartUp.LostFocus                                                 'チェックボックスのロストフォーカス
        Dim Selected As CheckBox = CType(sender, CheckBox)                          '呼び出し元の名前（チェックボックス)
        Dim temp As String = Selected.Name.Substring(4)                             '"Ckb_" Substring (4)
        Dim strLbl As String = "LblBox_" + temp                                     '"LblBox_Minimize"
        Dim temps As Control() = Controls.Find(strLbl, True)
        ' Losing focus hides the label even while the mouse is still over the checkbox.
        temps(0).Visible = False
    End Sub

    '' ''----------------------------------------------------------------------------------------
    '' ''コンボボックス太字処理
    Private Sub Cmb_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) _
        Handles Cmb_RerunCapKey.MouseEnter, Cmb_AftCapSlct.MouseEnter
        Dim Selected As ComboBox = CType(sender, ComboBox)
        ' Each hover creates a new Font, so the previous one is disposed unless it is the parent's
        ' font object, which an unset Font property returns and which the parent still uses.
        Dim oldFont As Font = Selected.Font
        Selected.Font = New Font(oldFont, FontStyle.Bold)
        If Selected.Font IsNot oldFont And oldFont IsNot Selected.Parent.Font Then oldFont.Dispose()
    End Sub
    Private Sub Cmb_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) _
        Handles Cmb_RerunCapKey.MouseLeave, Cmb_AftCapSlct.MouseLeave
        Dim Selected As ComboBox = CType(sender, ComboBox)
        Dim oldFont As Font = Selected.Font
        ' Restores regular style with another new Font and disposes the bold one under the same
        ' rule.
        Selected.Font = New Font(oldFont, FontStyle.Regular)
        If Selected.Font IsNot oldFont And oldFont IsNot Selected.Parent.Font Then oldFont.Dispose()
    End Sub
    Private Sub Cmb_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles Cmb_RerunCapKey.SelectedIndexChanged, Cmb_AftCapSlct.SelectedIndexChanged
        ' Moves selection to zLabel1 after a choice so the combo does not keep focus; this also
        ' runs when Load sets SelectedIndex.
        zLabel1.Select()                            ''選択後のラベルフォーカスを移し太字表示を回避する
    End Sub
    '' ''----------------------------------------------------------------------------------------
    '' ''ラジオボタン太字処理
    Private Sub RdoBtn_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) _
        Handles RdoBtn1.MouseEnter, RdoBtn2.MouseEnter, RdoBtn3.MouseEnter, RdoBtn4.MouseEnter
        Dim Selected As RadioButton = CType(sender, RadioButton)
        Dim oldFont As Font = Selected.Font
        ' Same bold-on-hover handling as the combo boxes, with the same rule for disposing the old
        ' font.
        Selected.Font = New Font(oldFont, FontStyle.Bold)
        If Selected.Font IsNot oldFont And oldFont IsNot Selected.Parent.Font Then oldFont.Dispose()
    End Sub
    Private Sub RdoBtn_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) _
        Handles RdoBtn1.MouseLeave, RdoBtn2.MouseLeave, RdoBtn3.MouseLeave, RdoBtn4.MouseLeave
        Dim Selected As RadioButton = CType(sender, RadioButton)
        Dim oldFont As Font = Selected.Font
        ' Reverts to regular style on leave and disposes the bold font unless it is the parent's
        ' font.
        Selected.Font = New Font(oldFont, FontStyle.Regular)
        If Selected.Font IsNot oldFont And oldFont IsNot Selected.Parent.Font Then oldFont.Dispose()
    End Sub
    '' ''----------------------------------------------------------------------------------------


End Class
End Namespace
