using System;
using System.Text;
using System.Collections;
using RallaLor.Framework.Dao;

namespace RallaLor.Framework.Db
{
    /// <summary>
    /// Übernimmt die Verkettung von Parameterwerten in einen SQL Text
    /// </summary>
    public class SqlStringBuilder
    {
        private StringBuilder mSql;

        /// <summary>
        /// Keys are tokens. ToString replaces each "?key?" in the text with the value from
        /// Database.GetTypedValue, or NULL for a null value.
        /// </summary>
        private Hashtable mParams = new Hashtable();

        /// <summary>
        /// Erstellt einen neuen leeren SqlStringBuilder
        /// </summary>
        public SqlStringBuilder()
        {
            mSql = new StringBuilder();
        }

        /// <summary>
        /// Erstellt einen neuen SqlStringBuilder mit dem gegebenen Startwert
        /// </summary>
        public SqlStringBuilder(string SqlString)
        {
            mSql = new StringBuilder(SqlString);
        }

        /// <summary>
        /// Fügt Text an den aktuellen SQL-String an.
        /// </summary>
        /// <param name="value">Text</param>
        public void Append(string value)
        {
            mSql.Append(value);
        }

        /// <summary>
        /// Hashtable, die alle Parameter enthält.
        /// Zugriff über das einfach vergabene Suffix-Token.
        /// </summary>
        public Hashtable Params
        {
            get { return mParams; }
        }
        
        /// <summary>
        /// Gibt das Textergebnis des SqlBuilders zurück
        /// </summary>
        public override string ToString()
        {
            // Substitution happens only here and the stored text keeps its placeholders, so
            // ToString can be called again after Params change. Example: key "id" replaces every
            // "?id?". Hashtable order is unspecified.
            string sql = mSql.ToString();
            string value = "";

            foreach (System.Collections.DictionaryEntry entry in mParams)
            {
                if (entry.Value == null)
                {
                    value = "NULL";
                }
                else
                {
                    value = Database.GetTypedValue(entry.Value);
                }
                sql = sql.Replace("?" + entry.Key + "?", value);
            }

            return sql;
        } // ToString
    } // class SqlStringBuilder
}
