Namespace Torudake
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormOption
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormOption))
        Me.Txb_TimVal = New System.Windows.Forms.TextBox()
        Me.zLabel1 = New System.Windows.Forms.Label()
        Me.zLabel6 = New System.Windows.Forms.Label()
        Me.zLabel8 = New System.Windows.Forms.Label()
        Me.Cmb_AftCapSlct = New System.Windows.Forms.ComboBox()
        Me.zLabel9 = New System.Windows.Forms.Label()
        Me.zLabel13 = New System.Windows.Forms.Label()
        Me.Ckb_EraseTskber = New System.Windows.Forms.CheckBox()
        Me.LblBox_EraseTskBer = New System.Windows.Forms.Label()
        Me.TabCon_Option = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Lbl_SlctdTab1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Ckb_Minimize = New System.Windows.Forms.CheckBox()
        Me.LblBox_Minimize = New System.Windows.Forms.Label()
        Me.Ckb_StartUp = New System.Windows.Forms.CheckBox()
        Me.LblBox_StartUp = New System.Windows.Forms.Label()
        Me.zLabel15 = New System.Windows.Forms.Label()
        Me.zLabel14 = New System.Windows.Forms.Label()
        Me.zLabel10 = New System.Windows.Forms.Label()
        Me.RdoBtnGroupBox = New System.Windows.Forms.GroupBox()
        Me.RdoBtn4 = New System.Windows.Forms.RadioButton()
        Me.RdoBtn3 = New System.Windows.Forms.RadioButton()
        Me.RdoBtn2 = New System.Windows.Forms.RadioButton()
        Me.RdoBtn1 = New System.Windows.Forms.RadioButton()
        Me.Lbl_SlctdTab2 = New System.Windows.Forms.Label()
        Me.zLabel19 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.zLabel18 = New System.Windows.Forms.Label()
        Me.Ckb_RealSize = New System.Windows.Forms.CheckBox()
        Me.LblBox_RealSize = New System.Windows.Forms.Label()
        Me.zLabel12 = New System.Windows.Forms.Label()
        Me.Txb_KpWidth = New System.Windows.Forms.TextBox()
        Me.Txb_KpHeigh = New System.Windows.Forms.TextBox()
        Me.zLabel2 = New System.Windows.Forms.Label()
        Me.zLabel3 = New System.Windows.Forms.Label()
        Me.zLabel4 = New System.Windows.Forms.Label()
        Me.zLabel5 = New System.Windows.Forms.Label()
        Me.Lbl_SlctdTab4 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Btn_AboutFKey = New System.Windows.Forms.Button()
        Me.Cmb_RerunCapKey = New System.Windows.Forms.ComboBox()
        Me.zLabel17 = New System.Windows.Forms.Label()
        Me.zLabel7 = New System.Windows.Forms.Label()
        Me.zLabel16 = New System.Windows.Forms.Label()
        Me.zLabel11 = New System.Windows.Forms.Label()
        Me.Ckb_ShowSize = New System.Windows.Forms.CheckBox()
        Me.LblBox_ShowSize = New System.Windows.Forms.Label()
        Me.Ckb_ShowZoom = New System.Windows.Forms.CheckBox()
        Me.LblBox_ShowZoom = New System.Windows.Forms.Label()
        Me.Lbl_SlctdTab3 = New System.Windows.Forms.Label()
        Me.TabCon_Option.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.RdoBtnGroupBox.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Txb_TimVal
        '
        Me.Txb_TimVal.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txb_TimVal.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txb_TimVal.Location = New System.Drawing.Point(127, 14)
        Me.Txb_TimVal.Name = "Txb_TimVal"
        Me.Txb_TimVal.Size = New System.Drawing.Size(30, 23)
        Me.Txb_TimVal.TabIndex = 2
        Me.Txb_TimVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'zLabel1
        '
        Me.zLabel1.AutoSize = True
        Me.zLabel1.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zLabel1.Location = New System.Drawing.Point(10, 17)
        Me.zLabel1.Name = "zLabel1"
        Me.zLabel1.Size = New System.Drawing.Size(112, 17)
        Me.zLabel1.TabIndex = 26
        Me.zLabel1.Text = "◆タイマー遅延秒数"
        '
        'zLabel6
        '
        Me.zLabel6.AutoSize = True
        Me.zLabel6.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zLabel6.Location = New System.Drawing.Point(163, 19)
        Me.zLabel6.Name = "zLabel6"
        Me.zLabel6.Size = New System.Drawing.Size(74, 15)
        Me.zLabel6.TabIndex = 41
        Me.zLabel6.Text = "（1~10秒）"
        '
        'zLabel8
        '
        Me.zLabel8.AutoSize = True
        Me.zLabel8.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zLabel8.Location = New System.Drawing.Point(10, 95)
        Me.zLabel8.Name = "zLabel8"
        Me.zLabel8.Size = New System.Drawing.Size(149, 17)
        Me.zLabel8.TabIndex = 44
        Me.zLabel8.Text = "◆キャプチャした画像は主に"
        '
        'Cmb_AftCapSlct
        '
        Me.Cmb_AftCapSlct.BackColor = System.Drawing.Color.Gainsboro
        Me.Cmb_AftCapSlct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_AftCapSlct.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Cmb_AftCapSlct.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmb_AftCapSlct.FormattingEnabled = True
        Me.Cmb_AftCapSlct.Location = New System.Drawing.Point(105, 114)
        Me.Cmb_AftCapSlct.Name = "Cmb_AftCapSlct"
        Me.Cmb_AftCapSlct.Size = New System.Drawing.Size(187, 23)
        Me.Cmb_AftCapSlct.TabIndex = 4
        '
        'zLabel9
        '
        Me.zLabel9.AutoSize = True
        Me.zLabel9.Font = New System.Drawing.Font("Meiryo UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zLabel9.Location = New System.Drawing.Point(315, 140)
        Me.zLabel9.Name = "zLabel9"
        Me.zLabel9.Size = New System.Drawing.Size(70, 14)
        Me.zLabel9.TabIndex = 9
        Me.zLabel9.Text = "バージョン情報"
        '
        'zLabel13
        '
        Me.zLabel13.AutoSize = True
        Me.zLabel13.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zLabel13.Location = New System.Drawing.Point(10, 51)
        Me.zLabel13.Name = "zLabel13"
        Me.zLabel13.Size = New System.Drawing.Size(245, 34)
        Me.zLabel13.TabIndex = 50
        Me.zLabel13.Text = "◆タスクバーにこのソフトのアイコンを表示しない" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " （最小化時およびキープウインド" &
    "ウは除く）"
        '
        'Ckb_EraseTskber
        '
        Me.Ckb_EraseTskber.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Ckb_EraseTskber.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckb_EraseTskber.Location = New System.Drawing.Point(270, 60)
        Me.Ckb_EraseTskber.Margin = New System.Windows.Forms.Padding(0)
        Me.Ckb_EraseTskber.Name = "Ckb_EraseTskber"
        Me.Ckb_EraseTskber.Size = New System.Drawing.Size(15, 15)
        Me.Ckb_EraseTskber.TabIndex = 3
        Me.Ckb_EraseTskber.UseVisualStyleBackColor = True
        '
        'LblBox_EraseTskBer
        '
        Me.LblBox_EraseTskBer.BackColor = System.Drawing.Color.White
        Me.LblBox_EraseTskBer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblBox_EraseTskBer.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblBox_EraseTskBer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblBox_EraseTskBer.Location = New System.Drawing.Point(264, 54)
        Me.LblBox_EraseTskBer.Name = "LblBox_EraseTskBer"
        Me.LblBox_EraseTskBer.Size = New System.Drawing.Size(27, 24)
        Me.LblBox_EraseTskBer.TabIndex = 4
        Me.LblBox_EraseTskBer.Visible = False
        '
        'TabCon_Option
        '
        Me.TabCon_Option.Controls.Add(Me.TabPage1)
        Me.TabCon_Option.Controls.Add(Me.TabPage2)
        Me.TabCon_Option.Controls.Add(Me.TabPage3)
        Me.TabCon_Option.Controls.Add(Me.TabPage4)
        Me.TabCon_Option.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabCon_Option.HotTrack = True
        Me.TabCon_Option.ItemSize = New System.Drawing.Size(79, 20)
        Me.TabCon_Option.Location = New System.Drawing.Point(0, 1)
        Me.TabCon_Option.Margin = New System.Windows.Forms.Padding(0)
        Me.TabCon_Option.Name = "TabCon_Option"
        Me.TabCon_Option.SelectedIndex = 0
        Me.TabCon_Option.Size = New System.Drawing.Size(333, 175)
        Me.TabCon_Option.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabCon_Option.TabIndex = 0
        Me.TabCon_Option.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.Lbl_SlctdTab1)
        Me.TabPage1.Controls.Add(Me.zLabel6)
        Me.TabPage1.Controls.Add(Me.Cmb_AftCapSlct)
        Me.TabPage1.Controls.Add(Me.zLabel8)
        Me.TabPage1.Controls.Add(Me.Ckb_EraseTskber)
        Me.TabPage1.Controls.Add(Me.Txb_TimVal)
        Me.TabPage1.Controls.Add(Me.LblBox_EraseTskBer)
        Me.TabPage1.Controls.Add(Me.zLabel1)
        Me.TabPage1.Controls.Add(Me.zLabel13)
        Me.TabPage1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(325, 147)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "  基本設定  "
        Me.TabPage1.ToolTipText = "torudake"
        '
        'Lbl_SlctdTab1
        '
        Me.Lbl_SlctdTab1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Lbl_SlctdTab1.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_SlctdTab1.Margin = New System.Windows.Forms.Padding(0)
        Me.Lbl_SlctdTab1.Name = "Lbl_SlctdTab1"
        Me.Lbl_SlctdTab1.Size = New System.Drawing.Size(78, 2)
        Me.Lbl_SlctdTab1.TabIndex = 53
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.Ckb_Minimize)
        Me.TabPage2.Controls.Add(Me.LblBox_Minimize)
        Me.TabPage2.Controls.Add(Me.Ckb_StartUp)
        Me.TabPage2.Controls.Add(Me.LblBox_StartUp)
        Me.TabPage2.Controls.Add(Me.zLabel15)
        Me.TabPage2.Controls.Add(Me.zLabel14)
        Me.TabPage2.Controls.Add(Me.zLabel10)
        Me.TabPage2.Controls.Add(Me.RdoBtnGroupBox)
        Me.TabPage2.Controls.Add(Me.Lbl_SlctdTab2)
        Me.TabPage2.Controls.Add(Me.zLabel19)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(325, 147)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "起動"
        '
        'Ckb_Minimize
        '
        Me.Ckb_Minimize.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Ckb_Minimize.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckb_Minimize.Location = New System.Drawing.Point(182, 47)
        Me.Ckb_Minimize.Margin = New System.Windows.Forms.Padding(0)
        Me.Ckb_Minimize.Name = "Ckb_Minimize"
        Me.Ckb_Minimize.Size = New System.Drawing.Size(15, 15)
        Me.Ckb_Minimize.TabIndex = 6
        Me.Ckb_Minimize.UseVisualStyleBackColor = True
        '
        'LblBox_Minimize
        '
        Me.LblBox_Minimize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblBox_Minimize.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblBox_Minimize.Location = New System.Drawing.Point(176, 41)
        Me.LblBox_Minimize.Name = "LblBox_Minimize"
        Me.LblBox_Minimize.Size = New System.Drawing.Size(27, 24)
        Me.LblBox_Minimize.TabIndex = 66
        Me.LblBox_Minimize.Visible = False
        '
        'Ckb_StartUp
        '
        Me.Ckb_StartUp.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Ckb_StartUp.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckb_StartUp.Location = New System.Drawing.Point(182, 20)
        Me.Ckb_StartUp.Margin = New System.Windows.Forms.Padding(0)
        Me.Ckb_StartUp.Name = "Ckb_StartUp"
        Me.Ckb_StartUp.Size = New System.Drawing.Size(15, 15)
        Me.Ckb_StartUp.TabIndex = 5
        Me.Ckb_StartUp.UseVisualStyleBackColor = True
        '
        'LblBox_StartUp
        '
        Me.LblBox_StartUp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblBox_StartUp.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblBox_StartUp.ForeColor = System.Drawing.Color.Black
        Me.LblBox_StartUp.Location = New System.Drawing.Point(176, 14)
        Me.LblBox_StartUp.Name = "LblBox_StartUp"
        Me.LblBox_StartUp.Size = New System.Drawing.Size(27, 24)
        Me.LblBox_StartUp.TabIndex = 64
        Me.LblBox_StartUp.Visible = False
        '
        'zLabel15
        '
        Me.zLabel15.AutoSize = True
        Me.zLabel15.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zLabel15.Location = New System.Drawing.Point(10, 44)
        Me.zLabel15.Name = "zLabel15"
        Me.zLabel15.Size = New System.Drawing.Size(144, 17)
        Me.zLabel15.TabIndex = 61
        Me.zLabel15.Text = "◆最小化状態で起動する"
        '
        'zLabel14
        '
        Me.zLabel14.AutoSize = True
        Me.zLabel14.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zLabel14.Location = New System.Drawing.Point(10, 17)
        Me.zLabel14.Name = "zLabel14"
        Me.zLabel14.Size = New System.Drawing.Size(145, 17)
        Me.zLabel14.TabIndex = 60
        Me.zLabel14.Text = "◆スタートアップに登録する"
        '
        'zLabel10
        '
        Me.zLabel10.AutoSize = True
        Me.zLabel10.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zLabel10.Location = New System.Drawing.Point(10, 79)
        Me.zLabel10.Name = "zLabel10"
        Me.zLabel10.Size = New System.Drawing.Size(278, 17)
        Me.zLabel10.TabIndex = 59
        Me.zLabel10.Text = "◆起動時に継続キープ画像が保持されていた場合、"
        '
        'RdoBtnGroupBox
        '
        Me.RdoBtnGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.RdoBtnGroupBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.RdoBtnGroupBox.Controls.Add(Me.RdoBtn4)
        Me.RdoBtnGroupBox.Controls.Add(Me.RdoBtn3)
        Me.RdoBtnGroupBox.Controls.Add(Me.RdoBtn2)
        Me.RdoBtnGroupBox.Controls.Add(Me.RdoBtn1)
        Me.RdoBtnGroupBox.Location = New System.Drawing.Point(19, 88)
        Me.RdoBtnGroupBox.Margin = New System.Windows.Forms.Padding(0)
        Me.RdoBtnGroupBox.Name = "RdoBtnGroupBox"
        Me.RdoBtnGroupBox.Size = New System.Drawing.Size(283, 54)
        Me.RdoBtnGroupBox.TabIndex = 7
        Me.RdoBtnGroupBox.TabStop = False
        '
        'RdoBtn4
        '
        Me.RdoBtn4.AutoSize = True
        Me.RdoBtn4.Location = New System.Drawing.Point(135, 31)
        Me.RdoBtn4.Name = "RdoBtn4"
        Me.RdoBtn4.Size = New System.Drawing.Size(111, 19)
        Me.RdoBtn4.TabIndex = 13
        Me.RdoBtn4.Text = "その都度確認する"
        Me.RdoBtn4.UseVisualStyleBackColor = True
        '
        'RdoBtn3
        '
        Me.RdoBtn3.AutoSize = True
        Me.RdoBtn3.Location = New System.Drawing.Point(135, 11)
        Me.RdoBtn3.Name = "RdoBtn3"
        Me.RdoBtn3.Size = New System.Drawing.Size(68, 19)
        Me.RdoBtn3.TabIndex = 12
        Me.RdoBtn3.Text = "削除する"
        Me.RdoBtn3.UseVisualStyleBackColor = True
        '
        'RdoBtn2
        '
        Me.RdoBtn2.AutoSize = True
        Me.RdoBtn2.Location = New System.Drawing.Point(16, 31)
        Me.RdoBtn2.Name = "RdoBtn2"
        Me.RdoBtn2.Size = New System.Drawing.Size(78, 19)
        Me.RdoBtn2.TabIndex = 11
        Me.RdoBtn2.Text = "表示しない"
        Me.RdoBtn2.UseVisualStyleBackColor = True
        '
        'RdoBtn1
        '
        Me.RdoBtn1.AutoSize = True
        Me.RdoBtn1.Checked = True
        Me.RdoBtn1.Location = New System.Drawing.Point(16, 11)
        Me.RdoBtn1.Name = "RdoBtn1"
        Me.RdoBtn1.Size = New System.Drawing.Size(68, 19)
        Me.RdoBtn1.TabIndex = 10
        Me.RdoBtn1.TabStop = True
        Me.RdoBtn1.Text = "表示する"
        Me.RdoBtn1.UseVisualStyleBackColor = True
        '
        'Lbl_SlctdTab2
        '
        Me.Lbl_SlctdTab2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Lbl_SlctdTab2.Location = New System.Drawing.Point(76, 0)
        Me.Lbl_SlctdTab2.Margin = New System.Windows.Forms.Padding(0)
        Me.Lbl_SlctdTab2.Name = "Lbl_SlctdTab2"
        Me.Lbl_SlctdTab2.Size = New System.Drawing.Size(82, 2)
        Me.Lbl_SlctdTab2.TabIndex = 56
        '
        'zLabel19
        '
        Me.zLabel19.AutoSize = True
        Me.zLabel19.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zLabel19.Location = New System.Drawing.Point(24, 58)
        Me.zLabel19.Name = "zLabel19"
        Me.zLabel19.Size = New System.Drawing.Size(149, 17)
        Me.zLabel19.TabIndex = 67
        Me.zLabel19.Text = "（継続キープ画像は除く）"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.zLabel18)
        Me.TabPage3.Controls.Add(Me.Ckb_RealSize)
        Me.TabPage3.Controls.Add(Me.LblBox_RealSize)
        Me.TabPage3.Controls.Add(Me.zLabel12)
        Me.TabPage3.Controls.Add(Me.Txb_KpWidth)
        Me.TabPage3.Controls.Add(Me.Txb_KpHeigh)
        Me.TabPage3.Controls.Add(Me.zLabel2)
        Me.TabPage3.Controls.Add(Me.zLabel3)
        Me.TabPage3.Controls.Add(Me.zLabel4)
        Me.TabPage3.Controls.Add(Me.zLabel5)
        Me.TabPage3.Controls.Add(Me.Lbl_SlctdTab4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(325, 147)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "  キープ画像  "
        '
        'zLabel18
        '
        Me.zLabel18.AutoSize = True
        Me.zLabel18.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zLabel18.Location = New System.Drawing.Point(32, 77)
        Me.zLabel18.Name = "zLabel18"
        Me.zLabel18.Size = New System.Drawing.Size(109, 15)
        Me.zLabel18.TabIndex = 72
        Me.zLabel18.Text = "・最初は 原寸で表示"
        '
        'Ckb_RealSize
        '
        Me.Ckb_RealSize.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Ckb_RealSize.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckb_RealSize.Location = New System.Drawing.Point(156, 78)
        Me.Ckb_RealSize.Margin = New System.Windows.Forms.Padding(0)
        Me.Ckb_RealSize.Name = "Ckb_RealSize"
        Me.Ckb_RealSize.Size = New System.Drawing.Size(15, 15)
        Me.Ckb_RealSize.TabIndex = 13
        Me.Ckb_RealSize.UseVisualStyleBackColor = True
        '
        'LblBox_RealSize
        '
        Me.LblBox_RealSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblBox_RealSize.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblBox_RealSize.Location = New System.Drawing.Point(150, 72)
        Me.LblBox_RealSize.Name = "LblBox_RealSize"
        Me.LblBox_RealSize.Size = New System.Drawing.Size(27, 24)
        Me.LblBox_RealSize.TabIndex = 73
        Me.LblBox_RealSize.Visible = False
        '
        'zLabel12
        '
        Me.zLabel12.AutoSize = True
        Me.zLabel12.Font = New System.Drawing.Font("Meiryo UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zLabel12.Location = New System.Drawing.Point(216, 19)
        Me.zLabel12.Name = "zLabel12"
        Me.zLabel12.Size = New System.Drawing.Size(95, 14)
        Me.zLabel12.TabIndex = 71
        Me.zLabel12.Text = "（キープウインドウ）"
        '
        'Txb_KpWidth
        '
        Me.Txb_KpWidth.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txb_KpWidth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txb_KpWidth.Location = New System.Drawing.Point(182, 47)
        Me.Txb_KpWidth.Name = "Txb_KpWidth"
        Me.Txb_KpWidth.Size = New System.Drawing.Size(40, 23)
        Me.Txb_KpWidth.TabIndex = 11
        Me.Txb_KpWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Txb_KpHeigh
        '
        Me.Txb_KpHeigh.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txb_KpHeigh.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txb_KpHeigh.Location = New System.Drawing.Point(253, 47)
        Me.Txb_KpHeigh.Name = "Txb_KpHeigh"
        Me.Txb_KpHeigh.Size = New System.Drawing.Size(40, 23)
        Me.Txb_KpHeigh.TabIndex = 12
        Me.Txb_KpHeigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'zLabel2
        '
        Me.zLabel2.AutoSize = True
        Me.zLabel2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zLabel2.Location = New System.Drawing.Point(32, 50)
        Me.zLabel2.Name = "zLabel2"
        Me.zLabel2.Size = New System.Drawing.Size(127, 15)
        Me.zLabel2.TabIndex = 67
        Me.zLabel2.Text = "・基本サイズ（ピクセル）"
        '
        'zLabel3
        '
        Me.zLabel3.AutoSize = True
        Me.zLabel3.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zLabel3.Location = New System.Drawing.Point(159, 50)
        Me.zLabel3.Name = "zLabel3"
        Me.zLabel3.Size = New System.Drawing.Size(19, 15)
        Me.zLabel3.TabIndex = 68
        Me.zLabel3.Text = "横"
        '
        'zLabel4
        '
        Me.zLabel4.AutoSize = True
        Me.zLabel4.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zLabel4.Location = New System.Drawing.Point(230, 50)
        Me.zLabel4.Name = "zLabel4"
        Me.zLabel4.Size = New System.Drawing.Size(19, 15)
        Me.zLabel4.TabIndex = 69
        Me.zLabel4.Text = "縦"
        '
        'zLabel5
        '
        Me.zLabel5.AutoSize = True
        Me.zLabel5.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zLabel5.Location = New System.Drawing.Point(10, 17)
        Me.zLabel5.Name = "zLabel5"
        Me.zLabel5.Size = New System.Drawing.Size(203, 17)
        Me.zLabel5.TabIndex = 70
        Me.zLabel5.Text = "◆キープした画像を表示するウインドウ"
        '
        'Lbl_SlctdTab4
        '
        Me.Lbl_SlctdTab4.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Lbl_SlctdTab4.Location = New System.Drawing.Point(154, 0)
        Me.Lbl_SlctdTab4.Margin = New System.Windows.Forms.Padding(0)
        Me.Lbl_SlctdTab4.Name = "Lbl_SlctdTab4"
        Me.Lbl_SlctdTab4.Size = New System.Drawing.Size(83, 2)
        Me.Lbl_SlctdTab4.TabIndex = 58
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.White
        Me.TabPage4.Controls.Add(Me.Label1)
        Me.TabPage4.Controls.Add(Me.Btn_AboutFKey)
        Me.TabPage4.Controls.Add(Me.Cmb_RerunCapKey)
        Me.TabPage4.Controls.Add(Me.zLabel17)
        Me.TabPage4.Controls.Add(Me.zLabel7)
        Me.TabPage4.Controls.Add(Me.zLabel16)
        Me.TabPage4.Controls.Add(Me.zLabel11)
        Me.TabPage4.Controls.Add(Me.Ckb_ShowSize)
        Me.TabPage4.Controls.Add(Me.LblBox_ShowSize)
        Me.TabPage4.Controls.Add(Me.Ckb_ShowZoom)
        Me.TabPage4.Controls.Add(Me.LblBox_ShowZoom)
        Me.TabPage4.Controls.Add(Me.Lbl_SlctdTab3)
        Me.TabPage4.Controls.Add(Me.zLabel9)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(325, 147)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "その他"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Meiryo UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(282, 14)
        Me.Label1.TabIndex = 70
        Me.Label1.Text = "（ズームウインドウ上のダブルクリックで表示非表示切り替え可）"
        '
        'Btn_AboutFKey
        '
        Me.Btn_AboutFKey.Location = New System.Drawing.Point(34, 119)
        Me.Btn_AboutFKey.Name = "Btn_AboutFKey"
        Me.Btn_AboutFKey.Size = New System.Drawing.Size(257, 23)
        Me.Btn_AboutFKey.TabIndex = 69
        Me.Btn_AboutFKey.Text = "ファンクションキーの動作説明はこちらをクリック"
        Me.Btn_AboutFKey.UseVisualStyleBackColor = True
        '
        'Cmb_RerunCapKey
        '
        Me.Cmb_RerunCapKey.BackColor = System.Drawing.Color.Gainsboro
        Me.Cmb_RerunCapKey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_RerunCapKey.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Cmb_RerunCapKey.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmb_RerunCapKey.FormattingEnabled = True
        Me.Cmb_RerunCapKey.Location = New System.Drawing.Point(169, 92)
        Me.Cmb_RerunCapKey.Name = "Cmb_RerunCapKey"
        Me.Cmb_RerunCapKey.Size = New System.Drawing.Size(52, 23)
        Me.Cmb_RerunCapKey.TabIndex = 10
        '
        'zLabel17
        '
        Me.zLabel17.AutoSize = True
        Me.zLabel17.Font = New System.Drawing.Font("Meiryo UI", 9.75!)
        Me.zLabel17.Location = New System.Drawing.Point(10, 95)
        Me.zLabel17.Name = "zLabel17"
        Me.zLabel17.Size = New System.Drawing.Size(144, 17)
        Me.zLabel17.TabIndex = 66
        Me.zLabel17.Text = "◆ファンクションキーの選択"
        '
        'zLabel7
        '
        Me.zLabel7.AutoSize = True
        Me.zLabel7.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zLabel7.Location = New System.Drawing.Point(18, 34)
        Me.zLabel7.Name = "zLabel7"
        Me.zLabel7.Size = New System.Drawing.Size(181, 15)
        Me.zLabel7.TabIndex = 60
        Me.zLabel7.Text = "・最初からズームウインドウを表示する"
        '
        'zLabel16
        '
        Me.zLabel16.AutoSize = True
        Me.zLabel16.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zLabel16.Location = New System.Drawing.Point(18, 76)
        Me.zLabel16.Name = "zLabel16"
        Me.zLabel16.Size = New System.Drawing.Size(219, 15)
        Me.zLabel16.TabIndex = 64
        Me.zLabel16.Text = "・マウスでドラッグ中の範囲のサイズを表示する"
        '
        'zLabel11
        '
        Me.zLabel11.AutoSize = True
        Me.zLabel11.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zLabel11.Location = New System.Drawing.Point(10, 11)
        Me.zLabel11.Name = "zLabel11"
        Me.zLabel11.Size = New System.Drawing.Size(121, 17)
        Me.zLabel11.TabIndex = 61
        Me.zLabel11.Text = "◆フリーキャプチャ時に"
        '
        'Ckb_ShowSize
        '
        Me.Ckb_ShowSize.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Ckb_ShowSize.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckb_ShowSize.Location = New System.Drawing.Point(257, 77)
        Me.Ckb_ShowSize.Margin = New System.Windows.Forms.Padding(0)
        Me.Ckb_ShowSize.Name = "Ckb_ShowSize"
        Me.Ckb_ShowSize.Size = New System.Drawing.Size(15, 15)
        Me.Ckb_ShowSize.TabIndex = 9
        Me.Ckb_ShowSize.UseVisualStyleBackColor = True
        '
        'LblBox_ShowSize
        '
        Me.LblBox_ShowSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblBox_ShowSize.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblBox_ShowSize.Location = New System.Drawing.Point(251, 71)
        Me.LblBox_ShowSize.Name = "LblBox_ShowSize"
        Me.LblBox_ShowSize.Size = New System.Drawing.Size(27, 24)
        Me.LblBox_ShowSize.TabIndex = 63
        Me.LblBox_ShowSize.Visible = False
        '
        'Ckb_ShowZoom
        '
        Me.Ckb_ShowZoom.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Ckb_ShowZoom.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Ckb_ShowZoom.Location = New System.Drawing.Point(216, 35)
        Me.Ckb_ShowZoom.Margin = New System.Windows.Forms.Padding(0)
        Me.Ckb_ShowZoom.Name = "Ckb_ShowZoom"
        Me.Ckb_ShowZoom.Size = New System.Drawing.Size(15, 15)
        Me.Ckb_ShowZoom.TabIndex = 8
        Me.Ckb_ShowZoom.UseVisualStyleBackColor = True
        '
        'LblBox_ShowZoom
        '
        Me.LblBox_ShowZoom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblBox_ShowZoom.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblBox_ShowZoom.Location = New System.Drawing.Point(210, 29)
        Me.LblBox_ShowZoom.Name = "LblBox_ShowZoom"
        Me.LblBox_ShowZoom.Size = New System.Drawing.Size(27, 24)
        Me.LblBox_ShowZoom.TabIndex = 62
        Me.LblBox_ShowZoom.Visible = False
        '
        'Lbl_SlctdTab3
        '
        Me.Lbl_SlctdTab3.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Lbl_SlctdTab3.Location = New System.Drawing.Point(234, 0)
        Me.Lbl_SlctdTab3.Margin = New System.Windows.Forms.Padding(0)
        Me.Lbl_SlctdTab3.Name = "Lbl_SlctdTab3"
        Me.Lbl_SlctdTab3.Size = New System.Drawing.Size(82, 2)
        Me.Lbl_SlctdTab3.TabIndex = 57
        '
        'FormOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(320, 176)
        Me.Controls.Add(Me.TabCon_Option)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormOption"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "設定"
        Me.TabCon_Option.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.RdoBtnGroupBox.ResumeLayout(False)
        Me.RdoBtnGroupBox.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Txb_TimVal As TextBox
    Friend WithEvents zLabel1 As Label
    Friend WithEvents zLabel6 As Label
    Friend WithEvents zLabel8 As Label
    Friend WithEvents Cmb_AftCapSlct As ComboBox
    Friend WithEvents zLabel9 As Label
    Friend WithEvents zLabel13 As Label
    Friend WithEvents Ckb_EraseTskber As CheckBox
    Friend WithEvents LblBox_EraseTskBer As Label
    Friend WithEvents TabCon_Option As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents Lbl_SlctdTab1 As Label
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents Lbl_SlctdTab2 As Label
    Friend WithEvents Lbl_SlctdTab3 As Label
    Friend WithEvents Lbl_SlctdTab4 As Label
    Friend WithEvents zLabel10 As Label
    Friend WithEvents RdoBtnGroupBox As GroupBox
    Friend WithEvents RdoBtn4 As RadioButton
    Friend WithEvents RdoBtn3 As RadioButton
    Friend WithEvents RdoBtn2 As RadioButton
    Friend WithEvents RdoBtn1 As RadioButton
    Friend WithEvents Cmb_RerunCapKey As ComboBox
    Friend WithEvents zLabel17 As Label
    Friend WithEvents zLabel7 As Label
    Friend WithEvents zLabel16 As Label
    Friend WithEvents zLabel11 As Label
    Friend WithEvents Ckb_ShowSize As CheckBox
    Friend WithEvents LblBox_ShowSize As Label
    Friend WithEvents Ckb_ShowZoom As CheckBox
    Friend WithEvents LblBox_ShowZoom As Label
    Friend WithEvents zLabel18 As Label
    Friend WithEvents Ckb_RealSize As CheckBox
    Friend WithEvents LblBox_RealSize As Label
    Friend WithEvents zLabel12 As Label
    Friend WithEvents Txb_KpWidth As TextBox
    Friend WithEvents Txb_KpHeigh As TextBox
    Friend WithEvents zLabel2 As Label
    Friend WithEvents zLabel3 As Label
    Friend WithEvents zLabel4 As Label
    Friend WithEvents zLabel5 As Label
    Friend WithEvents zLabel14 As Label
    Friend WithEvents Ckb_Minimize As CheckBox
    Friend WithEvents LblBox_Minimize As Label
    Friend WithEvents Ckb_StartUp As CheckBox
    Friend WithEvents LblBox_StartUp As Label
    Friend WithEvents zLabel15 As Label
    Friend WithEvents zLabel19 As Label
    Friend WithEvents Btn_AboutFKey As System.Windows.Forms.Button
    Friend WithEvents Label1 As Label
End Class
End Namespace
