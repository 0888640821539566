using System;
using System.Collections.Generic;

namespace RallaLor.Framework.Exceptions
{
    /// <summary>
    /// Ein Datensatz mit denselben Werten in den NaturalKeys existiert bereits.
    /// </summary>
    public class NaturalKeyException : Exception
    {
        private List<string> naturalKeys;

        public NaturalKeyException(string message, List<string> naturalKeys)
            : base(message)
        {
            this.naturalKeys = naturalKeys;
        }

        /// <summary>
        /// Die Properties, deren Kombination schon vergeben ist.
        /// </summary>
        public List<string> NaturalKeys
        {
            get
            {
                return this.naturalKeys;
            }
        }
    }
}
