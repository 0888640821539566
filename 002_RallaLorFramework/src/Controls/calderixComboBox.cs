/*
 * ComboBox that binds to a value object and tracks edits and validation state. Value selects an
 * entry either by reading the ValueMember property of the given object or by the item itself. It
 * then stores the resulting SelectedIndex as the baseline that isChanged compares against. When
 * ValidationCheck is on, validation runs through the IValidationCheck event. SetBackColor picks
 * the background colour from the check's outcome, the required flag and the enabled state, and it
 * runs again after each SelectedValueChanged.
 */
using System;
using System.Windows.Forms;
using System.ComponentModel;
using RallaLor.Framework.Exceptions;
using RallaLor.Framework.Util;
using System.Drawing;
using RallaLor.Framework.Common;

namespace RallaLor.Framework.Controls
{
    public class calderixComboBox : ComboBox, IDaoAttribute, IIsChanged, IValidation
    {
        /// <summary>
        /// Selected index recorded when Value or InitialValue was last set. It stays -1 until then,
        /// so isChanged reports true once anything is selected before a baseline exists.
        /// </summary>
        private int initialValue = -1;
        private Boolean allowUnselected;
        private bool causesIsChanged = true;

        private string mDaoAttribute;
        private string mDaoDefaultValue;

        private IValidationCheckEventHandler myValidationCheckHandler;
        private Boolean mValidationCheck;
        private Boolean autoCheck = true;
        private Label validationControlLabel;
        private Boolean requiredColor;

        [Description("Gibt an, ob die Combobox ohne Auswahl sein darf.")]
        public Boolean AllowUnselected
        {
            get
            {
                return allowUnselected;
            }
            set
            {
                allowUnselected = value;
                // Turning this on forces DropDownList, so only listed entries can be picked;
                // turning it off leaves the style as it was.
                if (value)
                {
                    this.DropDownStyle = ComboBoxStyle.DropDownList;
                }
            }
        }

        public object Value
        {
            get
            {
                return this.SelectedItem;
            }
            set
            {
                // Skips assignments whose reported calling method contains InitializeComponent, so
                // a designer-serialized Value neither selects anything nor sets the baseline while
                // the form is being built.
                if (ReflectionHelper.getCallingMethod().Contains("InitializeComponent"))
                    return;

                if (this.ValueMember != null && this.ValueMember.Length > 0)
                {
                    if (value == null)
                    {
                        this.SelectedIndex = -1;
                    }
                    else
                    {
                        // Treats value as an object that carries the ValueMember property: with
                        // ValueMember "Id", an item whose Id is 7 selects the entry with value 7.
                        // If reading the property fails with an exception, value itself is used as
                        // the key, so passing 7 directly also works.
                        try
                        {
                            this.SelectedValue = ReflectionHelper.getPropertyValue(value, this.ValueMember);
                        }
                        catch
                        {
                            this.SelectedValue = value;
                        }
                    }
                }
                else
                {
                    this.SelectedItem = value;
                }

                // Unless an empty selection is allowed, a null or unmatched value falls back to
                // the first entry outside the designer.
                if (DesignMode == false && allowUnselected == false && this.SelectedIndex == -1)
                {
                    this.SelectedIndex = 0;
                }

                // The index after any fallback becomes the baseline, so a freshly loaded value
                // counts as unchanged.
                initialValue = SelectedIndex;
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
                // The attribute name doubles as DisplayMember, so list items show that property of
                // their objects.
                this.DisplayMember = mDaoAttribute;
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

        public object InitialValue
        {
            get
            {
                return initialValue;
            }
            set
            {
                // value must be a boxed int, or the cast throws InvalidCastException; both the
                // baseline and the current selection move to that index.
                initialValue = (int)value;
                SelectedIndex = (int)value;
            }
        }

        public bool CausesIsChanged
        {
            get { return causesIsChanged; }
            set { causesIsChanged = value; }
        }

        public bool isChanged
        {
            get
            {
                // With CausesIsChanged off, no change is ever reported; otherwise any index other
                // than the baseline counts, including a return to -1.
                if (causesIsChanged == false)
                    return false;
                else
                    return SelectedIndex == initialValue ? false : true;
            }
        }

        public event IValidationCheckEventHandler IValidationCheck
        {
            add
            {
                this.myValidationCheckHandler += value;
            }
            remove
            {
                this.myValidationCheckHandler -= value;
            }
        }

        public Boolean RequiredColor
        {
            get
            {
                return this.requiredColor;
            }
            set
            {
                this.requiredColor = value;
                this.SetBackColor(false);
            }
        }

        public Label ValidationControlLabel
        {
            get
            {
                return this.validationControlLabel;
            }
            set
            {
                this.validationControlLabel = value;
            }
        }

        public string ValidationControlName
        {
            get
            {
                if (this.validationControlLabel != null)
                {
                    // Uses the associated label's text with trailing colons removed, e.g.
                    // "Customer:" gives "Customer"; without a label, the control's Name.
                    return this.validationControlLabel.Text.TrimEnd(':');
                }
                return this.Name;
            }
        }

        public Boolean isValid
        {
            get
            {
                if (this.mValidationCheck)
                {
                    if (this.myValidationCheckHandler != null)
                    {
                        // With several subscribers, only the last handler's return value is used.
                        // A failed check paints the error colour and a passing one restores the
                        // normal colour.
                        Boolean ret = myValidationCheckHandler(this);
                        this.SetBackColor(!ret);
                        return ret;
                    }
                    else
                    {
                        // Turning ValidationCheck on without subscribing to IValidationCheck only
                        // surfaces when isValid is read.
                        throw new DevelopmentException("ValidationCheck aktiviert, aber kein IValidationCheck-Event hinterlegt.");
                    }
                }
                else
                {
                    return true;
                }
            }
        }

        public Boolean ValidationCheck
        {
            get
            {
                return this.mValidationCheck;
            }
            set
            {
                this.mValidationCheck = value;
                this.SetBackColor(false);
            }
        }

        public Boolean ValidationAutoCheck
        {
            get
            {
                return this.autoCheck;
            }
            set
            {
                this.autoCheck = value;
            }
        }

        /// <summary>
        /// Colour priority: disabled beats error, error beats required, and required beats the
        /// default white.
        /// </summary>
        private void SetBackColor(Boolean error)
        {
            if (this.Enabled == false)
            {
                this.BackColor = SystemColors.Control;
            }
            else if (error == true)
            {
                this.BackColor = Constants.ColorError;
            }
            else if (this.RequiredColor == true)
            {
                this.BackColor = Constants.ColorRequired;
            }
            else
            {
                this.BackColor = Color.White;
            }
        }

        protected override void OnSelectedValueChanged(EventArgs e)
        {
            base.OnSelectedValueChanged(e);
            // A new selection clears the error colour until isValid is read again.
            this.SetBackColor(false);
        }
    }
}
