namespace TorudakeC
{
    partial class FormOption
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormOption));
            this.tabConOption = new System.Windows.Forms.TabControl();
            this.tabPage1 = new System.Windows.Forms.TabPage();
            this.btnAboutRectCap = new System.Windows.Forms.Button();
            this.ckbDoRectCap = new System.Windows.Forms.CheckBox();
            this.lblBoxDoRectCap = new System.Windows.Forms.Label();
            this.zLabel42 = new System.Windows.Forms.Label();
            this.ckbShowSize = new System.Windows.Forms.CheckBox();
            this.lblBoxShowSize = new System.Windows.Forms.Label();
            this.ckbShowZoom = new System.Windows.Forms.CheckBox();
            this.lblBoxShowZoom = new System.Windows.Forms.Label();
            this.zLabel16 = new System.Windows.Forms.Label();
            this.zLabel20 = new System.Windows.Forms.Label();
            this.zLabel07 = new System.Windows.Forms.Label();
            this.zLabel11 = new System.Windows.Forms.Label();
            this.lblSlctdTab1 = new System.Windows.Forms.Label();
            this.cmbAftCapSlct = new System.Windows.Forms.ComboBox();
            this.txbTimVal = new System.Windows.Forms.TextBox();
            this.zLabel08 = new System.Windows.Forms.Label();
            this.zLabel06 = new System.Windows.Forms.Label();
            this.zLabel01 = new System.Windows.Forms.Label();
            this.tabPage2 = new System.Windows.Forms.TabPage();
            this.btnAboutHotkey = new System.Windows.Forms.Button();
            this.zLabel41 = new System.Windows.Forms.Label();
            this.zLabelA01 = new System.Windows.Forms.Label();
            this.zLabel10 = new System.Windows.Forms.Label();
            this.pnlKpWinFirstShow = new System.Windows.Forms.Panel();
            this.rbtSavekpShow4 = new System.Windows.Forms.RadioButton();
            this.rbtSavekpShow1 = new System.Windows.Forms.RadioButton();
            this.rbtSavekpShow3 = new System.Windows.Forms.RadioButton();
            this.rbtSavekpShow2 = new System.Windows.Forms.RadioButton();
            this.zLabel15 = new System.Windows.Forms.Label();
            this.pnlStartProcess = new System.Windows.Forms.Panel();
            this.rbtStProDoCapture = new System.Windows.Forms.RadioButton();
            this.rbtStProMFMini = new System.Windows.Forms.RadioButton();
            this.rbtStProSCtMenu = new System.Windows.Forms.RadioButton();
            this.rbtStProMainFrom = new System.Windows.Forms.RadioButton();
            this.lblSlctdTab2 = new System.Windows.Forms.Label();
            this.ckbStartUp = new System.Windows.Forms.CheckBox();
            this.lblBoxStartUp = new System.Windows.Forms.Label();
            this.zLabel14 = new System.Windows.Forms.Label();
            this.zLabelA02 = new System.Windows.Forms.Label();
            this.panel1 = new System.Windows.Forms.Panel();
            this.rbtHkProDoCapture = new System.Windows.Forms.RadioButton();
            this.rbtHkProMainFrom = new System.Windows.Forms.RadioButton();
            this.rbtHkProSCtMenu = new System.Windows.Forms.RadioButton();
            this.rbtHkProNone = new System.Windows.Forms.RadioButton();
            this.tabPage3 = new System.Windows.Forms.TabPage();
            this.zLabel43 = new System.Windows.Forms.Label();
            this.zLabel38 = new System.Windows.Forms.Label();
            this.pnlShowPosition = new System.Windows.Forms.Panel();
            this.rbtPstDefault = new System.Windows.Forms.RadioButton();
            this.rbtPstCenter = new System.Windows.Forms.RadioButton();
            this.lblSlctdTab3 = new System.Windows.Forms.Label();
            this.zLabel25 = new System.Windows.Forms.Label();
            this.pnlDoublClick = new System.Windows.Forms.Panel();
            this.rbtChangeMode = new System.Windows.Forms.RadioButton();
            this.rbtChangeSize = new System.Windows.Forms.RadioButton();
            this.zLabel24 = new System.Windows.Forms.Label();
            this.pnlShowMode = new System.Windows.Forms.Panel();
            this.rbtModeView = new System.Windows.Forms.RadioButton();
            this.rbtModeDraw = new System.Windows.Forms.RadioButton();
            this.zLabel22 = new System.Windows.Forms.Label();
            this.pnlShowSize = new System.Windows.Forms.Panel();
            this.rbtSizeNormal = new System.Windows.Forms.RadioButton();
            this.rbtSizePix = new System.Windows.Forms.RadioButton();
            this.rbtSizeStandard = new System.Windows.Forms.RadioButton();
            this.txbKpWidth = new System.Windows.Forms.TextBox();
            this.txbKpHeigh = new System.Windows.Forms.TextBox();
            this.zLabel02 = new System.Windows.Forms.Label();
            this.zLabel03 = new System.Windows.Forms.Label();
            this.zLabel04 = new System.Windows.Forms.Label();
            this.zLabel23 = new System.Windows.Forms.Label();
            this.tabPage4 = new System.Windows.Forms.TabPage();
            this.zLabelA05 = new System.Windows.Forms.Label();
            this.zLabelA04 = new System.Windows.Forms.Label();
            this.zLabelA03 = new System.Windows.Forms.Label();
            this.lblSlctdTab4 = new System.Windows.Forms.Label();
            this.lblSlctColor = new System.Windows.Forms.Label();
            this.zLabel35 = new System.Windows.Forms.Label();
            this.ckbLnTransy = new System.Windows.Forms.CheckBox();
            this.lblBoxLnTransy = new System.Windows.Forms.Label();
            this.zLabel34 = new System.Windows.Forms.Label();
            this.panel5 = new System.Windows.Forms.Panel();
            this.rbtLnTypDgn = new System.Windows.Forms.RadioButton();
            this.rbtLnTypBox = new System.Windows.Forms.RadioButton();
            this.rbtLnTypStrat = new System.Windows.Forms.RadioButton();
            this.rbtLnTypFree = new System.Windows.Forms.RadioButton();
            this.zLabel32 = new System.Windows.Forms.Label();
            this.panel4 = new System.Windows.Forms.Panel();
            this.rbtLnBdr04 = new System.Windows.Forms.RadioButton();
            this.rbtLnBdr03 = new System.Windows.Forms.RadioButton();
            this.rbtLnBdr02 = new System.Windows.Forms.RadioButton();
            this.rbtLnBdr00 = new System.Windows.Forms.RadioButton();
            this.rbtLnBdr01 = new System.Windows.Forms.RadioButton();
            this.zLabel33 = new System.Windows.Forms.Label();
            this.zLabel31 = new System.Windows.Forms.Label();
            this.lblBoxLnColor = new System.Windows.Forms.Label();
            this.tabPage5 = new System.Windows.Forms.TabPage();
            this.rbtTskbrRight = new System.Windows.Forms.RadioButton();
            this.rbtTskbrLeft = new System.Windows.Forms.RadioButton();
            this.zLabel37 = new System.Windows.Forms.Label();
            this.zLabel36 = new System.Windows.Forms.Label();
            this.ckbNoDblCheck = new System.Windows.Forms.CheckBox();
            this.lblBoxNoDblCheck = new System.Windows.Forms.Label();
            this.zLabel40 = new System.Windows.Forms.Label();
            this.cmbIdleTime = new System.Windows.Forms.ComboBox();
            this.zLabel39 = new System.Windows.Forms.Label();
            this.btnAboutTbHide = new System.Windows.Forms.Button();
            this.ckbEraseTskber = new System.Windows.Forms.CheckBox();
            this.lblBoxEraseTskBer = new System.Windows.Forms.Label();
            this.zLabel13 = new System.Windows.Forms.Label();
            this.btnAboutFKey = new System.Windows.Forms.Button();
            this.cmbFuncKey = new System.Windows.Forms.ComboBox();
            this.zLabel21 = new System.Windows.Forms.Label();
            this.lblSlctdTab5 = new System.Windows.Forms.Label();
            this.toolTip = new System.Windows.Forms.ToolTip(this.components);
            this.tabConOption.SuspendLayout();
            this.tabPage1.SuspendLayout();
            this.tabPage2.SuspendLayout();
            this.pnlKpWinFirstShow.SuspendLayout();
            this.pnlStartProcess.SuspendLayout();
            this.panel1.SuspendLayout();
            this.tabPage3.SuspendLayout();
            this.pnlShowPosition.SuspendLayout();
            this.pnlDoublClick.SuspendLayout();
            this.pnlShowMode.SuspendLayout();
            this.pnlShowSize.SuspendLayout();
            this.tabPage4.SuspendLayout();
            this.panel5.SuspendLayout();
            this.panel4.SuspendLayout();
            this.tabPage5.SuspendLayout();
            this.SuspendLayout();
            //
            // tabConOption
            //
            this.tabConOption.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.tabConOption.Controls.Add(this.tabPage1);
            this.tabConOption.Controls.Add(this.tabPage2);
            this.tabConOption.Controls.Add(this.tabPage3);
            this.tabConOption.Controls.Add(this.tabPage4);
            this.tabConOption.Controls.Add(this.tabPage5);
            this.tabConOption.HotTrack = true;
            this.tabConOption.ItemSize = new System.Drawing.Size(80, 20);
            this.tabConOption.Location = new System.Drawing.Point(0, 0);
            this.tabConOption.Margin = new System.Windows.Forms.Padding(0);
            this.tabConOption.Name = "tabConOption";
            this.tabConOption.SelectedIndex = 0;
            this.tabConOption.Size = new System.Drawing.Size(404, 252);
            this.tabConOption.SizeMode = System.Windows.Forms.TabSizeMode.Fixed;
            this.tabConOption.TabIndex = 0;
            this.tabConOption.TabStop = false;
            this.tabConOption.Deselecting += new System.Windows.Forms.TabControlCancelEventHandler(this.TabConOption_Deselecting);
            //
            // tabPage1
            //
            this.tabPage1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.tabPage1.Controls.Add(this.btnAboutRectCap);
            this.tabPage1.Controls.Add(this.ckbDoRectCap);
            this.tabPage1.Controls.Add(this.lblBoxDoRectCap);
            this.tabPage1.Controls.Add(this.zLabel42);
            this.tabPage1.Controls.Add(this.ckbShowSize);
            this.tabPage1.Controls.Add(this.lblBoxShowSize);
            this.tabPage1.Controls.Add(this.ckbShowZoom);
            this.tabPage1.Controls.Add(this.lblBoxShowZoom);
            this.tabPage1.Controls.Add(this.zLabel16);
            this.tabPage1.Controls.Add(this.zLabel20);
            this.tabPage1.Controls.Add(this.zLabel07);
            this.tabPage1.Controls.Add(this.zLabel11);
            this.tabPage1.Controls.Add(this.lblSlctdTab1);
            this.tabPage1.Controls.Add(this.cmbAftCapSlct);
            this.tabPage1.Controls.Add(this.txbTimVal);
            this.tabPage1.Controls.Add(this.zLabel08);
            this.tabPage1.Controls.Add(this.zLabel06);
            this.tabPage1.Controls.Add(this.zLabel01);
            this.tabPage1.Location = new System.Drawing.Point(4, 24);
            this.tabPage1.Margin = new System.Windows.Forms.Padding(0);
            this.tabPage1.Name = "tabPage1";
            this.tabPage1.Size = new System.Drawing.Size(396, 224);
            this.tabPage1.TabIndex = 0;
            this.tabPage1.Text = "  基本設定  ";
            //
            // btnAboutRectCap
            //
            this.btnAboutRectCap.Location = new System.Drawing.Point(242, 171);
            this.btnAboutRectCap.Name = "btnAboutRectCap";
            this.btnAboutRectCap.Size = new System.Drawing.Size(53, 23);
            this.btnAboutRectCap.TabIndex = 107;
            this.btnAboutRectCap.Text = "説明";
            this.btnAboutRectCap.UseVisualStyleBackColor = true;
            this.btnAboutRectCap.Click += new System.EventHandler(this.btnAboutRectCap_Click);
            //
            // ckbDoRectCap
            //
            this.ckbDoRectCap.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.ckbDoRectCap.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.ckbDoRectCap.Location = new System.Drawing.Point(323, 175);
            this.ckbDoRectCap.Margin = new System.Windows.Forms.Padding(0);
            this.ckbDoRectCap.Name = "ckbDoRectCap";
            this.ckbDoRectCap.Padding = new System.Windows.Forms.Padding(1, 1, 0, 0);
            this.ckbDoRectCap.Size = new System.Drawing.Size(15, 15);
            this.ckbDoRectCap.TabIndex = 94;
            this.ckbDoRectCap.UseVisualStyleBackColor = true;
            this.ckbDoRectCap.MouseEnter += new System.EventHandler(this.Ckb_MouseEnter);
            this.ckbDoRectCap.MouseLeave += new System.EventHandler(this.Ckb_MouseLeave);
            //
            // lblBoxDoRectCap
            //
            this.lblBoxDoRectCap.BackColor = System.Drawing.Color.Gainsboro;
            this.lblBoxDoRectCap.Font = new System.Drawing.Font("Meiryo UI", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.lblBoxDoRectCap.Location = new System.Drawing.Point(317, 170);
            this.lblBoxDoRectCap.Name = "lblBoxDoRectCap";
            this.lblBoxDoRectCap.Size = new System.Drawing.Size(27, 24);
            this.lblBoxDoRectCap.TabIndex = 96;
            this.lblBoxDoRectCap.Visible = false;
            //
            // zLabel42
            //
            this.zLabel42.AutoSize = true;
            this.zLabel42.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel42.Location = new System.Drawing.Point(28, 173);
            this.zLabel42.Name = "zLabel42";
            this.zLabel42.Size = new System.Drawing.Size(198, 17);
            this.zLabel42.TabIndex = 95;
            this.zLabel42.Text = "・ 最初から枠移動式でキャプチャする";
            //
            // ckbShowSize
            //
            this.ckbShowSize.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.ckbShowSize.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.ckbShowSize.Location = new System.Drawing.Point(323, 140);
            this.ckbShowSize.Margin = new System.Windows.Forms.Padding(0);
            this.ckbShowSize.Name = "ckbShowSize";
            this.ckbShowSize.Padding = new System.Windows.Forms.Padding(1, 1, 0, 0);
            this.ckbShowSize.Size = new System.Drawing.Size(15, 15);
            this.ckbShowSize.TabIndex = 84;
            this.ckbShowSize.UseVisualStyleBackColor = true;
            this.ckbShowSize.MouseEnter += new System.EventHandler(this.Ckb_MouseEnter);
            this.ckbShowSize.MouseLeave += new System.EventHandler(this.Ckb_MouseLeave);
            //
            // lblBoxShowSize
            //
            this.lblBoxShowSize.BackColor = System.Drawing.Color.Gainsboro;
            this.lblBoxShowSize.Font = new System.Drawing.Font("Meiryo UI", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.lblBoxShowSize.Location = new System.Drawing.Point(317, 135);
            this.lblBoxShowSize.Name = "lblBoxShowSize";
            this.lblBoxShowSize.Size = new System.Drawing.Size(27, 24);
            this.lblBoxShowSize.TabIndex = 93;
            this.lblBoxShowSize.Visible = false;
            //
            // ckbShowZoom
            //
            this.ckbShowZoom.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.ckbShowZoom.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.ckbShowZoom.Location = new System.Drawing.Point(323, 96);
            this.ckbShowZoom.Margin = new System.Windows.Forms.Padding(0);
            this.ckbShowZoom.Name = "ckbShowZoom";
            this.ckbShowZoom.Padding = new System.Windows.Forms.Padding(1, 1, 0, 0);
            this.ckbShowZoom.Size = new System.Drawing.Size(15, 15);
            this.ckbShowZoom.TabIndex = 83;
            this.ckbShowZoom.UseVisualStyleBackColor = true;
            this.ckbShowZoom.MouseEnter += new System.EventHandler(this.Ckb_MouseEnter);
            this.ckbShowZoom.MouseLeave += new System.EventHandler(this.Ckb_MouseLeave);
            //
            // lblBoxShowZoom
            //
            this.lblBoxShowZoom.BackColor = System.Drawing.Color.Gainsboro;
            this.lblBoxShowZoom.Font = new System.Drawing.Font("Meiryo UI", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.lblBoxShowZoom.Location = new System.Drawing.Point(317, 91);
            this.lblBoxShowZoom.Name = "lblBoxShowZoom";
            this.lblBoxShowZoom.Size = new System.Drawing.Size(27, 24);
            this.lblBoxShowZoom.TabIndex = 92;
            this.lblBoxShowZoom.Visible = false;
            //
            // zLabel16
            //
            this.zLabel16.AutoSize = true;
            this.zLabel16.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel16.Location = new System.Drawing.Point(28, 138);
            this.zLabel16.Name = "zLabel16";
            this.zLabel16.Size = new System.Drawing.Size(251, 17);
            this.zLabel16.TabIndex = 89;
            this.zLabel16.Text = "・ マウスで指定している範囲のサイズを表示する";
            //
            // zLabel20
            //
            this.zLabel20.AutoSize = true;
            this.zLabel20.Font = new System.Drawing.Font("Meiryo UI", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel20.Location = new System.Drawing.Point(40, 116);
            this.zLabel20.Name = "zLabel20";
            this.zLabel20.Size = new System.Drawing.Size(308, 15);
            this.zLabel20.TabIndex = 90;
            this.zLabel20.Text = "（ズームウインドウ上のダブルクリックで表示非表示切り替え可）";
            //
            // zLabel07
            //
            this.zLabel07.AutoSize = true;
            this.zLabel07.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel07.Location = new System.Drawing.Point(28, 95);
            this.zLabel07.Name = "zLabel07";
            this.zLabel07.Size = new System.Drawing.Size(203, 17);
            this.zLabel07.TabIndex = 87;
            this.zLabel07.Text = "・ 最初からズームウインドウを表示する";
            //
            // zLabel11
            //
            this.zLabel11.AutoSize = true;
            this.zLabel11.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel11.Location = new System.Drawing.Point(20, 74);
            this.zLabel11.Name = "zLabel11";
            this.zLabel11.Size = new System.Drawing.Size(136, 17);
            this.zLabel11.TabIndex = 88;
            this.zLabel11.Text = "◆ 四角枠キャプチャ時に";
            //
            // lblSlctdTab1
            //
            this.lblSlctdTab1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.lblSlctdTab1.BackColor = System.Drawing.SystemColors.ActiveCaption;
            this.lblSlctdTab1.Location = new System.Drawing.Point(-2, 1);
            this.lblSlctdTab1.Margin = new System.Windows.Forms.Padding(0);
            this.lblSlctdTab1.Name = "lblSlctdTab1";
            this.lblSlctdTab1.Size = new System.Drawing.Size(81, 2);
            this.lblSlctdTab1.TabIndex = 82;
            //
            // cmbAftCapSlct
            //
            this.cmbAftCapSlct.BackColor = System.Drawing.Color.Gainsboro;
            this.cmbAftCapSlct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbAftCapSlct.FlatStyle = System.Windows.Forms.FlatStyle.Popup;
            this.cmbAftCapSlct.Font = new System.Drawing.Font("Meiryo UI", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.cmbAftCapSlct.FormattingEnabled = true;
            this.cmbAftCapSlct.Location = new System.Drawing.Point(180, 45);
            this.cmbAftCapSlct.Name = "cmbAftCapSlct";
            this.cmbAftCapSlct.Size = new System.Drawing.Size(187, 23);
            this.cmbAftCapSlct.TabIndex = 4;
            this.cmbAftCapSlct.MouseEnter += new System.EventHandler(this.Cmb_MouseEnter);
            this.cmbAftCapSlct.MouseLeave += new System.EventHandler(this.Cmb_MouseLeave);
            //
            // txbTimVal
            //
            this.txbTimVal.Font = new System.Drawing.Font("Meiryo UI", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.txbTimVal.ImeMode = System.Windows.Forms.ImeMode.Disable;
            this.txbTimVal.Location = new System.Drawing.Point(153, 13);
            this.txbTimVal.Name = "txbTimVal";
            this.txbTimVal.Size = new System.Drawing.Size(30, 23);
            this.txbTimVal.TabIndex = 2;
            this.txbTimVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.txbTimVal.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.Txb_KeyPress);
            this.txbTimVal.Leave += new System.EventHandler(this.TxbTimVal_Leave);
            this.txbTimVal.MouseEnter += new System.EventHandler(this.TextBox_MouseEnter);
            this.txbTimVal.MouseLeave += new System.EventHandler(this.TextBox_MouseLeave);
            //
            // zLabel08
            //
            this.zLabel08.AutoSize = true;
            this.zLabel08.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.zLabel08.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel08.Location = new System.Drawing.Point(20, 45);
            this.zLabel08.Name = "zLabel08";
            this.zLabel08.Size = new System.Drawing.Size(153, 17);
            this.zLabel08.TabIndex = 44;
            this.zLabel08.Text = "◆ キャプチャした画像は主に";
            //
            // zLabel06
            //
            this.zLabel06.AutoSize = true;
            this.zLabel06.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.zLabel06.Font = new System.Drawing.Font("Meiryo UI", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel06.Location = new System.Drawing.Point(192, 18);
            this.zLabel06.Name = "zLabel06";
            this.zLabel06.Size = new System.Drawing.Size(74, 15);
            this.zLabel06.TabIndex = 27;
            this.zLabel06.Text = "（1~10秒）";
            //
            // zLabel01
            //
            this.zLabel01.AutoSize = true;
            this.zLabel01.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.zLabel01.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel01.Location = new System.Drawing.Point(20, 16);
            this.zLabel01.Name = "zLabel01";
            this.zLabel01.Size = new System.Drawing.Size(116, 17);
            this.zLabel01.TabIndex = 26;
            this.zLabel01.Text = "◆ タイマー遅延秒数";
            //
            // tabPage2
            //
            this.tabPage2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.tabPage2.Controls.Add(this.btnAboutHotkey);
            this.tabPage2.Controls.Add(this.zLabel41);
            this.tabPage2.Controls.Add(this.zLabelA01);
            this.tabPage2.Controls.Add(this.zLabel10);
            this.tabPage2.Controls.Add(this.pnlKpWinFirstShow);
            this.tabPage2.Controls.Add(this.zLabel15);
            this.tabPage2.Controls.Add(this.pnlStartProcess);
            this.tabPage2.Controls.Add(this.lblSlctdTab2);
            this.tabPage2.Controls.Add(this.ckbStartUp);
            this.tabPage2.Controls.Add(this.lblBoxStartUp);
            this.tabPage2.Controls.Add(this.zLabel14);
            this.tabPage2.Controls.Add(this.zLabelA02);
            this.tabPage2.Controls.Add(this.panel1);
            this.tabPage2.Location = new System.Drawing.Point(4, 24);
            this.tabPage2.Margin = new System.Windows.Forms.Padding(0);
            this.tabPage2.Name = "tabPage2";
            this.tabPage2.Size = new System.Drawing.Size(396, 224);
            this.tabPage2.TabIndex = 1;
            this.tabPage2.Text = "起動";
            //
            // btnAboutHotkey
            //
            this.btnAboutHotkey.Location = new System.Drawing.Point(321, 38);
            this.btnAboutHotkey.Name = "btnAboutHotkey";
            this.btnAboutHotkey.Size = new System.Drawing.Size(53, 23);
            this.btnAboutHotkey.TabIndex = 106;
            this.btnAboutHotkey.Text = "説明";
            this.btnAboutHotkey.UseVisualStyleBackColor = true;
            this.btnAboutHotkey.Click += new System.EventHandler(this.BtnAboutHotkey_Click);
            //
            // zLabel41
            //
            this.zLabel41.AutoSize = true;
            this.zLabel41.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.zLabel41.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel41.Location = new System.Drawing.Point(20, 40);
            this.zLabel41.Name = "zLabel41";
            this.zLabel41.Size = new System.Drawing.Size(159, 17);
            this.zLabel41.TabIndex = 105;
            this.zLabel41.Text = "◆ ホットキー(F3)からの起動";
            //
            // zLabelA01
            //
            this.zLabelA01.AutoSize = true;
            this.zLabelA01.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.zLabelA01.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabelA01.Location = new System.Drawing.Point(318, 153);
            this.zLabelA01.Name = "zLabelA01";
            this.zLabelA01.Size = new System.Drawing.Size(21, 17);
            this.zLabelA01.TabIndex = 104;
            this.zLabelA01.Text = "※";
            this.zLabelA01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.toolTip.SetToolTip(this.zLabelA01, "※ 起動方法がメインフォームの場合および、\r\n　メインフォーム以外でスタートアップから起動された場合に有効です。\r\n　（起動後でも表示は可能です）");
            //
            // zLabel10
            //
            this.zLabel10.AutoSize = true;
            this.zLabel10.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.zLabel10.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel10.Location = new System.Drawing.Point(20, 154);
            this.zLabel10.Name = "zLabel10";
            this.zLabel10.Size = new System.Drawing.Size(282, 17);
            this.zLabel10.TabIndex = 59;
            this.zLabel10.Text = "◆ 起動時に継続キープ画像が保持されていた場合、";
            //
            // pnlKpWinFirstShow
            //
            this.pnlKpWinFirstShow.Controls.Add(this.rbtSavekpShow4);
            this.pnlKpWinFirstShow.Controls.Add(this.rbtSavekpShow1);
            this.pnlKpWinFirstShow.Controls.Add(this.rbtSavekpShow3);
            this.pnlKpWinFirstShow.Controls.Add(this.rbtSavekpShow2);
            this.pnlKpWinFirstShow.Location = new System.Drawing.Point(41, 164);
            this.pnlKpWinFirstShow.Name = "pnlKpWinFirstShow";
            this.pnlKpWinFirstShow.Size = new System.Drawing.Size(328, 54);
            this.pnlKpWinFirstShow.TabIndex = 89;
            //
            // rbtSavekpShow4
            //
            this.rbtSavekpShow4.AutoSize = true;
            this.rbtSavekpShow4.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtSavekpShow4.Location = new System.Drawing.Point(172, 24);
            this.rbtSavekpShow4.Name = "rbtSavekpShow4";
            this.rbtSavekpShow4.Size = new System.Drawing.Size(120, 21);
            this.rbtSavekpShow4.TabIndex = 13;
            this.rbtSavekpShow4.Text = "その都度確認する";
            this.rbtSavekpShow4.UseVisualStyleBackColor = true;
            this.rbtSavekpShow4.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtSavekpShow4.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // rbtSavekpShow1
            //
            this.rbtSavekpShow1.AutoSize = true;
            this.rbtSavekpShow1.Checked = true;
            this.rbtSavekpShow1.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtSavekpShow1.Location = new System.Drawing.Point(14, 7);
            this.rbtSavekpShow1.Name = "rbtSavekpShow1";
            this.rbtSavekpShow1.Size = new System.Drawing.Size(73, 21);
            this.rbtSavekpShow1.TabIndex = 10;
            this.rbtSavekpShow1.TabStop = true;
            this.rbtSavekpShow1.Text = "表示する";
            this.rbtSavekpShow1.UseVisualStyleBackColor = true;
            this.rbtSavekpShow1.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtSavekpShow1.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // rbtSavekpShow3
            //
            this.rbtSavekpShow3.AutoSize = true;
            this.rbtSavekpShow3.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtSavekpShow3.Location = new System.Drawing.Point(172, 7);
            this.rbtSavekpShow3.Name = "rbtSavekpShow3";
            this.rbtSavekpShow3.Size = new System.Drawing.Size(73, 21);
            this.rbtSavekpShow3.TabIndex = 12;
            this.rbtSavekpShow3.Text = "削除する";
            this.rbtSavekpShow3.UseVisualStyleBackColor = true;
            this.rbtSavekpShow3.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtSavekpShow3.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // rbtSavekpShow2
            //
            this.rbtSavekpShow2.AutoSize = true;
            this.rbtSavekpShow2.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtSavekpShow2.Location = new System.Drawing.Point(14, 24);
            this.rbtSavekpShow2.Name = "rbtSavekpShow2";
            this.rbtSavekpShow2.Size = new System.Drawing.Size(83, 21);
            this.rbtSavekpShow2.TabIndex = 11;
            this.rbtSavekpShow2.Text = "表示しない";
            this.rbtSavekpShow2.UseVisualStyleBackColor = true;
            this.rbtSavekpShow2.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtSavekpShow2.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // zLabel15
            //
            this.zLabel15.AutoSize = true;
            this.zLabel15.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.zLabel15.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel15.Location = new System.Drawing.Point(20, 98);
            this.zLabel15.Name = "zLabel15";
            this.zLabel15.Size = new System.Drawing.Size(186, 17);
            this.zLabel15.TabIndex = 61;
            this.zLabel15.Text = "◆初回およびタスクバーからの起動";
            //
            // pnlStartProcess
            //
            this.pnlStartProcess.Controls.Add(this.rbtStProDoCapture);
            this.pnlStartProcess.Controls.Add(this.rbtStProMFMini);
            this.pnlStartProcess.Controls.Add(this.rbtStProSCtMenu);
            this.pnlStartProcess.Controls.Add(this.rbtStProMainFrom);
            this.pnlStartProcess.Location = new System.Drawing.Point(41, 107);
            this.pnlStartProcess.Name = "pnlStartProcess";
            this.pnlStartProcess.Size = new System.Drawing.Size(351, 54);
            this.pnlStartProcess.TabIndex = 88;
            //
            // rbtStProDoCapture
            //
            this.rbtStProDoCapture.AutoSize = true;
            this.rbtStProDoCapture.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtStProDoCapture.Location = new System.Drawing.Point(172, 24);
            this.rbtStProDoCapture.Name = "rbtStProDoCapture";
            this.rbtStProDoCapture.Size = new System.Drawing.Size(114, 21);
            this.rbtStProDoCapture.TabIndex = 13;
            this.rbtStProDoCapture.Text = "四角枠キャプチャ";
            this.rbtStProDoCapture.UseVisualStyleBackColor = true;
            this.rbtStProDoCapture.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtStProDoCapture.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // rbtStProMFMini
            //
            this.rbtStProMFMini.AutoSize = true;
            this.rbtStProMFMini.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtStProMFMini.Location = new System.Drawing.Point(14, 24);
            this.rbtStProMFMini.Name = "rbtStProMFMini";
            this.rbtStProMFMini.Size = new System.Drawing.Size(127, 21);
            this.rbtStProMFMini.TabIndex = 11;
            this.rbtStProMFMini.Text = "〃(初回は最小化)";
            this.rbtStProMFMini.UseVisualStyleBackColor = true;
            this.rbtStProMFMini.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtStProMFMini.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // rbtStProSCtMenu
            //
            this.rbtStProSCtMenu.AutoSize = true;
            this.rbtStProSCtMenu.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtStProSCtMenu.Location = new System.Drawing.Point(172, 7);
            this.rbtStProSCtMenu.Name = "rbtStProSCtMenu";
            this.rbtStProSCtMenu.Size = new System.Drawing.Size(181, 21);
            this.rbtStProSCtMenu.TabIndex = 12;
            this.rbtStProSCtMenu.Text = "ショートカットメニュー［推奨］";
            this.rbtStProSCtMenu.UseVisualStyleBackColor = true;
            this.rbtStProSCtMenu.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtStProSCtMenu.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // rbtStProMainFrom
            //
            this.rbtStProMainFrom.AutoSize = true;
            this.rbtStProMainFrom.Checked = true;
            this.rbtStProMainFrom.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtStProMainFrom.Location = new System.Drawing.Point(14, 7);
            this.rbtStProMainFrom.Name = "rbtStProMainFrom";
            this.rbtStProMainFrom.Size = new System.Drawing.Size(94, 21);
            this.rbtStProMainFrom.TabIndex = 10;
            this.rbtStProMainFrom.TabStop = true;
            this.rbtStProMainFrom.Text = "メインフォーム";
            this.rbtStProMainFrom.UseVisualStyleBackColor = true;
            this.rbtStProMainFrom.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtStProMainFrom.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // lblSlctdTab2
            //
            this.lblSlctdTab2.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.lblSlctdTab2.BackColor = System.Drawing.SystemColors.ActiveCaption;
            this.lblSlctdTab2.Location = new System.Drawing.Point(77, 1);
            this.lblSlctdTab2.Margin = new System.Windows.Forms.Padding(0);
            this.lblSlctdTab2.Name = "lblSlctdTab2";
            this.lblSlctdTab2.Size = new System.Drawing.Size(83, 2);
            this.lblSlctdTab2.TabIndex = 71;
            //
            // ckbStartUp
            //
            this.ckbStartUp.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.ckbStartUp.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.ckbStartUp.Location = new System.Drawing.Point(230, 17);
            this.ckbStartUp.Margin = new System.Windows.Forms.Padding(0);
            this.ckbStartUp.Name = "ckbStartUp";
            this.ckbStartUp.Padding = new System.Windows.Forms.Padding(1, 1, 0, 0);
            this.ckbStartUp.Size = new System.Drawing.Size(15, 15);
            this.ckbStartUp.TabIndex = 5;
            this.ckbStartUp.UseVisualStyleBackColor = true;
            this.ckbStartUp.CheckedChanged += new System.EventHandler(this.CkbStartUp_CheckedChanged);
            this.ckbStartUp.Enter += new System.EventHandler(this.Ckb_GotFocus);
            this.ckbStartUp.Leave += new System.EventHandler(this.Ckb_LostFocus);
            this.ckbStartUp.MouseEnter += new System.EventHandler(this.Ckb_MouseEnter);
            this.ckbStartUp.MouseLeave += new System.EventHandler(this.Ckb_MouseLeave);
            //
            // lblBoxStartUp
            //
            this.lblBoxStartUp.BackColor = System.Drawing.Color.Gainsboro;
            this.lblBoxStartUp.Font = new System.Drawing.Font("Meiryo UI", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.lblBoxStartUp.ForeColor = System.Drawing.Color.Black;
            this.lblBoxStartUp.Location = new System.Drawing.Point(224, 12);
            this.lblBoxStartUp.Name = "lblBoxStartUp";
            this.lblBoxStartUp.Size = new System.Drawing.Size(27, 24);
            this.lblBoxStartUp.TabIndex = 69;
            this.lblBoxStartUp.Visible = false;
            //
            // zLabel14
            //
            this.zLabel14.AutoSize = true;
            this.zLabel14.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.zLabel14.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel14.Location = new System.Drawing.Point(20, 16);
            this.zLabel14.Name = "zLabel14";
            this.zLabel14.Size = new System.Drawing.Size(201, 17);
            this.zLabel14.TabIndex = 60;
            this.zLabel14.Text = "◆ スタートアップに登録する［推奨］";
            //
            // zLabelA02
            //
            this.zLabelA02.AutoSize = true;
            this.zLabelA02.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.zLabelA02.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabelA02.Location = new System.Drawing.Point(263, 16);
            this.zLabelA02.Name = "zLabelA02";
            this.zLabelA02.Size = new System.Drawing.Size(21, 17);
            this.zLabelA02.TabIndex = 103;
            this.zLabelA02.Text = "※";
            this.zLabelA02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.toolTip.SetToolTip(this.zLabelA02, "※ 既にタスクバーへピン止めしている場合は、ピン止めを外すことを推奨します。\r\n　（タスクバー上に本アプリのアイコンが2つ表示されてしまいます）\r\n※ 起動方法がメインフォーム以外の場合は最小化状態で起動します。");
            //
            // panel1
            //
            this.panel1.Controls.Add(this.rbtHkProDoCapture);
            this.panel1.Controls.Add(this.rbtHkProMainFrom);
            this.panel1.Controls.Add(this.rbtHkProSCtMenu);
            this.panel1.Controls.Add(this.rbtHkProNone);
            this.panel1.Location = new System.Drawing.Point(41, 51);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(352, 54);
            this.panel1.TabIndex = 89;
            //
            // rbtHkProDoCapture
            //
            this.rbtHkProDoCapture.AutoSize = true;
            this.rbtHkProDoCapture.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtHkProDoCapture.Location = new System.Drawing.Point(172, 24);
            this.rbtHkProDoCapture.Name = "rbtHkProDoCapture";
            this.rbtHkProDoCapture.Size = new System.Drawing.Size(166, 21);
            this.rbtHkProDoCapture.TabIndex = 13;
            this.rbtHkProDoCapture.Text = "四角枠キャプチャ［推奨］";
            this.rbtHkProDoCapture.UseVisualStyleBackColor = true;
            this.rbtHkProDoCapture.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtHkProDoCapture.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // rbtHkProMainFrom
            //
            this.rbtHkProMainFrom.AutoSize = true;
            this.rbtHkProMainFrom.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtHkProMainFrom.Location = new System.Drawing.Point(14, 24);
            this.rbtHkProMainFrom.Name = "rbtHkProMainFrom";
            this.rbtHkProMainFrom.Size = new System.Drawing.Size(120, 21);
            this.rbtHkProMainFrom.TabIndex = 11;
            this.rbtHkProMainFrom.Text = "メインフォーム表示";
            this.rbtHkProMainFrom.UseVisualStyleBackColor = true;
            this.rbtHkProMainFrom.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtHkProMainFrom.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // rbtHkProSCtMenu
            //
            this.rbtHkProSCtMenu.AutoSize = true;
            this.rbtHkProSCtMenu.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtHkProSCtMenu.Location = new System.Drawing.Point(172, 7);
            this.rbtHkProSCtMenu.Name = "rbtHkProSCtMenu";
            this.rbtHkProSCtMenu.Size = new System.Drawing.Size(155, 21);
            this.rbtHkProSCtMenu.TabIndex = 12;
            this.rbtHkProSCtMenu.Text = "ショートカットメニュー表示";
            this.rbtHkProSCtMenu.UseVisualStyleBackColor = true;
            this.rbtHkProSCtMenu.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtHkProSCtMenu.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // rbtHkProNone
            //
            this.rbtHkProNone.AutoSize = true;
            this.rbtHkProNone.Checked = true;
            this.rbtHkProNone.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtHkProNone.Location = new System.Drawing.Point(14, 7);
            this.rbtHkProNone.Name = "rbtHkProNone";
            this.rbtHkProNone.Size = new System.Drawing.Size(144, 21);
            this.rbtHkProNone.TabIndex = 10;
            this.rbtHkProNone.TabStop = true;
            this.rbtHkProNone.Text = "ホットキーは使用しない";
            this.rbtHkProNone.UseVisualStyleBackColor = true;
            this.rbtHkProNone.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtHkProNone.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // tabPage3
            //
            this.tabPage3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.tabPage3.Controls.Add(this.zLabel43);
            this.tabPage3.Controls.Add(this.zLabel38);
            this.tabPage3.Controls.Add(this.pnlShowPosition);
            this.tabPage3.Controls.Add(this.lblSlctdTab3);
            this.tabPage3.Controls.Add(this.zLabel25);
            this.tabPage3.Controls.Add(this.pnlDoublClick);
            this.tabPage3.Controls.Add(this.zLabel24);
            this.tabPage3.Controls.Add(this.pnlShowMode);
            this.tabPage3.Controls.Add(this.zLabel22);
            this.tabPage3.Controls.Add(this.pnlShowSize);
            this.tabPage3.Controls.Add(this.txbKpWidth);
            this.tabPage3.Controls.Add(this.txbKpHeigh);
            this.tabPage3.Controls.Add(this.zLabel02);
            this.tabPage3.Controls.Add(this.zLabel03);
            this.tabPage3.Controls.Add(this.zLabel04);
            this.tabPage3.Controls.Add(this.zLabel23);
            this.tabPage3.Location = new System.Drawing.Point(4, 24);
            this.tabPage3.Margin = new System.Windows.Forms.Padding(0);
            this.tabPage3.Name = "tabPage3";
            this.tabPage3.Size = new System.Drawing.Size(396, 224);
            this.tabPage3.TabIndex = 2;
            this.tabPage3.Text = "  キープ画像  ";
            //
            // zLabel43
            //
            this.zLabel43.AutoSize = true;
            this.zLabel43.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.zLabel43.Font = new System.Drawing.Font("Meiryo UI", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel43.Location = new System.Drawing.Point(123, 61);
            this.zLabel43.Name = "zLabel43";
            this.zLabel43.Size = new System.Drawing.Size(251, 15);
            this.zLabel43.TabIndex = 96;
            this.zLabel43.Text = "（四角枠移動式キャプチャの初期サイズを兼ねる）";
            //
            // zLabel38
            //
            this.zLabel38.AutoSize = true;
            this.zLabel38.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.zLabel38.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel38.Location = new System.Drawing.Point(208, 102);
            this.zLabel38.Name = "zLabel38";
            this.zLabel38.Size = new System.Drawing.Size(88, 17);
            this.zLabel38.TabIndex = 95;
            this.zLabel38.Text = "◆ 最初の位置";
            //
            // pnlShowPosition
            //
            this.pnlShowPosition.Controls.Add(this.rbtPstDefault);
            this.pnlShowPosition.Controls.Add(this.rbtPstCenter);
            this.pnlShowPosition.Location = new System.Drawing.Point(213, 116);
            this.pnlShowPosition.Name = "pnlShowPosition";
            this.pnlShowPosition.Size = new System.Drawing.Size(180, 46);
            this.pnlShowPosition.TabIndex = 93;
            //
            // rbtPstDefault
            //
            this.rbtPstDefault.AutoSize = true;
            this.rbtPstDefault.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtPstDefault.Location = new System.Drawing.Point(18, 24);
            this.rbtPstDefault.Name = "rbtPstDefault";
            this.rbtPstDefault.Size = new System.Drawing.Size(147, 21);
            this.rbtPstDefault.TabIndex = 84;
            this.rbtPstDefault.Text = "左上(Windows既定)";
            this.rbtPstDefault.UseVisualStyleBackColor = true;
            this.rbtPstDefault.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtPstDefault.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // rbtPstCenter
            //
            this.rbtPstCenter.AutoSize = true;
            this.rbtPstCenter.Checked = true;
            this.rbtPstCenter.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtPstCenter.Location = new System.Drawing.Point(18, 4);
            this.rbtPstCenter.Name = "rbtPstCenter";
            this.rbtPstCenter.Size = new System.Drawing.Size(78, 21);
            this.rbtPstCenter.TabIndex = 83;
            this.rbtPstCenter.TabStop = true;
            this.rbtPstCenter.Text = "画面中央";
            this.rbtPstCenter.UseVisualStyleBackColor = true;
            this.rbtPstCenter.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtPstCenter.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // lblSlctdTab3
            //
            this.lblSlctdTab3.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.lblSlctdTab3.BackColor = System.Drawing.SystemColors.ActiveCaption;
            this.lblSlctdTab3.Location = new System.Drawing.Point(157, 1);
            this.lblSlctdTab3.Margin = new System.Windows.Forms.Padding(0);
            this.lblSlctdTab3.Name = "lblSlctdTab3";
            this.lblSlctdTab3.Size = new System.Drawing.Size(83, 2);
            this.lblSlctdTab3.TabIndex = 94;
            //
            // zLabel25
            //
            this.zLabel25.AutoSize = true;
            this.zLabel25.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.zLabel25.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel25.Location = new System.Drawing.Point(20, 165);
            this.zLabel25.Name = "zLabel25";
            this.zLabel25.Size = new System.Drawing.Size(162, 17);
            this.zLabel25.TabIndex = 85;
            this.zLabel25.Text = "◆ 画像をダブルクリックしたとき";
            //
            // pnlDoublClick
            //
            this.pnlDoublClick.Controls.Add(this.rbtChangeMode);
            this.pnlDoublClick.Controls.Add(this.rbtChangeSize);
            this.pnlDoublClick.Location = new System.Drawing.Point(38, 178);
            this.pnlDoublClick.Name = "pnlDoublClick";
            this.pnlDoublClick.Size = new System.Drawing.Size(300, 30);
            this.pnlDoublClick.TabIndex = 93;
            //
            // rbtChangeMode
            //
            this.rbtChangeMode.AutoSize = true;
            this.rbtChangeMode.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtChangeMode.Location = new System.Drawing.Point(193, 5);
            this.rbtChangeMode.Name = "rbtChangeMode";
            this.rbtChangeMode.Size = new System.Drawing.Size(92, 21);
            this.rbtChangeMode.TabIndex = 87;
            this.rbtChangeMode.Text = "モード切替え";
            this.toolTip.SetToolTip(this.rbtChangeMode, "描写モードと表示モードを切替えます。");
            this.rbtChangeMode.UseVisualStyleBackColor = true;
            this.rbtChangeMode.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtChangeMode.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // rbtChangeSize
            //
            this.rbtChangeSize.AutoSize = true;
            this.rbtChangeSize.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtChangeSize.Location = new System.Drawing.Point(18, 5);
            this.rbtChangeSize.Name = "rbtChangeSize";
            this.rbtChangeSize.Size = new System.Drawing.Size(145, 21);
            this.rbtChangeSize.TabIndex = 86;
            this.rbtChangeSize.Text = "サイズ切替え［推奨］";
            this.toolTip.SetToolTip(this.rbtChangeSize, "ウインドウのサイズを画像原寸サイズに切替えます。\r\nまた再度のダブルクリックで元のサイズに戻します。");
            this.rbtChangeSize.UseVisualStyleBackColor = true;
            this.rbtChangeSize.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtChangeSize.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // zLabel24
            //
            this.zLabel24.AutoSize = true;
            this.zLabel24.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.zLabel24.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel24.Location = new System.Drawing.Point(20, 102);
            this.zLabel24.Name = "zLabel24";
            this.zLabel24.Size = new System.Drawing.Size(180, 17);
            this.zLabel24.TabIndex = 82;
            this.zLabel24.Text = "◆ キープした画像の最初のモード";
            //
            // pnlShowMode
            //
            this.pnlShowMode.Controls.Add(this.rbtModeView);
            this.pnlShowMode.Controls.Add(this.rbtModeDraw);
            this.pnlShowMode.Location = new System.Drawing.Point(38, 116);
            this.pnlShowMode.Name = "pnlShowMode";
            this.pnlShowMode.Size = new System.Drawing.Size(184, 46);
            this.pnlShowMode.TabIndex = 92;
            //
            // rbtModeView
            //
            this.rbtModeView.AutoSize = true;
            this.rbtModeView.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtModeView.Location = new System.Drawing.Point(18, 24);
            this.rbtModeView.Name = "rbtModeView";
            this.rbtModeView.Size = new System.Drawing.Size(82, 21);
            this.rbtModeView.TabIndex = 84;
            this.rbtModeView.Text = "表示モード";
            this.toolTip.SetToolTip(this.rbtModeView, "マウスカーソルが標準の型になり、\r\nウインドウの移動がマウスドラッグで容易に可能です。");
            this.rbtModeView.UseVisualStyleBackColor = true;
            this.rbtModeView.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtModeView.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // rbtModeDraw
            //
            this.rbtModeDraw.AutoSize = true;
            this.rbtModeDraw.Checked = true;
            this.rbtModeDraw.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtModeDraw.Location = new System.Drawing.Point(18, 4);
            this.rbtModeDraw.Name = "rbtModeDraw";
            this.rbtModeDraw.Size = new System.Drawing.Size(134, 21);
            this.rbtModeDraw.TabIndex = 83;
            this.rbtModeDraw.TabStop = true;
            this.rbtModeDraw.Text = "描写モード［推奨］";
            this.toolTip.SetToolTip(this.rbtModeDraw, "マウスカーソルがマジックの型になり、マウスドラッグで線が描けます。\r\n色、線幅、線種が各操作ボタンから選択できます。");
            this.rbtModeDraw.UseVisualStyleBackColor = true;
            this.rbtModeDraw.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtModeDraw.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // zLabel22
            //
            this.zLabel22.AutoSize = true;
            this.zLabel22.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.zLabel22.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel22.Location = new System.Drawing.Point(20, 16);
            this.zLabel22.Name = "zLabel22";
            this.zLabel22.Size = new System.Drawing.Size(286, 17);
            this.zLabel22.TabIndex = 75;
            this.zLabel22.Text = "◆ キープした画像を最初に表示するウインドウの大きさ";
            //
            // pnlShowSize
            //
            this.pnlShowSize.Controls.Add(this.rbtSizeNormal);
            this.pnlShowSize.Controls.Add(this.rbtSizePix);
            this.pnlShowSize.Controls.Add(this.rbtSizeStandard);
            this.pnlShowSize.Location = new System.Drawing.Point(19, 28);
            this.pnlShowSize.Name = "pnlShowSize";
            this.pnlShowSize.Size = new System.Drawing.Size(361, 30);
            this.pnlShowSize.TabIndex = 91;
            //
            // rbtSizeNormal
            //
            this.rbtSizeNormal.AutoSize = true;
            this.rbtSizeNormal.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtSizeNormal.Location = new System.Drawing.Point(232, 5);
            this.rbtSizeNormal.Name = "rbtSizeNormal";
            this.rbtSizeNormal.Size = new System.Drawing.Size(121, 21);
            this.rbtSizeNormal.TabIndex = 89;
            this.rbtSizeNormal.Text = "指定サイズ(下段)";
            this.toolTip.SetToolTip(this.rbtSizeNormal, "下段の「お好みのサイズ」で指定されたサイズです。");
            this.rbtSizeNormal.UseVisualStyleBackColor = true;
            this.rbtSizeNormal.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtSizeNormal.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // rbtSizePix
            //
            this.rbtSizePix.AutoSize = true;
            this.rbtSizePix.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtSizePix.Location = new System.Drawing.Point(17, 5);
            this.rbtSizePix.Name = "rbtSizePix";
            this.rbtSizePix.Size = new System.Drawing.Size(78, 21);
            this.rbtSizePix.TabIndex = 90;
            this.rbtSizePix.Text = "画像原寸";
            this.toolTip.SetToolTip(this.rbtSizePix, "キャプチャした画像がピッタリ収まるサイズです。");
            this.rbtSizePix.UseVisualStyleBackColor = true;
            this.rbtSizePix.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtSizePix.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // rbtSizeStandard
            //
            this.rbtSizeStandard.AutoSize = true;
            this.rbtSizeStandard.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtSizeStandard.Location = new System.Drawing.Point(100, 5);
            this.rbtSizeStandard.Name = "rbtSizeStandard";
            this.rbtSizeStandard.Size = new System.Drawing.Size(135, 21);
            this.rbtSizeStandard.TabIndex = 88;
            this.rbtSizeStandard.Text = "標準サイズ［推奨］";
            this.toolTip.SetToolTip(this.rbtSizeStandard, "画像原寸に上下左右プラス約30ピクセルの余白をとったサイズです。");
            this.rbtSizeStandard.UseVisualStyleBackColor = true;
            this.rbtSizeStandard.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtSizeStandard.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // txbKpWidth
            //
            this.txbKpWidth.Font = new System.Drawing.Font("Meiryo UI", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.txbKpWidth.ImeMode = System.Windows.Forms.ImeMode.Disable;
            this.txbKpWidth.Location = new System.Drawing.Point(205, 75);
            this.txbKpWidth.Name = "txbKpWidth";
            this.txbKpWidth.Size = new System.Drawing.Size(40, 23);
            this.txbKpWidth.TabIndex = 11;
            this.txbKpWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.toolTip.SetToolTip(this.txbKpWidth, "横幅は300～800の間となります。");
            this.txbKpWidth.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.Txb_KeyPress);
            this.txbKpWidth.Leave += new System.EventHandler(this.TxbKpWidth_Leave);
            this.txbKpWidth.MouseEnter += new System.EventHandler(this.TextBox_MouseEnter);
            this.txbKpWidth.MouseLeave += new System.EventHandler(this.TextBox_MouseLeave);
            //
            // txbKpHeigh
            //
            this.txbKpHeigh.Font = new System.Drawing.Font("Meiryo UI", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.txbKpHeigh.ImeMode = System.Windows.Forms.ImeMode.Disable;
            this.txbKpHeigh.Location = new System.Drawing.Point(276, 75);
            this.txbKpHeigh.Name = "txbKpHeigh";
            this.txbKpHeigh.Size = new System.Drawing.Size(40, 23);
            this.txbKpHeigh.TabIndex = 12;
            this.txbKpHeigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.toolTip.SetToolTip(this.txbKpHeigh, "縦幅は200～600の間となります。");
            this.txbKpHeigh.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.Txb_KeyPress);
            this.txbKpHeigh.Leave += new System.EventHandler(this.TxbKpHeigh_Leave);
            this.txbKpHeigh.MouseEnter += new System.EventHandler(this.TextBox_MouseEnter);
            this.txbKpHeigh.MouseLeave += new System.EventHandler(this.TextBox_MouseLeave);
            //
            // zLabel02
            //
            this.zLabel02.AutoSize = true;
            this.zLabel02.Font = new System.Drawing.Font("Meiryo UI", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel02.Location = new System.Drawing.Point(52, 79);
            this.zLabel02.Name = "zLabel02";
            this.zLabel02.Size = new System.Drawing.Size(127, 15);
            this.zLabel02.TabIndex = 67;
            this.zLabel02.Text = "・指定サイズ（ピクセル）";
            //
            // zLabel03
            //
            this.zLabel03.AutoSize = true;
            this.zLabel03.Font = new System.Drawing.Font("Meiryo UI", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel03.Location = new System.Drawing.Point(179, 79);
            this.zLabel03.Name = "zLabel03";
            this.zLabel03.Size = new System.Drawing.Size(19, 15);
            this.zLabel03.TabIndex = 68;
            this.zLabel03.Text = "横";
            //
            // zLabel04
            //
            this.zLabel04.AutoSize = true;
            this.zLabel04.Font = new System.Drawing.Font("Meiryo UI", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel04.Location = new System.Drawing.Point(250, 79);
            this.zLabel04.Name = "zLabel04";
            this.zLabel04.Size = new System.Drawing.Size(19, 15);
            this.zLabel04.TabIndex = 69;
            this.zLabel04.Text = "縦";
            //
            // zLabel23
            //
            this.zLabel23.AutoSize = true;
            this.zLabel23.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.zLabel23.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel23.Location = new System.Drawing.Point(20, 59);
            this.zLabel23.Name = "zLabel23";
            this.zLabel23.Size = new System.Drawing.Size(104, 17);
            this.zLabel23.TabIndex = 70;
            this.zLabel23.Text = "◆ お好みの大きさ";
            //
            // tabPage4
            //
            this.tabPage4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.tabPage4.Controls.Add(this.zLabelA05);
            this.tabPage4.Controls.Add(this.zLabelA04);
            this.tabPage4.Controls.Add(this.zLabelA03);
            this.tabPage4.Controls.Add(this.lblSlctdTab4);
            this.tabPage4.Controls.Add(this.lblSlctColor);
            this.tabPage4.Controls.Add(this.zLabel35);
            this.tabPage4.Controls.Add(this.ckbLnTransy);
            this.tabPage4.Controls.Add(this.lblBoxLnTransy);
            this.tabPage4.Controls.Add(this.zLabel34);
            this.tabPage4.Controls.Add(this.panel5);
            this.tabPage4.Controls.Add(this.zLabel32);
            this.tabPage4.Controls.Add(this.panel4);
            this.tabPage4.Controls.Add(this.zLabel33);
            this.tabPage4.Controls.Add(this.zLabel31);
            this.tabPage4.Controls.Add(this.lblBoxLnColor);
            this.tabPage4.Location = new System.Drawing.Point(4, 24);
            this.tabPage4.Margin = new System.Windows.Forms.Padding(0);
            this.tabPage4.Name = "tabPage4";
            this.tabPage4.Size = new System.Drawing.Size(396, 224);
            this.tabPage4.TabIndex = 3;
            this.tabPage4.Text = "線描写";
            //
            // zLabelA05
            //
            this.zLabelA05.AutoSize = true;
            this.zLabelA05.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.zLabelA05.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabelA05.Location = new System.Drawing.Point(306, 60);
            this.zLabelA05.Name = "zLabelA05";
            this.zLabelA05.Size = new System.Drawing.Size(21, 17);
            this.zLabelA05.TabIndex = 106;
            this.zLabelA05.Text = "※";
            this.zLabelA05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.toolTip.SetToolTip(this.zLabelA05, "※ キャプチャ直後のキープ画像ウインドウでの初期値を指定します。\r\n　ここで設定した内容はウインドウに配置された操作ボタンで後から変更が可能です。");
            //
            // zLabelA04
            //
            this.zLabelA04.AutoSize = true;
            this.zLabelA04.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.zLabelA04.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabelA04.Location = new System.Drawing.Point(176, 60);
            this.zLabelA04.Name = "zLabelA04";
            this.zLabelA04.Size = new System.Drawing.Size(21, 17);
            this.zLabelA04.TabIndex = 105;
            this.zLabelA04.Text = "※";
            this.zLabelA04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.toolTip.SetToolTip(this.zLabelA04, "※ キャプチャ直後のキープ画像ウインドウでの初期値を指定します。\r\n　ここで設定した内容はウインドウに配置された操作ボタンで後から変更が可能です。\r\n　＊線幅には多少の誤差あり\r\n\r\n");
            //
            // zLabelA03
            //
            this.zLabelA03.AutoSize = true;
            this.zLabelA03.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.zLabelA03.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabelA03.Location = new System.Drawing.Point(58, 27);
            this.zLabelA03.Name = "zLabelA03";
            this.zLabelA03.Size = new System.Drawing.Size(21, 17);
            this.zLabelA03.TabIndex = 104;
            this.zLabelA03.Text = "※";
            this.zLabelA03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.toolTip.SetToolTip(this.zLabelA03, "※ キャプチャ直後のキープ画像ウインドウでの初期値を指定します。\r\n　ここで設定した内容はウインドウに配置された操作ボタンで後から変更が可能です。\r\n");
            //
            // lblSlctdTab4
            //
            this.lblSlctdTab4.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.lblSlctdTab4.BackColor = System.Drawing.SystemColors.ActiveCaption;
            this.lblSlctdTab4.Location = new System.Drawing.Point(236, 1);
            this.lblSlctdTab4.Margin = new System.Windows.Forms.Padding(0);
            this.lblSlctdTab4.Name = "lblSlctdTab4";
            this.lblSlctdTab4.Size = new System.Drawing.Size(83, 2);
            this.lblSlctdTab4.TabIndex = 101;
            //
            // lblSlctColor
            //
            this.lblSlctColor.BackColor = System.Drawing.Color.Yellow;
            this.lblSlctColor.FlatStyle = System.Windows.Forms.FlatStyle.Popup;
            this.lblSlctColor.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.lblSlctColor.ForeColor = System.Drawing.Color.Black;
            this.lblSlctColor.Location = new System.Drawing.Point(201, 22);
            this.lblSlctColor.Name = "lblSlctColor";
            this.lblSlctColor.Size = new System.Drawing.Size(52, 26);
            this.lblSlctColor.TabIndex = 96;
            this.lblSlctColor.Text = "と";
            this.lblSlctColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.toolTip.SetToolTip(this.lblSlctColor, "色を指定するダイアログが開きます。");
            this.lblSlctColor.Click += new System.EventHandler(this.LblSlctColor_Click);
            this.lblSlctColor.MouseEnter += new System.EventHandler(this.LblSlctColor_MouseEnter);
            this.lblSlctColor.MouseLeave += new System.EventHandler(this.LblSlctColor_MouseLeave);
            //
            // zLabel35
            //
            this.zLabel35.AutoSize = true;
            this.zLabel35.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.zLabel35.Font = new System.Drawing.Font("Meiryo UI", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel35.Location = new System.Drawing.Point(264, 8);
            this.zLabel35.Name = "zLabel35";
            this.zLabel35.Size = new System.Drawing.Size(40, 14);
            this.zLabel35.TabIndex = 99;
            this.zLabel35.Text = "半透明";
            //
            // ckbLnTransy
            //
            this.ckbLnTransy.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.ckbLnTransy.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.ckbLnTransy.Location = new System.Drawing.Point(276, 29);
            this.ckbLnTransy.Margin = new System.Windows.Forms.Padding(0);
            this.ckbLnTransy.Name = "ckbLnTransy";
            this.ckbLnTransy.Padding = new System.Windows.Forms.Padding(1, 1, 0, 0);
            this.ckbLnTransy.Size = new System.Drawing.Size(15, 15);
            this.ckbLnTransy.TabIndex = 97;
            this.ckbLnTransy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.toolTip.SetToolTip(this.ckbLnTransy, "蛍光ペン風の色となります。");
            this.ckbLnTransy.UseVisualStyleBackColor = true;
            this.ckbLnTransy.CheckedChanged += new System.EventHandler(this.CkbLnTransy_CheckedChanged);
            this.ckbLnTransy.MouseEnter += new System.EventHandler(this.Ckb_MouseEnter);
            this.ckbLnTransy.MouseLeave += new System.EventHandler(this.Ckb_MouseLeave);
            //
            // lblBoxLnTransy
            //
            this.lblBoxLnTransy.BackColor = System.Drawing.Color.Gainsboro;
            this.lblBoxLnTransy.Font = new System.Drawing.Font("Meiryo UI", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.lblBoxLnTransy.Location = new System.Drawing.Point(270, 24);
            this.lblBoxLnTransy.Name = "lblBoxLnTransy";
            this.lblBoxLnTransy.Size = new System.Drawing.Size(27, 24);
            this.lblBoxLnTransy.TabIndex = 98;
            this.lblBoxLnTransy.Visible = false;
            //
            // zLabel34
            //
            this.zLabel34.AutoSize = true;
            this.zLabel34.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.zLabel34.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel34.Location = new System.Drawing.Point(100, 27);
            this.zLabel34.Name = "zLabel34";
            this.zLabel34.Size = new System.Drawing.Size(92, 17);
            this.zLabel34.TabIndex = 95;
            this.zLabel34.Text = "ここをクリック　⇒";
            this.toolTip.SetToolTip(this.zLabel34, "キャプチャ直後のキープ画像ウインドウでの初期値を指定します。\r\nここで設定した内容はウインドウに配置された操作ボタンで後から変更が可能です。");
            //
            // panel5
            //
            this.panel5.Controls.Add(this.rbtLnTypDgn);
            this.panel5.Controls.Add(this.rbtLnTypBox);
            this.panel5.Controls.Add(this.rbtLnTypStrat);
            this.panel5.Controls.Add(this.rbtLnTypFree);
            this.panel5.Location = new System.Drawing.Point(230, 82);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(128, 110);
            this.panel5.TabIndex = 93;
            //
            // rbtLnTypDgn
            //
            this.rbtLnTypDgn.AutoSize = true;
            this.rbtLnTypDgn.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtLnTypDgn.Location = new System.Drawing.Point(10, 55);
            this.rbtLnTypDgn.Name = "rbtLnTypDgn";
            this.rbtLnTypDgn.Size = new System.Drawing.Size(76, 21);
            this.rbtLnTypDgn.TabIndex = 92;
            this.rbtLnTypDgn.Text = "斜め直線";
            this.toolTip.SetToolTip(this.rbtLnTypDgn, "Ctrl+Shift+マウスドラッグでも可");
            this.rbtLnTypDgn.UseVisualStyleBackColor = true;
            this.rbtLnTypDgn.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtLnTypDgn.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // rbtLnTypBox
            //
            this.rbtLnTypBox.AutoSize = true;
            this.rbtLnTypBox.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtLnTypBox.Location = new System.Drawing.Point(10, 80);
            this.rbtLnTypBox.Name = "rbtLnTypBox";
            this.rbtLnTypBox.Size = new System.Drawing.Size(78, 21);
            this.rbtLnTypBox.TabIndex = 91;
            this.rbtLnTypBox.Text = "四角枠線";
            this.toolTip.SetToolTip(this.rbtLnTypBox, "Ctrl+Shift+マウスドラッグでも可");
            this.rbtLnTypBox.UseVisualStyleBackColor = true;
            this.rbtLnTypBox.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtLnTypBox.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // rbtLnTypStrat
            //
            this.rbtLnTypStrat.AutoSize = true;
            this.rbtLnTypStrat.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtLnTypStrat.Location = new System.Drawing.Point(10, 30);
            this.rbtLnTypStrat.Name = "rbtLnTypStrat";
            this.rbtLnTypStrat.Size = new System.Drawing.Size(78, 21);
            this.rbtLnTypStrat.TabIndex = 90;
            this.rbtLnTypStrat.Text = "縦横直線";
            this.toolTip.SetToolTip(this.rbtLnTypStrat, "Ctrlキー+マウスドラッグでも可");
            this.rbtLnTypStrat.UseVisualStyleBackColor = true;
            this.rbtLnTypStrat.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtLnTypStrat.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // rbtLnTypFree
            //
            this.rbtLnTypFree.AutoSize = true;
            this.rbtLnTypFree.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtLnTypFree.Location = new System.Drawing.Point(10, 5);
            this.rbtLnTypFree.Name = "rbtLnTypFree";
            this.rbtLnTypFree.Size = new System.Drawing.Size(67, 21);
            this.rbtLnTypFree.TabIndex = 89;
            this.rbtLnTypFree.Text = "フリー線";
            this.rbtLnTypFree.UseVisualStyleBackColor = true;
            this.rbtLnTypFree.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtLnTypFree.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // zLabel32
            //
            this.zLabel32.AutoSize = true;
            this.zLabel32.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.zLabel32.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel32.Location = new System.Drawing.Point(19, 60);
            this.zLabel32.Name = "zLabel32";
            this.zLabel32.Size = new System.Drawing.Size(168, 17);
            this.zLabel32.TabIndex = 87;
            this.zLabel32.Text = "◆ 線幅（単位：ポイント＊）";
            //
            // panel4
            //
            this.panel4.Controls.Add(this.rbtLnBdr04);
            this.panel4.Controls.Add(this.rbtLnBdr03);
            this.panel4.Controls.Add(this.rbtLnBdr02);
            this.panel4.Controls.Add(this.rbtLnBdr00);
            this.panel4.Controls.Add(this.rbtLnBdr01);
            this.panel4.Location = new System.Drawing.Point(36, 82);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(153, 116);
            this.panel4.TabIndex = 92;
            //
            // rbtLnBdr04
            //
            this.rbtLnBdr04.AutoSize = true;
            this.rbtLnBdr04.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtLnBdr04.Location = new System.Drawing.Point(13, 89);
            this.rbtLnBdr04.Name = "rbtLnBdr04";
            this.rbtLnBdr04.Size = new System.Drawing.Size(107, 21);
            this.rbtLnBdr04.TabIndex = 93;
            this.rbtLnBdr04.Text = "15（極太線）";
            this.rbtLnBdr04.UseVisualStyleBackColor = true;
            this.rbtLnBdr04.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtLnBdr04.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // rbtLnBdr03
            //
            this.rbtLnBdr03.AutoSize = true;
            this.rbtLnBdr03.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtLnBdr03.Location = new System.Drawing.Point(13, 68);
            this.rbtLnBdr03.Name = "rbtLnBdr03";
            this.rbtLnBdr03.Size = new System.Drawing.Size(107, 21);
            this.rbtLnBdr03.TabIndex = 92;
            this.rbtLnBdr03.Text = "11（中太線）";
            this.rbtLnBdr03.UseVisualStyleBackColor = true;
            this.rbtLnBdr03.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtLnBdr03.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // rbtLnBdr02
            //
            this.rbtLnBdr02.AutoSize = true;
            this.rbtLnBdr02.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtLnBdr02.Location = new System.Drawing.Point(13, 47);
            this.rbtLnBdr02.Name = "rbtLnBdr02";
            this.rbtLnBdr02.Size = new System.Drawing.Size(86, 21);
            this.rbtLnBdr02.TabIndex = 91;
            this.rbtLnBdr02.Text = "8（太線）";
            this.rbtLnBdr02.UseVisualStyleBackColor = true;
            this.rbtLnBdr02.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtLnBdr02.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // rbtLnBdr00
            //
            this.rbtLnBdr00.AutoSize = true;
            this.rbtLnBdr00.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtLnBdr00.Location = new System.Drawing.Point(13, 5);
            this.rbtLnBdr00.Name = "rbtLnBdr00";
            this.rbtLnBdr00.Size = new System.Drawing.Size(99, 21);
            this.rbtLnBdr00.TabIndex = 90;
            this.rbtLnBdr00.Text = "1（極細線）";
            this.rbtLnBdr00.UseVisualStyleBackColor = true;
            this.rbtLnBdr00.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtLnBdr00.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // rbtLnBdr01
            //
            this.rbtLnBdr01.AutoSize = true;
            this.rbtLnBdr01.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtLnBdr01.Location = new System.Drawing.Point(13, 26);
            this.rbtLnBdr01.Name = "rbtLnBdr01";
            this.rbtLnBdr01.Size = new System.Drawing.Size(86, 21);
            this.rbtLnBdr01.TabIndex = 88;
            this.rbtLnBdr01.Text = "4（細線）";
            this.rbtLnBdr01.UseVisualStyleBackColor = true;
            this.rbtLnBdr01.MouseEnter += new System.EventHandler(this.RdoBtn_MouseEnter);
            this.rbtLnBdr01.MouseLeave += new System.EventHandler(this.RdoBtn_MouseLeave);
            //
            // zLabel33
            //
            this.zLabel33.AutoSize = true;
            this.zLabel33.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.zLabel33.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel33.Location = new System.Drawing.Point(230, 60);
            this.zLabel33.Name = "zLabel33";
            this.zLabel33.Size = new System.Drawing.Size(75, 17);
            this.zLabel33.TabIndex = 88;
            this.zLabel33.Text = "◆ 線の種類";
            //
            // zLabel31
            //
            this.zLabel31.AutoSize = true;
            this.zLabel31.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.zLabel31.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel31.Location = new System.Drawing.Point(20, 27);
            this.zLabel31.Name = "zLabel31";
            this.zLabel31.Size = new System.Drawing.Size(38, 17);
            this.zLabel31.TabIndex = 86;
            this.zLabel31.Text = "◆ 色";
            //
            // lblBoxLnColor
            //
            this.lblBoxLnColor.BackColor = System.Drawing.Color.Gainsboro;
            this.lblBoxLnColor.Font = new System.Drawing.Font("Meiryo UI", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.lblBoxLnColor.Location = new System.Drawing.Point(197, 19);
            this.lblBoxLnColor.Name = "lblBoxLnColor";
            this.lblBoxLnColor.Size = new System.Drawing.Size(60, 32);
            this.lblBoxLnColor.TabIndex = 100;
            this.lblBoxLnColor.Visible = false;
            //
            // tabPage5
            //
            this.tabPage5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.tabPage5.Controls.Add(this.rbtTskbrRight);
            this.tabPage5.Controls.Add(this.rbtTskbrLeft);
            this.tabPage5.Controls.Add(this.zLabel37);
            this.tabPage5.Controls.Add(this.zLabel36);
            this.tabPage5.Controls.Add(this.ckbNoDblCheck);
            this.tabPage5.Controls.Add(this.lblBoxNoDblCheck);
            this.tabPage5.Controls.Add(this.zLabel40);
            this.tabPage5.Controls.Add(this.cmbIdleTime);
            this.tabPage5.Controls.Add(this.zLabel39);
            this.tabPage5.Controls.Add(this.btnAboutTbHide);
            this.tabPage5.Controls.Add(this.ckbEraseTskber);
            this.tabPage5.Controls.Add(this.lblBoxEraseTskBer);
            this.tabPage5.Controls.Add(this.zLabel13);
            this.tabPage5.Controls.Add(this.btnAboutFKey);
            this.tabPage5.Controls.Add(this.cmbFuncKey);
            this.tabPage5.Controls.Add(this.zLabel21);
            this.tabPage5.Controls.Add(this.lblSlctdTab5);
            this.tabPage5.Location = new System.Drawing.Point(4, 24);
            this.tabPage5.Margin = new System.Windows.Forms.Padding(0);
            this.tabPage5.Name = "tabPage5";
            this.tabPage5.Size = new System.Drawing.Size(396, 224);
            this.tabPage5.TabIndex = 4;
            this.tabPage5.Text = "その他";
            //
            // rbtTskbrRight
            //
            this.rbtTskbrRight.AutoSize = true;
            this.rbtTskbrRight.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtTskbrRight.Location = new System.Drawing.Point(315, 166);
            this.rbtTskbrRight.Name = "rbtTskbrRight";
            this.rbtTskbrRight.Size = new System.Drawing.Size(52, 21);
            this.rbtTskbrRight.TabIndex = 119;
            this.rbtTskbrRight.Text = "右端";
            this.rbtTskbrRight.UseVisualStyleBackColor = true;
            //
            // rbtTskbrLeft
            //
            this.rbtTskbrLeft.AutoSize = true;
            this.rbtTskbrLeft.Checked = true;
            this.rbtTskbrLeft.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.rbtTskbrLeft.Location = new System.Drawing.Point(257, 166);
            this.rbtTskbrLeft.Name = "rbtTskbrLeft";
            this.rbtTskbrLeft.Size = new System.Drawing.Size(52, 21);
            this.rbtTskbrLeft.TabIndex = 118;
            this.rbtTskbrLeft.TabStop = true;
            this.rbtTskbrLeft.Text = "左端";
            this.rbtTskbrLeft.UseVisualStyleBackColor = true;
            //
            // zLabel37
            //
            this.zLabel37.AutoSize = true;
            this.zLabel37.Font = new System.Drawing.Font("Meiryo UI", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel37.Location = new System.Drawing.Point(14, 184);
            this.zLabel37.Name = "zLabel37";
            this.zLabel37.Size = new System.Drawing.Size(379, 14);
            this.zLabel37.TabIndex = 117;
            this.zLabel37.Text = "（「右端」から「左端」への変更は次回起動時またはキープ画像なしの状態から有効）";
            //
            // zLabel36
            //
            this.zLabel36.AutoSize = true;
            this.zLabel36.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel36.Location = new System.Drawing.Point(20, 168);
            this.zLabel36.Name = "zLabel36";
            this.zLabel36.Size = new System.Drawing.Size(215, 17);
            this.zLabel36.TabIndex = 116;
            this.zLabel36.Text = "◆ タスクバー内でのメインフォームの位置";
            //
            // ckbNoDblCheck
            //
            this.ckbNoDblCheck.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.ckbNoDblCheck.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.ckbNoDblCheck.Location = new System.Drawing.Point(256, 135);
            this.ckbNoDblCheck.Margin = new System.Windows.Forms.Padding(0);
            this.ckbNoDblCheck.Name = "ckbNoDblCheck";
            this.ckbNoDblCheck.Padding = new System.Windows.Forms.Padding(1, 1, 0, 0);
            this.ckbNoDblCheck.Size = new System.Drawing.Size(15, 15);
            this.ckbNoDblCheck.TabIndex = 113;
            this.ckbNoDblCheck.UseVisualStyleBackColor = true;
            this.ckbNoDblCheck.MouseEnter += new System.EventHandler(this.Ckb_MouseEnter);
            this.ckbNoDblCheck.MouseLeave += new System.EventHandler(this.Ckb_MouseLeave);
            //
            // lblBoxNoDblCheck
            //
            this.lblBoxNoDblCheck.BackColor = System.Drawing.Color.Gainsboro;
            this.lblBoxNoDblCheck.Font = new System.Drawing.Font("Meiryo UI", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.lblBoxNoDblCheck.ForeColor = System.Drawing.SystemColors.ControlText;
            this.lblBoxNoDblCheck.Location = new System.Drawing.Point(250, 130);
            this.lblBoxNoDblCheck.Name = "lblBoxNoDblCheck";
            this.lblBoxNoDblCheck.Size = new System.Drawing.Size(27, 24);
            this.lblBoxNoDblCheck.TabIndex = 115;
            this.lblBoxNoDblCheck.Visible = false;
            //
            // zLabel40
            //
            this.zLabel40.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.zLabel40.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel40.Location = new System.Drawing.Point(20, 133);
            this.zLabel40.Name = "zLabel40";
            this.zLabel40.Size = new System.Drawing.Size(234, 20);
            this.zLabel40.TabIndex = 114;
            this.zLabel40.Text = "◆ 本アプリの重複起動をチェックしない";
            //
            // cmbIdleTime
            //
            this.cmbIdleTime.BackColor = System.Drawing.Color.Gainsboro;
            this.cmbIdleTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbIdleTime.FlatStyle = System.Windows.Forms.FlatStyle.Popup;
            this.cmbIdleTime.Font = new System.Drawing.Font("Meiryo UI", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.cmbIdleTime.FormattingEnabled = true;
            this.cmbIdleTime.Location = new System.Drawing.Point(312, 96);
            this.cmbIdleTime.Name = "cmbIdleTime";
            this.cmbIdleTime.Size = new System.Drawing.Size(59, 23);
            this.cmbIdleTime.TabIndex = 112;
            //
            // zLabel39
            //
            this.zLabel39.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.zLabel39.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel39.Location = new System.Drawing.Point(20, 91);
            this.zLabel39.Name = "zLabel39";
            this.zLabel39.Size = new System.Drawing.Size(295, 34);
            this.zLabel39.TabIndex = 111;
            this.zLabel39.Text = "◆ 一定時間を経過したらメインフォームを最小化する\r\n　　（起動方法がメインフォーム以外の場合に有効）\r\n";
            //
            // btnAboutTbHide
            //
            this.btnAboutTbHide.Location = new System.Drawing.Point(319, 54);
            this.btnAboutTbHide.Name = "btnAboutTbHide";
            this.btnAboutTbHide.Size = new System.Drawing.Size(51, 23);
            this.btnAboutTbHide.TabIndex = 110;
            this.btnAboutTbHide.Text = "説明";
            this.btnAboutTbHide.UseVisualStyleBackColor = true;
            this.btnAboutTbHide.Click += new System.EventHandler(this.BtnAboutTbHide_Click);
            //
            // ckbEraseTskber
            //
            this.ckbEraseTskber.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.ckbEraseTskber.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.ckbEraseTskber.Location = new System.Drawing.Point(284, 58);
            this.ckbEraseTskber.Margin = new System.Windows.Forms.Padding(0);
            this.ckbEraseTskber.Name = "ckbEraseTskber";
            this.ckbEraseTskber.Padding = new System.Windows.Forms.Padding(1, 1, 0, 0);
            this.ckbEraseTskber.Size = new System.Drawing.Size(15, 15);
            this.ckbEraseTskber.TabIndex = 107;
            this.ckbEraseTskber.UseVisualStyleBackColor = true;
            this.ckbEraseTskber.MouseEnter += new System.EventHandler(this.Ckb_MouseEnter);
            this.ckbEraseTskber.MouseLeave += new System.EventHandler(this.Ckb_MouseLeave);
            //
            // lblBoxEraseTskBer
            //
            this.lblBoxEraseTskBer.BackColor = System.Drawing.Color.Gainsboro;
            this.lblBoxEraseTskBer.Font = new System.Drawing.Font("Meiryo UI", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.lblBoxEraseTskBer.ForeColor = System.Drawing.SystemColors.ControlText;
            this.lblBoxEraseTskBer.Location = new System.Drawing.Point(278, 53);
            this.lblBoxEraseTskBer.Name = "lblBoxEraseTskBer";
            this.lblBoxEraseTskBer.Size = new System.Drawing.Size(27, 24);
            this.lblBoxEraseTskBer.TabIndex = 109;
            this.lblBoxEraseTskBer.Visible = false;
            //
            // zLabel13
            //
            this.zLabel13.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(247)))), ((int)(((byte)(249)))), ((int)(((byte)(252)))));
            this.zLabel13.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel13.Location = new System.Drawing.Point(20, 56);
            this.zLabel13.Name = "zLabel13";
            this.zLabel13.Size = new System.Drawing.Size(295, 34);
            this.zLabel13.TabIndex = 108;
            this.zLabel13.Text = "◆ タスクバーに本アプリのアイコンを表示しない";
            //
            // btnAboutFKey
            //
            this.btnAboutFKey.Location = new System.Drawing.Point(256, 18);
            this.btnAboutFKey.Name = "btnAboutFKey";
            this.btnAboutFKey.Size = new System.Drawing.Size(53, 23);
            this.btnAboutFKey.TabIndex = 105;
            this.btnAboutFKey.Text = "説明";
            this.btnAboutFKey.UseVisualStyleBackColor = true;
            this.btnAboutFKey.Click += new System.EventHandler(this.BtnAboutFKey_Click);
            //
            // cmbFuncKey
            //
            this.cmbFuncKey.BackColor = System.Drawing.Color.Gainsboro;
            this.cmbFuncKey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbFuncKey.FlatStyle = System.Windows.Forms.FlatStyle.Popup;
            this.cmbFuncKey.Font = new System.Drawing.Font("Meiryo UI", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.cmbFuncKey.FormattingEnabled = true;
            this.cmbFuncKey.Location = new System.Drawing.Point(181, 18);
            this.cmbFuncKey.Name = "cmbFuncKey";
            this.cmbFuncKey.Size = new System.Drawing.Size(52, 23);
            this.cmbFuncKey.TabIndex = 104;
            //
            // zLabel21
            //
            this.zLabel21.AutoSize = true;
            this.zLabel21.Font = new System.Drawing.Font("Meiryo UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.zLabel21.Location = new System.Drawing.Point(20, 21);
            this.zLabel21.Name = "zLabel21";
            this.zLabel21.Size = new System.Drawing.Size(148, 17);
            this.zLabel21.TabIndex = 106;
            this.zLabel21.Text = "◆ ファンクションキーの選択";
            //
            // lblSlctdTab5
            //
            this.lblSlctdTab5.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.lblSlctdTab5.BackColor = System.Drawing.SystemColors.ActiveCaption;
            this.lblSlctdTab5.Location = new System.Drawing.Point(316, 1);
            this.lblSlctdTab5.Margin = new System.Windows.Forms.Padding(0);
            this.lblSlctdTab5.Name = "lblSlctdTab5";
            this.lblSlctdTab5.Size = new System.Drawing.Size(82, 2);
            this.lblSlctdTab5.TabIndex = 103;
            //
            // toolTip
            //
            this.toolTip.AutomaticDelay = 0;
            this.toolTip.AutoPopDelay = 150000;
            this.toolTip.InitialDelay = 0;
            this.toolTip.ReshowDelay = 100;
            //
            // FormOption
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(96F, 96F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi;
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(240)))), ((int)(((byte)(240)))));
            this.ClientSize = new System.Drawing.Size(403, 248);
            this.Controls.Add(this.tabConOption);
            this.Font = new System.Drawing.Font("Meiryo UI", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Margin = new System.Windows.Forms.Padding(4);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FormOption";
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "設定";
            this.toolTip.SetToolTip(this, "マウスカーソルが標準の型になり、\r\nウインドウの移動がマウスドラッグで容易に可能です。");
            this.Activated += new System.EventHandler(this.FormOption_Activated);
            this.Deactivate += new System.EventHandler(this.FormOption_Deactivate);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormOption_FormClosing);
            this.Load += new System.EventHandler(this.FormOption_Load);
            this.ResizeEnd += new System.EventHandler(this.FormMain_ResizeEnd);
            this.tabConOption.ResumeLayout(false);
            this.tabPage1.ResumeLayout(false);
            this.tabPage1.PerformLayout();
            this.tabPage2.ResumeLayout(false);
            this.tabPage2.PerformLayout();
            this.pnlKpWinFirstShow.ResumeLayout(false);
            this.pnlKpWinFirstShow.PerformLayout();
            this.pnlStartProcess.ResumeLayout(false);
            this.pnlStartProcess.PerformLayout();
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.tabPage3.ResumeLayout(false);
            this.tabPage3.PerformLayout();
            this.pnlShowPosition.ResumeLayout(false);
            this.pnlShowPosition.PerformLayout();
            this.pnlDoublClick.ResumeLayout(false);
            this.pnlDoublClick.PerformLayout();
            this.pnlShowMode.ResumeLayout(false);
            this.pnlShowMode.PerformLayout();
            this.pnlShowSize.ResumeLayout(false);
            this.pnlShowSize.PerformLayout();
            this.tabPage4.ResumeLayout(false);
            this.tabPage4.PerformLayout();
            this.panel5.ResumeLayout(false);
            this.panel5.PerformLayout();
            this.panel4.ResumeLayout(false);
            this.panel4.PerformLayout();
            this.tabPage5.ResumeLayout(false);
            this.tabPage5.PerformLayout();
            this.ResumeLayout(false);
        }

        internal System.Windows.Forms.TabControl tabConOption;
        internal System.Windows.Forms.TabPage tabPage1;
        internal System.Windows.Forms.TabPage tabPage2;
        internal System.Windows.Forms.TabPage tabPage3;
        internal System.Windows.Forms.TabPage tabPage4;
        internal System.Windows.Forms.Label zLabel01;
        internal System.Windows.Forms.Label zLabel08;
        internal System.Windows.Forms.Label zLabel06;
        internal System.Windows.Forms.Label zLabel14;
        internal System.Windows.Forms.Label zLabel15;
        internal System.Windows.Forms.Label zLabel10;
        internal System.Windows.Forms.Label zLabel23;
        internal System.Windows.Forms.Label zLabel02;
        internal System.Windows.Forms.Label zLabel03;
        internal System.Windows.Forms.Label zLabel04;
        internal System.Windows.Forms.TextBox txbKpWidth;
        internal System.Windows.Forms.TextBox txbKpHeigh;
        internal System.Windows.Forms.ComboBox cmbAftCapSlct;
        internal System.Windows.Forms.TextBox txbTimVal;
        internal System.Windows.Forms.CheckBox ckbStartUp;
        internal System.Windows.Forms.Label lblBoxStartUp;
        internal System.Windows.Forms.RadioButton rbtSavekpShow4;
        internal System.Windows.Forms.RadioButton rbtSavekpShow3;
        internal System.Windows.Forms.RadioButton rbtSavekpShow2;
        internal System.Windows.Forms.RadioButton rbtSavekpShow1;
        internal System.Windows.Forms.Label lblSlctdTab1;
        internal System.Windows.Forms.Label lblSlctdTab2;
        internal System.Windows.Forms.Label zLabel22;
        internal System.Windows.Forms.Label zLabel24;
        private System.Windows.Forms.RadioButton rbtModeView;
        private System.Windows.Forms.RadioButton rbtModeDraw;
        internal System.Windows.Forms.Label zLabel25;
        private System.Windows.Forms.RadioButton rbtChangeMode;
        private System.Windows.Forms.RadioButton rbtChangeSize;
        private System.Windows.Forms.RadioButton rbtSizeNormal;
        private System.Windows.Forms.RadioButton rbtSizeStandard;
        private System.Windows.Forms.Panel pnlShowSize;
        private System.Windows.Forms.RadioButton rbtSizePix;
        private System.Windows.Forms.Panel pnlShowMode;
        private System.Windows.Forms.Panel pnlDoublClick;
        private System.Windows.Forms.ToolTip toolTip;
        internal System.Windows.Forms.CheckBox ckbShowSize;
        internal System.Windows.Forms.Label lblBoxShowSize;
        internal System.Windows.Forms.CheckBox ckbShowZoom;
        internal System.Windows.Forms.Label lblBoxShowZoom;
        internal System.Windows.Forms.Label zLabel16;
        internal System.Windows.Forms.Label zLabel20;
        internal System.Windows.Forms.Label zLabel07;
        internal System.Windows.Forms.Label zLabel11;
        internal System.Windows.Forms.Label zLabel32;
        private System.Windows.Forms.Panel panel4;
        private System.Windows.Forms.RadioButton rbtLnBdr00;
        private System.Windows.Forms.RadioButton rbtLnBdr01;
        internal System.Windows.Forms.Label zLabel33;
        internal System.Windows.Forms.Label zLabel31;
        private System.Windows.Forms.RadioButton rbtLnBdr04;
        private System.Windows.Forms.RadioButton rbtLnBdr03;
        private System.Windows.Forms.RadioButton rbtLnBdr02;
        private System.Windows.Forms.RadioButton rbtLnTypFree;
        private System.Windows.Forms.Panel panel5;
        private System.Windows.Forms.RadioButton rbtLnTypBox;
        private System.Windows.Forms.RadioButton rbtLnTypStrat;
        internal System.Windows.Forms.Label zLabel34;
        private System.Windows.Forms.Label lblSlctColor;
        internal System.Windows.Forms.Label zLabel35;
        internal System.Windows.Forms.CheckBox ckbLnTransy;
        internal System.Windows.Forms.Label lblBoxLnTransy;
        internal System.Windows.Forms.Label lblBoxLnColor;
        internal System.Windows.Forms.RadioButton rbtStProDoCapture;
        internal System.Windows.Forms.RadioButton rbtStProSCtMenu;
        internal System.Windows.Forms.RadioButton rbtStProMFMini;
        internal System.Windows.Forms.RadioButton rbtStProMainFrom;
        private System.Windows.Forms.Panel pnlStartProcess;
        private System.Windows.Forms.Panel pnlKpWinFirstShow;
        internal System.Windows.Forms.Label zLabelA02;
        internal System.Windows.Forms.Label zLabelA01;
        internal System.Windows.Forms.TabPage tabPage5;
        internal System.Windows.Forms.Label lblSlctdTab3;
        internal System.Windows.Forms.Label lblSlctdTab4;
        internal System.Windows.Forms.Label lblSlctdTab5;
        private System.Windows.Forms.Button btnAboutTbHide;
        internal System.Windows.Forms.CheckBox ckbEraseTskber;
        internal System.Windows.Forms.Label lblBoxEraseTskBer;
        internal System.Windows.Forms.Label zLabel13;
        internal System.Windows.Forms.Button btnAboutFKey;
        internal System.Windows.Forms.ComboBox cmbFuncKey;
        internal System.Windows.Forms.Label zLabel21;
        internal System.Windows.Forms.Label zLabel38;
        private System.Windows.Forms.Panel pnlShowPosition;
        private System.Windows.Forms.RadioButton rbtPstDefault;
        private System.Windows.Forms.RadioButton rbtPstCenter;
        internal System.Windows.Forms.Label zLabel39;
        internal System.Windows.Forms.ComboBox cmbIdleTime;
        internal System.Windows.Forms.CheckBox ckbNoDblCheck;
        internal System.Windows.Forms.Label lblBoxNoDblCheck;
        internal System.Windows.Forms.Label zLabel40;
        internal System.Windows.Forms.Label zLabel41;
        private System.Windows.Forms.Panel panel1;
        internal System.Windows.Forms.RadioButton rbtHkProDoCapture;
        internal System.Windows.Forms.RadioButton rbtHkProMainFrom;
        internal System.Windows.Forms.RadioButton rbtHkProSCtMenu;
        internal System.Windows.Forms.RadioButton rbtHkProNone;
        internal System.Windows.Forms.Button btnAboutHotkey;
        internal System.Windows.Forms.Label zLabelA05;
        internal System.Windows.Forms.Label zLabelA04;
        internal System.Windows.Forms.Label zLabelA03;
        private System.Windows.Forms.RadioButton rbtLnTypDgn;
        private System.Windows.Forms.RadioButton rbtTskbrRight;
        private System.Windows.Forms.RadioButton rbtTskbrLeft;
        internal System.Windows.Forms.Label zLabel37;
        internal System.Windows.Forms.Label zLabel36;
        internal System.Windows.Forms.CheckBox ckbDoRectCap;
        internal System.Windows.Forms.Label lblBoxDoRectCap;
        internal System.Windows.Forms.Label zLabel42;
        internal System.Windows.Forms.Button btnAboutRectCap;
        internal System.Windows.Forms.Label zLabel43;
    }
}
