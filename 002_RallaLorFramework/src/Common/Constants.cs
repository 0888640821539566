using System.Drawing;
using System.Globalization;

namespace RallaLor.Framework.Common
{
    /// <summary>
    /// Feste Einstellungen der Bibliothek.
    /// </summary>
    public static class Constants
    {
        /// <summary>
        /// Ab so vielen Treffern wird gefragt, ob weitergelesen werden soll.
        /// </summary>
        public const int MaxHits = 100;

        /// <summary>
        /// Mehr Treffer werden nie gelesen.
        /// </summary>
        public const int MaxHitsAbsolut = 1000;

        /// <summary>
        /// Hintergrund von Pflichtfeldern
        /// </summary>
        public static readonly Color ColorRequired = Color.FromArgb(255, 255, 192);

        /// <summary>
        /// Hintergrund von Feldern mit ungültiger Eingabe
        /// </summary>
        public static readonly Color ColorError = Color.FromArgb(255, 192, 192);

        /// <summary>
        /// Kultur für Zahlen in Eingabefeldern
        /// </summary>
        public static readonly CultureInfo Culture = new CultureInfo("de-DE");
    }
}
