/*
 * A WinForms CheckBox that binds to an attribute of a data object, tracks whether its state
 * differs from a loaded baseline, and runs optional validation. Loading through Value or
 * InitialValue sets both the baseline and Checked, so isChanged compares user edits against the
 * last load. Validation paints the error color on failure, and the next change of Checked restores
 * the normal background.
 */
using System;
using RallaLor.Framework.Common;
using System.Windows.Forms;
using System.ComponentModel;
using RallaLor.Framework.Exceptions;

namespace RallaLor.Framework.Controls
{
    /// <summary>
    /// Eine bearbeitbare Checkbox
    /// </summary>
    public class calderixCheckbox : CheckBox, IDaoAttribute, IIsChanged, IValidation
    {
        private string mDaoAttribute;
        private string mDaoDefaultValue;

        /// <summary>
        /// Baseline for isChanged; new bool() is false, matching an unchecked box before any value
        /// is loaded.
        /// </summary>
        private bool initialValue = new bool();

        #region IDaoAttribute

        /// <summary>
        /// The getter always returns a bool. Null sets false, a Boolean is taken as is, and
        /// anything else goes through Boolean.Parse, which accepts only "true"/"false" in any case
        /// and throws FormatException for input like "1". It goes through InitialValue, so isChanged
        /// is false right afterwards.
        /// </summary>
        public object Value
        {
            get
            {
                return this.Checked;
            }
            set
            {
                if (value == null)
                {
                    this.InitialValue = false;
                    return;
                }
                if (value is Boolean)
                {
                    this.InitialValue = (Boolean)value;
                    return;
                }
                this.InitialValue = Boolean.Parse(value.ToString());
            }
        }

        /// <summary>
        /// Gibt an, welches Attribute im ValueObjekt durch dieses Steuerelement repräsentiert wird.
        /// </summary>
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

        /// <summary>
        /// Gibt an, welchen Wert das Control standardmäßig bei einem 'clear' annimmt. Wert als String eintragen, z.B. 'true' bei einem bool.
        /// </summary>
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

        public object InitialValue
        {
            get
            {
                return initialValue;
            }
            set
            {
                // The unboxing cast throws for null or any non-bool, so other input has to go
                // through Value, which converts it first.
                this.initialValue = (bool)value;
                // The baseline is stored before Checked is set, so CheckedChanged handlers already
                // see isChanged as false; if Checked actually flips, OnCheckedChanged also clears
                // any error color.
                this.Checked = (bool)value;
            }
        }

        /// <summary>
        /// When false, isChanged stays false whatever the checkbox state is.
        /// </summary>
        private Boolean causesIsChanged = true;
        public Boolean CausesIsChanged
        {
            get
            {
                return causesIsChanged;
            }
            set
            {
                causesIsChanged = value;
            }
        }

        public Boolean isChanged
        {
            get
            {
                // Example: loaded with true and then unchecked gives isChanged true; checking it
                // again gives false, because only the baseline is compared and not the edit
                // history.
                return causesIsChanged && (this.Checked != initialValue);
            }
        }

        #endregion

        #region IValidation

        public event IValidationCheckEventHandler IValidationCheck;

        private Label validationControlLabel;
        public Label ValidationControlLabel
        {
            get
            {
                return validationControlLabel;
            }
            set
            {
                validationControlLabel = value;
            }
        }

        public String ValidationControlName
        {
            get
            {
                if (validationControlLabel != null)
                {
                    // TrimEnd removes every trailing colon, so a label text of "Active:" yields
                    // "Active".
                    return validationControlLabel.Text.TrimEnd(':');
                }
                else
                {
                    return this.Name;
                }
            }
        }

        public Boolean isValid
        {
            get
            {
                // With ValidationCheck off, the control is always valid and needs no handler.
                if (mValidationCheck)
                {
                    if (IValidationCheck != null)
                    {
                        // With several subscribers, the multicast call returns only the last
                        // handler's result. A success does not reset an earlier error color; only
                        // a change of Checked does.
                        Boolean ok = this.IValidationCheck(this);
                        if (!ok)
                        {
                            this.BackColor = Constants.ColorError;
                        }

                        return ok;
                    }
                    else
                    {
                        // Enabling ValidationCheck without subscribing a handler makes isValid
                        // throw instead of returning a result.
                        throw new DevelopmentException("ValidationCheck aktiviert, aber kein IValidationCheck-Event hinterlegt.");
                    }
                }
                return true;
            }
        }

        private Boolean mValidationCheck = false;

        /// <summary>
        /// Wird geprüft, wenn ein Validate durchlaufen wird.
        /// </summary>
        public Boolean ValidationCheck
        {
            get
            {
                return mValidationCheck;
            }
            set
            {
                this.mValidationCheck = value;
            }
        }

        protected override void OnCheckedChanged(EventArgs e)
        {
            base.OnCheckedChanged(e);
            // Clears any error color set by isValid as soon as the checked state changes, whether
            // the user or code changes it.
            this.BackColor = System.Drawing.SystemColors.Control;
        }

        private Boolean autoCheck = true;
        public Boolean ValidationAutoCheck
        {
            get
            {
                return autoCheck;
            }
            set
            {
                autoCheck = value;
            }
        }

        #endregion
    }
}
