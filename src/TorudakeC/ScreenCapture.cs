using System;
using System.Drawing;
using System.Runtime.InteropServices;

namespace TorudakeC
{
    /// <summary>
    /// Wraps a GDI BitBlt copy of the screen into a managed Bitmap.
    /// </summary>
    class ScreenCapture
    {
        // constant variables
        private const int SRCCOPY = 13369376;


        /// <summary>
        /// These P/Invoke declarations map directly onto user32 and gdi32 exports, so their
        /// signatures must match the native ones.
        /// </summary>
        [DllImport("user32.dll")]
        private static extern IntPtr GetDesktopWindow();

        [DllImport("user32.dll")]
        private static extern IntPtr GetWindowDC(IntPtr hWnd);

        [DllImport("gdi32.dll")]
        private static extern IntPtr CreateCompatibleDC(IntPtr hdc);

        [DllImport("gdi32.dll")]
        private static extern IntPtr CreateCompatibleBitmap(IntPtr hdc, int nWidth, int nHeight);

        [DllImport("gdi32.dll")]
        private static extern IntPtr SelectObject(IntPtr hdc, IntPtr h);

        [DllImport("gdi32.dll")]
        private static extern bool BitBlt(IntPtr hdcDest, int xDest, int yDest, int wDest, int hDest, IntPtr hdcSrc, int xSrc, int ySrc, int rop);

        [DllImport("user32.dll")]
        private static extern int ReleaseDC(IntPtr hWnd, IntPtr hDC);

        [DllImport("gdi32.dll")]
        private static extern bool DeleteObject(IntPtr hObject);

        [DllImport("gdi32.dll")]
        private static extern bool DeleteDC(IntPtr hdc);

        [DllImport("user32.dll")]
        private static extern int GetSystemMetrics(int nIndex);

        /// <summary>
        /// The caller owns the returned Bitmap and must dispose it. Coordinates are in screen
        /// pixels relative to the desktop origin.
        /// </summary>
        public static Bitmap CopyDesktop(int x, int y, int w, int h)
        {
            // s0 = dekstop window handle
            IntPtr s0 = GetDesktopWindow();

            //hdcSrc =  s0 HDC을 취득 : 화면DC
            IntPtr hdcSrc = GetWindowDC(s0);

            // hdcDest = 화면 DC와 호환되는 디바이스 DC
            IntPtr hdcDest = CreateCompatibleDC(hdcSrc);

            // hBitmap = 지정한 크기, 화면과 동일한 색상의 비트맵
            IntPtr hBitmap = CreateCompatibleBitmap(hdcSrc, w, h);

            // old = SelectObject(display_device, bitmap : hdcDest와 hBitmap을 연결).
            IntPtr hOldBmp = SelectObject(hdcDest, hBitmap);

            // hdcDest로 복사함으로써 자동으로 hBitmap에 이미지가 복사된다.
            BitBlt(hdcDest, 0, 0, w, h, hdcSrc, x, y, SRCCOPY);

            //bitmap으로부터 Image객체 생성
            Bitmap img = Image.FromHbitmap(hBitmap);

            // SelectObjecy로 연결했던 gdi object를 원복
            SelectObject(hdcDest, hOldBmp);

            // 할당 받았던 gdi 개체를 해제한다.(GDI Deoubled) - 메모리 누수 방지.
            DeleteObject(hBitmap);
            // Release runs in reverse order of acquisition: the bitmap is deselected before it is
            // deleted, then the memory DC is deleted, then the window DC is released.
            DeleteDC(hdcDest);
            ReleaseDC(s0, hdcSrc);

            // Image.FromHbitmap copies the pixels, so the Bitmap stays valid after hBitmap is
            // deleted.
            return img;
        }
    }
}
