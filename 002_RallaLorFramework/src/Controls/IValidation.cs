using System.Windows.Forms;

namespace RallaLor.Framework.Controls
{
    /// <summary>
    /// Prüft den Wert eines Controls; true heißt gültig.
    /// </summary>
    public delegate bool IValidationCheckEventHandler(object sender);

    /// <summary>
    /// Control mit Eingabeprüfung: isValid ruft bei ValidationCheck das IValidationCheck-Event auf
    /// und färbt das Control bei einem Fehler ein.
    /// </summary>
    public interface IValidation
    {
        event IValidationCheckEventHandler IValidationCheck;

        /// <summary>
        /// Label, dessen Text als Feldname in Meldungen dient
        /// </summary>
        Label ValidationControlLabel { get; set; }

        string ValidationControlName { get; }

        bool isValid { get; }

        bool ValidationCheck { get; set; }

        /// <summary>
        /// Beim Speichern automatisch prüfen; bei false prüft das Formular selbst.
        /// </summary>
        bool ValidationAutoCheck { get; set; }
    }
}
