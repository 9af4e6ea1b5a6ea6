/*
 * A settings dialog that copies values from CommonData into five tabs of controls on Load, checks
 * three numeric text boxes when they lose focus and again on closing, then writes every choice
 * back to CommonData and asks the owning FormMain to persist them. It sizes itself from FormMain's
 * starting DPI and recomputes its bounds and tab widths after WM_DPICHANGED or a move, always
 * through short one-shot timers. When deactivated it may start a ten-second idle timer that
 * eventually closes the dialog and minimizes the main form. flgIdleTimerCancel keeps its own
 * message boxes from starting that timer. Load, SaveOption and several handlers cast Owner to
 * FormMain, so the dialog must be shown with a FormMain owner.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;

namespace TorudakeC
{
    public partial class FormOption : Form
    {
        /// <summary>
        /// Main form from the constructor, used for DPI values and minimizing; most other methods
        /// reach FormMain through Owner instead.
        /// </summary>
        private readonly FormMain _mForm;
        /// <summary>
        /// Set by the Leave handler of its text box when the value is invalid;
        /// TabConOption_Deselecting consumes it to cancel one tab switch.
        /// </summary>
        private bool flgTimerErr;
        private bool flgWidthErr;
        private bool flgHeightErr;
        /// <summary>
        /// Taskbar-hide checkbox state at load; SaveOption calls FromTaskBarShow_OnOff only when
        /// the state has changed since then.
        /// </summary>
        private bool bfrEraseTskber;
        /// <summary>
        /// Maps idle-time combo text to seconds; keys must match the combo items exactly, including
        /// the leading spaces, because SaveOption looks them up by text.
        /// </summary>
        private readonly Dictionary<string, int> selection = new Dictionary<string, int> { { "しない", 0 }, { "30秒", 30 }, { " 1分", 60 }, { " 3分", 180 } };
        /// <summary>
        /// Null whenever no idle countdown is running; Deactivate uses the null check to avoid
        /// starting a second timer.
        /// </summary>
        private Timer oFrmIdleTimer = null;
        /// <summary>
        /// While true, Deactivate does not start the idle timer; set around modal message boxes
        /// that deactivate this form, and left true after a successful close.
        /// </summary>
        private bool flgIdleTimerCancel;
        /// <summary>
        /// Starting DPI and latest DPI; their difference drives the size growth in FormSizeReset.
        /// </summary>
        private float valStrtDpiO = 0;
        private float valNewDpiO = 0;
        /// <summary>
        /// Size after the initial DPI scaling and the scaled tab height, the fixed base that
        /// FormSizeReset grows from.
        /// </summary>
        private int valStrtW = 0;
        private int valStrtH = 0;
        private int valStrtTab = 0;
        /// <summary>
        /// Count of idle-timer ticks plus one; zero means no countdown.
        /// </summary>
        internal int oFrmIdleSeconds = 0;

        public FormOption(FormMain mForm)
        {
            // Controls must exist and _mForm must be set before FormStartSize, which reads
            // _mForm.valStrtDpiM.
            InitializeComponent();
            _mForm = mForm;
            AutoScaleDimensions = new SizeF(96F, 96F);
            AutoScaleMode = AutoScaleMode.Dpi;
            FormStartSize();
        }

        // このオプションWindowの指定サイズ設定
        //【+約2 +約8】-----------------
        private void FormStartSize()
        {
            // Example at 144 DPI: scale 1.5 gives 628×430 and a tab height of 30.
            int w = 419;       // 初期Width
            int h = (int)287;       // 初期Height
            int t = (int)(20);   // タブの高さ
            float dpiscale = _mForm.valStrtDpiM / 96f;

            if (dpiscale != 1f)
            {
                this.Size = new Size((int)(w * dpiscale), (int)(h * dpiscale));
            }
            else
            {
                this.Size = new Size(w, h);
            }

            // valNewDpiO takes the main form's current DPI, so the deferred FormSizeReset already
            // adjusts if the main form has moved to another DPI.
            valStrtDpiO = _mForm.valStrtDpiM;
            valNewDpiO = _mForm.valNewDpiM;
            valStrtW = this.Width;
            valStrtH = this.Height;
            valStrtTab = (int)(t * (_mForm.valStrtDpiM / 96f));

            // A 1 ms timer defers FormSizeReset until the message loop runs after construction.
            // The handler unhooks itself and disposes the timer, so it fires once.
            Timer aftTimer = new Timer { Interval = 1 };
            EventHandler aftHandler = null;
            aftHandler = (s1, e1) =>
            {
                aftTimer.Stop();
                aftTimer.Tick -= aftHandler;
                FormSizeReset();
                aftTimer.Dispose();
            };
            aftTimer.Tick += aftHandler;
            aftTimer.Start();
        }

        // WndProc
        //【+約47】----------------------
        protected override void WndProc(ref Message m)
        {
            const int WM_DPICHANGED = 0x2E0;   // DPI値に変化があった場合

            // WM_DPICHANGED is not passed to base.WndProc, so the framework's own rescaling and
            // suggested window rectangle are not applied; sizing is left to FormSizeReset.
            if (m.Msg == WM_DPICHANGED)
            {
                // The new DPI is in the high word of wParam, for example 0x00780078 >> 16 gives
                // 120.
                valNewDpiO = m.WParam.ToInt64() >> 16;

                // Each DPI message creates its own 250 ms timer, which resets the size once and
                // disposes itself.
                Timer dpiChangeTimer = new Timer { Interval = 250 };
                dpiChangeTimer.Tick += (s, args) =>
                {
                    FormSizeReset();
                    dpiChangeTimer.Stop();
                    dpiChangeTimer.Dispose();
                };
                dpiChangeTimer.Start();
            }
            else
                base.WndProc(ref m);
        }

        // フォームのサイズ
        //【約21】--------------
        private void FormSizeReset()
        {
            // Growth is linear in the DPI difference from the start: 96 to 144 DPI gives 48 ×
            // 0.068 = 3 px wider and 48 × 0.315 = 15 px taller. The form keeps its location.
            float changescle1 = (float)((valNewDpiO - valStrtDpiO) * 0.068);
            float changescle2 = (float)((valNewDpiO - valStrtDpiO) * 0.315);
            this.Bounds = new Rectangle(Location, new Size(valStrtW + (int)changescle1, valStrtH + (int)changescle2));

            // Tab width splits the tab control width minus 14 among the five tabs, for example
            // (404 − 14) / 5 = 78. Each highlight strip then sits 2 px left of its tab's start:
            // 76, 154, 232 and 310.
            int i = (tabConOption.Width - 14) / tabConOption.TabCount;
            tabConOption.ItemSize = new Size(i, valStrtTab);
            lblSlctdTab2.Location = new Point(i - 2 * 1, 1);
            lblSlctdTab3.Location = new Point(i * 2 - 2 * 1, 1);
            lblSlctdTab4.Location = new Point(i * 3 - 2 * 1, 1);
            lblSlctdTab5.Location = new Point(i * 4 - 2 * 1, 1);

            this.Refresh();
        }

        // 移動終了時
        //【+約3】--------------
        private void FormMain_ResizeEnd(object sender, EventArgs e)
        {
            // After a move or resize ends, waits 250 ms and reapplies the computed size. Bounds
            // always come from the stored start size, so any manual size change is replaced.
            Timer aftTimer = new Timer { Interval = 250 };
            EventHandler aftHandler = null;
            aftHandler = (s1, e1) =>
            {
                aftTimer.Stop();
                aftTimer.Tick -= aftHandler;
                FormSizeReset();
                aftTimer.Dispose();
            };
            aftTimer.Tick += aftHandler;
            aftTimer.Start();
        }

        // 初期値設定
        //【約59】-----------------
        private void FormOption_Load(object sender, EventArgs e)
        {
            this.Activate();
            txbTimVal.Text = Convert.ToString(CommonData.defTimerSecond);
            ckbShowZoom.Checked = CommonData.defZoomOnOff;
            ckbShowSize.Checked = CommonData.defRectSizeShow;
            // 100 means the taskbar icon is hidden, matching the 100 and 1 values that SaveOption
            // writes.
            if (CommonData.defTaskbarShow == 100)
                ckbEraseTskber.Checked = true;
            else
                ckbEraseTskber.Checked = false;
            bfrEraseTskber = ckbEraseTskber.Checked;
            // Item order defines the index stored in defAftCapAction; an index outside 0–2 would
            // throw here.
            cmbAftCapSlct.Items.Add("　クリップボードへコピー");
            cmbAftCapSlct.Items.Add("　ウインドウでキープする");
            cmbAftCapSlct.Items.Add("　タスクバーでキープする");
            cmbAftCapSlct.SelectedIndex = CommonData.defAftCapAction;
            txbKpWidth.Text = Convert.ToString(CommonData.defKeepPicX);
            txbKpHeigh.Text = Convert.ToString(CommonData.defKeepPicY);
            rbtSizePix.Checked = true;
            // Values 1–3 select their buttons; 4, or any other value, selects rbtSavekpShow4.
            switch (CommonData.defKphPicShow)
            {
                case 1:
                    rbtSavekpShow1.Checked = true;
                    break;
                case 2:
                    rbtSavekpShow2.Checked = true;
                    break;
                case 3:
                    rbtSavekpShow3.Checked = true;
                    break;
                default:
                    rbtSavekpShow4.Checked = true;
                    break;
            }
            // Index 0 is F1 and 1 is F12; that index is what defFunckey stores.
            cmbFuncKey.Items.Add("F1");
            cmbFuncKey.Items.Add("F12");
            cmbFuncKey.SelectedIndex = CommonData.defFunckey;
            // 0 is image size, 1 is standard, and anything else is the specified size, which
            // SaveOption stores as 2.
            switch (CommonData.defKeepPicShowSize)
            {
                case 0:
                    rbtSizePix.Checked = true;
                    break;
                case 1:
                    rbtSizeStandard.Checked = true;
                    break;
                default:
                    rbtSizeNormal.Checked = true;
                    break;
            }
            if (CommonData.defDrawModeOn)
                rbtModeDraw.Checked = true;
            else
                rbtModeView.Checked = true;
            if (CommonData.defDblClickDrawMode)
                rbtChangeMode.Checked = true;
            else
                rbtChangeSize.Checked = true;
            // defLineBorder is a two-digit width code followed by 't' or 'n', for example "02t".
            // Checking the box here fires CkbLnTransy_CheckedChanged, which rewrites the same
            // value.
            if (CommonData.defLineBorder.Substring(2) == "t")
                ckbLnTransy.Checked = true;
            // Runs after the transparency box is set so the preview gets the right alpha.
            ChangelblSlctColor();
            // The width code picks the button by name, for example "02" finds rbtLnBdr02 inside
            // panel4. If no control matches, indexing [0] throws.
            string i = CommonData.defLineBorder.Substring(0, 2);
            string l = "rbtLnBdr" + i;
            Control[] oControl5 = this.Controls.Find(l, true);
            ((RadioButton)oControl5[0]).Checked = true;
            // defLineType holds Free, Strat, Dgn or Box as written by SaveOption, giving names
            // such as rbtLnTypBox.
            string k = "rbtLnTyp" + CommonData.defLineType;
            Control[] oControl6 = this.Controls.Find(k, true);
            ((RadioButton)oControl6[0]).Checked = true;
            // 1 is minimized main form, 2 main form, 3 shortcut menu, and anything else, including
            // 4, is rectangle capture.
            switch (CommonData.defStartProcess)
            {
                case 1:
                    rbtStProMFMini.Checked = true;
                    break;
                case 2:
                    rbtStProMainFrom.Checked = true;
                    break;
                case 3:
                    rbtStProSCtMenu.Checked = true;
                    break;
                default:
                    rbtStProDoCapture.Checked = true;
                    break;
            }
            if (CommonData.defTskbrRightView)
                rbtTskbrRight.Checked = true;
            else
                rbtTskbrLeft.Checked = true;
            if (CommonData.defKFStartCenter)
                rbtPstCenter.Checked = true;
            else
                rbtPstDefault.Checked = true;
            foreach (string key in selection.Keys)
                cmbIdleTime.Items.Add(key);
            // Reverse lookup by seconds. If the stored value matches no entry, the default pair
            // has a null Key, so no item is selected and SaveOption keeps the old value.
            string cmbIdleTimeDdlSltd = selection.FirstOrDefault(x => x.Value == CommonData.defMformIdleTime).Key;
            if (cmbIdleTimeDdlSltd != null)
                cmbIdleTime.SelectedItem = cmbIdleTimeDdlSltd;
            ckbNoDblCheck.Checked = CommonData.defNoDblCheck;
            // 9 means no hotkey, 2 main form, 3 shortcut menu, and anything else, including 4, is
            // rectangle capture.
            switch (CommonData.defHkProcess)
            {
                case 9:
                    rbtHkProNone.Checked = true;
                    break;
                case 2:
                    rbtHkProMainFrom.Checked = true;
                    break;
                case 3:
                    rbtHkProSCtMenu.Checked = true;
                    break;
                default:
                    rbtHkProDoCapture.Checked = true;
                    break;
            }
            ckbDoRectCap.Checked = CommonData.defDoRectMoveCap;
            // Startup registration is read from whether the file at startupPath exists. The
            // CheckedChanged this fires does nothing because ckbStartUp is not the active control.
            ckbStartUp.Checked = File.Exists(((FormMain)Owner).startupPath);
            Color sltdTabColor = SystemColors.HotTrack;
            lblSlctdTab1.BackColor = sltdTabColor;
            lblSlctdTab2.BackColor = sltdTabColor;
            lblSlctdTab3.BackColor = sltdTabColor;
            lblSlctdTab4.BackColor = sltdTabColor;
            lblSlctdTab5.BackColor = sltdTabColor;
            // Dialog and tab pages take the owner's background color, replacing the designer's
            // fixed color.
            Color bkColor = ((FormMain)Owner).BackColor;
            this.BackColor = bkColor;
            tabPage1.BackColor = bkColor;
            tabPage2.BackColor = bkColor;
            tabPage3.BackColor = bkColor;
            tabPage4.BackColor = bkColor;
            tabPage5.BackColor = bkColor;
            zLabel01.Select();
        }

        // txb オンリー数字
        //【約24】-------------
        private void Txb_KeyPress(object sender, KeyPressEventArgs e)
        {
            // Only digits and backspace (0x08) pass as typed keys. Text that reaches the box
            // another way is still caught by the Check methods.
            if ((e.KeyChar < '0' || e.KeyChar > '9') && e.KeyChar != 0x08)
                e.Handled = true;
        }

        // txb からフォーカスが外れるとき（タイマー値）
        //【約16】---------------
        private void TxbTimVal_Leave(object sender, EventArgs e)
        {
            // On an invalid value: show the message, put focus back, and set the flag so the tab
            // switch that caused the Leave is cancelled.
            if (CheckTimerVal())
            {
                ShowMessage("T");
                txbTimVal.Select();
                flgTimerErr = true;
            }
            else
                flgTimerErr = false;
        }

        // txb からフォーカスが外れるとき（横幅）
        //【約16】---------------
        private void TxbKpWidth_Leave(object sender, EventArgs e)
        {
            if (CheckKpWindWidth())
            {
                ShowMessage("W");
                txbKpWidth.Select();
                flgWidthErr = true;
            }
            else
                flgWidthErr = false;
        }

        // txb からフォーカスが外れるとき（縦幅）
        //【約16】---------------
        private void TxbKpHeigh_Leave(object sender, EventArgs e)
        {
            if (CheckKpWindHeigh())
            {
                ShowMessage("H");
                txbKpHeigh.Select();
                flgHeightErr = true;
            }
            else
                flgHeightErr = false;
        }

        // データ設定
        //【約96】---------------------
        private void SaveOption()
        {
            // byte.Parse cannot fail here because FormClosing calls SaveOption only after
            // CheckTimerVal has accepted 1–10.
            CommonData.defTimerSecond = byte.Parse(txbTimVal.Text);
            CommonData.defZoomOnOff = ckbShowZoom.Checked;
            CommonData.defRectSizeShow = ckbShowSize.Checked;
            CommonData.defAftCapAction = (byte)cmbAftCapSlct.SelectedIndex;
            ((FormMain)Owner).cmbAftCapSlct.SelectedIndex = cmbAftCapSlct.SelectedIndex;
            CommonData.defKeepPicX = int.Parse(txbKpWidth.Text);
            CommonData.defKeepPicY = int.Parse(txbKpHeigh.Text);
            if (rbtSavekpShow1.Checked) CommonData.defKphPicShow = 1;
            if (rbtSavekpShow2.Checked) CommonData.defKphPicShow = 2;
            if (rbtSavekpShow3.Checked) CommonData.defKphPicShow = 3;
            if (rbtSavekpShow4.Checked) CommonData.defKphPicShow = 4;
            CommonData.defFunckey = (byte)cmbFuncKey.SelectedIndex;
            if (rbtSizePix.Checked) CommonData.defKeepPicShowSize = 0;
            if (rbtSizeStandard.Checked) CommonData.defKeepPicShowSize = 1;
            if (rbtSizeNormal.Checked) CommonData.defKeepPicShowSize = 2;
            if (rbtModeDraw.Checked) CommonData.defDrawModeOn = true;
            if (rbtModeView.Checked) CommonData.defDrawModeOn = false;
            if (rbtChangeSize.Checked) CommonData.defDblClickDrawMode = false;
            if (rbtChangeMode.Checked) CommonData.defDblClickDrawMode = true;
            // Load always checks one width button, so one of these resets defLineBorder to two
            // characters before the suffix is appended below.
            if (rbtLnBdr00.Checked) CommonData.defLineBorder = "00";
            if (rbtLnBdr01.Checked) CommonData.defLineBorder = "01";
            if (rbtLnBdr02.Checked) CommonData.defLineBorder = "02";
            if (rbtLnBdr03.Checked) CommonData.defLineBorder = "03";
            if (rbtLnBdr04.Checked) CommonData.defLineBorder = "04";
            string i = ckbLnTransy.Checked ? "t" : "n";
            CommonData.defLineBorder += i;
            if (rbtLnTypFree.Checked) CommonData.defLineType = "Free";
            if (rbtLnTypStrat.Checked) CommonData.defLineType = "Strat";
            if (rbtLnTypDgn.Checked) CommonData.defLineType = "Dgn";
            if (rbtLnTypBox.Checked) CommonData.defLineType = "Box";
            if (rbtStProMFMini.Checked) CommonData.defStartProcess = 1;
            if (rbtStProMainFrom.Checked) CommonData.defStartProcess = 2;
            if (rbtStProSCtMenu.Checked) CommonData.defStartProcess = 3;
            if (rbtStProDoCapture.Checked) CommonData.defStartProcess = 4;
            CommonData.defTskbrRightView = rbtTskbrRight.Checked;
            CommonData.defKFStartCenter = rbtPstCenter.Checked;
            // Null when no idle item is selected, in which case defMformIdleTime is left
            // unchanged.
            string selectedText = cmbIdleTime.SelectedItem?.ToString();
            if (selectedText != null) CommonData.defMformIdleTime = selection[selectedText];
            CommonData.defNoDblCheck = ckbNoDblCheck.Checked;
            if (rbtHkProNone.Checked) CommonData.defHkProcess = 9;
            if (rbtHkProMainFrom.Checked) CommonData.defHkProcess = 2;
            if (rbtHkProSCtMenu.Checked) CommonData.defHkProcess = 3;
            if (rbtHkProDoCapture.Checked) CommonData.defHkProcess = 4;
            CommonData.defDoRectMoveCap = ckbDoRectCap.Checked;

            // The main form's taskbar state is switched only when the checkbox differs from its
            // value at load.
            if (ckbEraseTskber.Checked != bfrEraseTskber)
            {
                if (ckbEraseTskber.Checked == true)
                {
                    CommonData.defTaskbarShow = 100;
                    ((FormMain)Owner).FromTaskBarShow_OnOff(false);
                }
                else
                {
                    CommonData.defTaskbarShow = 1;
                    ((FormMain)Owner).FromTaskBarShow_OnOff(true);
                }
            }

            ((FormMain)Owner).WriteSetingFile();
        }

        // スタートアップ CheckedChanged
        //【約33】-------------------
        private void CkbStartUp_CheckedChanged(object sender, EventArgs e)
        {
            // Acts only when the user changed the box while it had focus; programmatic changes,
            // such as the one in Load, return here.
            if (ActiveControl != ckbStartUp) return;

            if (ckbStartUp.Checked)
            {
                ((FormMain)Owner).StartUpAdd();
                // The message box deactivates this form, so the flag keeps Deactivate from
                // starting the idle timer.
                flgIdleTimerCancel = true;
                MessageBox.Show("スタートアップへ登録しました。", "Torudake", MessageBoxButtons.OK, MessageBoxIcon.Information);
                flgIdleTimerCancel = false;
            }
            else
            {
                // Unchecking deletes the startup file at startupPath only if it exists; otherwise
                // nothing happens and no message is shown.
                if (File.Exists(((FormMain)Owner).startupPath))
                {
                    File.Delete(((FormMain)Owner).startupPath);
                    flgIdleTimerCancel = true;
                    MessageBox.Show("スタートアップへの登録を解除しました。", "Torudake", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    flgIdleTimerCancel = false;
                    // Moving focus off the checkbox raises its Leave event, so Ckb_LostFocus hides
                    // lblBoxStartUp.
                    ActiveControl = null;
                }
            }
        }

        // RectangleのColor選択
        //【約30】-------------
        private void LblSlctColor_Click(object sender, EventArgs e)
        {
            // defLineColor holds six hex digits without '#', so '#' is prefixed for FromHtml.
            ColorDialog FormColor = new ColorDialog
            {
                Color = System.Drawing.ColorTranslator.FromHtml("#" + CommonData.defLineColor),
                AllowFullOpen = false,
                SolidColorOnly = false,
                CustomColors = new int[] { 0xE6FF, 0xFF01, 0xFF01FF, 0x1FF, 0xFF0001 }
            };
            if (FormColor.ShowDialog() == System.Windows.Forms.DialogResult.OK)
            {
                // Stored as uppercase RRGGBB hex; the alpha is dropped, since transparency lives
                // in defLineBorder.
                string rgb = FormColor.Color.R.ToString("X2") + FormColor.Color.G.ToString("X2") + FormColor.Color.B.ToString("X2");
                CommonData.defLineColor = rgb;
            }
            // Refreshes the preview whether the dialog was confirmed or cancelled.
            ChangelblSlctColor();
        }

        // RectangleのTransparency設定
        //【約15】---------------------
        private void CkbLnTransy_CheckedChanged(object sender, EventArgs e)
        {
            // Only the suffix after the two-digit width code is replaced. The change goes into
            // CommonData at once, ahead of SaveOption.
            if (ckbLnTransy.Checked)
                CommonData.defLineBorder = CommonData.defLineBorder.Substring(0, 2) + "t";
            else
                CommonData.defLineBorder = CommonData.defLineBorder.Substring(0, 2) + "n";
            ChangelblSlctColor();
        }

        // RectangleのColor表示変更
        //【約16】--------------------
        private void ChangelblSlctColor()
        {
            Color colrLnColor = System.Drawing.ColorTranslator.FromHtml("#" + CommonData.defLineColor);
            // Alpha 108 of 255 for the semi-transparent preview. When the color is opaque, the
            // text takes the same color as the background.
            int alpha = ckbLnTransy.Checked ? 108 : 255;
            lblSlctColor.BackColor = Color.FromArgb(alpha, colrLnColor);
            if (ckbLnTransy.Checked)
                lblSlctColor.ForeColor = Color.Black;
            else
                lblSlctColor.ForeColor = colrLnColor;
        }

        // FormClosing（入力チェック後に保存）
        //【約40】------------------------------
        private void FormOption_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Checks timer, width and height in that order; the first invalid one cancels the
            // close and gets focus. SaveOption runs only when all three pass.
            if (CheckTimerVal())
            {
                ShowMessage("T");
                txbTimVal.Select();
                e.Cancel = true;
            }
            else if (CheckKpWindWidth())
            {
                ShowMessage("W");
                txbKpWidth.Select();
                e.Cancel = true;
            }
            else if (CheckKpWindHeigh())
            {
                ShowMessage("H");
                txbKpHeigh.Select();
                e.Cancel = true;
            }
            else
            {
                SaveOption();
                // Stays true so deactivation during closing does not start the idle timer.
                flgIdleTimerCancel = true;
                Debug.WriteLine("■FormOption_FormClosing");
            }
        }

        // タブ切替え（入力エラー時はキャンセル）
        //【約30】----------------------
        private void TabConOption_Deselecting(object sender, TabControlCancelEventArgs e)
        {
            // Each flag is cleared as it cancels, so one error blocks a single tab switch; the
            // next attempt succeeds unless a Leave sets the flag again.
            if (flgTimerErr)
            {
                flgTimerErr = false;
                e.Cancel = true;
            }
            else if (flgWidthErr)
            {
                flgWidthErr = false;
                e.Cancel = true;
            }
            else if (flgHeightErr)
            {
                flgHeightErr = false;
                e.Cancel = true;
            }
        }

        // TextBoxの値可否チェク時のメッセージ
        //【約30】-----------------
        private void ShowMessage(string flgTextBox)
        {
            string alertMassege = null;
            switch (flgTextBox)
            {
                case "T": alertMassege = "秒数は1～10の間となります。"; break;
                case "W": alertMassege = "横幅は300～800の間となります。"; break;
                case "H": alertMassege = "縦幅は200～600の間となります。"; break;
            }
            // Modal message boxes deactivate the form; the flag keeps Deactivate from starting the
            // idle countdown meanwhile.
            flgIdleTimerCancel = true;
            MessageBox.Show(alertMassege, "Torudake", MessageBoxButtons.OK, MessageBoxIcon.Error);
            flgIdleTimerCancel = false;
        }

        // 【四角枠キャプチャの２つの方式】
        //【約25】-------------------
        private void btnAboutRectCap_Click(object sender, EventArgs e)
        {
            // Suppresses the idle timer while this modal help box holds focus.
            flgIdleTimerCancel = true;
            MessageBox.Show("【四角枠キャプチャの２つの方式】" +
                "\n\n" + "◆フリー方式" +
                "\n" + "・キャプチャする範囲は左マウスをドラッグして始点(左上)と終点(右下)を指定し、マウスをアップするとキャプチャが実行されます。" +
                "\n" + "・範囲指定中は赤の点線で四角枠が表示されます。" +
                "\n" + "・矢印キー押下で終点位置の微調整が可能です。" +
                "\n" + "・範囲指定中にスペースキーを押下するか右クリックをすると、点線が実線に変わり枠移動式に切り替わります。" +
                "\n\n" + "◆枠移動式" +
                "\n" + "・表示された赤の実線枠をマウスドラッグで移動することでキャプチャ範囲を指定し、スペースキーを押下するとキャプチャが実行されます。" +
                "\n" + "・枠は、アプリ起動直後はキープ画像の指定サイズで画面中央に、その後は直前のキャプチャ実行位置に表示されます。" +
                "\n" + "・枠上をマウスドラッグすると枠が移動できるのは勿論のこと、枠線上をマウスドラッグすると、枠サイズの拡大縮小ができます。" +
                "\n" + "・更に矢印キー押下による枠位置の微調整が、またCtrlキー同時押下で枠サイズの微調整が可能です。", "Torudake");
            flgIdleTimerCancel = false;
        }

        // 【ファンクションキーの動作】
        //【約21】----------------------
        private void BtnAboutFKey_Click(object sender, EventArgs e)
        {
            flgIdleTimerCancel = true;
            MessageBox.Show("【ファンクションキーの動作】" +
                "\n\n" + "◆直前同範囲での再キャプチャ（四角枠(フリー方式)キャプチャ時）" +
                "\n" + "・範囲指定を開始する前にファンクションキーを押下することで直前と同じ位置、範囲での取り直しが容易にできます。" +
                "\n" + "◆枠線を画面の端まで拡張表示（四角枠キャプチャ時）" +
                "\n" + "・範囲指定の途中で、通常の四角枠から画面端まで伸びた拡張線を表示します。" +
                "\n" + "・ファンクションキー押下で表示が切り替わります。" +
                "\n" + "◆キャプチャ直後のキープ画像表示" +
                "\n" + "・基本設定で「クリップボードにコピー」にしていても、キャプチャ後3秒以内であればファンクションキー押下によりキープ画像を表示します。" +
                "\n" + "◆キープ画像ウインドウでの操作" +
                "\n" + "・描写モードと表示モードを切替えるか、またはウインドウサイズを原寸サイズと直前サイズの切替えを行います。" +
                "\n" + "・どちらが実行されるかは、「キープ画像」タブの「◆ 画像をダブルクリックしたとき」の設定によって異なり、 ここの設定の逆の動作をします。", "Torudake");
            flgIdleTimerCancel = false;
        }

        // 【ホットキーの動作】
        //【約28】-------------------
        private void BtnAboutHotkey_Click(object sender, EventArgs e)
        {
            flgIdleTimerCancel = true;
            MessageBox.Show("【ホットキーの動作】" +
                "\n\n" + "◆本アプリで言う「ホットキー」とは" +
                "\n" + "・[F3]キーを指します。このキーを押下することで下記の動作を実行します。" +
                "\n" + "・他のアプリ使用中など、本アプリがアクティブになっていない状態でも有効です。" +
                "\n" + "・ただし本アプリそのものが起動している必要がありますので、本アプリをスタートアップに登録して使用されることを推奨します。" +
                "\n\n" + "◆[F3]キーだけを押下した場合" +
                "\n" + "・ここの設定画面で指定された動作が実行されます。" +
                "\n" + "・「四角枠キャプチャ」を指定されることを推奨します。この場合、押下後に範囲指定を行うことでキャプチャを行います。" +
                "\n" + "◆[Alt]キーを押下しながら[F3]キーを押下した場合" +
                "\n" + "・押下直後のタイミングで、直前に行った四角枠キャプチャと同じ位置でキャプチャが即実行されます。" +
                "\n" + "◆[Ctrl]キーを押下しながら[F3]キーを押下した場合" +
                "\n" + "・押下直後のタイミングで全画面キャプチャが即実行されます。" +
                "\n" + "◆[Ctrl]キーと[Shift]キーを押下しながら[F3]キーを押下した場合" +
                "\n" + "・押下直後のタイミングでカーソルを含む全画面キャプチャが即実行されます。", "Torudake");
            flgIdleTimerCancel = false;
        }

        // 【タスクバーにアイコンを表示しない場合の解説】
        //【約7】-----------------------------
        private void BtnAboutTbHide_Click(object sender, EventArgs e)
        {
            // Same suppression around the owner's taskbar dialog.
            flgIdleTimerCancel = true;
            ((FormMain)Owner).FromTaskBarShow_Daialog(2);
            flgIdleTimerCancel = false;
        }

        // チェック（データ可否）
        //【約52】-------------------
        private bool CheckTimerVal()
        {
            bool flgErr;

            try
            {
                // Returns true when invalid. int.Parse throws on empty or non-numeric text and on
                // overflow; the catch turns both into an error result. Example: "0" and "" give
                // true, "5" gives false.
                if (int.Parse(txbTimVal.Text) < 1 | int.Parse(txbTimVal.Text) > 10)
                    throw new Exception();
                flgErr = false;
            }
            catch (Exception)
            {
                flgErr = true;
            }
            return flgErr;
        }

        // チェック（データ可否）
        //【約52】-------------------
        private bool CheckKpWindWidth()
        {
            bool flgErr;
            try
            {
                // Valid range is 300–800; "250" or "" gives true.
                if (int.Parse(txbKpWidth.Text) < 300 | int.Parse(txbKpWidth.Text) > 800)
                    throw new Exception();
                flgErr = false;
            }
            catch (Exception)
            {
                flgErr = true;
            }
            return flgErr;
        }
        // チェック（データ可否）
        //【約52】-------------------
        private bool CheckKpWindHeigh()
        {
            bool flgErr;
            try
            {
                // Valid range is 200–600; "650" gives true.
                if (int.Parse(txbKpHeigh.Text) < 200 | int.Parse(txbKpHeigh.Text) > 600)
                    throw new Exception();
                flgErr = false;
            }
            catch (Exception)
            {
                flgErr = true;
            }
            return flgErr;
        }

        // txb フォーカス色
        //【約8】----------
        private void TextBox_MouseEnter(object sender, EventArgs e)
        {
            // Hover color; leaving always sets WhiteSmoke, whatever the color was before.
            if (sender is TextBox textBox) textBox.BackColor = Color.FromArgb(229, 241, 251);
        }

        // txb フォーカス色なし
        //【約3】-------------
        private void TextBox_MouseLeave(object sender, EventArgs e)
        {
            if (sender is TextBox textBox) textBox.BackColor = Color.WhiteSmoke;
        }

        // Checkbox 解説表示
        //【約15】---------------
        private void Ckb_MouseEnter(object sender, EventArgs e)
        {
            if (sender is CheckBox _ckb)
            {
                // Each checkbox has a gray box label named after it without the "ckb" prefix, for
                // example ckbShowZoom to lblBoxShowZoom. Find ignores case, so ckbEraseTskber
                // finds lblBoxEraseTskBer. A checkbox wired here without such a label would throw
                // on [0].
                string lblName = _ckb.Name.Substring(3);
                string cntName = "lblBox" + lblName;
                Control[] oControl = this.Controls.Find(cntName, true);
                ((Label)oControl[0]).Visible = true;
            }
        }

        // Checkbox 解説非表示
        //【約15】---------------
        private void Ckb_MouseLeave(object sender, EventArgs e)
        {
            if (sender is CheckBox _ckb)
            {
                string lblName = _ckb.Name.Substring(3);
                string cntName = "lblBox" + lblName;
                Control[] oControl = this.Controls.Find(cntName, true);
                ((Label)oControl[0]).Visible = false;
            }
        }

        // Checkbox 解説表示
        //【約15】---------------
        private void Ckb_GotFocus(object sender, EventArgs e)
        {
            // Wired only to ckbStartUp's Enter and Leave, so keyboard focus also shows its gray
            // box.
            if (sender is CheckBox _ckb)
            {
                string lblName = _ckb.Name.Substring(3);
                string cntName = "lblBox" + lblName;
                Control[] oControl = this.Controls.Find(cntName, true);
                ((Label)oControl[0]).Visible = true;
            }
        }

        // Checkbox 解説非表示
        //【約15】---------------
        private void Ckb_LostFocus(object sender, EventArgs e)
        {
            if (sender is CheckBox _ckb)
            {
                string lblName = _ckb.Name.Substring(3);
                string cntName = "lblBox" + lblName;
                Control[] oControl = this.Controls.Find(cntName, true);
                ((Label)oControl[0]).Visible = false;
            }
        }

        // CmbBox 入力欄の文字色（見やすい）
        //【約11】---------------
        private void Cmb_MouseEnter(object sender, EventArgs e)
        {
            if (sender is ComboBox _cmb)
            {
                // Replaces the font with a bold copy. The old font is disposed unless it is the
                // same object as the parent's font, which the parent still uses.
                Font oldFont = _cmb.Font;
                _cmb.Font = new Font(oldFont, FontStyle.Bold);
                if (_cmb.Font != oldFont && oldFont != _cmb.Parent.Font) oldFont.Dispose();
            }
        }

        // CmbBox 入力欄の文字色（見にくい）
        //【約11】---------------
        private void Cmb_MouseLeave(object sender, EventArgs e)
        {
            if (sender is ComboBox _cmb)
            {
                Font oldFont = _cmb.Font;
                _cmb.Font = new Font(oldFont, FontStyle.Regular);
                if (_cmb.Font != oldFont && oldFont != _cmb.Parent.Font) oldFont.Dispose();
            }
        }

        // CmbBox フォーカスを外す
        //【約3】-------------
        private void Cmb_SelectedIndexChanged(object sender, EventArgs e)
        {
            zLabel01.Select();
        }

        // RadioB 文字色（見やすい）
        //【約11】----------------
        private void RdoBtn_MouseEnter(object sender, EventArgs e)
        {
            if (sender is RadioButton _rdobtn)
            {
                // Same bold-on-hover swap as for combo boxes, with the same rule for disposing the
                // old font.
                Font oldFont = _rdobtn.Font;
                _rdobtn.Font = new Font(oldFont, FontStyle.Bold);
                if (_rdobtn.Font != oldFont && oldFont != _rdobtn.Parent.Font) oldFont.Dispose();
            }
        }

        // RadioB 文字色（見にくい）
        //【約7】----------------
        private void RdoBtn_MouseLeave(object sender, EventArgs e)
        {
            if (sender is RadioButton _rdobtn)
            {
                Font oldFont = _rdobtn.Font;
                _rdobtn.Font = new Font(oldFont, FontStyle.Regular);
                if (_rdobtn.Font != oldFont && oldFont != _rdobtn.Parent.Font) oldFont.Dispose();
            }
        }

        // RectangleColor 解説表示
        //【約3】-----------------
        private void LblSlctColor_MouseEnter(object sender, EventArgs e)
        {
            // Shows the larger gray box behind the color preview while it is hovered.
            this.lblBoxLnColor.Visible = true;
        }

        // RectangleColor 解説非表示
        //【約3】-----------------
        private void LblSlctColor_MouseLeave(object sender, EventArgs e)
        {
            this.lblBoxLnColor.Visible = false;
        }

        // 秒数カウントを0に
        //【約5】---------------
        private void FormOption_Activated(object sender, EventArgs e)
        {
            // Coming back to the dialog cancels any idle countdown and resets the tick count.
            if (oFrmIdleSeconds > 0 || oFrmIdleTimer != null)
            {
                oFrmIdleSeconds = 0;
                DisposeoFrmIdleTimer();
            }
        }

        // タイマーセット
        //【約11】--------------
        private void FormOption_Deactivate(object sender, EventArgs e)
        {
            // Starts a countdown only when an idle time is set, no timer exists, and no own
            // message box is open.
            if (!(CommonData.defMformIdleTime != 0 && oFrmIdleTimer == null) || flgIdleTimerCancel)
                return;
            // Only start options 3 and 4 (shortcut menu or capture) get the countdown.
            if (!(CommonData.defStartProcess < 3))
            {
                // Ticks every 10 s; the count starts at 1 so the check in the tick handler
                // subtracts one.
                oFrmIdleTimer = new Timer { Interval = 10000 };
                oFrmIdleTimer.Tick += new EventHandler(OpFormIdle_TimerTick);
                oFrmIdleTimer.Start();
                oFrmIdleSeconds = 1;
            }
            Debug.WriteLine("■FormOption_Deactivate");
        }

        // カウント開始
        //【約15】-------------
        private void OpFormIdle_TimerTick(object sender, EventArgs e)
        {
            oFrmIdleSeconds++;
            // Fires after defMformIdleTime/10 ticks. For 30 s: the count goes 2, 3, 4, and at 4
            // the condition 3 ≥ 3 holds, about 30 s in. Close goes through FormOption_FormClosing,
            // so invalid input cancels the close, but the main form is still minimized.
            if (oFrmIdleSeconds - 1 >= CommonData.defMformIdleTime / 10)
            {
                oFrmIdleSeconds = 0;
                DisposeoFrmIdleTimer();
                this.Close();
                _mForm.DoMinimizedView();
                Debug.WriteLine("■OpFormIdle_TimerTick");
            }
        }

        // オプションForm非アクティブ後（TimerとMinimizeView）Dispose
        //【約10】--------------------------------------------------------
        private void DisposeoFrmIdleTimer()
        {
            // Leaves the field null so Deactivate can create a new timer; does nothing but log
            // when no timer exists.
            if (oFrmIdleTimer != null)
            {
                oFrmIdleTimer.Stop();
                oFrmIdleTimer.Dispose();
                oFrmIdleTimer = null;
            }
            Debug.WriteLine("■DisposeoFrmIdleTimer");
        }
    }
}
