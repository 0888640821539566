using System.Diagnostics;
using System.Runtime.CompilerServices;

namespace RallaLor.Framework.Util
{
    public class ReflectionHelper
    {
        /// <summary>
        /// Name der Methode, die die aufrufende Methode aufgerufen hat, z.B. "InitializeComponent"
        /// für einen Property-Setter, der aus dem Designer-Code gesetzt wird.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static string getCallingMethod()
        {
            return new StackTrace().GetFrame(2).GetMethod().Name;
        }

        /// <summary>
        /// Liest die Property name von obj; wirft, wenn es sie nicht gibt.
        /// </summary>
        public static object getPropertyValue(object obj, string name)
        {
            return obj.GetType().GetProperty(name).GetValue(obj, null);
        }
    }
}
