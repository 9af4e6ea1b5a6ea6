/*
 * Runs the capture overlay, where the user picks a screen box in one of two modes: dragging a
 * dashed box (normal mode) or moving and resizing a persistent red frame (frame-move mode,
 * ingRectCapture). DoCapture copies the chosen box and hands the bitmap to FormMain.AfterCapImg.
 * Mouse, key and context-menu handlers share rectMoveSet, dragStart, resizeDir and the ing* flags.
 * FormMain's sPos/ePos hold the drag ends and bfrSX..bfrEY keep the last captured bounds for
 * reuse. FormCpRect_Shown must finish before MouseMove does anything, and an idle timer plus
 * FormClosed tie the session to FormMain's codes valCapPrcsFrst and valCapPrcsScnd.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Linq;
using System.Runtime.InteropServices;
using System.Security.Permissions;
using System.Windows.Forms;

namespace TorudakeC
{
    public partial class FormCpRect : Form
    {
        private readonly FormMain _mForm;
        private readonly ContextMenuStrip _scMenu;

        /// <summary>
        /// Hooks the shared menu's Closed event so that a choice made there is acted on by
        /// ContextMenuStrip_Closed; FormClosed removes the handler again.
        /// </summary>
        public FormCpRect(FormMain mForm, ContextMenuStrip scMenu)
        {
            InitializeComponent();

            _mForm = mForm;
            _scMenu = scMenu;

            // 子フォームにContextMenuStripを渡す
            ContextMenuStrip = null; // 四角枠キャプチャではContextMenuStripは不要
            // Removing before adding keeps a single handler from this form instance attached to
            // the menu.
            _scMenu.Closed -= ContextMenuStrip_Closed;
            _scMenu.Closed += ContextMenuStrip_Closed;

            lblFCapStart.Visible = false;
            // The start banner hides as soon as the pointer passes over it, so it does not stay
            // over the area being selected.
            lblFCapStart.MouseEnter += (s, e) => lblFCapStart.Visible = false;
        }

        /// <summary>
        /// Ctrl+Shift+F12 closes the overlay and returns true, so the key is treated as handled
        /// before FormCpRect_KeyDown sees it; all other keys go to the base handler.
        /// </summary>
        protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
        {
            // FromCpRectのコンテキストでF12+Shift+Ctrlを捕捉
            if (keyData == (Keys.F12 | Keys.Shift | Keys.Control))
            {
                Close(); // このフォームを閉じる
                return true; // キーを処理済みにする
            }

            // それ以外のキー操作は基底クラスで処理
            return base.ProcessCmdKey(ref msg, keyData);
        }
        #region コンテクストメニュー用

        [DllImport("User32.dll", EntryPoint = "SendMessage")]
        private static extern int
            SendMessageGetTextLength(IntPtr hWnd, int msg, IntPtr wParam, IntPtr lParam);

        /// <summary>
        /// Used with SendMessage in PnlBackBoad_MouseDown to start a system move of the zoom panel.
        /// </summary>
        readonly int WM_SYSCOMMAND = 0x112;
        readonly int SC_MOVE = 0xF010;
        readonly int SC_SIZE = 0xF000;

        [DllImport("User32.dll")]
        private static extern int SendMessage(IntPtr hWnd, int uMsg, Int32 wParam, string lParam);

        [DllImport("User32.dll")]
        private static extern int SendMessage(IntPtr hWnd, int uMsg, Int32 wParam, Int32 lParam);

        [DllImport("User32.dll")]
        static extern bool SetCapture(IntPtr hWnd);

        [DllImport("user32.dll")]
        static extern bool ReleaseCapture();
        #endregion

        /// <summary>
        /// Set by DrawDragLine once the dragged box is at least one pixel wide and high. Until then
        /// FormCpRect_MouseUp ignores the release in normal mode, and F1/F12 and RectCaptureStart
        /// read it to tell whether a drag is under way.
        /// </summary>
        internal bool flgDoMouseDown;
        /// <summary>
        /// Toggled by F1/F12; when set, the box edges are drawn as dashed guide lines running
        /// across the overlay instead of a plain rectangle.
        /// </summary>
        internal bool flgFullLineOn;
        /// <summary>
        /// Set by DoCapture; FormClosed uses it to decide whether FormMain's state codes are reset.
        /// </summary>
        bool flgDidCapture = false;
        /// <summary>
        /// Seconds without input, counted up by StartChackTimer and reset by MouseDown, MouseMove
        /// and KeyDown.
        /// </summary>
        int chkSeconds = 0;
        /// <summary>
        /// True while the idle prompt is pending, so it is not raised twice and the 10-second
        /// auto-close applies.
        /// </summary>
        bool flgMsgboxShown = false;

        #region MouseDown処理
        /// <summary>
        /// Every press restarts the idle count. A lone right click rebuilds the shared menu for the
        /// current mode and shows it at the cursor. A right click while the left button is held
        /// switches straight to frame-move mode. A left press records the start of a normal drag
        /// or, in frame-move mode, chooses between resizing and moving the frame.
        /// </summary>
        private void FormCpRect_MouseDown(object sender, MouseEventArgs e)
        {
            if (chkTimer != null) chkSeconds = 0;

            if (e.Button == MouseButtons.Right) // 右クリック動作
            {
                // Control.MouseButtons gives every button held now, not only the one in e, which
                // is how the left+right chord is told apart from a plain right click.
                if ((Control.MouseButtons & MouseButtons.Left) == 0) // 右クリック時のみ
                {
                    // 右クリックの場合は無効化
                    lblFCapStart.Visible = false;

                    // ContextMenuStripの内容を動的に変更する
                    foreach (ToolStripItem itm in _scMenu.Items)
                        if (itm is ToolStripMenuItem item)
                        {
                            // The two entries are found by Name. In normal mode the first offers
                            // the switch to frame-move mode and the return entry is hidden; in
                            // frame-move mode the first offers capture here and the return entry
                            // is shown.
                            if (!ingRectCapture)
                            {
                                switch (item.Name)
                                {
                                    case "cnt2RectCap_666":
                                        item.Visible = true;
                                        item.Text = "枠移動式に切替える[Space]";
                                        break;
                                    case "cnt2ReturnCap_991":
                                        item.Visible = false; break;
                                }
                            }
                            else
                            {
                                switch (item.Name)
                                {
                                    case "cnt2RectCap_666":
                                        item.Visible = true;
                                        item.Text = "ここでキャプチャ実行[Space]";
                                        break;
                                    case "cnt2ReturnCap_991":
                                        item.Visible = true; break;
                                }
                            }
                        }
                    // The result of the user's choice is handled in ContextMenuStrip_Closed.
                    _scMenu?.Show(Cursor.Position);
                }
                else if ((Control.MouseButtons & MouseButtons.Left) == MouseButtons.Left)
                {
                    // Frame-move mode is only started when it is not already active.
                    if (!ingRectCapture) RectCaptureStart(); // 左右同時押し場合は枠移動形式で
                }
            }
            else if (e.Button == MouseButtons.Left) // ダブルクリック判定しておく
            {
                lblFCapStart.Visible = false;

                if (!ingRectCapture)
                {
                    // Start and end both take this press, so a release without movement leaves a
                    // zero-size box and flgDoMouseDown stays false.
                    _mForm.sPos = e;
                    _mForm.ePos = e;
                }
                else              // 枠移動キャプチャであった場合はRectの範囲内か初期判定後に思考
                {
                    // Edge grips are tested before the interior, so a press within gripSize of an
                    // edge resizes rather than moves.
                    resizeDir = GetResizeDirection(e.Location); // マウスカーソルの位置を判定してセット

                    if (resizeDir != ResizeDirection.None)
                    {
                        ingRectResize = true; // リサイズ開始
                        // dragStart holds the last processed pointer position; MouseMove applies
                        // only the step from it and then moves it forward.
                        dragStart = e.Location;
                    }
                    else if (rectMoveSet.Contains(e.Location))   // マウスカーソルRECT座標内だった場合
                    {
                        ingRectDrag = true;
                        dragStart = e.Location;                 // マウスカーソルRECT座標のズレを算出するため、現在カーソル座標をセット
                    }
                }
            }
        }
        /// <summary>
        /// マウスカーソルの位置を判定してリサイズ方向 or Noneを返す
        /// </summary>
        private ResizeDirection GetResizeDirection(Point p)
        {
            // Each grip zone is 2*gripSize wide, centred on its edge or corner. Corners are tested
            // first, then left/right, then top/bottom, so overlapping zones resolve in that order.
            // Example with rect (100,100,200,100) and g=8: (95,95) lies in the top-left square
            // (92,92,16,16) and gives TopLeft, while (95,150) misses every corner and gives Left.
            // Rectangle.Contains excludes the right and bottom edge of each zone.
            var r = rectMoveSet;
            int g = gripSize;

            // 四隅
            if (new Rectangle(r.Left - g, r.Top - g, g * 2, g * 2).Contains(p)) return ResizeDirection.TopLeft;
            if (new Rectangle(r.Right - g, r.Top - g, g * 2, g * 2).Contains(p)) return ResizeDirection.TopRight;
            if (new Rectangle(r.Left - g, r.Bottom - g, g * 2, g * 2).Contains(p)) return ResizeDirection.BottomLeft;
            if (new Rectangle(r.Right - g, r.Bottom - g, g * 2, g * 2).Contains(p)) return ResizeDirection.BottomRight;

            // 左右
            if (new Rectangle(r.Left - g, r.Top, g * 2, r.Height).Contains(p)) return ResizeDirection.Left;
            if (new Rectangle(r.Right - g, r.Top, g * 2, r.Height).Contains(p)) return ResizeDirection.Right;

            // 上下
            if (new Rectangle(r.Left, r.Top - g, r.Width, g * 2).Contains(p)) return ResizeDirection.Top;
            if (new Rectangle(r.Left, r.Bottom - g, r.Width, g * 2).Contains(p)) return ResizeDirection.Bottom;

            return ResizeDirection.None;
        }
        /// <summary>
        /// The size label sits over the frame and would otherwise take the press. The point is
        /// converted from label coordinates through screen coordinates to form client coordinates,
        /// and the form's handler gets a copied MouseEventArgs.
        /// </summary>
        private void lblRectSizeShow_MouseDown(object sender, MouseEventArgs e)
        {
            // ラベルのボタン操作を、親フォームのマウスイベントに渡すように変更
            Point formPoint = lblRectSizeShow.PointToScreen(e.Location); // ラベルの位置をスクリーン座標に変換
            formPoint = this.PointToClient(formPoint); // さらに、フォームのクライアント座標に変換
            MouseEventArgs newE = new MouseEventArgs(e.Button, e.Clicks, formPoint.X, formPoint.Y, e.Delta);

            FormCpRect_MouseDown(this, newE);
        }
        #endregion

        #region Mouse_Move処理
        /// <summary>
        /// Grip zones reach this many pixels to each side of a frame edge.
        /// </summary>
        readonly int gripSize = 8; // リサイズ掴み面積ピクセル

        /// <summary>
        /// Smallest width and height the frame is clamped to during mouse and arrow-key resizing;
        /// RectCaptureStart does not start with a box smaller than this.
        /// </summary>
        readonly int valRectMin = 21; // 21ピクセル以下にはならないように調整
        ToolTip tipPointShow;

        /// <summary>
        /// First sets the cursor shape for the area under the pointer. A left-button drag is then
        /// handled: normal mode redraws the dashed box, and frame-move mode moves or resizes
        /// rectMoveSet and returns. Otherwise the zoom preview is refreshed from the screen. Every
        /// handled move also reactivates the form and counts toward the start-banner fade-out.
        /// </summary>
        private void FormCpRect_MouseMove(object sender, MouseEventArgs e)
        {
            // Moves are ignored until FormCpRect_Shown has placed everything and set
            // flgShowInitialized.
            if (!flgShowInitialized) return;

            if (chkTimer != null) chkSeconds = 0;

            if (ingRectCapture)
            {
                if (GetResizeDirection(e.Location) != ResizeDirection.None)
                {
                    switch (GetResizeDirection(e.Location))
                    {
                        case ResizeDirection.Left:
                        case ResizeDirection.Right:
                            this.Cursor = Cursors.SizeWE;
                            break;
                        case ResizeDirection.Top:
                        case ResizeDirection.Bottom:
                            this.Cursor = Cursors.SizeNS;
                            break;
                        case ResizeDirection.TopLeft:
                        case ResizeDirection.BottomRight:
                            this.Cursor = Cursors.SizeNWSE;
                            break;
                        case ResizeDirection.TopRight:
                        case ResizeDirection.BottomLeft:
                            this.Cursor = Cursors.SizeNESW;
                            break;
                        default:
                            this.Cursor = Cursors.Default;
                            break;
                    }
                }
                else
                {
                    if (rectMoveSet.Contains(e.Location)) this.Cursor = Cursors.Hand;
                    else this.Cursor = Cursors.Default;
                }
            }
            else this.Cursor = Cursors.Cross; // 通常形状時

            try
            {
                // When this event matches the stored drag end, the handler stops here.
                if (_mForm.ePos == e) return;

                if (e.Button == MouseButtons.Left)
                {
                    if (!ingRectCapture)
                    {
                        DrawDragLine(e.Location);
                        // The pointer event becomes the new drag end that MouseUp later normalises
                        // and captures.
                        _mForm.ePos = e;
                    }
                    else
                    {
                        if (ingRectDrag) // RECTをドラッグ中
                        {
                            int offsetX = e.X - dragStart.X;
                            int offsetY = e.Y - dragStart.Y;
                            // Example: dragStart (200,150) and pointer (205,148) shift the frame
                            // by (+5,-2).
                            rectMoveSet.X += offsetX;
                            rectMoveSet.Y += offsetY;
                            dragStart = e.Location;

                            this.Invalidate();
                            RectNowSizeShow(rectMoveSet.X, rectMoveSet.Y, rectMoveSet.X + rectMoveSet.Width, rectMoveSet.Y + rectMoveSet.Height);
                        }
                        else if (ingRectResize) // RECTをリサイズ中
                        {
                            int deltaX = e.X - dragStart.X;
                            int deltaY = e.Y - dragStart.Y;

                            switch (resizeDir)
                            {
                                // Only the grabbed edges change: moving a left or top edge shifts
                                // X or Y and shrinks Width or Height by the same amount, so the
                                // opposite edge keeps its place.
                                case ResizeDirection.Right: rectMoveSet.Width += deltaX; break;
                                case ResizeDirection.Left: rectMoveSet.X += deltaX; rectMoveSet.Width -= deltaX; break;
                                case ResizeDirection.Bottom: rectMoveSet.Height += deltaY; break;
                                case ResizeDirection.Top: rectMoveSet.Y += deltaY; rectMoveSet.Height -= deltaY; break;
                                case ResizeDirection.BottomRight:
                                    rectMoveSet.Width += deltaX; rectMoveSet.Height += deltaY; break;
                                case ResizeDirection.BottomLeft:
                                    rectMoveSet.X += deltaX; rectMoveSet.Width -= deltaX; rectMoveSet.Height += deltaY; break;
                                case ResizeDirection.TopRight:
                                    rectMoveSet.Y += deltaY; rectMoveSet.Height -= deltaY; rectMoveSet.Width += deltaX; break;
                                case ResizeDirection.TopLeft:
                                    rectMoveSet.X += deltaX; rectMoveSet.Y += deltaY; rectMoveSet.Width -= deltaX; rectMoveSet.Height -= deltaY; break;
                            }

                            // Example: width 25 with deltaX -6 on Right gives 19, which is raised
                            // to 21.
                            if (rectMoveSet.Width < valRectMin) rectMoveSet.Width = valRectMin;   // 幅が小さすぎる場合は最小幅を設定
                            if (rectMoveSet.Height < valRectMin) rectMoveSet.Height = valRectMin; // 高さが小さすぎる場合は最小高さを設定

                            dragStart = e.Location; // 始点更新

                            this.Invalidate();
                            RectNowSizeShow(rectMoveSet.X, rectMoveSet.Y, rectMoveSet.X + rectMoveSet.Width, rectMoveSet.Y + rectMoveSet.Height);
                        }
                        // Refresh repaints at once through OnPaint; the return skips the zoom
                        // preview while the frame is being handled.
                        Refresh();
                        return;
                    }
                }

                // The preview bitmap is half the size of picZoom, which is 100x60 for the designer
                // size of 200x120. It is filled from the screen around the pointer and stretched
                // into picZoom, giving a 2x view. FormMain.dispLeft and dispTop are added because
                // CopyFromScreen takes screen coordinates.
                if (pnlBackBoad.Visible)
                {
                    // --------------------------------------------------- 拡大用のbitmap作成
                    Bitmap imgRectCopy = new Bitmap(picZoom.Width / 2, picZoom.Height / 2,
                        System.Drawing.Imaging.PixelFormat.Format32bppArgb);
                    Graphics g = Graphics.FromImage(imgRectCopy);
                    // The source origin is the pointer minus a quarter of picZoom's size, which is
                    // half the bitmap, so the pointer lands at the centre where the two white
                    // cross lines meet.
                    g.CopyFromScreen(new Point((e.X + FormMain.dispLeft) - picZoom.Width / 4, (e.Y + FormMain.dispTop) - picZoom.Height / 4), new Point(0, 0), imgRectCopy.Size, CopyPixelOperation.SourceCopy);
                    g.Dispose();

                    // キャプチャしたイメージをプレビュー用のbmpに割り当てて表示更新
                    Image oldImage = picZoom.BackgroundImage;
                    // The new image is assigned before the old one is disposed, so picZoom is not
                    // left holding a disposed bitmap.
                    picZoom.BackgroundImage = imgRectCopy;
                    oldImage?.Dispose();
                    picZoom.Refresh();
                }
            }
            catch (Exception) { } // 矩形取得エラー取る

            // Activate keeps the overlay as the active window so key presses reach
            // FormCpRect_KeyDown.
            Activate();

            // 一定回数マウスが動いたら開始ラベルをフェードアウトさせる
            if (cntMoveEvnt <= 20) cntMoveEvnt++;
            // The counter stops at 21, so the equality holds once. The 20th move starts a one-shot
            // 1-second timer, which stops and disposes itself and then begins the fade.
            if (cntMoveEvnt == 20)
            {
                Timer showInfoTimer1 = new Timer();
                showInfoTimer1.Interval = 1000; // フェードアウト開始までの待ち時間
                showInfoTimer1.Tick += (s, args) =>
                {
                    showInfoTimer1.Stop();
                    showInfoTimer1.Dispose();
                    StartFadeOut();
                };
                showInfoTimer1.Start();
            }
        }

        /// <summary>
        /// This forwards moves over the size label to the form handler, converting the coordinates
        /// the same way as lblRectSizeShow_MouseDown.
        /// </summary>
        private void lblRectSizeShow_MouseMove(object sender, MouseEventArgs e)
        {
            // ラベルのボタン操作を、親フォームのマウスイベントに渡すように変更
            Point formPoint = lblRectSizeShow.PointToScreen(e.Location); // ラベルの位置をスクリーン座標に変換
            formPoint = this.PointToClient(formPoint); // さらに、フォームのクライアント座標に変換
            MouseEventArgs newE = new MouseEventArgs(e.Button, e.Clicks, formPoint.X, formPoint.Y, e.Delta);

            FormCpRect_MouseMove(this, newE);
        }

        #region 初領域キャプチャ時のみの処理

        /// <summary>
        /// Counts handled moves up to 21 for the banner fade trigger.
        /// </summary>
        int cntMoveEvnt = 0; // イベント回数カウンタ

        /// <summary>
        /// Set at the end of FormCpRect_Shown; it gates FormCpRect_MouseMove.
        /// </summary>
        bool flgShowInitialized = false;

        /// <summary>
        /// True between a press inside the frame body and the release.
        /// </summary>
        bool ingRectDrag = false;
        bool ingRectCapture = false;    // 領域キャプチャプレビュー画面に移行の判定

        /// <summary>
        /// Which part of the frame a press grabbed; None means the body or outside.
        /// </summary>
        enum ResizeDirection
        {
            None,
            Left,
            Right,
            Top,
            Bottom,
            TopLeft,
            TopRight,
            BottomLeft,
            BottomRight
        }

        ResizeDirection resizeDir = ResizeDirection.None;
        /// <summary>
        /// True between a press on a grip zone and the release.
        /// </summary>
        bool ingRectResize = false;

        /// <summary>
        /// Alpha factor of the start banner, lowered by 0.1 on each fade tick.
        /// </summary>
        float labelOpacity = 1.0f;

        #endregion
        #endregion
        #region ラベル点滅用タイマー
        Timer showInfoTimer2;

        // フェードアウト用タイマーを開始するメソッド
        private void StartFadeOut()
        {
            // Each tick of this 100 ms timer runs FadeOutTimer_Tick until the banner is hidden,
            // about ten ticks from opacity 1.0.
            showInfoTimer2 = new Timer();
            showInfoTimer2.Interval = 100; // フェードアウトの更新間隔
            showInfoTimer2.Tick += FadeOutTimer_Tick;
            showInfoTimer2.Start();
        }

        // フェードアウト用タイマーのTickイベントメソッド
        private void FadeOutTimer_Tick(object sender, EventArgs e)
        {
            // フェードアウトの実装
            labelOpacity -= 0.1f;

            // 透明度が0未満になったらラベルを非表示にして
            // 「図形やイメージを描画する際」の不透明度のしきい値を50より小さくする処理を追加　この時、ボーダー線が最後まで残るので、一致させて完全に消す
            if (labelOpacity <= 0.0f)
            {
                // Hiding, stopping and disposing end the fade.
                lblFCapStart.Visible = false;
                showInfoTimer2.Stop();
                showInfoTimer2.Dispose();
            }
            else
            {
                // 透明度を1未満の値にして描画を行う
                int opacity = (int)(255 * labelOpacity);
                // Only the alpha of the current back colour changes and R, G, B are kept. Example:
                // opacity 0.5 gives alpha 127.
                lblFCapStart.BackColor = Color.FromArgb(opacity,
                                                            lblFCapStart.BackColor.R,
                                                            lblFCapStart.BackColor.G,
                                                            lblFCapStart.BackColor.B);
                // Below alpha 50 the text colour is set equal to the back colour, so the text
                // fades out with the banner instead of staying solid.
                if (opacity < 50) lblFCapStart.ForeColor = lblFCapStart.BackColor;

                lblFCapStart.Refresh();
            }
            return;
        }
        #endregion
        #region 通常キャプチャ初期表示時の処理
        /// <summary>
        /// Draws the normal-mode selection straight onto the form. Refresh first repaints the form,
        /// erasing the previous lines. The box between FormMain.sPos and the pointer is then
        /// normalised so any drag direction works. With flgFullLineOn the four edges become dashed
        /// lines across the overlay. The size label is updated last.
        /// </summary>
        private void DrawDragLine(Point eLocation)
        {
            Graphics g = this.CreateGraphics();
            Pen p = new Pen(Color.Red, 1) { DashStyle = DashStyle.Dash };
            Refresh();
            int sp;
            int ep;
            int sq;
            int eq;

            // Example: start (300,200) and pointer (250,260) give sp=250, ep=300, sq=200, eq=260.
            sp = Math.Min(_mForm.sPos.X, eLocation.X);
            ep = Math.Max(_mForm.sPos.X, eLocation.X);
            sq = Math.Min(_mForm.sPos.Y, eLocation.Y);
            eq = Math.Max(_mForm.sPos.Y, eLocation.Y);
            // Both extents must be above zero. A purely horizontal or vertical drag leaves
            // flgDoMouseDown false, so MouseUp does not capture.
            if ((ep - sp > 0) & (eq - sq > 0)) flgDoMouseDown = true; // マウスドラッグで1ドット以上の幅にならないと、Mouse_Upで動作させないため

            if (flgFullLineOn)
            {
                // The lines run from 0 to fixed lengths of 2000 and 5000 pixels, and any part
                // outside the client area is clipped.
                g.DrawLine(p, sp, 0, sp, 2000);
                g.DrawLine(p, ep, 0, ep, 2000);
                g.DrawLine(p, 0, sq, 5000, sq);
                g.DrawLine(p, 0, eq, 5000, eq);
            }
            else
                g.DrawRectangle(p, sp, sq, ep - sp, eq - sq);

            RectNowSizeShow(sp, sq, ep, eq);
            g.Dispose();
            p.Dispose();
        }
        #endregion
        #region Mouse_Up処理
        /// <summary>
        /// Finishes a left-button gesture. In normal mode the normalised drag box is captured and
        /// the overlay closes. In frame-move mode the drag or resize ends, the frame is pulled back
        /// inside the form and its size is re-clamped.
        /// </summary>
        private void FormCpRect_MouseUp(object sender, MouseEventArgs e)
        {
            // In normal mode a release before any real drag is ignored, because flgDoMouseDown is
            // still false.
            if (!flgDoMouseDown && !ingRectCapture) return;

            if (e.Button == MouseButtons.Left)
            {
                flgDoMouseDown = false;
                if (!ingRectCapture)
                {
                    int drSX = Math.Min(_mForm.sPos.X, _mForm.ePos.X);
                    int drEX = Math.Max(_mForm.sPos.X, _mForm.ePos.X);
                    int drSY = Math.Min(_mForm.sPos.Y, _mForm.ePos.Y);
                    int drEY = Math.Max(_mForm.sPos.Y, _mForm.ePos.Y);

                    DoCapture(drSX, drEX, drSY, drEY);

                    Close();
                }
                else
                {
                    // 位置調整と画面外はみ出した場合の補正を追加
                    ingRectDrag = false;
                    // OutCheckedPoint can also shrink Width and Height to fit the form, and the
                    // returned location already takes that into account.
                    rectMoveSet.Location = OutCheckedPoint();

                    // リサイズ終了処理を追加
                    if (ingRectResize)
                    {
                        if (rectMoveSet.Width < valRectMin) rectMoveSet.Width = valRectMin;   // 幅が小さすぎる場合は最小幅を設定
                        if (rectMoveSet.Height < valRectMin) rectMoveSet.Height = valRectMin; // 高さが小さすぎる場合は最小高さを設定

                        ingRectResize = false;
                        resizeDir = ResizeDirection.None;
                    }
                    this.Invalidate();
                    RectNowSizeShow(rectMoveSet.X, rectMoveSet.Y, rectMoveSet.X + rectMoveSet.Width, rectMoveSet.Y + rectMoveSet.Height);
                }
            }
        }

        /// <summary>
        /// This forwards releases over the size label to the form handler, converting the
        /// coordinates the same way as lblRectSizeShow_MouseDown.
        /// </summary>
        private void lblRectSizeShow_MouseUp(object sender, MouseEventArgs e)
        {
            // ラベルのボタン操作を、親フォームのマウスイベントに渡すように変更
            Point formPoint = lblRectSizeShow.PointToScreen(e.Location); // ラベルの位置をスクリーン座標に変換
            formPoint = this.PointToClient(formPoint); // さらに、フォームのクライアント座標に変換
            MouseEventArgs newE = new MouseEventArgs(e.Button, e.Clicks, formPoint.X, formPoint.Y, e.Delta);

            FormCpRect_MouseUp(this, newE);
        }
        #region 領域キャプチャの思考インタフェース
        /// <summary>
        /// Captures the inclusive pixel box from (drSX,drSY) to (drEX,drEY) in form client
        /// coordinates. All overlay drawing is cleared and the form is repainted first, so the
        /// frame, labels and zoom panel are not in the grabbed pixels. The bounds are then stored
        /// on FormMain for F1/F12, RectCaptureStart and the 418 path in FormCpRect_Shown.
        /// </summary>
        private void DoCapture(int drSX, int drEX, int drSY, int drEY)
        {
            if (chkTimer != null) DisposeChkTimer();

            lblFCapStart.Visible = false; // ラベルの表示が残らないよう忘れず非表示に
            pnlBackBoad.Visible = false;

            rectMoveSet = Rectangle.Empty;
            this.Invalidate();
            lblRectSizeShow.Visible = false;
            this.Refresh(); // 四角枠キャプチャした場合は親フォームへの表示などが残らないように、強制的にRefreshしておく

            // A box with zero width or height is not captured, and the stored bounds stay
            // unchanged.
            if ((drEX - drSX < 1) | (drEY - drSY < 1)) return;

            // キャプチャメインメソッドの呼び出し
            Bitmap bmBitmap;
            // Width and height are inclusive: drSX 10 to drEX 19 gives 10 pixels. Adding Left and
            // Top turns client coordinates into screen coordinates.
            bmBitmap = ScreenCapture.CopyDesktop(drSX + Left, drSY + Top, (drEX - drSX) + 1, (drEY - drSY) + 1);
            _mForm.AfterCapImg(bmBitmap);
            // The bitmap is disposed here only for the clipboard choice when the first-stage code
            // is below 99 or equal to 419; in other cases it is not disposed here.
            if (((_mForm.valCapPrcsFrst < 99) || (_mForm.valCapPrcsFrst == 419)) && ((string)_mForm.cmbAftCapSlct.SelectedItem == "　クリップボードへコピー")) bmBitmap.Dispose();

            // 次回の時用に記憶をストック
            _mForm.bfrSX = drSX;
            _mForm.bfrEX = drEX;
            _mForm.bfrSY = drSY;
            _mForm.bfrEY = drEY;

            flgDidCapture = true;
        }
        #endregion
        #endregion

        #region フォーム読み込み時の処理
        /// <summary>
        /// Suspends global hotkeys while the overlay is open (FormClosed restores them), starts the
        /// one-second idle timer and prepares the tooltip that RectNowSizeShow fills.
        /// </summary>
        private void FormCpRect_Load(object sender, EventArgs e)
        {
            Activate();

            //グローバルホットキー一時停止
            CommonData.flgCanUseHotKey = false;

            // チェックタイマーをフォーム初期化時に開始する
            chkTimer = new Timer();
            chkTimer.Interval = 1000; // 1秒間隔で処理を実行する
            chkTimer.Tick += StartChackTimer;
            chkTimer.Start();

            // ツールチップ設定
            tipPointShow = new ToolTip();                        // ツールチップのオブジェクトを生成
            tipPointShow.InitialDelay = 0;                       // 表示されるまでの時間 ミリ秒
            tipPointShow.AutoPopDelay = 30000;                   // 指定位置にマウスが止まっていて表示されている時間 ミリ秒
            tipPointShow.ReshowDelay = 100;                      // マウスが移動した際の再表示するまでの時間 ミリ秒
            tipPointShow.ShowAlways = true;
        }

        /// <summary>
        /// Idle watchdog run each second. After 60 seconds without input it closes the shared menu,
        /// brings the overlay to the top and asks whether to release it. OK clears valCapPrcsScnd
        /// and closes; Cancel restarts the count.
        /// </summary>
        private void StartChackTimer(object sender, EventArgs e)
        {
            chkSeconds++;
            if (chkSeconds >= 60 & !flgMsgboxShown)
            {
                _scMenu?.Close();
                chkSeconds = 0;
                flgMsgboxShown = true;
                TopMost = true;

                DialogResult responce = MessageBox.Show("キャプチャ開始後に一定時間が経過したため、\r\nこの待機状態を解放します。\r\n（ここから10秒後に自動的に" +
                                "解放します）", "Torudake", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning);

                if (responce == DialogResult.OK)
                {
                    _mForm.valCapPrcsScnd = 0;
                    Close(); 
                }
                else
                {
                    chkSeconds = 0;
                    flgMsgboxShown = false;
                    return; // 何もしない
                }
            }
            // Once the prompt is flagged as pending, a count of 10 closes the overlay, matching
            // the prompt's text; Cancel clears the flag and stops this.
            if ((flgMsgboxShown) && (chkSeconds >= 10))
            {
                Close();
            }
        }

        /// <summary>
        /// Stops and releases the idle timer and nulls the field, so the calls from DoCapture,
        /// DoRectCapture and FormClosed can follow one another. After this the chkTimer != null
        /// checks in the input handlers no longer touch the counter.
        /// </summary>
        private void DisposeChkTimer()
        {
            chkSeconds = 0;

            // フォームが閉じられる時にタイマーを停止してリソースを解放する
            if (chkTimer != null)
            {
                chkTimer.Stop();
                chkTimer.Dispose();
                chkTimer = null;
            }
        }
        #endregion

        #region フォーム登場時の処理
        /// <summary>
        /// Finishes setup once the overlay is visible. With first-stage code 418 and stored bounds,
        /// it recaptures the previous box and closes at once. Otherwise it centres the banner on
        /// the primary screen, places and shows the zoom panel as configured, passes the window
        /// handle to FormMain, optionally enters frame-move mode and finally enables MouseMove.
        /// </summary>
        private void FormCpRect_Shown(object sender, EventArgs e)
        {
            Activate();

            // アクティブなフォームないか確認
            var af = Form.ActiveForm;
            if (af == null) SendKeys.SendWait("{ESC}");

            // 枠指定キャプチャの時のみ配置位置を前回値で初期化して終了 valCapPrcsScnd は通常キャプチャ中のみコンテキストメニュー値を保持
            if ((_mForm.valCapPrcsFrst == 418) && (Math.Abs(_mForm.bfrSX) + Math.Abs(_mForm.bfrEX) + Math.Abs(_mForm.bfrSY) + Math.Abs(_mForm.bfrEY) > 0))
            {
                // The stored bounds count as present when any of the four is non-zero; all four
                // zero means no earlier capture.
                DoCapture(_mForm.bfrSX, _mForm.bfrEX, _mForm.bfrSY, _mForm.bfrEY);
                Close();
                return;
            }

            var screen = Screen.PrimaryScreen.Bounds;
            // Subtracting Left and Top turns primary-screen positions into client coordinates,
            // because the form can start left of or above the primary screen. Example: screen
            // width 1920, banner width 501 and form Left -1280 give (1920-501)/2 = 709, plus 1280
            // = client X 1989.
            lblFCapStart.Left = ((screen.Width - lblFCapStart.Width) / 2) - Left;
            lblFCapStart.Top = ((screen.Height - lblFCapStart.Height) / 2) - Top;

            #region ① 通常キャプチャの処理
            // 最前面にフォームを表示
            TopMost = true;

            // 拡大プレビュー位置設定
            int x = Left;
            int y = Top;
            // Example: with Left -1280 the panel lands at client X 1480; with Left 0 it lands at
            // 200.
            pnlBackBoad.Left = Math.Abs(x) + 200;
            pnlBackBoad.Top = Math.Abs(y) + 100;
            pnlBackBoad.Visible = CommonData.defZoomOnOff;

            flgDoMouseDown = false;
            flgFullLineOn = false;
            _mForm.valCapPrcsScnd = 0;
            _mForm.CpFormActivate(Handle); // キャプチャ画面のみキャプチャする、キャプチャ画面表示中はキャプチャ実行ボタンの無効化と、通常フォームのキャプチャ実行メソッドの呼び出し

            #region 追加処理
            // When frame-move mode is the configured default, the overlay starts in that mode.
            if (CommonData.defDoRectMoveCap)
            {
                // 枠移動キャプチャの処理
                RectCaptureStart();
                // 中央にラベルを配置
                int centerX = lblRectSizeShow.Left + (lblRectSizeShow.Width / 2);
                // The banner is centred on the size label, which RectCaptureStart has just placed
                // on or beside the frame.
                int centerY = lblRectSizeShow.Top + (lblRectSizeShow.Height / 2);

                int x2 = centerX - (lblFCapStart.Width / 2);
                int y2 = centerY - (lblFCapStart.Height / 2);

                lblFCapStart.Location = new Point(x2, y2);
            }
            #endregion

            // ラベルを表示し、タイマーを開始してフェードアウト
            lblFCapStart.Visible = true;
            Refresh();

            // This flag is set last, so MouseMove events that arrive during setup are ignored.
            flgShowInitialized = true;
            #endregion
        }
        #endregion
        #region フォームクローズ時の処理
        /// <summary>
        /// Releases overlay resources, restores global hotkeys and detaches from the shared menu.
        /// With a non-zero valCapPrcsScnd the form just disposes itself. Otherwise FormMain's
        /// window state is restored from valCapPrcsFrst. When nothing was captured, or the result
        /// went to the clipboard, both state codes are reset to 0.
        /// </summary>
        private void FormCpRect_FormClosed(object sender, FormClosedEventArgs e)
        {
            // この子フォーム終了時の例外処理
            pnlBackBoad.Visible = false;
            BackgroundImage = null; // 開放イメージのためにnull
            DisposeChkTimer();
            tipPointShow?.Dispose();

            //グローバルホットキー解禁
            CommonData.flgCanUseHotKey = true;

            // ContextMenuStripの処理
            if (_scMenu != null)
            {
                // The menu is shared with FormMain, so the handler is removed here; otherwise its
                // Closed event would keep calling into this closed form.
                _scMenu.Closed -= ContextMenuStrip_Closed;
            }

            // ②を通ってきた場合はここで処理を終了する
            if (_mForm.valCapPrcsScnd != 0)
            {
                Dispose();
                return;
            }

            if (CommonData.defTskbrRightView) // タスクバー右側だった場合
            {
                // When the taskbar-right option is set, the main form is hidden and shown again,
                // then redrawn.
                _mForm.Visible = false;
                _mForm.Visible = true;
                _mForm.Refresh();
            }

            // ノーマルサイズへ
            if (_mForm.valCapPrcsFrst < 99)
            {
                _mForm.DoNormalView(true);
                _mForm.Activate(); // 通常非表示からキャプチャへ行った場合はアクティブ化しておく
            }

            // ミニマイズサイズへ
            if ((_mForm.valCapPrcsFrst / 100) % 10 == 4 & _mForm.valCapPrcsFrst != 419 & _mForm.valCapPrcsFrst != 418)
            {
                // The hundreds digit of valCapPrcsFrst selects minimising: 405 gives (405/100)%10
                // = 4 and minimises, while 418 and 419 are excluded.
                _mForm.DoMinimizedView();
            }

            // 通常キャプチャの場合ここで初期化
            if ((!flgDidCapture) || (flgDidCapture && ((string)_mForm.cmbAftCapSlct.SelectedItem == "　クリップボードへコピー")))
            {
                _mForm.valCapPrcsFrst = 0;
                _mForm.valCapPrcsScnd = 0;
            }
        }
        #endregion
        #region フォームアクティブ時の処理
        /// <summary>
        /// When the 1x1 dummy button at (0,0) is visible and enabled, it is shown, clicked and
        /// hidden, and any exception is swallowed. Hide leaves Visible false, so this block runs on
        /// the first activation only.
        /// </summary>
        private void FormCpRect_Activated(object sender, EventArgs e) // 非アクティブボタン押下の初期化処理
        {
            // ダミーボタンを挟んで可視化状態を切り替える
            try
            {
                if (Button_Dmy != null && Button_Dmy.Visible && Button_Dmy.Enabled)
                {
                    Button_Dmy.Show();
                    Button_Dmy.PerformClick();
                    Button_Dmy.Hide();
                }
            }
            catch { }
        }
        #endregion
        #region キャプチャ領域編集の各種操作
        /// <summary>
        /// Keyboard control for both modes. Esc leaves frame-move mode or, in normal mode, closes.
        /// Space enters frame-move mode or captures the frame. F1 or F12, chosen by
        /// CommonData.defFunckey, repeats the previous capture when possible and otherwise toggles
        /// the guide lines. Arrows move the frame, resize it with Ctrl, or in normal mode nudge the
        /// pointer.
        /// </summary>
        private void FormCpRect_KeyDown(object sender, KeyEventArgs e)
        {
            if (chkTimer != null) chkSeconds = 0;

            lblFCapStart.Visible = false;

            if (e.KeyCode == Keys.Escape) // ESCキーは無条件でモード解除して元に戻す
            {
                _mForm.valCapPrcsScnd = 0;

                // Returning to normal mode clears the frame and label and restores the cross
                // cursor; the overlay stays open.
                if (ingRectCapture) // 通常キャプチャに戻してキャンセル
                {
                    rectMoveSet = Rectangle.Empty;
                    this.Invalidate();
                    lblRectSizeShow.Visible = false;
                    this.Cursor = Cursors.Cross;
                    ingRectCapture = false;
                }
                else Close(); // 通常キャプチャの場合のみ呼び出し
                return;
            }
            else if (e.KeyCode == Keys.Space) // 切替え
            {
                if (!ingRectCapture)
                {
                    RectCaptureStart();
                }
                else
                {
                    // Space is ignored while the frame is being dragged with the mouse.
                    if (!ingRectDrag) DoRectCapture();
                }
                return;
            }
            else if (e.KeyCode == (CommonData.defFunckey == 0 ? Keys.F1 : Keys.F12)) // F1 or F12 の押下の場合
            {
                // The last box is repeated only when bounds are stored, no drag is in progress and
                // frame-move mode is off; the non-short-circuit & evaluates all three terms.
                if ((Math.Abs(_mForm.bfrSX) + Math.Abs(_mForm.bfrEX) + Math.Abs(_mForm.bfrSY) + Math.Abs(_mForm.bfrEY) > 0) & (!flgDoMouseDown) & (!ingRectCapture))
                {
                    DoCapture(_mForm.bfrSX, _mForm.bfrEX, _mForm.bfrSY, _mForm.bfrEY);
                    Close();
                    return;
                }

                if (ingRectCapture)
                {
                    flgFullLineOn = !flgFullLineOn;
                    this.Invalidate();
                }
                else if (flgDoMouseDown) //キャプチャ非対象かつMouseDown中の場合のみ実行時の
                {
                    flgFullLineOn = !flgFullLineOn;
                    // In normal mode the box is redrawn at once at the current pointer, converted
                    // to client coordinates.
                    Point MousePoint = PointToClient(Cursor.Position);
                    DrawDragLine(MousePoint);
                }
            }

            // 矢印キー操作による画面の微調整（1ドットずつキーアップで移動）
            int posX = Cursor.Position.X;
            int posY = Cursor.Position.Y;

            if (ingRectCapture)
            {
                // Ctrl+arrow changes the size by 1, keeping the 21-pixel minimum; plain arrows
                // move the frame by 1. Example: Ctrl+Left on width 21 gives 20, which is raised
                // back to 21.
                int amountOfChange = 1; // 変更量
                if (e.Control)
                {
                    switch (e.KeyCode)
                    {
                        // サイズ編集はRectangleサイズ調整
                        case Keys.Left: rectMoveSet.Width -= amountOfChange; break;
                        case Keys.Right: rectMoveSet.Width += amountOfChange; break;
                        case Keys.Up: rectMoveSet.Height -= amountOfChange; break;
                        case Keys.Down: rectMoveSet.Height += amountOfChange; break;
                    }
                    // サイズは20（画素）以下にならないように設定
                    if (rectMoveSet.Width < valRectMin) rectMoveSet.Width = valRectMin;   // 幅が小さすぎる場合は最小幅を設定
                    if (rectMoveSet.Height < valRectMin) rectMoveSet.Height = valRectMin; // 高さが小さすぎる場合は最小高を設定
                }
                else
                {
                    // 位置は通常1QR移動で操作
                    switch (e.KeyCode)
                    {
                        // 位置編集はカーソルではない四角枠をこっそり1QRキーオンごとに移動
                        case Keys.Left: rectMoveSet.X -= amountOfChange; break;
                        case Keys.Right: rectMoveSet.X += amountOfChange; break;
                        case Keys.Up: rectMoveSet.Y -= amountOfChange; break;
                        case Keys.Down: rectMoveSet.Y += amountOfChange; break;
                    }
                }
                // Every key ends with the frame pulled back inside the form, so arrows cannot push
                // it past an edge.
                rectMoveSet.Location = OutCheckedPoint();

                this.Invalidate();
                RectNowSizeShow(rectMoveSet.X, rectMoveSet.Y, rectMoveSet.X + rectMoveSet.Width, rectMoveSet.Y + rectMoveSet.Height);
            }
            else
            {
                // In normal mode the real mouse pointer moves one pixel per key press.
                switch (e.KeyCode)
                {
                    // 位置編集は各方向へ1QRキーオンごとに移動
                    case Keys.Left: Cursor.Position = new Point(posX - 1, posY); break;
                    case Keys.Right: Cursor.Position = new Point(posX + 1, posY); break;
                    case Keys.Up: Cursor.Position = new Point(posX, posY - 1); break;
                    case Keys.Down: Cursor.Position = new Point(posX, posY + 1); break;
                }
            }
        }
        #endregion
        #region 枠移動キャプチャ用メソッド

        /// <summary>
        /// Draws the frame whenever rectMoveSet is non-empty. DoCapture, Esc and the return menu
        /// entry set it to Empty, and then only the base paint runs. Inset alignment keeps the
        /// 1-pixel line inside the rectangle, and with flgFullLineOn dashed lines extend each edge
        /// across the form.
        /// </summary>
        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);

            if (!rectMoveSet.IsEmpty)
            {
                using (Pen pen = new Pen(Color.Red, 1))
                {
                    // ペンを内側に描画するように設定する
                    pen.Alignment = PenAlignment.Inset;

                    // 矩形の描画
                    e.Graphics.DrawRectangle(pen, rectMoveSet);

                    if (flgFullLineOn)
                    {
                        // 点線ペンの作成
                        Pen dashedPen = new Pen(Color.Red, 1);
                        dashedPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash; // ペンを点線に設定

                        // 矩形の右端と下端を計算する
                        int rectRight = rectMoveSet.X + rectMoveSet.Width;
                        int rectBottom = rectMoveSet.Y + rectMoveSet.Height;

                        // 矩形の左右端に垂直線を描画る
                        e.Graphics.DrawLine(dashedPen, rectMoveSet.X, 0, rectMoveSet.X, 2000);
                        e.Graphics.DrawLine(dashedPen, rectRight, 0, rectRight, 2000);

                        // 矩形の上下端に水平線を描画る
                        e.Graphics.DrawLine(dashedPen, 0, rectMoveSet.Y, 5000, rectMoveSet.Y);
                        e.Graphics.DrawLine(dashedPen, 0, rectBottom, 5000, rectBottom);

                        dashedPen.Dispose();
                    }
                }
            }
        }

        /// <summary>
        /// 枠移動式キャプチャの初期化メソッド
        /// </summary>
        private void RectCaptureStart()
        {
            // 矩形座標を格納する各変数の設定
            int sp, ep, sq, eq;
            // The first frame comes from one of three sources, in this order: the current drag
            // when flgDoMouseDown is set, a default-sized box centred on the main screen when no
            // bounds are stored, or the stored bounds of the last capture.
            if (flgDoMouseDown && _mForm.sPos != null && _mForm.ePos != null)
            {
                sp = Math.Min(_mForm.sPos.X, _mForm.ePos.X);
                ep = Math.Max(_mForm.sPos.X, _mForm.ePos.X);
                sq = Math.Min(_mForm.sPos.Y, _mForm.ePos.Y);
                eq = Math.Max(_mForm.sPos.Y, _mForm.ePos.Y);
            }
            else
            {
                // 過去の座標記録があるかどうか、座標未記録時はデフォルトサイズでキャプチャ枠初期化
                if (((Math.Abs(_mForm.bfrSX) + Math.Abs(_mForm.bfrEX) + Math.Abs(_mForm.bfrSY) + Math.Abs(_mForm.bfrEY)) == 0))
                {
                    FormMain.GetTowScrnSize(); // メインスクリーンを優先
                    // Example: main width 1920 and defKeepPicX 800 give (1920-800)/2 = 560, minus
                    // FormMain.dispLeft for client coordinates. ep = sp+799 keeps the end
                    // inclusive.
                    sp = (FormMain.mainRight - FormMain.mainLeft - CommonData.defKeepPicX) / 2 - FormMain.dispLeft;
                    ep = sp + CommonData.defKeepPicX - 1;
                    sq = (FormMain.mainBottom - FormMain.mainTop - CommonData.defKeepPicY) / 2 - FormMain.dispTop;
                    eq = sq + CommonData.defKeepPicY - 1;
                }
                else // 記録済みの過去座標がある場合
                {
                    sp = _mForm.bfrSX;
                    ep = _mForm.bfrEX;
                    sq = _mForm.bfrSY;
                    eq = _mForm.bfrEY;
                }
            }

            // 20×20以下のサイズの矩形を除外してキャプチャ実施
            if (((ep - sp) < valRectMin) || ((eq - sq) < valRectMin)) return;
                
            // Reaching this point means both extents are at least valRectMin; a smaller box
            // returns above and leaves normal mode active.
            ingRectCapture = true;
            this.Cursor = Cursors.Default;
            // Width and height are ep-sp and eq-sq, so the end coordinates become Right and
            // Bottom.
            rectMoveSet = new Rectangle(sp, sq, ep - sp, eq - sq);
            rectMoveSet.Location = OutCheckedPoint();

            this.Invalidate();
            RectNowSizeShow(rectMoveSet.X, rectMoveSet.Y, rectMoveSet.X + rectMoveSet.Width, rectMoveSet.Y + rectMoveSet.Height);
            Refresh();
        }

        /// <summary>
        /// 枠移動式キャプチャの実行メソッド
        /// </summary>
        private void DoRectCapture()
        {
            // The frame bounds are read before rectMoveSet is emptied and passed as X..X+Width.
            // The capture width is therefore Width+1, the same figure the size label showed.
            if (chkTimer != null) DisposeChkTimer();

            int sp = rectMoveSet.X;
            int ep = rectMoveSet.X + rectMoveSet.Width;
            int sq = rectMoveSet.Y;
            int eq = rectMoveSet.Y + rectMoveSet.Height;
            rectMoveSet = Rectangle.Empty;

            this.Invalidate();

            // キャプチャメインメソッドの呼び出し
            DoCapture(sp, ep, sq, eq);

            // Clearing valCapPrcsScnd before Close makes FormClosed take the full restoration path
            // instead of the early Dispose.
            flgDoMouseDown = false;
            _mForm.valCapPrcsScnd = 0;
            Close();
        }
        #endregion
        #region PictureBoxのダブルクリック処理
        /// <summary>
        /// A left double click moves the zoom panel to the pointer and shows it. Example: e.X 500
        /// with dispLeft 0 and form Left 0 gives x = 500-100 = 400, so the panel's left edge is at
        /// 400.
        /// </summary>
        private void FormCpRect_MouseDoubleClick(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Left)
            {
                int x = (e.X + FormMain.dispLeft) - picZoom.Width / 2;
                int y = (e.Y + FormMain.dispTop) - picZoom.Height / 2;

                int formX = Left;
                int formY = Top;
                pnlBackBoad.Left = Math.Abs(formX) + x;
                pnlBackBoad.Top = Math.Abs(formY) + y;

                pnlBackBoad.Visible = true;
            }
        }
        #endregion
        #region キャプチャ中の切替枠内領域表示処理
        /// <summary>
        /// Updates the size label for the box (sx,sy)-(ex,ey). The text is the inclusive width x
        /// height, the colour is orange in frame-move mode and yellow in normal mode, and the
        /// tooltip lists both corners. The label sits in the middle of boxes larger than 100x20;
        /// smaller boxes get it centred above, or below when above would put it under y=3.
        /// Visibility follows CommonData.defRectSizeShow.
        /// </summary>
        private void RectNowSizeShow(int sx, int sy, int ex, int ey)
        {
            // ResizeDirectionが有効で、矩形が無効な場合は非表示処理を行う
            if (ingRectResize && (ex - sx <= 0 || ey - sy <= 0))
            {
                lblRectSizeShow.Visible = false;
                return;
            }

            // Example: sx 100 to ex 199 gives pw 100; a zero-width box gives 1 and hides the
            // label.
            int pw = Math.Abs(ex - sx) + 1;
            int ph = Math.Abs(ey - sy) + 1;
            if (pw == 1 || ph == 1)
            {
                lblRectSizeShow.Visible = false;
                return;
            }

            // キャプチャ枠の中心座標を使用してlblRectSizeShowを表示する位置を調整
            int x;
            int y;

            int cw = lblRectSizeShow.Width;
            int ch = lblRectSizeShow.Height;
            if (ingRectCapture) lblRectSizeShow.BackColor = Color.Orange;
            else lblRectSizeShow.BackColor = Color.Yellow;

            // グリッドドラッグ中じゃない場合の四角移動時の小さいサイズでの表示位置調整
            if (pw <= 100 || ph <= 20)
            {
                x = Math.Min(sx, ex) + (Math.Max(sx, ex) - Math.Min(sx, ex)) / 2 - cw / 2;
                // Example: sy 10 and label height 15 give y = 10-17 = -7, which is below 3, so the
                // label moves to 2 pixels under the box.
                y = Math.Min(sy, ey) - (ch + 2);
                if (y < 3) y = Math.Max(sy, ey) + 2;
            }
            else // 通常時の表示位置調整
            {
                x = Math.Min(sx, ex) + (Math.Max(sx, ex) - Math.Min(sx, ex)) / 2 - cw / 2;
                y = Math.Min(sy, ey) + ((Math.Max(sy, ey) - Math.Min(sy, ey)) / 2) - ch / 2;
            }
            lblRectSizeShow.Text = pw.ToString() + " x " + ph.ToString();
            lblRectSizeShow.Location = new Point(x, y);

            // {0,4} right-aligns each coordinate in four characters so the two tooltip lines line
            // up.
            string tipstrS = String.Format("左上：({0,4},{1,4})", sx, sy);
            string tipstrE = String.Format("右下：({0,4},{1,4})", ex, ey);
            tipPointShow.SetToolTip(lblRectSizeShow, tipstrS + "\n" + tipstrE);

            lblRectSizeShow.Visible = CommonData.defRectSizeShow;
        }

        /// <summary>
        /// Returns a location that keeps rectMoveSet inside the form, and first shrinks Width or
        /// Height to at most the form size minus 1. Example: form width 1920, X 1850, width 100:
        /// Right 1950 &gt;= 1920, so x = 1920-100-1 = 1819. A negative X or Y becomes 0, and these
        /// checks run last, so they win.
        /// </summary>
        private Point OutCheckedPoint()
        {
            int x = rectMoveSet.X;
            int y = rectMoveSet.Y;
            if (rectMoveSet.Width >= this.Width) rectMoveSet.Width = this.Width - 1;     // 画面幅サイズ越えしないようにサイズを戻す
            if (rectMoveSet.Height >= this.Height) rectMoveSet.Height = this.Height - 1; // 画面高サイズ越えしないようにサイズを戻す

            if (rectMoveSet.Right >= this.Width) x = this.Width - rectMoveSet.Width - 1;
            if (rectMoveSet.Left < 0) x = 0;
            if (rectMoveSet.Bottom >= this.Height) y = this.Height - rectMoveSet.Height - 1;
            if (rectMoveSet.Top < 0) y = 0;
            return new Point(x, y);
        }
        #endregion

        #region 拡大用プレビュー処理
        /// <summary>
        /// A single press starts a system move of the zoom panel through WM_SYSCOMMAND, so the
        /// panel follows the mouse. Double clicks return early and are left to
        /// PnlBackBoad_MouseDoubleClick. Mouse capture is set and then released before the command
        /// is sent.
        /// </summary>
        private void PnlBackBoad_MouseDown(object sender, MouseEventArgs e)
        {
            // ダブルクリック時はドラッグ移動しない
            if (e.Clicks > 1) return;

            SetCapture(pnlBackBoad.Handle);
            ReleaseCapture();
            SendMessage(pnlBackBoad.Handle, WM_SYSCOMMAND, SC_MOVE + 2, 0);
        }

        /// <summary>
        /// Double-clicking the panel, the picture or either cross line hides the zoom panel; a
        /// double click on the overlay shows it again.
        /// </summary>
        private void PnlBackBoad_MouseDoubleClick(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Left) pnlBackBoad.Visible = false;
        }
        #endregion
        #region コンテキストメニュー
        /// <summary>
        /// Acts on the choice left in FormMain.valCapPrcsScnd when the shared menu closes. 666
        /// enters frame-move mode or captures the frame. Any other value below 991, zero included,
        /// closes the overlay. 991 in frame-move mode returns to normal mode. Values from 991 up
        /// are then cleared to 0 and the overlay stays open.
        /// </summary>
        private void ContextMenuStrip_Closed(object sender, ToolStripDropDownClosedEventArgs e) // コンテキストメニュー終了時は解放
        {
            if (_mForm.valCapPrcsScnd == 666)
            {
                if (!ingRectCapture) RectCaptureStart(); // 左右同時押し場合は枠移動形式で
                else { if (!ingRectDrag) DoRectCapture(); }
                return;
            }

            if (_mForm.valCapPrcsScnd < 991)
            {
                // Closing with a non-zero code makes FormClosed dispose and return early; with 0
                // it runs the full restoration.
                Close(); // ContextMenuStripからの処理の場合遡って閉じる
                return;
            }
            else
            {
                if ((_mForm.valCapPrcsScnd == 991) && ingRectCapture)
                {
                    rectMoveSet = Rectangle.Empty;
                    this.Invalidate();
                    lblRectSizeShow.Visible = false;
                    this.Cursor = Cursors.Cross;
                    ingRectCapture = false;
                }
                _mForm.valCapPrcsScnd = 0;
            }
        }
        #endregion
    }
}
