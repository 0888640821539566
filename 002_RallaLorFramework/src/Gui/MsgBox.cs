/*
 * Static shortcuts for modal message boxes: Info, Warn and Error show only an OK button, while
 * YesNo and OKCancel return true only for Yes or OK. Each one-argument overload uses the fixed
 * caption "RallaLor" and forwards to its two-argument twin, which makes the single MessageBox.Show
 * call.
 */
using System.Windows.Forms;

namespace RallaLor.Framework.Gui
{
    public class MsgBox
    {
        #region Info
        public static void Info(string message)
        {
            Info(message, "RallaLor");
        }

        public static void Info(string message, string caption)
        {
            MessageBox.Show(message, caption, MessageBoxButtons.OK, MessageBoxIcon.Information);
        }
        #endregion

        #region Warn
        public static void Warn(string message)
        {
            Warn(message, "RallaLor");
        }

        public static void Warn(string message, string caption)
        {
            MessageBox.Show(message, caption, MessageBoxButtons.OK, MessageBoxIcon.Warning);
        }
        #endregion

        #region Error
        public static void Error(string message)
        {
            Error(message, "RallaLor");
        }

        public static void Error(string message, string caption)
        {
            MessageBox.Show(message, caption, MessageBoxButtons.OK, MessageBoxIcon.Error);
        }
        #endregion

        #region YesNo
        public static bool YesNo(string message)
        {
            return YesNo(message, "RallaLor");
        }

        public static bool YesNo(string message, string caption)
        {
            return MessageBox.Show(message, caption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes ? true : false;
        }
        #endregion

        #region OKCancel
        public static bool OKCancel(string message)
        {
            return OKCancel(message, "RallaLor");
        }

        public static bool OKCancel(string message, string caption)
        {
            // Cancel, Escape or closing the dialog all give false.
            return MessageBox.Show(message, caption, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) == DialogResult.OK ? true : false;
        }
        #endregion

    }
}
