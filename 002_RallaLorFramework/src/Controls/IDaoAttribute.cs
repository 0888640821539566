namespace RallaLor.Framework.Controls
{
    /// <summary>
    /// Control, das ein Attribut eines Daos anzeigt; BaseForm fuellt und liest es über Value.
    /// </summary>
    public interface IDaoAttribute
    {
        /// <summary>
        /// Name der Property im Dao
        /// </summary>
        string DaoAttribute { get; set; }

        /// <summary>
        /// Wert bei einem 'clear', als String
        /// </summary>
        string DaoDefaultValue { get; set; }

        object Value { get; set; }
    }
}
