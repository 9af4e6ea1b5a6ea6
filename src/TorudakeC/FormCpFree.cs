/*
 * Runs a borderless overlay form for picking and capturing a screen region, in two modes chosen by
 * ingRectCapture. In drag mode, a left press stores the start in FormMain.sPos/ePos, each move
 * redraws a dashed red rectangle through DrawDragLine, and the release captures the region and
 * closes the form. In fixed-frame mode, entered with left+right buttons, Space or the context
 * menu, fixedRect is painted in OnPaint, moved or resized by mouse or arrow keys, kept on the form
 * by OutCheckedPoint, and captured with Space or the menu. FormMain holds the shared state: the
 * drag points, the last captured region in bfrSX..bfrEY (used by the replay key and as a starting
 * frame), and valCapPrcsScnd/valCapPrcsFrst, which the context menu handler and FormClosed read to
 * decide what happens next. Timers close the overlay after 60 idle seconds and fade out the start
 * label, and events on the size label are forwarded to the form handlers after converting their
 * coordinates.
 */
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Drawing.Imaging;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace TorudakeC
{
	/// <summary>
	/// Needs the owning FormMain and the shared context menu. Results go back through
	/// FormMain.AfterCapImg and FormMain's public fields, not through a return value.
	/// </summary>
	public class FormCpFree : Form

	{
		/// <summary>
		/// Source of the drag points and the previous region, and receiver of the captured bitmap.
		/// Many members are read and written here, so this form and FormMain share capture state.
		/// </summary>
		private readonly FormMain _mForm;
		/// <summary>
		/// Shown by hand on right click. Its Closed event drives the mode switches in
		/// ContextMenuStrip_Closed, and the handler is attached in the constructor and removed in
		/// FormClosed.
		/// </summary>
		private readonly ContextMenuStrip? _scMenu;
		/// <summary>
		/// Becomes true once a drag has a positive width and height, or once a fixed frame is set.
		/// FormCpFree_MouseUp does nothing until then, and the replay key only replays while it is
		/// false.
		/// </summary>
		internal bool flgDoMouseDown;
		/// <summary>
		/// Toggled by the replay key after a drag. When true, DrawDragLine draws long guide lines
		/// through the selection edges instead of a rectangle.
		/// </summary>
		internal bool flgFullLineOn;
		/// <summary>
		/// Used by PnlBackBoad_MouseDown to hand the zoom panel to a system move.
		/// </summary>
		private const int WM_SYSCOMMAND = 0x112;
		private const int SC_MOVE = 0xF010;
		private const int SC_SIZE = 0xF000;

		//--------------------------
		[DllImport("User32.dll", EntryPoint = "SendMessage")]
		private static extern int SendMessageGetTextLength(IntPtr hWnd, int msg, IntPtr wParam, IntPtr lParam);

		[DllImport("User32.dll", EntryPoint = "SendMessage")]
		private static extern int SendMessage(IntPtr hWnd, int uMsg, int wParam, string lParam);

		/// <summary>
		/// Only the int-lParam overload is called in this form, for the panel move message.
		/// </summary>
		[DllImport("User32.dll", EntryPoint = "SendMessage")]
		private static extern int SendMessage(IntPtr hWnd, int uMsg, int wParam, int lParam);

		/// <summary>
		/// SetCapture followed at once by ReleaseCapture clears mouse capture before the system
		/// move command is sent.
		/// </summary>
		[DllImport("User32.dll", EntryPoint = "SetCapture")]
		private static extern bool SetCapture(IntPtr hWnd);

		[DllImport("user32.dll", EntryPoint = "ReleaseCapture")]
		private static extern bool ReleaseCapture();
		#region 【領域】メンバ変数

		/// <summary>
		/// Ticks once per second from Load. It is set to null when disposed, which also stops
		/// MouseDown and MouseMove from resetting chkSeconds.
		/// </summary>
		private Timer? chkTimer = null;                             // キャプチャ待機状態が60秒経過したかチェックするタイマー                                    
		/// <summary>
		/// Runs at 100 ms intervals to fade lblFCapStart. It is created only once, by the one-shot
		/// timer started on the 20th mouse move.
		/// </summary>
		private Timer? showInfoTimer2 = null;                        // キャプション表示時間用タイマー
		/// <summary>
		/// Read in FormClosed to decide whether FormMain's process state is reset.
		/// </summary>
		private bool flgDidCapture = false;							// キャプチャを実行したならtrue
		/// <summary>
		/// Counts idle seconds toward 60. Any mouse press or move sets it back to 0 while chkTimer
		/// exists.
		/// </summary>
		private int chkSeconds = 0;                                 // キャプチャ待機状態が60秒経過したかチェック用秒数
		/// <summary>
		/// Keeps StartChackTimer from showing the timeout message box more than once.
		/// </summary>
		private bool flgMsgboxShown = false;                        // キャプチャ待機状態が60秒経過時のメッセージボックスを表示済みかどうか
		/// <summary>
		/// Goes from 1 down by 0.1 per fade tick. It is turned into the label background's alpha in
		/// FadeOutTimer_Tick.
		/// </summary>
		private float labelOpacity = 1f;                            // アルファ値をクラスメンバとして初期化

		/// <summary>
		/// Set at the end of FormCpFree_Shown. MouseMove events before that are ignored entirely.
		/// </summary>
		private bool flgShowInitialized = false;                    // フォームShowイベント完了時のフラグ
		/// <summary>
		/// Stops counting at 21, so the value 20 that schedules the fade is reached only once.
		/// </summary>
		private int cntMoveEvnt = 0;								// キャプション案内を表示し終わるまでのカウンタ

		/// <summary>
		/// True between a left press inside the frame (away from the edges) and the release. While
		/// set, Space and the menu's capture item do not capture.
		/// </summary>
		private bool ingRectDrag = false;                           // 【右クリック方式】キャプチャ枠をドラッグ中かどうか

		// 【右クリック方式】キャプチャ枠リサイズ変更用
		private bool ingRectCapture = false;						// 【右クリック方式】キャプチャ処理中(true:キャプチャ枠で動作中)
		/// <summary>
		/// In form client coordinates. When Rectangle.Empty, OnPaint draws nothing; Esc, the 991
		/// menu path and DoRectCapture reset it to empty.
		/// </summary>
		private Rectangle fixedRect;                                // 指定された表示領域
		/// <summary>
		/// Updated after every move, so each move applies only the change since the last event.
		/// </summary>
		private Point dragStart;                                    // ドラッグ開始時の位置
		/// <summary>
		/// Chosen at mouse down by GetResizeDirection and used by every resize move until mouse up
		/// clears it.
		/// </summary>
		private ResizeDirection resizeDir = ResizeDirection.None;   // ドラッグ中のリサイズ方向
		/// <summary>
		/// The grab band reaches this many pixels on both sides of an edge, so each band is 16 px
		/// wide.
		/// </summary>
		private const int gripSize = 8;                             // 端をつかむための判定サイズ(ピクセル数)
		/// <summary>
		/// Minimum frame width and height. RectCaptureStart rejects anything smaller, and mouse-up
		/// resize and Ctrl+arrow resizing raise smaller sizes to it.
		/// </summary>
		private const int valRectMin = 21;
		/// <summary>
		/// True from a press on an edge or corner band until mouse up. It also lets CaptureSizeShow
		/// hide the label for non-positive sizes.
		/// </summary>
		private bool ingRectResize = false;							// 【右クリック方式】リサイズ操作中かどうか

		#endregion

		#region 【領域】コンストラクタ

		// コンストラクタで親フォーム(_mForm, scMenu)を受け取る
		public FormCpFree(FormMain mForm, ContextMenuStrip scMenu)
		{
			// Must run first, because the lambda below and later handlers use the designer
			// controls.
			InitializeComponent();
			_mForm = mForm;
			_scMenu = scMenu;

			// Clearing the form's ContextMenuStrip leaves menu display to FormCpFree_MouseDown,
			// which sets item visibility and text before showing _scMenu.
			ContextMenuStrip = null;

			// ContextMenuStrip.Closedイベントを外して付ける
			_scMenu.Closed -= ContextMenuStrip_Closed;
			// Removing the handler before adding it keeps this form from being subscribed twice to
			// the shared menu.
			_scMenu.Closed += ContextMenuStrip_Closed;

			// ラベルホバーして消す処理
			lblFCapStart.MouseEnter += (s, e) => lblFCapStart.Visible = false;
		}
		#endregion

		// Ctrl＋Shift＋F12でフォームを閉じる
		protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
		{
			// Ctrl+Shift+F12 is caught here, before FormCpFree_KeyDown sees F12 as the replay key,
			// and returning true ends its processing.
			if(keyData == (Keys.F12 | Keys.Shift | Keys.Control))
			{
				Close();
				return true;
			}

			return base.ProcessCmdKey(ref msg, keyData);
		}

		#region 【領域】フォーム動作
		#region 【イベント】フォームイベント："マウスボタンが押された時"イベント
		// 【マウスボタンが押された時】
		private void FormCpFree_MouseDown(object sender, MouseEventArgs e)
		{
			// Any press counts as activity for the 60-second idle close, but only while the idle
			// timer still exists.
			if(chkTimer != null) chkSeconds = 0;                             // 待機状態時間クリア

			#region 【領域】「コンテキストメニュー表示（右クリック）」
			// 右クリックでメニュー表示
			if(e.Button == MouseButtons.Right)
			{
				// 左ボタンが押されていない
				if((Control.MouseButtons & MouseButtons.Left) == 0)
				{
					// 「キャプチャ開始」ラベル非表示
					lblFCapStart.Visible = false;

					// メニューのVisible切替
					foreach(var item in _scMenu.Items)
					{
						// Only two items are changed, matched by Name. In drag mode the first
						// offers a switch to fixed-frame mode and the second is hidden; in
						// fixed-frame mode the first becomes a capture command and the second is
						// shown.
						if(item is ToolStripMenuItem tsmi)
						{
							if(!ingRectCapture)
							{
								// コンテキストメニュー表示「光学密着型に変える」「固定枠方式に変える」
								switch(tsmi.Name)
								{
									case "cnt2FixCap_666":
										tsmi.Visible = true;
										tsmi.Text = "固定枠方式に変える(Space)";
										break;

									case "cnt2ReturnCap_991":
										tsmi.Visible = false;
										break;
								}
							}
							else
							{// コンテキストメニュー表示「この位置でキャプチャ実行」「戻る」
								switch(tsmi.Name)
								{
									case "cnt2FixCap_666":
										tsmi.Visible = true;
										tsmi.Text = "この位置でキャプチャ実行(Space)";
										break;

									case "cnt2ReturnCap_991":
										tsmi.Visible = true;
										break;
								}
							}
						}
					}

					// メニュー表示
					_scMenu?.Show(Cursor.Position);
				}
				// 左クリックしたまま右クリックでキャプチャ枠設定する
				else if((Control.MouseButtons & MouseButtons.Left) == MouseButtons.Left)
				{
					// Pressing right while left is still held turns the current drag into a fixed
					// frame. RectCaptureStart quietly does nothing if the drag is under 21 px
					// either way.
					if(!ingRectCapture) RectCaptureStart();
				}
			}
			#endregion

			// 左クリックで枠表示
			else if(e.Button == MouseButtons.Left)
			{
				Debug.WriteLine("■■FormCpFree_MouseDown-01");

				#region 【領域】「光学密着型キャプチャ」
				if(!ingRectCapture)
				{
					Debug.WriteLine("■■FormCpFree_MouseDown-01-01");

					if(e.Button == MouseButtons.Right) Debug.WriteLine("■■FormCpFree_MouseDown-01-02");

					lblFCapStart.Visible = false;

					// Both points start at the press, so the drag has zero size and flgDoMouseDown
					// stays false until a move makes it positive.
					_mForm!.sPos = e; // 開始位置を記録
					_mForm.ePos = e;  // _mFormのe.Locationを引き渡し
				}
				#endregion

				#region 【領域】「固定枠キャプチャ」
				else
				{
					Debug.WriteLine("■■FormCpFree_MouseDown-02");

					// Edge bands are tested before the inside, so a press up to 8 px inside an
					// edge resizes rather than moves the frame.
					resizeDir = GetResizeDirection(e.Location);

					if(resizeDir != ResizeDirection.None)
					{
						ingRectResize = true;
						dragStart = e.Location;
					}
					else if(fixedRect.Contains(e.Location))
					{
						Debug.WriteLine("■■FormCpFree_MouseDown-03");
						ingRectDrag = true;
						dragStart = e.Location;
					}
				}
				#endregion
			}
		}

		// リサイズ方向を求めるヘルパー
		private ResizeDirection GetResizeDirection(Point p)
		{
			// Corners are tested before sides, so points near a corner resize both ways. Example:
			// fixedRect (100,100,200,50) and point (95,103) fall in the top-left square x 92..107,
			// y 92..107, giving TopLeft, not Left.
			Rectangle r = fixedRect;

			// 左上角
			if(new Rectangle(r.Left - gripSize, r.Top - gripSize, gripSize * 2, gripSize * 2).Contains(p))
				return ResizeDirection.TopLeft;

			// 右上角
			if(new Rectangle(r.Right - gripSize, r.Top - gripSize, gripSize * 2, gripSize * 2).Contains(p))
				return ResizeDirection.TopRight;

			// 左下角
			if(new Rectangle(r.Left - gripSize, r.Bottom - gripSize, gripSize * 2, gripSize * 2).Contains(p))
				return ResizeDirection.BottomLeft;

			// 右下角
			if(new Rectangle(r.Right - gripSize, r.Bottom - gripSize, gripSize * 2, gripSize * 2).Contains(p))
				return ResizeDirection.BottomRight;

			// 左辺
			if(new Rectangle(r.Left - gripSize, r.Top, gripSize * 2, r.Height).Contains(p))
				return ResizeDirection.Left;

			// 右辺
			if(new Rectangle(r.Right - gripSize, r.Top, gripSize * 2, r.Height).Contains(p))
				return ResizeDirection.Right;

			// 上辺
			if(new Rectangle(r.Left, r.Top - gripSize, r.Width, gripSize * 2).Contains(p))
				return ResizeDirection.Top;

			// 下辺
			if(new Rectangle(r.Left, r.Bottom - gripSize, r.Width, gripSize * 2).Contains(p))
				return ResizeDirection.Bottom;

			// Outside every band. The caller then uses fixedRect.Contains to decide whether the
			// press starts a move.
			return ResizeDirection.None;
		}


		// 【マウスボタンが押された時・ラベルでのイベント】
		private void lblFreeSizeShow_MouseDown(object sender, MouseEventArgs e)
		{
			// ラベル上の座標をフォームのクライアント座標に変換
			Point formPos = lblFreeSizeShow.PointToScreen(e.Location);
			// The size label sits on top of the form and would take mouse input over it. Going
			// label to screen to form client lets the form handler get the coordinates it would
			// have had; the MouseMove and MouseUp forwarders do the same.
			formPos = this.PointToClient(formPos);

			// 新しい MouseEventArgs を作成して、フォームのメソッドを呼ぶ
			var newArgs = new MouseEventArgs(
				e.Button, e.Clicks, formPos.X, formPos.Y, e.Delta
			);

			// フォーム本体のハンドラを呼び出す
			FormCpFree_MouseDown(this, newArgs);
		}

		#endregion

		#region 【イベント】フォームイベント："マウスボタンが移動した時"イベント
		// 【マウスボタンが移動した時】
		private void FormCpFree_MouseMove(object sender, MouseEventArgs e)
		{
			// Moves that arrive before Shown has placed the controls are ignored.
			if(!flgShowInitialized) return;
			if(chkTimer != null) chkSeconds = 0;                             // 待機状態時間クリア

			// In fixed-frame mode the cursor shows what a press would do there: a resize arrow on
			// an edge band, a hand inside, and the default cursor outside. Drag mode always uses
			// the crosshair.
			if(ingRectCapture)
			{
				// リサイズ処理中以外のカーソルを決定
				ResizeDirection resizHantei = GetResizeDirection(e.Location);

				if(resizHantei != ResizeDirection.None)
				{
					switch(resizHantei)
					{
						case ResizeDirection.Left:
						case ResizeDirection.Right:
							Cursor = Cursors.SizeWE;
							break;

						case ResizeDirection.Top:
						case ResizeDirection.Bottom:
							Cursor = Cursors.SizeNS;
							break;

						case ResizeDirection.TopLeft:
						case ResizeDirection.BottomRight:
							Cursor = Cursors.SizeNWSE;
							break;

						case ResizeDirection.TopRight:
						case ResizeDirection.BottomLeft:
							Cursor = Cursors.SizeNESW;
							break;

						default:
							Cursor = Cursors.Default;
							break;
					}
				}
				else
				{
					if(fixedRect.Contains(e.Location))
						Cursor = Cursors.Hand;
					else
						Cursor = Cursors.Default;
				}
			}
			else
				Cursor = Cursors.Cross;

			// Exceptions from drawing or the zoom copy are swallowed, and Activate and the move
			// counter below still run.
			try
			{
				// A return here, as on the fixed-frame path below, also skips Activate and the
				// move counter at the end of the method.
				if(_mForm!.ePos == e) return;

				// Only moves with the left button held change the selection; other moves just
				// update the zoom panel.
				if(e.Button == MouseButtons.Left)
				{
					Debug.WriteLine("■■FormCpFree_MouseMove-01");
					#region 【領域】「光学密着型」キャプチャで左クリック中のカーソル移動イベント
					// 左クリック押下中の処理
					if(!ingRectCapture)
					{
						Debug.WriteLine("■■FormCpFree_MouseMove-02");

						// The first drag move removes the idle timer, so an overlay with a drag
						// started never closes itself after 60 seconds.
						if(chkTimer != null) DisposeChkTimer();

						DrawDragLine(e.Location);
						// ePos is updated after drawing, so FormCpFree_MouseUp captures the last
						// drawn rectangle, not the release point.
						_mForm.ePos = e; // 座標を戻す
					}
					#endregion

					#region 【領域】「固定枠」キャプチャで左クリックしている時
					else
					{
						Debug.WriteLine("■■FormCpFree_MouseMove-03");

						// ドラッグ中の場合
						if(ingRectDrag)
						{
							Debug.WriteLine("■■FormCpFree_MouseMove-04");
							// Moves by the change since the last event. Example: dragStart (50,50)
							// and cursor (53,48) shift the frame by +3,-2 and make (53,48) the new
							// dragStart. There is no clamping here; mouse up clamps.
							int dx = e.X - dragStart.X;
							int dy = e.Y - dragStart.Y;
							fixedRect.X += dx;
							fixedRect.Y += dy;
							dragStart = e.Location;
							this.Invalidate();

							if(CommonData.defCapSizeShow)
								CaptureSizeShow(fixedRect.X, fixedRect.Y, fixedRect.X + fixedRect.Width, fixedRect.Y + fixedRect.Height);
						}
						else if(ingRectResize)
						{
							int dx = e.X - dragStart.X;
							int dy = e.Y - dragStart.Y;

							// Left and top edges move the origin and shrink the size by the same
							// amount, so the opposite edge stays put. Example Left with dx -5: X
							// 100→95 and Width 200→205, so Right stays 300. Sizes may go negative
							// until mouse up.
							switch(resizeDir)
							{
								case ResizeDirection.Right:
									fixedRect.Width += dx;
									break;

								case ResizeDirection.Left:
									fixedRect.X += dx;
									fixedRect.Width -= dx;
									break;

								case ResizeDirection.Bottom:
									fixedRect.Height += dy;
									break;

								case ResizeDirection.Top:
									fixedRect.Y += dy;
									fixedRect.Height -= dy;
									break;

								case ResizeDirection.BottomRight:
									fixedRect.Width += dx;
									fixedRect.Height += dy;
									break;

								case ResizeDirection.BottomLeft:
									fixedRect.X += dx;
									fixedRect.Width -= dx;
									fixedRect.Height += dy;
									break;

								case ResizeDirection.TopRight:
									fixedRect.Y += dy;
									fixedRect.Height -= dy;
									fixedRect.Width += dx;
									break;

								case ResizeDirection.TopLeft:
									fixedRect.X += dx;
									fixedRect.Y += dy;
									fixedRect.Width -= dx;
									fixedRect.Height -= dy;
									break;
							}

							dragStart = e.Location;
							this.Invalidate();

							if(CommonData.defCapSizeShow)
								CaptureSizeShow(fixedRect.X, fixedRect.Y, fixedRect.X + fixedRect.Width, fixedRect.Y + fixedRect.Height);
						}

						// Repaints right away so OnPaint shows the new frame, then returns,
						// skipping the zoom update and the code after the try block.
						this.Refresh();

						return;
					}
					#endregion
				}

				// Copies a screen area half the picture box's size, centred on the cursor, and the
				// stretch layout doubles it. With picZoom 200x120 the bitmap is 100x60 and starts
				// at (e.X + dispLeft − 50, e.Y + dispTop − 30).
				if(pnlBackBoad.Visible)
				{
					Bitmap bmp = new(picZoom.Width / 2, picZoom.Height / 2, PixelFormat.Format32bppArgb);
					Graphics g = Graphics.FromImage(bmp);
					g.CopyFromScreen(
						new Point(e.X + FormMain.dispLeft - picZoom.Width / 4,
								  e.Y + FormMain.dispTop - picZoom.Height / 4),
						new Point(0, 0),
						bmp.Size,
						CopyPixelOperation.SourceCopy
					);
					g.Dispose();

					// The new image is set before the old one is disposed, so the picture box
					// never holds a disposed bitmap.
					Image oldBmp = picZoom.BackgroundImage;
					picZoom.BackgroundImage = bmp;
					oldBmp?.Dispose();
					picZoom.Refresh();
				}
			}
			catch(Exception)
			{
				// ここでは何もしないでスルー
			}

			// Re-activates the overlay on each move, so key handling (KeyPreview is on) keeps
			// reaching this form.
			Activate();



			// キャプション案内を表示し終わるまでのカウンタが20以下なら1足す（カウンタ上限処理）
			if(!(cntMoveEvnt > 20)) cntMoveEvnt++;

			// 案内表示はキャプチャ中20回移動後かつ案内表示がまだならば
			if(cntMoveEvnt == 20)
			{
				// 案内文ラベルを1秒後にフェードアウトで消す処理
				Timer showInfoTimer1 = new()
				{
					Interval = 1000,
				};
				// Fires once: it stops and disposes itself on its first tick, one second after the
				// 20th move, then starts the fade.
				showInfoTimer1.Tick += (s, args) =>
				{
					showInfoTimer1.Stop();
					showInfoTimer1.Dispose();

					StartFadeOut();
				};
				showInfoTimer1.Start();
			}
		}

		// 【マウスボタンが移動した時】
		private void lblFreeSizeShow_MouseMove(object sender, MouseEventArgs e)
		{
			// ラベル上の座標をフォームのクライアント座標に変換
			Point formPos = lblFreeSizeShow.PointToScreen(e.Location);
			formPos = this.PointToClient(formPos);

			// 新しい MouseEventArgs を作成して、フォームのメソッドを呼ぶ
			var newArgs = new MouseEventArgs(
				e.Button, e.Clicks, formPos.X, formPos.Y, e.Delta
			);

			// フォーム本体のハンドラを呼び出す
			FormCpFree_MouseMove(this, newArgs);
		}

		// 「キャプチャ開始」のVisible = falseにする処理（20カウント後の1秒後にアルファ値を下げてフェードアウトさせる）
		private void StartFadeOut()
		{
			// A new timer object goes into showInfoTimer2; FadeOutTimer_Tick stops and disposes it
			// at the end.
			showInfoTimer2 = new Timer
			{
				Interval = 100
			};
			showInfoTimer2.Tick += new EventHandler(FadeOutTimer_Tick);
			showInfoTimer2.Start();
		}

		// フェードアウトの処理（10回を行って、0になったらVisible = falseにしてタイマーをDispose()）
		private void FadeOutTimer_Tick(object sender, EventArgs e)
		{
			// Ten ticks of 0.1 take the opacity from 1 to about 0, roughly one second at 100 ms
			// each.
			labelOpacity -= 0.1f; // アルファ値を減らす

			if(labelOpacity <= 0)
			{
				lblFCapStart.Visible = false; // ラベルを非表示にする
				// Stopped and disposed, but the field keeps its reference.
				showInfoTimer2!.Stop();
				showInfoTimer2!.Dispose();
			}
			else
			{
				// Example: opacity 0.9 gives alpha 229 and 0.1 gives 25. Once alpha is under 50
				// the text colour is set to match the background, so the words go before the
				// yellow fades.
				int alpha = (int)(255 * labelOpacity); // 0-255 の範囲に変換
				lblFCapStart.BackColor = Color.FromArgb(
					alpha,
					lblFCapStart.BackColor.R,
					lblFCapStart.BackColor.G,
					lblFCapStart.BackColor.B);

				// 背景色のアルファ値が50未満なら、文字も背景色にしてしまいパッと消す
				if(alpha < 50) lblFCapStart.ForeColor = lblFCapStart.BackColor;

				lblFCapStart.Refresh();
			}
		}

		// ドラッグ時の線描画処理
		private void DrawDragLine(Point eLocation)
		{
			// Draws straight onto the form surface, outside OnPaint, so whatever it draws lasts
			// only until the next repaint.
			Graphics cg = this.CreateGraphics();
			Pen pen = new Pen(Color.Red, 1)
			{
				DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
			};

			// The Refresh first erases the previous dashed shape, so only the current one shows.
			this.Refresh();

			// Min and Max make the rectangle correct in any drag direction. Example: start
			// (200,150) and cursor (120,180) give x 120..200 and y 150..180.
			int drSX = Math.Min(_mForm!.sPos.X, eLocation.X);
			int drEX = Math.Max(_mForm.sPos.X, eLocation.X);
			int drSY = Math.Min(_mForm.sPos.Y, eLocation.Y);
			int drEY = Math.Max(_mForm.sPos.Y, eLocation.Y);

			// 左クリック押した座標と動かした後の座標でキャプチャサイズが決まる
			if(drEX - drSX > 0 & drEY - drSY > 0) flgDoMouseDown = true;

			// 再現キーが押された時の点線
			if(flgFullLineOn)
			{
				// The guide lines use fixed lengths of 2000 and 5000 px from the form origin
				// instead of the form size.
				cg.DrawLine(pen, drSX, 0, drSX, 2000);
				cg.DrawLine(pen, drEX, 0, drEX, 2000);
				cg.DrawLine(pen, 0, drSY, 5000, drSY);
				cg.DrawLine(pen, 0, drEY, 5000, drEY);
			}
			// 通常の左クリック押しっぱ座標間の四角点線
			else
			{
				cg.DrawRectangle(pen, drSX, drSY, drEX - drSX, drEY - drSY);
			}

			// 「選択範囲のサイズ表示」の設定がオン（defCapSizeShow）なら、ラベルのキャプチャサイズ表示を行う
			if(CommonData.defCapSizeShow)
				CaptureSizeShow(drSX, drSY, drEX, drEY);

			// Both are created on every call and disposed here.
			cg.Dispose();
			pen.Dispose();
		}
		#endregion

		#region 【イベント】フォームイベント："マウスボタンが上がった時"イベント
		// 【マウスボタンが上がった時】
		private void FormCpFree_MouseUp(object sender, MouseEventArgs e)
		{
			// Only a left release does anything. A right release, or a left release before a
			// non-empty drag, leaves the state unchanged.
			Debug.WriteLine("■FormCpFree_MouseUp-01:ingRectDrag=" + ingRectDrag.ToString());

			// 左クリック操作が行われていても、キャプチャ領域が確定していない場合は何もせず抜ける
			if(!flgDoMouseDown) return;

			Debug.WriteLine("■FormCpFree_MouseUp-02:ingRectDrag=" + ingRectDrag.ToString());

			if(e.Button == MouseButtons.Left)
			{
				#region 【領域】「光学密着型キャプチャ」
				if(!ingRectCapture)
				{
					// Uses ePos, the last processed move, so a release without any move after a
					// zero-size press has already returned at the flgDoMouseDown check.
					int drSX = Math.Min(_mForm!.sPos.X, _mForm.ePos.X);
					int drEX = Math.Max(_mForm.sPos.X, _mForm.ePos.X);
					int drSY = Math.Min(_mForm.sPos.Y, _mForm.ePos.Y);
					int drEY = Math.Max(_mForm.sPos.Y, _mForm.ePos.Y);

					DoCapture(drSX, drEX, drSY, drEY);

					flgDoMouseDown = false;
					// Closing raises FormCpFree_FormClosed, which restores FormMain's window state
					// and resets its process values.
					Close(); // 最後にフォームを閉じることで、全てのキャプチャ(スクリーンショットをそのままコピーのみ含む)は完結する
				}
				#endregion

				#region 【領域】「固定枠キャプチャ」
				else
				{
					// A move ends here; the resize flag is cleared below, after the minimum size
					// is applied.
					ingRectDrag = false;

					// 枠外にいってしまっていたら「OutCheckedPoint」関数で位置を戻す
					fixedRect.Location = OutCheckedPoint();

					Debug.WriteLine("■■FormCpFree_MouseUp-04");

					Debug.WriteLine("■FormCpFree_KeyDown:FormMain.dispLeft=" + FormMain.dispLeft.ToString());
					Debug.WriteLine("■FormCpFree_KeyDown:FormMain.dispTop=" + FormMain.dispTop.ToString());
					Debug.WriteLine("■FormCpFree_KeyDown:FormMain.dispWidth=" + FormMain.dispWidth.ToString());
					Debug.WriteLine("■FormCpFree_KeyDown:FormMain.dispHeigh=" + FormMain.dispHeigh.ToString());
					Debug.WriteLine("■FormCpFree_KeyDown:FormMain.mainRight=" + FormMain.mainRight.ToString());
					Debug.WriteLine("■FormCpFree_KeyDown:FormMain.mainLeft=" + FormMain.mainLeft.ToString());
					Debug.WriteLine("■FormCpFree_KeyDown:FormMain.mainTop=" + FormMain.mainTop.ToString());
					Debug.WriteLine("■FormCpFree_KeyDown:FormMain.mainBottom=" + FormMain.mainBottom.ToString());
					Debug.WriteLine("■FormCpFree_KeyDown:fixedRect.X=" + fixedRect.X.ToString());
					Debug.WriteLine("■FormCpFree_KeyDown:fixedRect.Y=" + fixedRect.Y.ToString());

					// ドラッグ継続中の予防線
					if(ingRectResize)
					{
						// Raises the size to 21 only after a resize, for example when an edge was
						// dragged past the opposite edge and made Width negative. The location was
						// already clamped just above, before this size change.
						if(fixedRect.Width < valRectMin) fixedRect.Width = valRectMin;
						if(fixedRect.Height < valRectMin) fixedRect.Height = valRectMin;

						ingRectResize = false;
						resizeDir = ResizeDirection.None;
					}

					// Requests a repaint so OnPaint draws the final frame.
					this.Invalidate();

					// 「選択範囲のサイズ表示」の設定がオン（defCapSizeShow）なら、ラベルのキャプチャサイズ表示を行う
					if(CommonData.defCapSizeShow)
						CaptureSizeShow(fixedRect.X, fixedRect.Y, fixedRect.X + fixedRect.Width, fixedRect.Y + fixedRect.Height);
				}
				#endregion

				Debug.WriteLine("■FormCpFree_MouseUp-04:ingRectDrag=" + ingRectDrag.ToString());

			}

			Debug.WriteLine("■FormCpFree_MouseUp-05:ingRectDrag=" + ingRectDrag.ToString());

		}

		// 【マウスボタンが上がった時】
		private void lblFreeSizeShow_MouseUp(object sender, MouseEventArgs e)
		{
			// ラベル上の座標をフォームのクライアント座標に変換
			Point formPos = lblFreeSizeShow.PointToScreen(e.Location);
			formPos = this.PointToClient(formPos);

			// 新しい MouseEventArgs を作成して、フォームのメソッドを呼ぶ
			var newArgs = new MouseEventArgs(
				e.Button, e.Clicks, formPos.X, formPos.Y, e.Delta
			);

			// フォーム本体のハンドラを呼び出す
			FormCpFree_MouseUp(this, newArgs);

		}
		#endregion

		#region 【イベント】フォームイベント："ロード時"イベント
		// ロードイベントではLocation、StartPosition設定は効かない
		private void FormCpFree_Load(object sender, EventArgs e)
		{
			// Global hotkeys stay off while the overlay is open, and FormClosed turns them back
			// on.
			Activate();
			CommonData.flgCanUseHotKey = false;

			// キャプチャ待機状態タイマースタート
			chkTimer = new Timer
			{
				Interval = 1000
			};
			// Starts the idle check. It runs once per second until DisposeChkTimer removes it.
			chkTimer.Tick += new EventHandler(StartChackTimer);
			chkTimer.Start();
		}

		// 「キャプチャ待機状態を60秒で解除するタイマー」の処理
		private void StartChackTimer(object sender, EventArgs e)
		{
			// After 60 idle seconds it closes the menu, shows a top-most warning and closes the
			// form; flgMsgboxShown blocks a second box.
			chkSeconds += 1;  // 経過時間を1秒加算

			if(chkSeconds >= 60 && !flgMsgboxShown)
			{
				_scMenu?.Close();
				chkSeconds = 0;
				// Setting it to 0 before Close makes FormClosed take the path that restores
				// FormMain rather than the one that only disposes.
				_mForm!.valCapPrcsScnd = 0;                                          // 待機状態解除
				flgMsgboxShown = true;

				// TopMost is set only while the modal box is open, so the box appears above the
				// overlay.
				TopMost = true;                                                      // 最前面にして
				MessageBox.Show("キャプチャ開始後に一定時間が経過したため、\r\n待機状態を解除します。" +
						"\r\n（ここから10秒後に自動的に解除します）", "Torudake",
						MessageBoxButtons.OK, MessageBoxIcon.Warning);                // メッセージ表示
				TopMost = false;                                                     // 戻す

				Close();
			}

			if(flgMsgboxShown && chkSeconds >= 10)
			{
				Close();
			}
		}

		// キャプチャ待機状態が60秒経過したかチェック用タイマーの削除
		private void DisposeChkTimer()
		{
			// Calling it again after the timer is gone only resets chkSeconds.
			chkSeconds = 0;
			if(chkTimer != null)
			{
				chkTimer.Stop();
				chkTimer.Dispose();
				chkTimer = null;
			}
		}

		// ShownイベントではLocation、StartPosition設定は行える
		private void FormCpFree_Shown(object sender, EventArgs e)
		{
			// Activation happens here, after the form is visible, because Load runs before the
			// window is shown.
			Activate();
			// Button1のクリックイベントで表示された場合、Enter未入力対策
			Form? afrm = ActiveForm;
			if(afrm == null) SendKeys.SendWait("{ESC}");

			// プライマリスクリーンの作業領域サイズを取得し、「キャプチャ開始」ラベルを中央に表示
			Rectangle workingArea = Screen.PrimaryScreen!.WorkingArea;
			// Centres the label on the primary working area, then subtracts the form's Left/Top to
			// get client coordinates. Example: width 1920, label 442, form Left −1920 gives
			// (1920−442)/2 + 1920 = 2659.
			lblFCapStart.Left = (workingArea.Width - lblFCapStart.Width) / 2 - this.Left;
			lblFCapStart.Top = (workingArea.Height - lblFCapStart.Height) / 2 - this.Top;

			this.Refresh();

			// MouseMove starts working from here on.
			flgShowInitialized = true;					// フォーム初期化のフラグをTrueにする

			TopMost = true;
			int workingLeft = this.Left;
			int workingTop = this.Top;
			// Math.Abs of the form origin plus an offset sets the zoom panel's start point. With
			// Left −1920 it lands at client x 2120.
			pnlBackBoad.Left = Math.Abs(workingLeft) + 200;
			pnlBackBoad.Top = Math.Abs(workingTop) + 100;
			// The zoom panel starts visible only when the zoom setting is on; a double-click can
			// still show it later.
			pnlBackBoad.Visible = CommonData.defZoomOnOff;

			// Doキャプチャの戻り処理のグローバル変数初期化
			flgDoMouseDown = false;
			// Both flags reset for each showing, because they are internal and may be read or
			// changed elsewhere.
			flgFullLineOn = false;

			// ボタンクリック中であることを他プログラムに伝達（シャドウプロセスのため）& 光学密着型フリーキャプチャでのフォーム名称の必要性からここで処理
			_mForm.valCapPrcsScnd = 0;
			// Passes this form's window handle to FormMain, after its process value has been
			// cleared.
			_mForm.CpFormActivate(this.Handle);
		}
		#endregion

		#region 【イベント】フォームイベント："フォームが閉じた時"イベント
		private void FormCpFree_FormClosed(object sender, FormClosedEventArgs e)
		{
			// Hides the zoom panel and clears the background image so neither stays on screen
			// after closing.
			pnlBackBoad.Visible = false;
			this.BackgroundImage = null;

			// Stops the idle timer and makes any later tick impossible after closing.
			DisposeChkTimer();
			CommonData.flgCanUseHotKey = true;

			// The menu is shared and outlives this form, so the handler is detached to stop it
			// calling into the closed form.
			if(_scMenu != null)
			{
				// ContextMenuStrip.Closedイベントを外す
				_scMenu.Closed -= ContextMenuStrip_Closed;
			}

			// A non-zero valCapPrcsScnd skips all FormMain restoring and resets; the form is only
			// disposed.
			if(_mForm!.valCapPrcsScnd != 0)
			{
				Dispose();
			}
			else
			{
				// キャプチャ直前で、キャプチャ対象のウィンドウが起動する仕様のソフト（うるトラ等）ではここで再び最前面に持ってくる
				if(CommonData.defTskbrRightView)
				{
					_mForm.Visible = false;
					_mForm.Visible = true;
					_mForm.Refresh();
				}

				// 「DoNormalView」を使う高度起動・動作時は、ここで最小化タスクバー時でも通常表示
				if(_mForm.valCapPrcsFrst < 99)
				{
					// FormMain is shown normally again only when valCapPrcsFrst is below 99. The
					// next test picks values whose hundreds digit is 4, such as 412, except 419,
					// to minimise FormMain instead.
					_mForm.DoNormalView(true);
					_mForm.Activate();
				}

				// キャプチャ後の通常動作（4XX、ただし419を除く）と連動した処理
				if((_mForm.valCapPrcsFrst / 100) % 10 == 4 && !(_mForm.valCapPrcsFrst == 419))
				{
					// 擬似的なタスクバー状態にして終了
					_mForm.DoMinimizedView();
				}

				// The process state is reset when no capture happened, or when one happened with
				// the clipboard item selected; otherwise those values are left as they are.
				if(!flgDidCapture || (flgDidCapture && (string)_mForm.cmbAftCapSlct!.SelectedItem == "　クリップボードへコピー"))
				{
					_mForm.valCapPrcsFrst = 0;                                           // キャプチャ処理状態をリセット
					_mForm.valCapPrcsScnd = 0;                                           // ボタンクリック中でないことを他プログラムに伝達（シャドウプロセスのため）
				}
			}

		}

		#region 【イベント】フォームフォーカスの変更イベント
		// 「Button1のクリックイベントからのFormCpFreeの最初のキャプチャ開始フォーカスバグ回避方法」
		private void FormCpFree_Activated(object sender, EventArgs e)
		{
			// Any exception from the dummy-button sequence is ignored.
			try
			{
				// Hide sets Visible to false, so later activations skip this block unless
				// something shows the button again.
				if((Button_Dmy != null) && (Button_Dmy.Visible) && (Button_Dmy.Enabled))
				{
					Button_Dmy.Show();
					Button_Dmy.PerformClick();
					Button_Dmy.Hide();
				}
			}
			catch { }
		}
		#endregion
		#endregion

		#region 【イベント】フォームキー押下イベント
		// キーを押下時
		private void FormCpFree_KeyDown(object sender, KeyEventArgs e)
		{
			// エスケープで終了
			if(e.KeyCode == Keys.Escape)
			{
				// ボタンクリック中でないことを他プログラムに伝達（シャドウプロセスのため）
				_mForm!.valCapPrcsScnd = 0;

				#region 【領域】「固定枠キャプチャ」
				// 固定枠型動作
				if(ingRectCapture)
				{
					// In fixed-frame mode, Esc goes back to drag mode and keeps the overlay open;
					// in drag mode it closes the form.
					fixedRect = Rectangle.Empty;
					Invalidate();

					lblFreeSizeShow.Visible = false;
					Cursor = Cursors.Cross;

					ingRectCapture = false;
				}
				#endregion

				else Close();  // キャンセルしたら終了
			}

			// スペースバーでの「固定枠型 ⇔ 光学密着型」切替、固定枠型ではキャプチャ実行
			else if(e.KeyCode == Keys.Space)
			{
				// Space first switches to fixed-frame mode. In that mode it captures and closes,
				// unless a move drag is in progress.
				if(!ingRectCapture) RectCaptureStart();
				else if(!ingRectDrag)
				{
					DoRectCapture();
					return;
				}
			}
			else
			{
				// 設定ファイルから取得した「キャプチャ画面再現機能に必要なファンクションキー」を取得「F1：0、F12：それ以外」
				Keys botan;
				// The replay key is F1 when defFunckey is 0 and F12 otherwise. Ctrl+Shift+F12 has
				// already been handled by ProcessCmdKey.
				if(CommonData.defFunckey == 0)
					botan = Keys.F1;
				else
					botan = Keys.F12;

				// 押下キーが「キャプチャ再現キー」の場合
				if(e.KeyCode == botan)
				{
					// 位置情報が収納されているか？
					if(Math.Abs(_mForm!.bfrSX) + Math.Abs(_mForm.bfrEX) + Math.Abs(_mForm.bfrSY) + Math.Abs(_mForm.bfrEY) > 0 & !flgDoMouseDown)
					{
						// With a stored region and no drag started, the replay key captures the
						// previous region again and closes at once.
						DoCapture(
							(int)_mForm.bfrSX,
							(int)_mForm.bfrEX,
							(int)_mForm.bfrSY,
							(int)_mForm.bfrEY
						);
						Close();
						return;
					}

					// 枠表示から枠線だけの表示に戻す
					if(flgDoMouseDown && !ingRectCapture)
					{
						// After a drag in drag mode, the replay key switches between rectangle and
						// guide lines and redraws at the current cursor.
						flgFullLineOn = !flgFullLineOn;
						Point cap2KeyPoint = PointToClient(Cursor.Position);
						DrawDragLine(cap2KeyPoint);
					}
				}

				// Screen coordinates of the cursor, used only by the drag-mode arrow handling
				// below.
				int x = Cursor.Position.X;
				int y = Cursor.Position.Y;

				// 「固定枠型動作」
				if(ingRectCapture)
				{
					// Each arrow press changes the frame by 1 px: with Ctrl it resizes, and the 21
					// px minimum applies; without Ctrl it moves. Either way the frame is then
					// clamped to the form.
					int dx = 1;
					if(e.Control)
					{
						switch(e.KeyCode)
						{
							case Keys.Left: fixedRect.Width -= dx; break;
							case Keys.Right: fixedRect.Width += dx; break;
							case Keys.Up: fixedRect.Height -= dx; break;
							case Keys.Down: fixedRect.Height += dx; break;
						}

						// サイズの下限値定義
						if(fixedRect.Width < valRectMin) fixedRect.Width = valRectMin;
						if(fixedRect.Height < valRectMin) fixedRect.Height = valRectMin;
					}
					else
					{
						switch(e.KeyCode)
						{
							case Keys.Left: fixedRect.X -= dx; break;
							case Keys.Right: fixedRect.X += dx; break;
							case Keys.Up: fixedRect.Y -= dx; break;
							case Keys.Down: fixedRect.Y += dx; break;
						}
					}

					// 枠外にいってしまっていたら「OutCheckedPoint」関数で位置を戻す
					fixedRect.Location = OutCheckedPoint();
					this.Invalidate();

					// 「選択範囲のサイズ表示」の設定がオン（defCapSizeShow）なら、ラベルのキャプチャサイズ表示を行う
					if(CommonData.defCapSizeShow)
						CaptureSizeShow(fixedRect.X, fixedRect.Y, fixedRect.X + fixedRect.Width, fixedRect.Y + fixedRect.Height);
				}
				else
				{
					// In drag mode, arrows move the mouse cursor itself by 1 px for fine
					// placement.
					switch(e.KeyCode)
					{
						case Keys.Left: Cursor.Position = new Point(x - 1, y); break;
						case Keys.Right: Cursor.Position = new Point(x + 1, y); break;
						case Keys.Up: Cursor.Position = new Point(x, y - 1); break;
						case Keys.Down: Cursor.Position = new Point(x, y + 1); break;
					}
				}
			}
		}
		#endregion

		#region 【イベント】フォーム再描画時のイベント
		// フォーム再描画時のイベント
		protected override void OnPaint(PaintEventArgs e)
		{
			// Only the fixed frame is drawn here, with a 2 px red pen. The drag-mode dashed shape
			// is drawn by DrawDragLine instead.
			base.OnPaint(e);

			if(!fixedRect.IsEmpty)
			{
				using Pen pen = new Pen(Color.Red, 2); // 枠線の太さが2ピクセル
				e.Graphics.DrawRectangle(pen, fixedRect);
			}
		}
		#endregion
		#endregion

		#region 【領域】キャプチャ動作
		#region 【領域】キャプチャ枠関連
		// 【右クリック方式】キャプチャ枠の設定（ドラッグ範囲、前回位置、または既定サイズから固定枠を作る）
		private void RectCaptureStart()
		{
			// The frame comes from the current drag if one exists, otherwise from the previous
			// capture in bfrSX..bfrEY, otherwise from a defKeepPicX by defKeepPicY box centred on
			// the main screen area.
			int drSX, drEX, drSY, drEY;
			if(flgDoMouseDown && _mForm!.sPos != null && _mForm.ePos != null)
			{
				drSX = Math.Min(_mForm.sPos.X, _mForm.ePos.X);
				drEX = Math.Max(_mForm.sPos.X, _mForm.ePos.X);
				drSY = Math.Min(_mForm.sPos.Y, _mForm.ePos.Y);
				drEY = Math.Max(_mForm.sPos.Y, _mForm.ePos.Y);

				Debug.WriteLine("■FormCpFree_KeyDown:drSX=" + drSX.ToString());
				Debug.WriteLine("■FormCpFree_KeyDown:drEX=" + drEX.ToString());
				Debug.WriteLine("■FormCpFree_KeyDown:drSY=" + drSY.ToString());
				Debug.WriteLine("■FormCpFree_KeyDown:drEY=" + drEY.ToString());
			}
			else
			{
				if(Math.Abs(_mForm!.bfrSX) + Math.Abs(_mForm.bfrEX) + Math.Abs(_mForm.bfrSY) + Math.Abs(_mForm.bfrEY) == 0)
				{
					FormMain.GetTowScrnSize();
					// Example: mainLeft 0, mainRight 1920, defKeepPicX 800, dispLeft 0 give drSX
					// (1920−800)/2 = 560 and drEX 560 + 800 − 1 = 1359.
					drSX = ((FormMain.mainRight - FormMain.mainLeft) - CommonData.defKeepPicX) / 2 - FormMain.dispLeft;
					drEX = drSX + CommonData.defKeepPicX - 1;
					drSY = ((FormMain.mainBottom - FormMain.mainTop) - CommonData.defKeepPicY) / 2 - FormMain.dispTop;
					drEY = drSY + CommonData.defKeepPicY - 1;
				}
				else
				{
					drSX = (int)_mForm.bfrSX;
					drEX = (int)_mForm.bfrEX;
					drSY = (int)_mForm.bfrSY;
					drEY = (int)_mForm.bfrEY;

				}
			}

			// Regions under 21 px either way are rejected: the mode does not change and nothing is
			// drawn. Example: a 20 px wide drag stays in drag mode.
			if(drEX - drSX >= valRectMin && drEY - drSY >= valRectMin) // 下限サイズ以上の領域ならキャプチャ枠設定の成功
			{
				ingRectCapture = true;
				// Set so that FormCpFree_MouseUp handles frame releases.
				flgDoMouseDown = true; // 描画線としての枠表示をさせる
				Cursor = Cursors.Default;

				// Width is drEX − drSX, and DoRectCapture passes X + Width back as the end
				// coordinate, so the end coordinate comes through unchanged.
				fixedRect = new Rectangle(drSX, drSY, drEX - drSX, drEY - drSY);

				// 枠外にいってしまっていたら「OutCheckedPoint」関数で位置を戻す
				fixedRect.Location = OutCheckedPoint();

				// The frame is painted by OnPaint after this invalidate.
				this.Invalidate();

				// 「選択範囲のサイズ表示」の設定がオン（defCapSizeShow）なら、ラベルのキャプチャサイズ表示を行う
				if(CommonData.defCapSizeShow)
					CaptureSizeShow(fixedRect.X, fixedRect.Y, fixedRect.X + fixedRect.Width, fixedRect.Y + fixedRect.Height);

				// Once a frame exists the start label is no longer needed.
				lblFCapStart.Visible = false;
				this.Refresh();
			}
		}
		#endregion

		#region 【領域】キャプチャ動作
		// 固定枠の位置でキャプチャを実行してフォームを閉じる
		private void DoRectCapture()
		{
			Debug.WriteLine("■DoRectCapture-01");

			// キャプチャ動作
			int curSX = fixedRect.X;
			int curEX = fixedRect.X + fixedRect.Width;
			int curSY = fixedRect.Y;
			int curEY = fixedRect.Y + fixedRect.Height;

			// Clearing the frame before DoCapture's Refresh keeps the red border out of the
			// captured image.
			fixedRect = Rectangle.Empty;
			this.Invalidate();

			DoCapture(curSX, curEX, curSY, curEY);

			// Reset before closing so FormClosed restores FormMain.
			_mForm!.valCapPrcsScnd = 0;
			Close();
		}

		// 指定範囲の画面をキャプチャしてメインフォームへ渡す
		private void DoCapture(int drSX, int drEX, int drSY, int drEY)
		{
			// Overlay controls are hidden and the form repainted first, so none of them appear in
			// the screen copy.
			lblFCapStart.Visible = false;
			pnlBackBoad.Visible = false;
			lblFreeSizeShow.Visible = false;
			this.Refresh();

			Debug.WriteLine("■DoCapture-01");

			// サイズが1未満なら何もしない
			if(drEX - drSX < 1 | drEY - drSY < 1) return;

			Debug.WriteLine("■DoCapture-02");

			// End coordinates are inclusive, hence the +1; adding the form's Left/Top turns client
			// coordinates into screen coordinates. Example: x 10..109 gives a width of 100.
			Bitmap capImg = ScreenCapture.CopyDesktop(drSX + this.Left, drSY + this.Top, drEX - drSX + 1, drEY - drSY + 1);
			// The bitmap is handed to FormMain, which decides what to do with it next.
			_mForm!.AfterCapImg(capImg);

			// It is disposed here only in this process-state and clipboard case; otherwise it
			// stays alive after AfterCapImg.
			if((_mForm.valCapPrcsFrst < 99 || _mForm.valCapPrcsFrst == 419) && (string)_mForm.cmbAftCapSlct!.SelectedItem == "　クリップボードへコピー")
				capImg.Dispose();

			// 再現キー用に今回の位置を記録
			_mForm.bfrSX = drSX;
			// Stored so the replay key and RectCaptureStart can use this region again.
			_mForm.bfrEX = drEX;
			_mForm.bfrSY = drSY;
			_mForm.bfrEY = drEY;

			// Makes FormClosed keep FormMain's process state unless the clipboard item is
			// selected.
			flgDidCapture = true;
		}
		#endregion

		#region 【領域】ダブルクリックでズーム表示
		// 【マウスボタンがダブルクリックされた時】
		private void FormCpFree_MouseDoubleClick(object sender, MouseEventArgs e)
		{
			if(e.Button == MouseButtons.Left)
			{
				// Places the zoom panel from the double-click point, minus half the picture size,
				// plus the absolute form origin, and shows it even when the zoom setting is off.
				int twrkRefreshWindowLeft = e.X + FormMain.dispLeft - (picZoom.Width / 2);
				int twrkRefreshWindowTop = e.Y + FormMain.dispTop - (picZoom.Height / 2);

				int fLeft = this.Left;
				int fTop = this.Top;
				pnlBackBoad.Left = Math.Abs(fLeft) + twrkRefreshWindowLeft;
				pnlBackBoad.Top = Math.Abs(fTop) + twrkRefreshWindowTop;

				pnlBackBoad.Visible = true;
			}
		}
		#endregion

		#region 【領域】キャプチャサイズ表示
		private void CaptureSizeShow(int sx, int sy, int ex, int ey)
		{
			// カーソルを画面外に持ち出して戻した時に画面外のラベルが見えないよう処理
			// サイズが0以下で何もしない処理
			if(ingRectResize && (ex - sx <= 0 || ey - sy <= 0))
			{
				lblFreeSizeShow.Visible = false;
			}
			else
			{
				// Inclusive pixel count: sx 10 and ex 109 give 100.
				int adSizeX = (Math.Abs(ex - sx)) + 1;
				int adSizeY = (Math.Abs(ey - sy)) + 1;

				// 0x0と1x1を表示しない
				if(adSizeX == 1 || adSizeY == 1)
				{
					// A width or height of 1 is never shown.
					lblFreeSizeShow.Visible = false;
				}
				else
				{
					int twrkLabelLocationLeft, twrkLabelLocationTop;
					int twrkLblFreeSizeShowWidth = lblFreeSizeShow.Width;
					int twrkLblFreeSizeShowHeight = lblFreeSizeShow.Height;

					// 幅が100以下または高さが20以下
					if(adSizeX <= 100 | adSizeY <= 20)
					{
						// Small selections get the label above the frame, centred horizontally,
						// with a 2 px gap. Example: sy 10 and a label height of 15 give −7, which
						// is not above 2, so the label goes to ey + 2, below the frame.
						twrkLabelLocationLeft = Math.Min(sx, ex) + ((Math.Max(sx, ex) - Math.Min(sx, ex)) / 2) - (twrkLblFreeSizeShowWidth / 2);
						twrkLabelLocationTop = Math.Min(sy, ey) - ((twrkLblFreeSizeShowHeight) + 2);
						if(!(twrkLabelLocationTop > 2)) twrkLabelLocationTop = Math.Max(sy, ey) + 2;
					}
					// それより大きい
					else
					{
						// Larger selections get the label in the centre of the selection.
						twrkLabelLocationLeft = Math.Min(sx, ex) + ((Math.Max(sx, ex) - Math.Min(sx, ex)) / 2) - (twrkLblFreeSizeShowWidth / 2);
						twrkLabelLocationTop = Math.Min(sy, ey) + ((Math.Max(sy, ey) - Math.Min(sy, ey)) / 2) - (twrkLblFreeSizeShowHeight / 2);
					}

					// The label is AutoSize, so its size follows this text; the position uses the
					// size it had before the text changed.
					lblFreeSizeShow.Text = adSizeX.ToString() + " x " + adSizeY.ToString();
					lblFreeSizeShow.Visible = true;
					lblFreeSizeShow.Location = new Point(twrkLabelLocationLeft, twrkLabelLocationTop);
				}
			}
		}
		#endregion

		#region 【領域】キャプチャ枠が画面外にいってしまったときに枠内に位置を戻す
		/// <summary>
		/// Changes fixedRect's size in place to fit the form and returns the location only, so
		/// every caller assigns the result to fixedRect.Location.
		/// </summary>
		private Point OutCheckedPoint()
		{
			// Location用変数
			int pointX = fixedRect.X;
			int pointY = fixedRect.Y;

			// Size用変数
			if(!(fixedRect.Width < this.Width)) fixedRect.Width = this.Width - 1;
			// A frame at least as large as the form is cut to form size minus 1.
			if(!(fixedRect.Height < this.Height)) fixedRect.Height = this.Height - 1;

			// Location再設定
			if(!(fixedRect.Right < this.Width)) pointX = this.Width - fixedRect.Width - 1;
			// The left and top checks come after the right and bottom ones, so the left and top
			// edges win when both apply. Example: form width 1920, X 1800 and Width 200 give X
			// 1719.
			if(fixedRect.Left < 0) pointX = 0;
			if(!(fixedRect.Bottom < this.Height)) pointY = this.Height - fixedRect.Height - 1;
			if(fixedRect.Top < 0) pointY = 0;

			// 値を渡す
			return new Point(pointX, pointY);
		}
		#endregion
		#endregion

		#region 【領域】ズーム表示パネル
		/// <summary>
		/// Only single presses start a move, so a double-click still reaches
		/// PnlBackBoad_MouseDoubleClick to hide the panel.
		/// </summary>
		private void PnlBackBoad_MouseDown(object sender, MouseEventArgs e)
		{
			// ダブルクリックは無視
			if(e.Clicks > 1) return;

			SetCapture(pnlBackBoad.Handle);
			ReleaseCapture();

			// The two labels and the picture box inside the panel use this handler too, so a press
			// anywhere on the panel moves it.
			SendMessage(pnlBackBoad.Handle, WM_SYSCOMMAND, SC_MOVE + 2, 0);

		}

		private void PnlBackBoad_MouseDoubleClick(object sender, MouseEventArgs e)
		{
			// Hides the zoom panel; a double-click on the form shows it again.
			if(e.Button == MouseButtons.Left) pnlBackBoad.Visible = false;
		}
		#endregion

		// コンテキストメニューが閉じる時のイベントハンドラ
		private void ContextMenuStrip_Closed(object sender, ToolStripDropDownClosedEventArgs e)
		{
			// Runs on every menu close, including one with no item chosen, and chooses by
			// valCapPrcsScnd. For 666 it starts a frame or captures one, and the value is not
			// reset here.
			if(_mForm!.valCapPrcsScnd == 666) // 「この位置でキャプチャ実行」
			{
				Debug.WriteLine("■ContextMenuStrip_Closed-01");
				if(!ingRectCapture) RectCaptureStart();
				else if(!ingRectDrag)
				{
					Debug.WriteLine("■ContextMenuStrip_Closed-02");
					DoRectCapture();
				}

				Debug.WriteLine("■ContextMenuStrip_Closed-03");
			}
			else
			{
				// Any other value below 991, including 0, closes the whole overlay. So dismissing
				// the menu cancels the capture.
				if(_mForm.valCapPrcsScnd < 991)
				{
					Close();  // キャンセルしたら終了
				}
				else
				{
					// 固定枠型動作
					if(_mForm.valCapPrcsScnd == 991 && ingRectCapture)
					{
						// For 991 in fixed-frame mode it returns to drag mode. All values of 991
						// and above are then reset to 0.
						fixedRect = Rectangle.Empty;
						Invalidate();

						lblFreeSizeShow.Visible = false;
						Cursor = Cursors.Cross;

						ingRectCapture = false;
					}
					// ボタンクリック中でないことを他プログラムに伝達（シャドウプロセスのため）
					_mForm.valCapPrcsScnd = 0;
				}
			}
		}

		#region 【領域】デザイナー
		/// <summary>
		/// label1 and label2 are created hidden and are not used by any other code in this form.
		/// </summary>
		internal Label label1;
		internal Label label2;
		internal Label lblFreeSizeShow;
		/// <summary>
		/// A 1x1 button clicked once by FormCpFree_Activated.
		/// </summary>
		internal Button Button_Dmy;
		/// <summary>
		/// Holds picZoom and two 3 px white bars that cross over it as a crosshair.
		/// </summary>
		private Panel pnlBackBoad;
		private PictureBox picZoom;
		internal Label lblZoomLine1;
		internal Label lblZoomLine2;
		private Label lblFCapStart;
		/// <summary>
		/// Stays null in this code, so the Dispose override only calls the base class.
		/// </summary>
		private IContainer? components = null;

		/// <summary>
		/// FormClosed calls Dispose() directly when valCapPrcsScnd is non-zero.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if(disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// Builds the borderless, double-buffered overlay with KeyPreview on, so key handlers see
		/// keys before child controls. It also wires every form, label and panel event used above.
		/// </summary>
		private void InitializeComponent()
		{
			label1 = new Label();
			label2 = new Label();
			lblFreeSizeShow = new Label();
			Button_Dmy = new Button();
			pnlBackBoad = new Panel();
			lblZoomLine2 = new Label();
			lblZoomLine1 = new Label();
			picZoom = new PictureBox();
			lblFCapStart = new Label();
			pnlBackBoad.SuspendLayout();
			((ISupportInitialize)picZoom).BeginInit();
			SuspendLayout();
			// 
			// label1
			// 
			label1.Location = new Point(71, 76);
			label1.Name = "label1";
			label1.Size = new Size(274, 15);
			label1.TabIndex = 0;
			label1.Text = "フリーキャプャ画面表示用（Locationは必ず（0,0））";
			label1.Visible = false;
			// 
			// label2
			// 
			label2.AutoSize = true;
			label2.Location = new Point(131, 119);
			label2.Name = "label2";
			label2.Size = new Size(173, 15);
			label2.TabIndex = 25;
			label2.Text = "これはキャプチャサイズ表示用ラベル";
			label2.Visible = false;
			// 
			// lblFreeSizeShow
			// 
			lblFreeSizeShow.AutoSize = true;
			lblFreeSizeShow.BackColor = Color.WhiteSmoke;
			lblFreeSizeShow.Font = new Font("Meiryo UI", 9F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(128)));
			lblFreeSizeShow.Location = new Point(174, 144);
			lblFreeSizeShow.Margin = new Padding(0);
			lblFreeSizeShow.Name = "lblFreeSizeShow";
			lblFreeSizeShow.Size = new Size(78, 15);
			lblFreeSizeShow.TabIndex = 0;
			lblFreeSizeShow.Text = "xxxx x xxxx";
			lblFreeSizeShow.TextAlign = ContentAlignment.MiddleCenter;
			lblFreeSizeShow.Visible = false;
			lblFreeSizeShow.MouseDown += new MouseEventHandler(lblFreeSizeShow_MouseDown);
			lblFreeSizeShow.MouseMove += new MouseEventHandler(lblFreeSizeShow_MouseMove);
			lblFreeSizeShow.MouseUp += new MouseEventHandler(lblFreeSizeShow_MouseUp);
			// 
			// Button_Dmy
			// 
			Button_Dmy.BackColor = Color.Transparent;
			Button_Dmy.Location = new Point(0, 0);
			Button_Dmy.Name = "Button_Dmy";
			Button_Dmy.Size = new Size(1, 1);
			Button_Dmy.TabIndex = 26;
			Button_Dmy.UseVisualStyleBackColor = false;
			// 
			// pnlBackBoad
			// 
			pnlBackBoad.BackColor = Color.SkyBlue;
			pnlBackBoad.Controls.Add(lblZoomLine2);
			pnlBackBoad.Controls.Add(lblZoomLine1);
			pnlBackBoad.Controls.Add(picZoom);
			pnlBackBoad.Cursor = Cursors.Hand;
			pnlBackBoad.Location = new Point(225, 182);
			pnlBackBoad.Margin = new Padding(0);
			pnlBackBoad.Name = "pnlBackBoad";
			pnlBackBoad.Size = new Size(206, 132);
			pnlBackBoad.TabIndex = 31;
			pnlBackBoad.Visible = false;
			pnlBackBoad.MouseDoubleClick += new MouseEventHandler(PnlBackBoad_MouseDoubleClick);
			pnlBackBoad.MouseDown += new MouseEventHandler(PnlBackBoad_MouseDown);
			// 
			// lblZoomLine2
			// 
			lblZoomLine2.BackColor = Color.White;
			lblZoomLine2.BorderStyle = BorderStyle.FixedSingle;
			lblZoomLine2.Location = new Point(2, 68);
			lblZoomLine2.Margin = new Padding(0);
			lblZoomLine2.Name = "lblZoomLine2";
			lblZoomLine2.Size = new Size(200, 3);
			lblZoomLine2.TabIndex = 32;
			lblZoomLine2.MouseDoubleClick += new MouseEventHandler(PnlBackBoad_MouseDoubleClick);
			lblZoomLine2.MouseDown += new MouseEventHandler(PnlBackBoad_MouseDown);
			// 
			// lblZoomLine1
			// 
			lblZoomLine1.BackColor = Color.White;
			lblZoomLine1.BorderStyle = BorderStyle.FixedSingle;
			lblZoomLine1.Location = new Point(102, 8);
			lblZoomLine1.Margin = new Padding(0);
			lblZoomLine1.Name = "lblZoomLine1";
			lblZoomLine1.Size = new Size(3, 120);
			lblZoomLine1.TabIndex = 33;
			lblZoomLine1.MouseDoubleClick += new MouseEventHandler(PnlBackBoad_MouseDoubleClick);
			lblZoomLine1.MouseDown += new MouseEventHandler(PnlBackBoad_MouseDown);
			// 
			// picZoom
			// 
			picZoom.BackColor = SystemColors.Control;
			picZoom.BackgroundImageLayout = ImageLayout.Stretch;
			picZoom.Location = new Point(3, 9);
			picZoom.Margin = new Padding(0);
			picZoom.Name = "picZoom";
			picZoom.Size = new Size(200, 120);
			picZoom.TabIndex = 32;
			picZoom.TabStop = false;
			picZoom.MouseDoubleClick += new MouseEventHandler(PnlBackBoad_MouseDoubleClick);
			picZoom.MouseDown += new MouseEventHandler(PnlBackBoad_MouseDown);
			// 
			// lblFCapStart
			// 
			lblFCapStart.BackColor = Color.Yellow;
			lblFCapStart.Font = new Font("Meiryo UI", 12F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(128)));
			lblFCapStart.Location = new Point(-7, 20);
			lblFCapStart.Name = "lblFCapStart";
			lblFCapStart.Size = new Size(442, 40);
			lblFCapStart.TabIndex = 32;
			lblFCapStart.Text = "フリーキャプチャを開始しました";
			lblFCapStart.TextAlign = ContentAlignment.MiddleCenter;
			// 
			// FormCpFree
			// 
			AutoScaleMode = AutoScaleMode.None;
			BackgroundImageLayout = ImageLayout.None;
			ClientSize = new Size(442, 321);
			Controls.Add(lblFCapStart);
			Controls.Add(pnlBackBoad);
			Controls.Add(Button_Dmy);
			Controls.Add(lblFreeSizeShow);
			Controls.Add(label2);
			Controls.Add(label1);
			Cursor = Cursors.Cross;
			DoubleBuffered = true;
			Font = new Font("Meiryo UI", 9F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(128)));
			FormBorderStyle = FormBorderStyle.None;
			KeyPreview = true;
			Margin = new Padding(4);
			MaximizeBox = false;
			MinimizeBox = false;
			Name = "FormCpFree";
			ShowIcon = false;
			ShowInTaskbar = false;
			SizeGripStyle = SizeGripStyle.Show;
			StartPosition = FormStartPosition.Manual;
			Text = "FormCpFree";
			Activated += new EventHandler(FormCpFree_Activated);
			FormClosed += new FormClosedEventHandler(FormCpFree_FormClosed);
			Load += new EventHandler(FormCpFree_Load);
			Shown += new EventHandler(FormCpFree_Shown);
			KeyDown += new KeyEventHandler(FormCpFree_KeyDown);
			MouseDoubleClick += new MouseEventHandler(FormCpFree_MouseDoubleClick);
			MouseDown += new MouseEventHandler(FormCpFree_MouseDown);
			MouseMove += new MouseEventHandler(FormCpFree_MouseMove);
			MouseUp += new MouseEventHandler(FormCpFree_MouseUp);
			pnlBackBoad.ResumeLayout(false);
			((ISupportInitialize)picZoom).EndInit();
			ResumeLayout(false);
			PerformLayout();
		}
		#endregion

		// リサイズ方向
		private enum ResizeDirection
		{
			/// <summary>
			/// None is the default value and means the point is not on an edge band.
			/// </summary>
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
	}
}
