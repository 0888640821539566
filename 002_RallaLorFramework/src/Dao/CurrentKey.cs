/*
 * Entity DAO for the CurrentKeys table that holds an entity name and an integer current value, the
 * two properties marked Persistent. The HasBeenSet flags are plain properties that the Entity and
 * CurrentValue setters leave unchanged, so whoever sets a value also sets its flag.
 */
using System;

namespace RallaLor.Framework.Dao
{
    /// <summary>
    /// Internal because no access modifier is given, so only code in this assembly can use it.
    /// </summary>
    class CurrentKey : EntityDao
    {
        public override string DBTable()
        {
            return "CurrentKeys";
        }

        #region Members

        string entity;
        bool entityHasBeenSet;
        int currentValue;
        bool currentValueHasBeenSet;
        #endregion

        #region Properties
       
        [Persistent]
        public System.String Entity
        {
            get
            {
                return this.entity;
            }
            set
            {
                this.entity = value;
            }
        }

        public Boolean EntityHasBeenSet
        {
            get
            {
                return this.entityHasBeenSet;
            }
            set
            {
                this.entityHasBeenSet = value;
            }
        } 
       
        [Persistent]
        public System.Int32 CurrentValue
        {
            get
            {
                return this.currentValue;
            }
            set
            {
                this.currentValue = value;
            }
        }

        public Boolean CurrentValueHasBeenSet
        {
            get
            {
                return this.currentValueHasBeenSet;
            }
            set
            {
                this.currentValueHasBeenSet = value;
            }
        }
        #endregion

    }
}
