Namespace Torudake
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormKeepPic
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormKeepPic))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RightMenu11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightMenu21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightMenu300 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightMenu310 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightMenu320 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightMenu330 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightMenu400 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightMenu410 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightMenu411 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightMenu412 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightMenu420 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightMenu421 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightMenu422 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightMenu500 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.RightMenu600 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.RightMenu700 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightMenu800 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.RightMenu900 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.OutlineButton
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.PictureBox1.Location = New System.Drawing.Point(5, 5)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(798, 449)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(0, 0)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RightMenu11, Me.RightMenu21, Me.RightMenu300, Me.RightMenu400, Me.RightMenu500, Me.ToolStripMenuItem1, Me.RightMenu600, Me.ToolStripSeparator2, Me.RightMenu700, Me.RightMenu800, Me.ToolStripSeparator1, Me.RightMenu900})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(156, 242)
        '
        'RightMenu11
        '
        Me.RightMenu11.Name = "RightMenu11"
        Me.RightMenu11.Size = New System.Drawing.Size(155, 22)
        Me.RightMenu11.Text = "画像をコピー"
        '
        'RightMenu21
        '
        Me.RightMenu21.Name = "RightMenu21"
        Me.RightMenu21.Size = New System.Drawing.Size(155, 22)
        Me.RightMenu21.Text = "ファイルに保存"
        '
        'RightMenu300
        '
        Me.RightMenu300.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RightMenu310, Me.RightMenu320, Me.RightMenu330})
        Me.RightMenu300.Name = "RightMenu300"
        Me.RightMenu300.Size = New System.Drawing.Size(155, 22)
        Me.RightMenu300.Text = "画像サイズ変更"
        '
        'RightMenu310
        '
        Me.RightMenu310.Name = "RightMenu310"
        Me.RightMenu310.Size = New System.Drawing.Size(136, 22)
        Me.RightMenu310.Text = "原寸"
        '
        'RightMenu320
        '
        Me.RightMenu320.Name = "RightMenu320"
        Me.RightMenu320.Size = New System.Drawing.Size(136, 22)
        Me.RightMenu320.Text = "初期サイズ"
        '
        'RightMenu330
        '
        Me.RightMenu330.Name = "RightMenu330"
        Me.RightMenu330.Size = New System.Drawing.Size(136, 22)
        Me.RightMenu330.Text = "枠に合わせる"
        '
        'RightMenu400
        '
        Me.RightMenu400.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RightMenu410, Me.RightMenu420})
        Me.RightMenu400.Name = "RightMenu400"
        Me.RightMenu400.Size = New System.Drawing.Size(155, 22)
        Me.RightMenu400.Text = "整列"
        '
        'RightMenu410
        '
        Me.RightMenu410.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RightMenu411, Me.RightMenu412})
        Me.RightMenu410.Name = "RightMenu410"
        Me.RightMenu410.Size = New System.Drawing.Size(130, 22)
        Me.RightMenu410.Text = "並べて表示"
        '
        'RightMenu411
        '
        Me.RightMenu411.Name = "RightMenu411"
        Me.RightMenu411.Size = New System.Drawing.Size(134, 22)
        Me.RightMenu411.Text = "メイン画面"
        '
        'RightMenu412
        '
        Me.RightMenu412.Name = "RightMenu412"
        Me.RightMenu412.Size = New System.Drawing.Size(134, 22)
        Me.RightMenu412.Text = "セカンド画面"
        '
        'RightMenu420
        '
        Me.RightMenu420.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RightMenu421, Me.RightMenu422})
        Me.RightMenu420.Name = "RightMenu420"
        Me.RightMenu420.Size = New System.Drawing.Size(130, 22)
        Me.RightMenu420.Text = "重ねて表示"
        '
        'RightMenu421
        '
        Me.RightMenu421.Name = "RightMenu421"
        Me.RightMenu421.Size = New System.Drawing.Size(134, 22)
        Me.RightMenu421.Text = "メイン画面"
        '
        'RightMenu422
        '
        Me.RightMenu422.Name = "RightMenu422"
        Me.RightMenu422.Size = New System.Drawing.Size(134, 22)
        Me.RightMenu422.Text = "セカンド画面"
        '
        'RightMenu500
        '
        Me.RightMenu500.Name = "RightMenu500"
        Me.RightMenu500.Size = New System.Drawing.Size(155, 22)
        Me.RightMenu500.Text = "常時前面表示にする"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(152, 6)
        '
        'RightMenu600
        '
        Me.RightMenu600.Name = "RightMenu600"
        Me.RightMenu600.Size = New System.Drawing.Size(155, 22)
        Me.RightMenu600.Text = "継続キープ"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(152, 6)
        '
        'RightMenu700
        '
        Me.RightMenu700.Name = "RightMenu700"
        Me.RightMenu700.Size = New System.Drawing.Size(155, 22)
        Me.RightMenu700.Text = "全て最小化する"
        '
        'RightMenu800
        '
        Me.RightMenu800.Name = "RightMenu800"
        Me.RightMenu800.Size = New System.Drawing.Size(155, 22)
        Me.RightMenu800.Text = "全て元に戻す"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(152, 6)
        '
        'RightMenu900
        '
        Me.RightMenu900.Name = "RightMenu900"
        Me.RightMenu900.Size = New System.Drawing.Size(155, 22)
        Me.RightMenu900.Text = "全て閉じる"
        '
        'FormKeepPic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormKeepPic"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Text = "Keep_01"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents RightMenu11 As ToolStripMenuItem
    Friend WithEvents RightMenu21 As ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents RightMenu300 As ToolStripMenuItem
    Friend WithEvents RightMenu310 As ToolStripMenuItem
    Friend WithEvents RightMenu330 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents RightMenu700 As ToolStripMenuItem
    Friend WithEvents RightMenu900 As ToolStripMenuItem
    Friend WithEvents RightMenu400 As ToolStripMenuItem
    Friend WithEvents RightMenu410 As ToolStripMenuItem
    Friend WithEvents RightMenu411 As ToolStripMenuItem
    Friend WithEvents RightMenu420 As ToolStripMenuItem
    Friend WithEvents RightMenu421 As ToolStripMenuItem
    Friend WithEvents RightMenu800 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents RightMenu412 As ToolStripMenuItem
    Friend WithEvents RightMenu422 As ToolStripMenuItem
    Friend WithEvents RightMenu600 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents RightMenu320 As ToolStripMenuItem
    Friend WithEvents RightMenu500 As ToolStripMenuItem
End Class
End Namespace
