/*
 * Label that names an attribute of a value object through DaoAttribute and a default value through
 * DaoDefaultValue, and maps Value onto its Text.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace RallaLor.Framework.Controls
{
    public class calderixLabel : Label, IDaoAttribute
    {
        private string mDaoAttribute;
        private string mDaoDefaultValue;

        public object Value
        {
            get
            {
                return this.Text;
            }
            set
            {
                // null clears the text and any other value is stored as its ToString, so reading
                // Value back gives a string: 5 comes back as "5".
                if (value == null)
                    this.Text = "";
                else
                    this.Text = value.ToString();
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
    }
}
