using System;
using System.Collections.Generic;

namespace RallaLor.Framework.Dao
{
    /// <summary>
    /// Dao mit Primaerschluessel (OID) und Aenderungsdaten. Die Aenderungsdaten setzt Database
    /// selbst, daher gibt es fuer sie keine HasBeenSet-Flags.
    /// </summary>
    public abstract class EntityDao : BaseDao
    {
        #region Members

        Guid? oid;
        string createdBy;
        DateTime createdAt;
        string modifiedBy;
        DateTime modifiedAt;
        #endregion

        #region Properties

        [Persistent]
        public Guid? OID
        {
            get
            {
                return this.oid;
            }
            set
            {
                this.oid = value;
            }
        }

        [Persistent]
        public System.String CreatedBy
        {
            get
            {
                return this.createdBy;
            }
            set
            {
                this.createdBy = value;
            }
        }

        [Persistent]
        public DateTime CreatedAt
        {
            get
            {
                return this.createdAt;
            }
            set
            {
                this.createdAt = value;
            }
        }

        [Persistent]
        public System.String ModifiedBy
        {
            get
            {
                return this.modifiedBy;
            }
            set
            {
                this.modifiedBy = value;
            }
        }

        [Persistent]
        public DateTime ModifiedAt
        {
            get
            {
                return this.modifiedAt;
            }
            set
            {
                this.modifiedAt = value;
            }
        }

        /// <summary>
        /// Noch nicht gespeichert: es gibt noch keine OID.
        /// </summary>
        public bool isNew
        {
            get
            {
                return this.oid == null;
            }
        }
        #endregion

        /// <summary>
        /// Properties, deren Werte zusammen eindeutig sein muessen. Standard: keine.
        /// </summary>
        public virtual List<string> NaturalKeys()
        {
            return new List<string>();
        }

        /// <summary>
        /// Property, die beim Anlegen eine fortlaufende Nummer aus der Tabelle CurrentKeys bekommt.
        /// Standard: keine.
        /// </summary>
        public virtual string CurrentKey()
        {
            return null;
        }
    }
}
