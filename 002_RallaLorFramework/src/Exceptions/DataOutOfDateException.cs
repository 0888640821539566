/*
 * Exception type that adds no members; its three constructors pass their arguments straight to
 * Exception.
 */
using System;

namespace RallaLor.Framework.Exceptions
{
    public class DataOutOfDateException : Exception
    {
        public DataOutOfDateException()
            : base()
        {
        }

        public DataOutOfDateException(string message)
            : base(message)
        {
        }

        public DataOutOfDateException(string message, Exception innerException)
            : base(message, innerException)
        {
        }
    }
}
