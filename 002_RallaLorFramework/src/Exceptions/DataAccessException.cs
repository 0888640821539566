/*
 * Exception the database layer raises, for example when the database refuses an insert. The
 * two-argument constructor keeps the cause as InnerException.
 */
using System;

namespace RallaLor.Framework.Exceptions
{
    /// <summary>
    /// Fehler beim Zugriff auf die Datenbank.
    /// </summary>
    public class DataAccessException : Exception
    {
        public DataAccessException(string message)
            : base(message)
        {
        }

        public DataAccessException(string message, Exception innerException)
            : base(message, innerException)
        {
        }
    }
}
