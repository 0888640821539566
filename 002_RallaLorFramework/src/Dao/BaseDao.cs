using System;

namespace RallaLor.Framework.Dao
{
    /// <summary>
    /// Basis aller Datenobjekte. Database liest und schreibt die Properties mit [Persistent] in
    /// der Tabelle DBTable(); zu jeder Spalte X gehoert ein XHasBeenSet, das angibt, ob X als
    /// Suchkriterium bzw. beim Update verwendet wird.
    /// </summary>
    public abstract class BaseDao
    {
        /// <summary>
        /// Name der Tabelle in der Datenbank
        /// </summary>
        public abstract string DBTable();

        /// <summary>
        /// Flache Kopie vom selben Laufzeit-Typ; referenzierte Daos werden nicht mitkopiert.
        /// </summary>
        public object Clone()
        {
            return this.MemberwiseClone();
        }
    }
}
