using System;
using System.Windows.Forms;
using RallaLor.Framework.Dao;
using RallaLor.Framework.Exceptions;
using RallaLor.Framework.Common;

namespace RallaLor.Framework.Controls
{
    /// <summary>
    /// Extended RadioButton
    /// </summary>
    public class calderixRadioButton : RadioButton, IDaoAttribute, IIsChanged, IValidation
    {
        #region private designer variables

        /// <summary>
        /// the DAO Attribute to saveControlValue
        /// </summary>
        private string mDaoAttribute;

        /// <summary>
        /// The value this control returns when selected
        /// </summary>
        private string mDaoValue;

        /// <summary>
        /// Default value for clearControlValue()
        /// </summary>
        private string mDaoDefaultValue;
        #endregion

        #region IDaoAttribute-Member

        /// <summary>
        /// the returned value for DaoAdapter, when this is selected
        /// </summary>
        public object Value
        {
            // Only the checked button of a group reports its DaoValue; the unchecked buttons
            // report null, so the adapter takes the value from whichever is selected.
            get
            {
                if (this.Checked)
                {
                    return mDaoValue;
                }
                else
                {
                    return null;
                }
            }
            // A value that does not match leaves the state unchanged; it never unchecks, and
            // leaves that to another button in the group.
            set
            {
                if (value == null) return;
                if (value.ToString().Equals(mDaoValue)) Checked = true;
            }
        }

        /// <summary>
        /// Gibt an, welches Attribute im ValueObjekt durch dieses Steuerelement repräsentiert wird. 
        /// </summary>
        [System.ComponentModel.Description("Gibt an, welches Attribute im ValueObjekt durch dieses Steuerelement repräsentiert wird.")]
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

        /// <summary>
        /// Gibt an, welchen Wert das DaoAttribute haben muss, damit die Radiobox ausgewählt wird
        /// </summary>
        [System.ComponentModel.Description("Gibt an, welchen Wert das DaoAttribute haben muss, damit die Radiobox selected wird.")]
        public string DaoValue
        {
            get
            {
                return mDaoValue;
            }
            set
            {
                mDaoValue = value;
            }
        }

        /// <summary>
        /// Gibt an, welchen Wert das Control standardmäßig bei einem 'clear' annimmt. Wert als String eintragen, z.B. 'true' bei einem bool.
        /// </summary>
        [System.ComponentModel.Description("Gibt an, welchen Wert das Control standardmäßig bei einem 'clear' annimmt. Wert als String eintragen, z.B. 'true' bei einem bool.")]
        public string DaoDefaultValue
        {
            get { return mDaoDefaultValue; }
            set { mDaoDefaultValue = value; }
        }


        #endregion

        #region IIsChanged-Member
        public object InitialValue
        {
            get
            {
                return initialValue;
            }
            // Assignments are ignored, so initialValue stays null.
            set
            {
                ; // no initial values supported for this thing.
            }
        }

        /// <summary>
        /// Sets whether this causes a dao to get marked changed
        /// </summary>
        public bool CausesIsChanged
        {
            get { return this.causesIsChanged; }
            set { this.causesIsChanged = value; }
        }

        /// <summary>
        /// determines whether the contents are exactly the same as the initial value. If not, 
        /// then this return true.
        /// </summary>
        public bool isChanged
        {
            // Because initialValue is never set, this is always false.
            get { return causesIsChanged && (Checked != initialValue) && (initialValue != null); }
        }


        #endregion

        #region IValidation-Member

        /// <summary>
        /// IValidation-Event, setze eine eigene Methode hier hin, um die Validierung bei 
        /// saveControlValue() durchzuführen
        /// </summary>
        public event IValidationCheckEventHandler IValidationCheck;

        /// <summary>
        /// The label for validating
        /// </summary>
        private Label validationControlLabel;

        /// <summary>
        /// The label for validating
        /// </summary>
        public Label ValidationControlLabel
        {
            get { return validationControlLabel; }
            set { validationControlLabel = value; }
        }

       /// <summary>
       /// The label text without trailing colons is used as the field name in messages, e.g.
       /// "Name:" gives "Name"; otherwise the control name is used.
       /// </summary>
       public string ValidationControlName
        {
            get
            {
                if (validationControlLabel != null)
                {
                    return validationControlLabel.Text.TrimEnd(new char[] { ':' });
                }
                else
                {
                    return this.Name;
                }
            }
        }

        /// <summary>
        /// If validation goes wrong, this controls returns false
        /// </summary>
        public bool isValid
        {
            // With ValidationCheck on, a handler must be attached or DevelopmentException is
            // thrown. A failed check colours the background; a passing check does not reset it.
            get
            {
                if (mValidationCheck)
                {
                    if (IValidationCheck != null)
                    {
                        bool flag = IValidationCheck(this);
                        if (!flag)
                        {
                            this.BackColor = Constants.ColorError;
                        }
                        return flag;
                    }
                    else
                    {
                        throw new DevelopmentException("ValidationCheck aktiviert, aber kein IValidationCheck-Event hinterlegt.");
                    }
                }
                else
                {
                    return true;
                }
            }
        }

        /// <summary>
        /// if validation check is activated, isChanged will be checked in saveControlValue()
        /// </summary>
        public bool ValidationCheck
        {
            get { return mValidationCheck; }
            set { mValidationCheck = value; }
        }
        /// <summary>
        /// saveControlValue should automatically decide whether to validate and should
        /// display the validation properly. if this is false
        /// you can do validation yourself.
        /// </summary>
        public bool ValidationAutoCheck
        {
            get { return autoCheck; }
            set { autoCheck = value; }
        }
        #endregion

        #region private variables for properties

        /// <summary>
        /// variable for IValidationCheck summary
        /// </summary>
        private bool mValidationCheck;
        #endregion

        #region overriden RadioButton methods
        protected override void OnCheckedChanged(EventArgs e)
        {
            base.OnCheckedChanged(e);
        }
        #endregion

        #region controlProperties
        private bool? initialValue = null;
        private bool causesIsChanged = true;
        private bool autoCheck = true;
        #endregion

    }
}
