using System;

namespace RallaLor.Framework.Exceptions
{
    /// <summary>
    /// Die jeweilige Methode konnte den gewünschten Datensatz/das Objekt nicht finden.
    /// </summary>
    public class ObjectNotFoundException : Exception
    {
        /// <summary>
        /// Plain exception type. Every constructor only forwards its arguments to Exception
        /// unchanged.
        /// </summary>
        public ObjectNotFoundException()
            : base()
        {
        }

        public ObjectNotFoundException(string message)
            : base(message)
        {
        }

        public ObjectNotFoundException(string message, Exception innerException)
            : base(message, innerException)
        {
        }
    }
}
