/*
 * A Windows Forms text box that holds plain text, whole numbers or decimals, as chosen by
 * ValueType. Every edit passes through OnTextChanged. For Int and Decimal it checks the text with
 * IsInt or IsDecimal; if the text no longer parses, it restores the last accepted text and caret
 * and shows a balloon tip, which the next key press or leaving the box hides. Value parses the
 * text with Constants.Culture, and its setter records the text as the baseline that isChanged
 * compares against. Leaving the box reformats the text with FormatString, and isValid asks the
 * IValidationCheck handler and recolours the background through SetBackColor.
 */
using System;

using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;

using RallaLor.Framework.Properties;
using RallaLor.Framework.Util;
using RallaLor.Framework.Exceptions;
using RallaLor.Framework.Common;


namespace RallaLor.Framework.Controls
{
    public class calderixTextbox : TextBox, IDaoAttribute, IIsChanged, IValidation
    {
        /// <summary>
        /// An empty value means no formatting; Format then returns its input unchanged.
        /// </summary>
        private string mFormatString = "";

        public override bool Multiline
        {
            get
            {
                return base.Multiline;
            }
            set
            {
                base.Multiline = value;
                // Enter inserts a line break only while the box is multiline, so AcceptsReturn
                // follows Multiline.
                this.AcceptsReturn = value;
            }
        }
        public string FormatString
        {
            get { return mFormatString; }
            set
            {
                mFormatString = value;
                // Reformats the current text at once; with ValueType String, or text that does not
                // parse, the text stays as it is.
                this.Text = Format(this.Text);
            }
        }

        protected override void OnLeave(EventArgs e)
        {
            base.OnLeave(e);
            // Example: with ValueType Int and FormatString "#,##0", "1234" becomes "1,234" in a
            // culture whose group separator is a comma; IsInt accepts group separators, so the
            // reformatted text passes the check in OnTextChanged.
            this.Text = Format(this.Text);
            HideToolTip();
        }

        /// <summary>
        /// The number formatted is the parsed Value of the current Text, not s; s comes back
        /// unchanged for String, for an empty format string, or when Text does not parse.
        /// </summary>
        public string Format(string s)
        {
            if (mFormatString != null && mFormatString.Length > 0)
            {
                switch (mDataType)
                {
                    case calderixTextbox.DataTypes.String:
                        return s;

                    case calderixTextbox.DataTypes.Decimal:
                        return this.Value == null ? s : ((decimal)this.Value).ToString(mFormatString, Constants.Culture);

                    case calderixTextbox.DataTypes.Int:
                        return this.Value == null ? s : ((int)this.Value).ToString(mFormatString, Constants.Culture);

                    default:
                        return s;
                }
            }
            else
            {
                return s;
            }
        }

        #region IValidation Members

        /// <summary>
        /// Off by default; isValid then returns true without needing a handler.
        /// </summary>
        private bool mValidationCheck = false;

        /// <summary>
        /// Kept as a field so isValid can call it directly; with several subscribers, only the last
        /// handler's result counts.
        /// </summary>
        private IValidationCheckEventHandler mValidationCheckHandler;
        public event IValidationCheckEventHandler IValidationCheck
        {
            add
            {
                mValidationCheckHandler += value;
            }
            remove
            {
                mValidationCheckHandler -= value;
            }
        }

        private bool requiredColor = false;
        public bool RequiredColor
        {
            get
            {
                return requiredColor;
            }
            set
            {
                requiredColor = value;
                // Passing false also clears an error colour left by a failed isValid.
                SetBackColor(false);
            }
        }

        private Label validationControlLabel = null;

        public Label ValidationControlLabel
        {
            get
            {
                return validationControlLabel;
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
                    // The label caption without trailing colons, so "Name:" gives "Name"; without
                    // a label, the control's Name is used.
                    return validationControlLabel.Text.TrimEnd(new char[] { ':' });
                }
                else
                {
                    return this.Name;
                }
            }
        }

        /// <summary>
        /// Each read runs the handler and repaints the background, so reading the property has a
        /// visible effect; with the check on and no handler, it throws DevelopmentException.
        /// </summary>
        public bool isValid
        {
            get
            {
                if (mValidationCheck)
                {
                    if (mValidationCheckHandler != null)
                    {
                        bool valid = mValidationCheckHandler(this);
                        SetBackColor(!valid);
                        return valid;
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

        public bool ValidationCheck
        {
            get
            {
                return mValidationCheck;
            }
            set
            {
                mValidationCheck = value;
            }
        }

        private bool autoCheck = true;
        public bool ValidationAutoCheck
        {
            get { return this.autoCheck; }
            set { this.autoCheck = value; }
        }

        #endregion

        /// <summary>
        /// A read-only box always gets the system control colour, whatever error says; otherwise
        /// error beats RequiredColor, and white is the plain default.
        /// </summary>
        private void SetBackColor(bool error)
        {
            if (!this.ReadOnly)
            {
                if (!error)
                {
                    if (RequiredColor)
                    {
                        this.BackColor = Constants.ColorRequired;
                    }
                    else
                    {
                        this.BackColor = Color.White;
                    }
                }
                else
                {
                    this.BackColor = Constants.ColorError;
                }
            }
            else
            {
                this.BackColor = SystemColors.Control;
            }
        }

        #region IDaoAttribute Members
        private string mDaoAttribute;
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

        private string mDaoDefaultValue;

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

        #region IIsChanged Members
        /// <summary>
        /// This baseline is set only by the Value setter, so text written through Text, including
        /// reformatting by OnLeave or FormatString, counts as a change.
        /// </summary>
        private string initialValue = "";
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
                // True only while CausesIsChanged is on and the text differs from the baseline in
                // an ordinal comparison.
                return this.causesIsChanged && !(this.Text.Equals(this.initialValue));
            }
        }
        #endregion

        public enum DataTypes
        {
            String,
            Int, 
            Decimal
        }

        /// <summary>
        /// String by default, which means no input filtering, and Format and Value pass the text
        /// through.
        /// </summary>
        private DataTypes mDataType = DataTypes.String;

        public DataTypes ValueType
        {
            get { return this.mDataType; }
            set { this.mDataType = value; }
        }

        public object Value
        {
            get
            {
                // Returns Text for String, a boxed decimal or int for the numeric types, and null
                // when the text does not parse, including empty text and a lone "-" that the input
                // filter lets through.
                switch (mDataType)
                {
                    case DataTypes.String:
                        return this.Text;

                    case DataTypes.Decimal:
                        object d;
                        try
                        {
                            // Float plus AllowThousands accepts a sign, a decimal point, an
                            // exponent and group separators, the same rule IsDecimal applies.
                            d = decimal.Parse(this.Text, NumberStyles.Float | NumberStyles.AllowThousands, Constants.Culture);
                        }
                        catch
                        {
                            d = null;
                        }
                        return d;

                    case DataTypes.Int:
                        object i;
                        try
                        {
                            // Same rule as IsInt; text beyond the int range throws an overflow
                            // exception, which is caught and gives null.
                            i = int.Parse(this.Text, NumberStyles.Integer | NumberStyles.AllowThousands, Constants.Culture);
                        }
                        catch
                        {
                            i = null;
                        }
                        return i;

                    default:
                        return null;
                }
            }
            set
            {
                if (value is int)
                {
                    // Numbers are written with Constants.Culture, the culture the getter and the
                    // input checks parse with, so a value set here reads back the same.
                    this.Text = ((int)value).ToString(Constants.Culture);
                }
                else if (value is decimal)
                {
                    this.Text = ((decimal)value).ToString(Constants.Culture);
                }
                else if (value is string)
                {
                    this.Text = (string)value;
                }
                else
                {
                    this.Text = value == null ? "" : value.ToString();
                }
                // Assigning Text has already run OnTextChanged; these lines then make the new text
                // both the restore point for invalid input and the baseline for isChanged.
                this.mOldInput = this.Text;
                this.initialValue = this.Text;
            }
        }

        #region Nur zahlen im INT- und DECIMAL-Feld
        /// <summary>
        /// The last text that passed the numeric check; OnTextChanged puts it back when an edit
        /// does not parse.
        /// </summary>
        private string mOldInput = "";
        /// <summary>
        /// Owned by this box and disposed with it in Dispose.
        /// </summary>
        private ToolTip mToolTip = new ToolTip();
        private void ShowToolTip()
        {
            mToolTip.IsBalloon = true;
            mToolTip.ShowAlways = false;
            mToolTip.ToolTipIcon = ToolTipIcon.Info;
            mToolTip.ToolTipTitle = "Ungültige Eingabe";
            mToolTip.UseAnimation = false;
            mToolTip.UseFading = false;
            // Shown for 3.5 seconds, placed about 70 pixels above the box's top-left corner.
            mToolTip.Show("Dieses Eingabefeld lässt nur numerische Werte zu.", this, new Point(-5, -70), 3500);
        }
        private void HideToolTip() 
        {
            mToolTip.RemoveAll();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) mToolTip.Dispose();
            base.Dispose(disposing);
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            // Any key press first removes a balloon left over from a rejected input.
            this.HideToolTip();
            base.OnKeyDown(e);
        }

        /// <summary>
        /// Invalid input is undone by restoring the previous text and caret; that assignment
        /// re-enters this method, so the caret to restore is kept beforehand.
        /// </summary>
        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            // Each edit first clears an error colour set by isValid.
            SetBackColor(false);
            int oldSelectionStart = this.mOldSelectionStart;
            switch (this.mDataType)
            {
                case DataTypes.Int:
                    if (!IsInt(this.Text))
                    {
                        // Example: with Int, typing "a" after "12" gives "12a", which fails IsInt,
                        // so the text returns to "12" and the caret returns to where it stood
                        // after the last accepted edit.
                        this.Text = this.mOldInput;
                        this.SelectionStart = oldSelectionStart;
                        ShowToolTip();
                    }
                    break;

                case DataTypes.Decimal:
                    if (!IsDecimal(this.Text))
                    {
                        this.Text = this.mOldInput;
                        this.SelectionStart = oldSelectionStart;
                        ShowToolTip();
                    }
                    break;

            }
            // Runs for every ValueType and after a restore too, so the accepted text and caret
            // become the next restore point.
            this.mOldInput = this.Text;
            this.mOldSelectionStart = this.SelectionStart;
        }

        private bool IsInt(string value)
        {
            // Empty text and a lone minus sign are accepted so the field can be cleared or a
            // negative number started; Value still returns null for both.
            if ("-".Equals(value) || value.Length == 0) return true;
            int i;
            // Group separators are allowed, as a format string such as "#,##0" writes them.
            return int.TryParse(value, NumberStyles.Integer | NumberStyles.AllowThousands, Constants.Culture, out i);
        }
        private bool IsDecimal(string value)
        {
            if ("-".Equals(value) || value.Length == 0) return true;
            decimal d;
            // Float style accepts exponents, so "1e3" is allowed while typing, and Value reads it.
            return decimal.TryParse(value, NumberStyles.Float | NumberStyles.AllowThousands, Constants.Culture, out d);
        }
        #endregion

        /// <summary>
        /// The caret position after the last accepted edit; it starts at 0.
        /// </summary>
        private int mOldSelectionStart;
    }
}
