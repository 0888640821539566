using System;
using System.Collections.Generic;
using System.Text;
using RallaLor.Framework.Dao;

namespace RallaLor.Framework.Db
{
    /// <summary>
    /// Generiert einen String-Ausdruck für eine WHERE-Bedingung
    /// </summary>
    public class WhereBuilder
    {
        /// <summary>
        /// Conditions are joined with " AND " and no parentheses; the WHERE prefix is added only in
        /// Text.
        /// </summary>
        private StringBuilder mWhere;

        /// <summary>
        /// Erstellt einen neuen WhereBuilder
        /// </summary>
        public WhereBuilder()
        {
            mWhere = new StringBuilder();
        }
        
        /// <summary>
        /// Gibt den Where-Text komplett inkl. WHERE-Prefix zurück
        /// </summary>
        public string Text()
        {
            // An empty filter yields "", so the result can be appended to a query unconditionally.
            if (mWhere.Length > 0)
            {
                return " WHERE " + mWhere.ToString();
            }
            else
            {
                return "";
            }
        } // Text
        
        /// <summary>
        /// Löscht alle Einträge aus der Where-Bestimmung
        /// </summary>
        public void Clear()
        {
            mWhere.Remove(0, mWhere.Length);
        } // Clear

        /// <summary>
        /// Fügt einen Wertebereich hinzu.
        /// </summary>
        /// <param name="field">Name des Felds</param>
        /// <param name="valueStart">Bereich: Von</param>
        /// <param name="valueEnd">Bereich: Bis</param>
        /// <param name="inclusive">Bereichsgrenzen einschließen</param>
        public void AddRange(string field, object valueStart, object valueEnd, bool inclusive)
        {
            // An empty or null field name adds nothing and raises no error.
            if (field == null || field.Length == 0)
            {
                return;
            }

            // Each bound is optional, and a null bound adds nothing. Example: AddRange("Preis",
            // 10, 20, false) gives Preis>10 AND Preis<20, with the values rendered by
            // Database.GetTypedValue.
            if (valueStart != null)
            {
                if (mWhere.Length > 0)
                {
                    mWhere.Append(" AND ");
                }
                mWhere.Append(field);
                mWhere.Append(">");
                if (inclusive)
                {
                    mWhere.Append("=");
                }
                mWhere.Append(Database.GetTypedValue(valueStart));
            }

            if (valueEnd != null)
            {
                if (mWhere.Length > 0)
                {
                    mWhere.Append(" AND ");
                }
                mWhere.Append(field);
                mWhere.Append("<");
                if (inclusive)
                {
                    mWhere.Append("=");
                }
                mWhere.Append(Database.GetTypedValue(valueEnd));
            }
        } // AddRange

        /// <summary>
        /// Fügt der Where-Bestimmung einen Wert hinzu
        /// </summary>
        /// <param name="field">Name des Felds</param>
        public void AddValue(string field, object value, string compareoperator)
        {
            if (field == null || field.Length == 0)
            {
                return;
            }

            if (mWhere.Length > 0)
            {
                mWhere.Append(" AND ");
            }
            mWhere.Append(field);
            // Null always becomes IS NULL and compareoperator is ignored.
            if (value == null)
            {
                mWhere.Append(" IS NULL");
            }
            else if (value is EntityDao)
            {
                // Entities are always compared by their OID with "=", whatever compareoperator
                // says.
                mWhere.Append(" = " + Database.GetTypedValue(((EntityDao)value).OID));
            }
            else if (value is string && ContainsWildcards((string)value))
            {
                // A string containing % or * always uses LIKE; * becomes the OLE DB wildcard %.
                mWhere.Append(" LIKE ");
                mWhere.Append(Database.GetTypedValue(((string)value).Replace('*', '%')));
            }
            else
            {
                mWhere.Append(" " + compareoperator + " ");
                mWhere.Append(Database.GetTypedValue(value));
            }
        } // AddValue
        
        /// <summary>
        /// Fügt direkt einen Text an den WHERE-Ausdruck an
        /// </summary>
        /// <param name="text">Text</param>        
        public void AddText(string text)
        {
            // Appended as is: no " AND " is inserted, so the caller supplies any separator.
            mWhere.Append(text);
        }

        private bool ContainsWildcards(string value)
        {
            return (value.Contains("%") || value.Contains("*"));
        }
    } // class WhereBuilder
}
