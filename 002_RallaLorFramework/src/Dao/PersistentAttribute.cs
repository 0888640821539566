/*
 * Marker attribute without data, placed on properties such as CurrentKey.Entity to flag them as
 * persistent.
 */
using System;

namespace RallaLor.Framework.Dao
{
    public class PersistentAttribute : Attribute
    {
        public PersistentAttribute()
        {
        }
    }
}
