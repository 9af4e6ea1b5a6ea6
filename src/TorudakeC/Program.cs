/*
 * Starts the Windows Forms app: it records an optional "-startup" argument in shared state, sets
 * rendering defaults, installs a handler that reports any unhandled UI-thread exception and ends
 * the process, then runs the main form.
 */
using System;
using System.Drawing;
using System.Threading;
using System.Windows.Forms;

namespace TorudakeC
{
    static class Program
    {
        /// <summary>
        /// アプリケーションのメイン エントリ ポイントです。
        /// </summary>
        [STAThread]
        static void Main(string[] args)
        {
            // Only the first argument is checked, and any others are ignored.
            if (args.Length != 0)
            {
                if (args[0] == "-startup")
                {
                    CommonData.flgDidStartup = true;
                }
            }
            Application.EnableVisualStyles();
            // Must be called before any window is created.
            Application.SetCompatibleTextRenderingDefault(false);

            Application.ThreadException += new ThreadExceptionEventHandler(((object sender, ThreadExceptionEventArgs args1) =>
            {
                // An off-screen, zero-size, topmost owner without a taskbar entry keeps the
                // message box in front of other windows.
                Form form = new Form()
                {
                    StartPosition = FormStartPosition.Manual,
                    Size = new Size(0, 0),
                    Location = new Point(-1000, -1000),
                    ShowInTaskbar = false,
                    TopMost = true
                };
                form.Show();
                MessageBox.Show(form, "予期せぬエラーが発生しました。\n大変申し訳ございませんがアプリを強制終了します。", "Torudake", MessageBoxButtons.OK, MessageBoxIcon.Error);
                // Ends the process with exit code 1 once the dialog is closed, without returning
                // to Application.Run.
                Environment.Exit(1);
            }));

            Application.Run(new FormMain());
        }
    }
}
