Namespace Torudake
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.Btn_CapFree = New System.Windows.Forms.Button()
        Me.Btn_CapWind = New System.Windows.Forms.Button()
        Me.Btn_CapDsktp = New System.Windows.Forms.Button()
        Me.CntMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Cnt1_Main = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cnt1_Scnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cnt1_All = New System.Windows.Forms.ToolStripMenuItem()
        Me.zToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Cnt1_Back = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn_Option = New System.Windows.Forms.Button()
        Me.Ckb_Timer = New System.Windows.Forms.CheckBox()
        Me.Cmb_AftCapSlct = New System.Windows.Forms.ComboBox()
        Me.Lbl_AftSlctText = New System.Windows.Forms.Label()
        Me.zLabel2 = New System.Windows.Forms.Label()
        Me.zLabel3 = New System.Windows.Forms.Label()
        Me.zLabel4 = New System.Windows.Forms.Label()
        Me.Lbl_ShowTimeVal = New System.Windows.Forms.Label()
        Me.Btn_TimrCancel = New System.Windows.Forms.Button()
        Me.Pnl_TimerCancel = New System.Windows.Forms.Panel()
        Me.zLabel8 = New System.Windows.Forms.Label()
        Me.zLabel6 = New System.Windows.Forms.Label()
        Me.Pnl_MainBtn = New System.Windows.Forms.Panel()
        Me.Lbl_KakkoCsr = New System.Windows.Forms.Label()
        Me.Ckb_Cursor = New System.Windows.Forms.CheckBox()
        Me.Lbl_ShowDidCap = New System.Windows.Forms.Label()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.zLabel10 = New System.Windows.Forms.Label()
        Me.zLabel11 = New System.Windows.Forms.Label()
        Me.CntMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Cnt2_ShowkeepPic = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cnt2_Setup = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cnt2_Version = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Cnt2_Back = New System.Windows.Forms.ToolStripMenuItem()
        Me.CntMenuStrip1.SuspendLayout()
        Me.Pnl_TimerCancel.SuspendLayout()
        Me.Pnl_MainBtn.SuspendLayout()
        Me.CntMenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btn_CapFree
        '
        Me.Btn_CapFree.BackColor = System.Drawing.SystemColors.Control
        Me.Btn_CapFree.Font = New System.Drawing.Font("Meiryo UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_CapFree.Location = New System.Drawing.Point(97, 2)
        Me.Btn_CapFree.Margin = New System.Windows.Forms.Padding(0)
        Me.Btn_CapFree.Name = "Btn_CapFree"
        Me.Btn_CapFree.Size = New System.Drawing.Size(45, 40)
        Me.Btn_CapFree.TabIndex = 1
        Me.Btn_CapFree.Text = "フリー"
        Me.Btn_CapFree.UseVisualStyleBackColor = False
        '
        'Btn_CapWind
        '
        Me.Btn_CapWind.BackColor = System.Drawing.SystemColors.Control
        Me.Btn_CapWind.Font = New System.Drawing.Font("Meiryo UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_CapWind.Location = New System.Drawing.Point(50, 2)
        Me.Btn_CapWind.Margin = New System.Windows.Forms.Padding(0)
        Me.Btn_CapWind.Name = "Btn_CapWind"
        Me.Btn_CapWind.Size = New System.Drawing.Size(45, 40)
        Me.Btn_CapWind.TabIndex = 2
        Me.Btn_CapWind.Text = "ウイン" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ドウ"
        Me.Btn_CapWind.UseVisualStyleBackColor = False
        '
        'Btn_CapDsktp
        '
        Me.Btn_CapDsktp.BackColor = System.Drawing.SystemColors.Control
        Me.Btn_CapDsktp.Font = New System.Drawing.Font("Meiryo UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_CapDsktp.Location = New System.Drawing.Point(3, 2)
        Me.Btn_CapDsktp.Name = "Btn_CapDsktp"
        Me.Btn_CapDsktp.Size = New System.Drawing.Size(45, 40)
        Me.Btn_CapDsktp.TabIndex = 3
        Me.Btn_CapDsktp.Text = "デスク" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "トップ"
        Me.Btn_CapDsktp.UseVisualStyleBackColor = False
        '
        'CntMenuStrip1
        '
        Me.CntMenuStrip1.AutoSize = False
        Me.CntMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Cnt1_Main, Me.Cnt1_Scnd, Me.Cnt1_All, Me.zToolStripSeparator1, Me.Cnt1_Back})
        Me.CntMenuStrip1.Name = "CntMenuStrip1"
        Me.CntMenuStrip1.ShowImageMargin = False
        Me.CntMenuStrip1.Size = New System.Drawing.Size(142, 100)
        '
        'Cnt1_Main
        '
        Me.Cnt1_Main.Name = "Cnt1_Main"
        Me.Cnt1_Main.ShortcutKeyDisplayString = ""
        Me.Cnt1_Main.Size = New System.Drawing.Size(133, 22)
        Me.Cnt1_Main.Text = "メイン画面"
        '
        'Cnt1_Scnd
        '
        Me.Cnt1_Scnd.Name = "Cnt1_Scnd"
        Me.Cnt1_Scnd.Size = New System.Drawing.Size(133, 22)
        Me.Cnt1_Scnd.Text = "セカンド画面"
        '
        'Cnt1_All
        '
        Me.Cnt1_All.Name = "Cnt1_All"
        Me.Cnt1_All.Size = New System.Drawing.Size(133, 22)
        Me.Cnt1_All.Text = "（＜＞）全画面"
        '
        'zToolStripSeparator1
        '
        Me.zToolStripSeparator1.Name = "zToolStripSeparator1"
        Me.zToolStripSeparator1.Size = New System.Drawing.Size(138, 6)
        '
        'Cnt1_Back
        '
        Me.Cnt1_Back.Name = "Cnt1_Back"
        Me.Cnt1_Back.Size = New System.Drawing.Size(133, 22)
        Me.Cnt1_Back.Text = "　戻る"
        '
        'Btn_Option
        '
        Me.Btn_Option.BackColor = System.Drawing.SystemColors.Control
        Me.Btn_Option.Font = New System.Drawing.Font("Meiryo UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_Option.Location = New System.Drawing.Point(243, 2)
        Me.Btn_Option.Name = "Btn_Option"
        Me.Btn_Option.Size = New System.Drawing.Size(45, 40)
        Me.Btn_Option.TabIndex = 7
        Me.Btn_Option.Text = "オプ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ション"
        Me.Btn_Option.UseVisualStyleBackColor = False
        '
        'Ckb_Timer
        '
        Me.Ckb_Timer.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckb_Timer.Location = New System.Drawing.Point(153, 4)
        Me.Ckb_Timer.Name = "Ckb_Timer"
        Me.Ckb_Timer.Size = New System.Drawing.Size(101, 22)
        Me.Ckb_Timer.TabIndex = 5
        Me.Ckb_Timer.Text = "タイマー使用"
        Me.Ckb_Timer.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Ckb_Timer.UseVisualStyleBackColor = True
        '
        'Cmb_AftCapSlct
        '
        Me.Cmb_AftCapSlct.BackColor = System.Drawing.Color.Gainsboro
        Me.Cmb_AftCapSlct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_AftCapSlct.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Cmb_AftCapSlct.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmb_AftCapSlct.FormattingEnabled = True
        Me.Cmb_AftCapSlct.Location = New System.Drawing.Point(111, 58)
        Me.Cmb_AftCapSlct.Name = "Cmb_AftCapSlct"
        Me.Cmb_AftCapSlct.Size = New System.Drawing.Size(180, 23)
        Me.Cmb_AftCapSlct.TabIndex = 4
        '
        'Lbl_AftSlctText
        '
        Me.Lbl_AftSlctText.AutoSize = True
        Me.Lbl_AftSlctText.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl_AftSlctText.Location = New System.Drawing.Point(6, 62)
        Me.Lbl_AftSlctText.Name = "Lbl_AftSlctText"
        Me.Lbl_AftSlctText.Size = New System.Drawing.Size(103, 15)
        Me.Lbl_AftSlctText.TabIndex = 44
        Me.Lbl_AftSlctText.Text = "キャプチャした画像は"
        '
        'zLabel2
        '
        Me.zLabel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.zLabel2.Location = New System.Drawing.Point(7, 51)
        Me.zLabel2.Margin = New System.Windows.Forms.Padding(0)
        Me.zLabel2.Name = "zLabel2"
        Me.zLabel2.Size = New System.Drawing.Size(286, 2)
        Me.zLabel2.TabIndex = 45
        '
        'zLabel3
        '
        Me.zLabel3.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zLabel3.Location = New System.Drawing.Point(12, 107)
        Me.zLabel3.Name = "zLabel3"
        Me.zLabel3.Size = New System.Drawing.Size(274, 51)
        Me.zLabel3.TabIndex = 46
        Me.zLabel3.Text = "コード上で高さを小さくするため、上線上部のみが表示される。ここから下は、①タイマー使用時と②キャ" &
    "プチャ完了表示用の部品－である"
        '
        'zLabel4
        '
        Me.zLabel4.BackColor = System.Drawing.Color.Black
        Me.zLabel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.zLabel4.Location = New System.Drawing.Point(8, 100)
        Me.zLabel4.Margin = New System.Windows.Forms.Padding(0)
        Me.zLabel4.Name = "zLabel4"
        Me.zLabel4.Size = New System.Drawing.Size(278, 2)
        Me.zLabel4.TabIndex = 47
        '
        'Lbl_ShowTimeVal
        '
        Me.Lbl_ShowTimeVal.AutoSize = True
        Me.Lbl_ShowTimeVal.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl_ShowTimeVal.Location = New System.Drawing.Point(109, 6)
        Me.Lbl_ShowTimeVal.Name = "Lbl_ShowTimeVal"
        Me.Lbl_ShowTimeVal.Size = New System.Drawing.Size(25, 17)
        Me.Lbl_ShowTimeVal.TabIndex = 48
        Me.Lbl_ShowTimeVal.Text = "SC"
        Me.Lbl_ShowTimeVal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_TimrCancel
        '
        Me.Btn_TimrCancel.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Btn_TimrCancel.Location = New System.Drawing.Point(174, 3)
        Me.Btn_TimrCancel.Margin = New System.Windows.Forms.Padding(0)
        Me.Btn_TimrCancel.Name = "Btn_TimrCancel"
        Me.Btn_TimrCancel.Size = New System.Drawing.Size(75, 24)
        Me.Btn_TimrCancel.TabIndex = 49
        Me.Btn_TimrCancel.Text = "キャンセル"
        Me.Btn_TimrCancel.UseVisualStyleBackColor = True
        '
        'Pnl_TimerCancel
        '
        Me.Pnl_TimerCancel.Controls.Add(Me.zLabel8)
        Me.Pnl_TimerCancel.Controls.Add(Me.zLabel6)
        Me.Pnl_TimerCancel.Controls.Add(Me.Btn_TimrCancel)
        Me.Pnl_TimerCancel.Controls.Add(Me.Lbl_ShowTimeVal)
        Me.Pnl_TimerCancel.Location = New System.Drawing.Point(6, 173)
        Me.Pnl_TimerCancel.Margin = New System.Windows.Forms.Padding(0)
        Me.Pnl_TimerCancel.Name = "Pnl_TimerCancel"
        Me.Pnl_TimerCancel.Size = New System.Drawing.Size(280, 30)
        Me.Pnl_TimerCancel.TabIndex = 50
        '
        'zLabel8
        '
        Me.zLabel8.AutoSize = True
        Me.zLabel8.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zLabel8.Location = New System.Drawing.Point(28, 6)
        Me.zLabel8.Name = "zLabel8"
        Me.zLabel8.Size = New System.Drawing.Size(68, 17)
        Me.zLabel8.TabIndex = 51
        Me.zLabel8.Text = "タイマー残り"
        Me.zLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'zLabel6
        '
        Me.zLabel6.AutoSize = True
        Me.zLabel6.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zLabel6.Location = New System.Drawing.Point(136, 6)
        Me.zLabel6.Name = "zLabel6"
        Me.zLabel6.Size = New System.Drawing.Size(21, 17)
        Me.zLabel6.TabIndex = 50
        Me.zLabel6.Text = "秒"
        Me.zLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pnl_MainBtn
        '
        Me.Pnl_MainBtn.Controls.Add(Me.Btn_CapFree)
        Me.Pnl_MainBtn.Controls.Add(Me.Lbl_KakkoCsr)
        Me.Pnl_MainBtn.Controls.Add(Me.Btn_Option)
        Me.Pnl_MainBtn.Controls.Add(Me.Ckb_Cursor)
        Me.Pnl_MainBtn.Controls.Add(Me.Btn_CapDsktp)
        Me.Pnl_MainBtn.Controls.Add(Me.Btn_CapWind)
        Me.Pnl_MainBtn.Controls.Add(Me.Ckb_Timer)
        Me.Pnl_MainBtn.Location = New System.Drawing.Point(4, 5)
        Me.Pnl_MainBtn.Name = "Pnl_MainBtn"
        Me.Pnl_MainBtn.Size = New System.Drawing.Size(296, 46)
        Me.Pnl_MainBtn.TabIndex = 51
        '
        'Lbl_KakkoCsr
        '
        Me.Lbl_KakkoCsr.Font = New System.Drawing.Font("Meiryo UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl_KakkoCsr.Location = New System.Drawing.Point(138, 23)
        Me.Lbl_KakkoCsr.Margin = New System.Windows.Forms.Padding(0)
        Me.Lbl_KakkoCsr.Name = "Lbl_KakkoCsr"
        Me.Lbl_KakkoCsr.Size = New System.Drawing.Size(14, 14)
        Me.Lbl_KakkoCsr.TabIndex = 43
        Me.Lbl_KakkoCsr.Text = "（"
        '
        'Ckb_Cursor
        '
        Me.Ckb_Cursor.Font = New System.Drawing.Font("Meiryo UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckb_Cursor.Location = New System.Drawing.Point(154, 21)
        Me.Ckb_Cursor.Margin = New System.Windows.Forms.Padding(0)
        Me.Ckb_Cursor.Name = "Ckb_Cursor"
        Me.Ckb_Cursor.Size = New System.Drawing.Size(106, 22)
        Me.Ckb_Cursor.TabIndex = 6
        Me.Ckb_Cursor.Text = "カーソル表示 ）"
        Me.Ckb_Cursor.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Ckb_Cursor.UseVisualStyleBackColor = True
        '
        'Lbl_ShowDidCap
        '
        Me.Lbl_ShowDidCap.Font = New System.Drawing.Font("Meiryo UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl_ShowDidCap.Location = New System.Drawing.Point(3, 233)
        Me.Lbl_ShowDidCap.Margin = New System.Windows.Forms.Padding(0)
        Me.Lbl_ShowDidCap.Name = "Lbl_ShowDidCap"
        Me.Lbl_ShowDidCap.Size = New System.Drawing.Size(282, 30)
        Me.Lbl_ShowDidCap.TabIndex = 52
        Me.Lbl_ShowDidCap.Text = "◆◆◆キャプチャしました◆◆◆"
        Me.Lbl_ShowDidCap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'zLabel10
        '
        Me.zLabel10.AutoSize = True
        Me.zLabel10.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zLabel10.Location = New System.Drawing.Point(12, 158)
        Me.zLabel10.Name = "zLabel10"
        Me.zLabel10.Size = New System.Drawing.Size(19, 15)
        Me.zLabel10.TabIndex = 53
        Me.zLabel10.Text = "①"
        '
        'zLabel11
        '
        Me.zLabel11.AutoSize = True
        Me.zLabel11.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zLabel11.Location = New System.Drawing.Point(12, 218)
        Me.zLabel11.Name = "zLabel11"
        Me.zLabel11.Size = New System.Drawing.Size(19, 15)
        Me.zLabel11.TabIndex = 54
        Me.zLabel11.Text = "②"
        '
        'CntMenuStrip2
        '
        Me.CntMenuStrip2.AutoSize = False
        Me.CntMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Cnt2_ShowkeepPic, Me.Cnt2_Setup, Me.Cnt2_Version, Me.ToolStripSeparator1, Me.Cnt2_Back})
        Me.CntMenuStrip2.Name = "CntMenuStrip2"
        Me.CntMenuStrip2.ShowImageMargin = False
        Me.CntMenuStrip2.Size = New System.Drawing.Size(135, 100)
        '
        'Cnt2_ShowkeepPic
        '
        Me.Cnt2_ShowkeepPic.Margin = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.Cnt2_ShowkeepPic.Name = "Cnt2_ShowkeepPic"
        Me.Cnt2_ShowkeepPic.ShortcutKeyDisplayString = ""
        Me.Cnt2_ShowkeepPic.Size = New System.Drawing.Size(147, 22)
        Me.Cnt2_ShowkeepPic.Text = "継続キープ画像表示"
        '
        'Cnt2_Setup
        '
        Me.Cnt2_Setup.Margin = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.Cnt2_Setup.Name = "Cnt2_Setup"
        Me.Cnt2_Setup.Size = New System.Drawing.Size(147, 22)
        Me.Cnt2_Setup.Text = "設定"
        '
        'Cnt2_Version
        '
        Me.Cnt2_Version.Margin = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.Cnt2_Version.Name = "Cnt2_Version"
        Me.Cnt2_Version.Size = New System.Drawing.Size(147, 22)
        Me.Cnt2_Version.Text = "バージョン情報"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(131, 6)
        '
        'Cnt2_Back
        '
        Me.Cnt2_Back.Name = "Cnt2_Back"
        Me.Cnt2_Back.Size = New System.Drawing.Size(147, 22)
        Me.Cnt2_Back.Text = "　戻る"
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(300, 290)
        Me.Controls.Add(Me.zLabel11)
        Me.Controls.Add(Me.zLabel10)
        Me.Controls.Add(Me.Lbl_ShowDidCap)
        Me.Controls.Add(Me.Pnl_TimerCancel)
        Me.Controls.Add(Me.zLabel4)
        Me.Controls.Add(Me.zLabel3)
        Me.Controls.Add(Me.zLabel2)
        Me.Controls.Add(Me.Lbl_AftSlctText)
        Me.Controls.Add(Me.Cmb_AftCapSlct)
        Me.Controls.Add(Me.Pnl_MainBtn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(100, 100)
        Me.MaximizeBox = False
        Me.Name = "FormMain"
        Me.Text = "FormMain"
        Me.CntMenuStrip1.ResumeLayout(False)
        Me.Pnl_TimerCancel.ResumeLayout(False)
        Me.Pnl_TimerCancel.PerformLayout()
        Me.Pnl_MainBtn.ResumeLayout(False)
        Me.CntMenuStrip2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Btn_CapFree As Button
    Friend WithEvents Btn_CapWind As Button
    Friend WithEvents Btn_CapDsktp As Button
    Friend WithEvents CntMenuStrip1 As ContextMenuStrip
    Friend WithEvents Cnt1_Main As ToolStripMenuItem
    Friend WithEvents Cnt1_Scnd As ToolStripMenuItem
    Friend WithEvents Cnt1_All As ToolStripMenuItem
    Friend WithEvents zToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents Cnt1_Back As ToolStripMenuItem
    Friend WithEvents Btn_Option As Button
    Friend WithEvents Ckb_Timer As CheckBox
    Friend WithEvents Cmb_AftCapSlct As ComboBox
    Friend WithEvents Lbl_AftSlctText As Label
    Friend WithEvents zLabel2 As Label
    Friend WithEvents zLabel3 As Label
    Friend WithEvents zLabel4 As Label
    Friend WithEvents Lbl_ShowTimeVal As Label
    Friend WithEvents Btn_TimrCancel As Button
    Friend WithEvents Pnl_TimerCancel As Panel
    Friend WithEvents zLabel8 As Label
    Friend WithEvents zLabel6 As Label
    Friend WithEvents Pnl_MainBtn As Panel
    Friend WithEvents Lbl_ShowDidCap As Label
    Friend WithEvents Timer As Timer
    Friend WithEvents zLabel10 As Label
    Friend WithEvents zLabel11 As Label
    Friend WithEvents Lbl_KakkoCsr As Label
    Friend WithEvents Ckb_Cursor As CheckBox
    Friend WithEvents CntMenuStrip2 As ContextMenuStrip
    Friend WithEvents Cnt2_ShowkeepPic As ToolStripMenuItem
    Friend WithEvents Cnt2_Setup As ToolStripMenuItem
    Friend WithEvents Cnt2_Version As ToolStripMenuItem
    Friend WithEvents Cnt2_Back As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
End Class
End Namespace
