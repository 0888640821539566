using System;
using System.Windows.Forms;
using RallaLor.Framework.Gui;

namespace RallaLor.Framework.GlobalExceptionHandler
{
    /// <summary>
    /// Zeigt dem Benutzer einen Fehler, der sonst nicht behandelt wird.
    /// </summary>
    public class GlobalExceptionHandler
    {
        /// <summary>
        /// Zeigt die Fehlermeldung an; mit exitApplication wird die Anwendung danach beendet,
        /// sonst geht es beim Aufrufer weiter.
        /// </summary>
        public static void ShowExceptionHandler(Exception exception, bool exitApplication)
        {
            MsgBox.Error("Es ist ein Fehler aufgetreten:\n\n" + exception.Message, "Fehler");
            if (exitApplication)
            {
                Application.Exit();
            }
        }
    }
}
