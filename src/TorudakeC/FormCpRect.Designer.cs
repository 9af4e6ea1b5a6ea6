using System.Drawing;
using System.Windows.Forms;

namespace TorudakeC
{
    public partial class FormCpRect
    {
        /// <summary>
        /// 必要なデザイナー変数です。
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// 使用中のリソースをすべてクリーンアップします。
        /// </summary>
        /// <param name="disposing">マネージド リソースを破棄する場合は true、破棄しない場合は false です。</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows フォーム デザイナーで生成されたコード

        /// <summary>
        /// デザイナーサポートに必要なメソッドです。このメソッドの内容を
        /// コード エディターで変更しないでください。
        /// </summary>
        private void InitializeComponent()
        {
            label1 = new System.Windows.Forms.Label();
            label2 = new System.Windows.Forms.Label();
            lblRectSizeShow = new System.Windows.Forms.Label();
            Button_Dmy = new System.Windows.Forms.Button();
            pnlBackBoad = new System.Windows.Forms.Panel();
            lblZoomLine2 = new System.Windows.Forms.Label();
            lblZoomLine1 = new System.Windows.Forms.Label();
            picZoom = new System.Windows.Forms.PictureBox();
            lblFCapStart = new System.Windows.Forms.Label();
            pnlBackBoad.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)picZoom).BeginInit();
            SuspendLayout();
            // 
            // label1
            // 
            label1.Location = new System.Drawing.Point(71, 76);
            label1.Name = "label1";
            label1.Size = new System.Drawing.Size(274, 15);
            label1.TabIndex = 0;
            label1.Text = "四角枠キャプャ画面表示用（Locationは必ず（0,0））";
            label1.Visible = false;
            // 
            // label2
            // 
            label2.AutoSize = true;
            label2.Location = new System.Drawing.Point(131, 119);
            label2.Name = "label2";
            label2.Size = new System.Drawing.Size(173, 15);
            label2.TabIndex = 25;
            label2.Text = "これはキャプチャサイズ表示用ラベル";
            label2.Visible = false;
            // 
            // lblRectSizeShow
            // 
            lblRectSizeShow.AutoSize = true;
            lblRectSizeShow.BackColor = System.Drawing.Color.Yellow;
            lblRectSizeShow.Font = new System.Drawing.Font("Meiryo UI", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 128);
            lblRectSizeShow.Location = new System.Drawing.Point(174, 144);
            lblRectSizeShow.Margin = new System.Windows.Forms.Padding(0);
            lblRectSizeShow.Name = "lblRectSizeShow";
            lblRectSizeShow.Size = new System.Drawing.Size(78, 15);
            lblRectSizeShow.TabIndex = 0;
            lblRectSizeShow.Text = "xxxx x xxxx";
            lblRectSizeShow.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            lblRectSizeShow.Visible = false;
            lblRectSizeShow.MouseDown += lblRectSizeShow_MouseDown;
            lblRectSizeShow.MouseMove += lblRectSizeShow_MouseMove;
            lblRectSizeShow.MouseUp += lblRectSizeShow_MouseUp;
            // 
            // Button_Dmy
            // 
            Button_Dmy.BackColor = System.Drawing.Color.Transparent;
            Button_Dmy.Location = new System.Drawing.Point(0, 0);
            Button_Dmy.Name = "Button_Dmy";
            Button_Dmy.Size = new System.Drawing.Size(1, 1);
            Button_Dmy.TabIndex = 26;
            Button_Dmy.UseVisualStyleBackColor = false;
            // 
            // pnlBackBoad
            // 
            pnlBackBoad.BackColor = System.Drawing.Color.SkyBlue;
            pnlBackBoad.Controls.Add(lblZoomLine2);
            pnlBackBoad.Controls.Add(lblZoomLine1);
            pnlBackBoad.Controls.Add(picZoom);
            pnlBackBoad.Cursor = System.Windows.Forms.Cursors.Hand;
            pnlBackBoad.Location = new System.Drawing.Point(225, 182);
            pnlBackBoad.Margin = new System.Windows.Forms.Padding(0);
            pnlBackBoad.Name = "pnlBackBoad";
            pnlBackBoad.Size = new System.Drawing.Size(206, 132);
            pnlBackBoad.TabIndex = 31;
            pnlBackBoad.Visible = false;
            pnlBackBoad.MouseDoubleClick += PnlBackBoad_MouseDoubleClick;
            pnlBackBoad.MouseDown += PnlBackBoad_MouseDown;
            // 
            // lblZoomLine2
            // 
            lblZoomLine2.BackColor = System.Drawing.Color.White;
            lblZoomLine2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            lblZoomLine2.Location = new System.Drawing.Point(2, 68);
            lblZoomLine2.Margin = new System.Windows.Forms.Padding(0);
            lblZoomLine2.Name = "lblZoomLine2";
            lblZoomLine2.Size = new System.Drawing.Size(200, 3);
            lblZoomLine2.TabIndex = 32;
            lblZoomLine2.MouseDoubleClick += PnlBackBoad_MouseDoubleClick;
            lblZoomLine2.MouseDown += PnlBackBoad_MouseDown;
            // 
            // lblZoomLine1
            // 
            lblZoomLine1.BackColor = System.Drawing.Color.White;
            lblZoomLine1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            lblZoomLine1.Location = new System.Drawing.Point(102, 8);
            lblZoomLine1.Margin = new System.Windows.Forms.Padding(0);
            lblZoomLine1.Name = "lblZoomLine1";
            lblZoomLine1.Size = new System.Drawing.Size(3, 120);
            lblZoomLine1.TabIndex = 33;
            lblZoomLine1.MouseDoubleClick += PnlBackBoad_MouseDoubleClick;
            lblZoomLine1.MouseDown += PnlBackBoad_MouseDown;
            // 
            // picZoom
            // 
            picZoom.BackColor = System.Drawing.SystemColors.Control;
            picZoom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            picZoom.Location = new System.Drawing.Point(3, 9);
            picZoom.Margin = new System.Windows.Forms.Padding(0);
            picZoom.Name = "picZoom";
            picZoom.Size = new System.Drawing.Size(200, 120);
            picZoom.TabIndex = 32;
            picZoom.TabStop = false;
            picZoom.MouseDoubleClick += PnlBackBoad_MouseDoubleClick;
            picZoom.MouseDown += PnlBackBoad_MouseDown;
            // 
            // lblFCapStart
            // 
            lblFCapStart.BackColor = System.Drawing.Color.Yellow;
            lblFCapStart.Font = new System.Drawing.Font("Meiryo UI", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 128);
            lblFCapStart.Location = new System.Drawing.Point(-7, 20);
            lblFCapStart.Name = "lblFCapStart";
            lblFCapStart.Size = new System.Drawing.Size(501, 40);
            lblFCapStart.TabIndex = 32;
            lblFCapStart.Text = "四角枠キャプチャを開始しました";
            lblFCapStart.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // FormCpRect
            // 
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
            ClientSize = new System.Drawing.Size(442, 321);
            Controls.Add(lblFCapStart);
            Controls.Add(pnlBackBoad);
            Controls.Add(Button_Dmy);
            Controls.Add(lblRectSizeShow);
            Controls.Add(label2);
            Controls.Add(label1);
            Cursor = System.Windows.Forms.Cursors.Cross;
            DoubleBuffered = true;
            Font = new System.Drawing.Font("Meiryo UI", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 128);
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
            KeyPreview = true;
            Margin = new System.Windows.Forms.Padding(4);
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "FormCpRect";
            ShowIcon = false;
            ShowInTaskbar = false;
            SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show;
            StartPosition = System.Windows.Forms.FormStartPosition.Manual;
            Text = "FormCpRect";
            Activated += FormCpRect_Activated;
            FormClosed += FormCpRect_FormClosed;
            Load += FormCpRect_Load;
            Shown += FormCpRect_Shown;
            KeyDown += FormCpRect_KeyDown;
            MouseDoubleClick += FormCpRect_MouseDoubleClick;
            MouseDown += FormCpRect_MouseDown;
            MouseMove += FormCpRect_MouseMove;
            MouseUp += FormCpRect_MouseUp;
            pnlBackBoad.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)picZoom).EndInit();
            ResumeLayout(false);
            PerformLayout();
        }
        #endregion

        internal System.Windows.Forms.Label label1;
        internal System.Windows.Forms.Label label2;
        internal System.Windows.Forms.Label lblRectSizeShow;
        internal System.Windows.Forms.Button Button_Dmy;
        private System.Windows.Forms.Panel pnlBackBoad;
        private System.Windows.Forms.PictureBox picZoom;
        internal System.Windows.Forms.Label lblZoomLine1;
        internal System.Windows.Forms.Label lblZoomLine2;
        private System.Windows.Forms.Timer chkTimer;
        private Label lblFCapStart;
        #region キャプチャ枠移動用
        private Rectangle rectMoveSet = new Rectangle();
        private Point dragStart;
        #endregion
    }
}
