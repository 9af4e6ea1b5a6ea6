/*
 * Holds the program's default settings and two runtime flags as static members, so any code in the
 * assembly reads and writes one shared copy. Each default is a plain value set when the class is
 * first used.
 */
using System;

namespace TorudakeC
{
    internal static class CommonData
    {
        #region defalut values

        internal static byte defTimerSecond { get; set; } = 7;
        internal static bool defZoomOnOff { get; set; } = true;
        internal static bool defRectSizeShow { get; set; } = true;
        /// <summary>
        /// Reading the bit map in the trailing comment, 0b_01011011 turns on bits 6, 1 and 0 (task
        /// bar, image size info, message box) and leaves bits 5 and 2 off. Reserved bits 4 and 3
        /// are also set.
        /// </summary>
        internal static byte defTaskbarShow { get; set; } = 0b_01011011; // [7:0] | [7]reserved [6]Task bar On/Off [5]Language tab On/Off [4:3]reserved [2]Show rect size info [1]image size info [0]message box
        internal static byte defAftCapAction { get; set; } = 1;

        internal static int defKeepPicX { get; set; } = 600;
        internal static int defKeepPicY { get; set; } = 400;
        internal static byte defKphPicShow { get; set; } = 2;
        /// <summary>
        /// The desktop path is looked up once, when the static initializers first run, not on each
        /// read.
        /// </summary>
        internal static string defKeepPicFldr { get; set; } = Environment.GetFolderPath(
            Environment.SpecialFolder.DesktopDirectory);
        internal static byte defFunckey { get; set; } = 0;
        internal static byte defKeepPicShowSize { get; set; } = 1;
        internal static string defOpenMinimize { get; set; } = "-";
        internal static byte defSaveFormat { get; set; } = 1;
        internal static bool defDrawModeOn { get; set; } = true;
        internal static bool defDblClickDrawMode { get; set; } = false;
        internal static string defLineColor { get; set; } = "FFE600";

        internal static string defLineBorder = "02t";
        internal static string defLineType { get; set; } = "Box"; //"Box" or "Circle"
        internal static int defStartProcess { get; set; } = 2;
        internal static bool defTskbrRightView { get; set; } = true;
        internal static bool defKFStartCenter { get; set; } = true;
        internal static int defMformIdleTime { get; set; } = 60;
        internal static bool defNoDblCheck { get; set; } = false;
        internal static int defHkProcess { get; set; } = 4;
        internal static bool defDoRectMoveCap { get; set; } = false;
        #endregion

        /// <summary>
        /// These two flags start false, unlike the defaults above.
        /// </summary>
        internal static bool flgDidStartup { get; set; } = false;
        internal static bool flgCanUseHotKey { get; set; } = false;

    }
}
