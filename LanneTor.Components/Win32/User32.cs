/*
 * Exposes user32.dll's AnimateWindow and its style flags so managed code can animate a window's
 * show or hide.
 */
using System.Runtime.InteropServices;

namespace LanneTor.Components.Win32
{
    public class User32
    {
        #region Enums
        /// <summary>
        /// Members are distinct bits combined with bitwise OR and cast to int for dwFlags; Slide |
        /// HOR_Positive gives 0x00040001.
        /// </summary>
        public enum AnimateStyles
        {
            Slide = 0x00040000,
            Activate = 0x00020000,
            Blend = 0x00080000,
            Hide = 0x00010000,
            Center = 0x00000010,
            VER_Negative = 0x00000008,
            VER_Positive = 0x00000004,
            HOR_Negative = 0x00000002,
            HOR_Positive = 0x00000001,
        }// AnimateStyles
        #endregion
        #region API Calls
        [DllImport("user32.dll")]
        public static extern bool AnimateWindow(int hWnd, int dwTime, int dwFlags);
        #endregion
    }
}
