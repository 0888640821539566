/*
 * Wraps a DateTimePicker so a form can bind it to a dao attribute as a nullable date and tell
 * whether the user changed it. The new Value hides the base property: it maps an unticked check
 * box to null, and every assignment to it also stores the baseline that isChanged compares
 * against. isChanged is therefore only meaningful after the form has set Value once.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using RallaLor.Framework.Common;

namespace RallaLor.Framework.Controls
{
    /// <summary>
    /// DateTimePicker bound to a dao attribute. With ShowCheckBox an unticked box stands for no
    /// date (null).
    /// </summary>
    public class calderixDateTime : DateTimePicker, IDaoAttribute, IIsChanged
    {
        private string mDaoAttribute;
        private string mDaoDefaultValue;

        #region IDaoAttribute

        /// <summary>
        /// Null unticks the box; a DateTime or a date text ticks it and shows the date.
        /// </summary>
        public new object Value
        {
            get
            {
                // The tick decides only when ShowCheckBox is on. Without it the getter returns the
                // picker's date, even right after null was assigned.
                if (this.ShowCheckBox && !this.Checked)
                {
                    return null;
                }
                return base.Value;
            }
            set
            {
                if (value == null)
                {
                    this.Checked = false;
                }
                else
                {
                    // Parsed with the de-DE culture, so the text "24.12.2023" reads as 24 December
                    // 2023 whatever the thread culture is.
                    base.Value = Convert.ToDateTime(value, Constants.Culture);
                    this.Checked = true;
                }
                // Setting the value also sets the baseline for isChanged.
                this.initialValue = this.Value;
            }
        }

        [Description("Gibt an, welches Attribute im ValueObjekt durch dieses Steuerelement repräsentiert wird.")]
        public string DaoAttribute
        {
            get
            {
                return mDaoAttribute;
            }
            set
            {
                mDaoAttribute = value;
            }
        }

        [Description("Gibt an, welchen Wert das Control standardmäßig bei einem 'clear' annimmt. Wert als String eintragen, z.B. 'true' bei einem bool.")]
        public string DaoDefaultValue
        {
            get
            {
                return mDaoDefaultValue;
            }
            set
            {
                mDaoDefaultValue = value;
            }
        }

        #endregion

        #region IIsChanged

        /// <summary>
        /// Stays null until Value is first set, so a picker that shows a date before that counts as
        /// changed.
        /// </summary>
        private object initialValue;
        private bool causesIsChanged = true;

        public bool CausesIsChanged
        {
            get
            {
                return this.causesIsChanged;
            }
            set
            {
                this.causesIsChanged = value;
            }
        }

        public bool isChanged
        {
            get
            {
                // Boxed DateTimes compare by value, time of day included. Null against null counts
                // as unchanged.
                return this.causesIsChanged && !object.Equals(this.Value, this.initialValue);
            }
        }

        #endregion
    }
}
