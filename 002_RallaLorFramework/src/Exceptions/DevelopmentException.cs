using System;

namespace RallaLor.Framework.Exceptions
{
    /// <summary>
    /// Fehler im Programm, nicht in den Daten: z.B. ein falsch konfiguriertes Dao oder Control.
    /// </summary>
    public class DevelopmentException : Exception
    {
        public DevelopmentException(string message)
            : base(message)
        {
        }

        public DevelopmentException(string message, Exception innerException)
            : base(message, innerException)
        {
        }
    }
}
