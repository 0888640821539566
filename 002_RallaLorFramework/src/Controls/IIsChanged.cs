namespace RallaLor.Framework.Controls
{
    /// <summary>
    /// Control, das weiß, ob der Benutzer seinen Wert geändert hat; BaseForm schreibt nur
    /// geänderte Werte zurück.
    /// </summary>
    public interface IIsChanged
    {
        bool isChanged { get; }

        /// <summary>
        /// Bei false meldet das Control nie eine Änderung.
        /// </summary>
        bool CausesIsChanged { get; set; }
    }
}
