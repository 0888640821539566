/*
 * xUnit tests that drive the framework's input controls, mostly on forms that are shown. They
 * cover number and decimal text boxes, validation colouring, value binding of combo box, check box
 * and date picker, and a grid column that maps values to display text. Each test builds its
 * controls, sets Value or Text the way a form or a user would, and asserts the resulting text,
 * value, isChanged flag or back colour. The constructor sets the thread culture to en-US, so the
 * German formatting asserted later has to come from the controls' own culture.
 */
using System;
using System.Drawing;
using System.Globalization;
using System.Threading;
using System.Windows.Forms;
using RallaLor.Framework.Common;
using RallaLor.Framework.Controls;
using RallaLor.Framework.Exceptions;
using Xunit;

namespace RallaLor.Framework.Tests
{
    public class ControlsTests
    {
        public ControlsTests()
        {
            // Set for each test, since xUnit creates a new instance per test. en-US uses '.' as
            // decimal separator, the opposite of de-DE, so a control that relied on the thread
            // culture would fail the German asserts.
            Thread.CurrentThread.CurrentCulture = new CultureInfo("en-US");
        }

        [Fact]
        public void NumberBoxesTakeOnlyNumbersAndTrackChanges()
        {
            using (Form f = new Form())
            {
                calderixTextbox number = new calderixTextbox { ValueType = calderixTextbox.DataTypes.Int };
                calderixTextbox amount = new calderixTextbox { ValueType = calderixTextbox.DataTypes.Decimal, FormatString = "0.00" };
                f.Controls.Add(number);
                f.Controls.Add(amount);
                f.Show();

                number.Value = 42;
                // Assigning Value sets the baseline, so the same value is not a change.
                Assert.False(number.isChanged);
                number.Text = "42a";
                // A text containing a letter leaves the previous text "42" in place.
                Assert.Equal("42", number.Text);
                // typed 7, 4, x, 2: the refused x leaves the caret where it was
                number.Value = null;
                foreach (string key in new[] { "7", "4", "x", "2" }) number.SelectedText = key;
                Assert.Equal("742", number.Text);
                number.Text = "-";
                // A lone minus sign is kept as text but is no number yet, so Value is null.
                Assert.Null(number.Value);
                number.Text = "-17";
                Assert.Equal(-17, number.Value);
                // -17 differs from the baseline 42, so isChanged is true until CausesIsChanged is
                // switched off.
                Assert.True(number.isChanged);
                number.CausesIsChanged = false;
                Assert.False(number.isChanged);
                // a format with group separators writes text that the box takes
                number.Value = 1234;
                number.FormatString = "#,##0";
                // In de-DE the group separator is '.', so 1234 shows as "1.234" and still reads
                // back as 1234.
                Assert.Equal("1.234", number.Text);
                Assert.Equal(1234, number.Value);

                // the German application culture, whatever the desktop says
                amount.Value = 1.5m;
                Assert.Equal("1,5", amount.Text);
                amount.Text = "2,25";
                amount.Text = "2,2x";
                // The text "2,2x" is refused, so Value keeps 2.25 from the previous valid text.
                Assert.Equal(2.25m, amount.Value);
                Assert.Equal("2,25", amount.Format(amount.Text));
            }
        }

        [Fact]
        public void ValidationColoursTheControls()
        {
            Label label = new Label { Text = "Name:" };
            calderixTextbox name = new calderixTextbox { RequiredColor = true, ValidationControlLabel = label };
            Assert.Equal(Constants.ColorRequired, name.BackColor);
            // Without ValidationCheck the box counts as valid and only shows the required colour.
            Assert.True(name.isValid);

            name.ValidationCheck = true;
            // Switching the check on without any IValidationCheck handler is a configuration
            // error, reported as DevelopmentException when isValid is read.
            Assert.Throws<DevelopmentException>(() => name.isValid);
            name.IValidationCheck += sender => ((Control)sender).Text.Length > 0;
            Assert.False(name.isValid);
            // The handler rejects empty text, and reading isValid colours the box with ColorError.
            Assert.Equal(Constants.ColorError, name.BackColor);
            // The field name is the label text without its trailing colon: "Name:" becomes "Name".
            Assert.Equal("Name", name.ValidationControlName);
            name.Text = "Anna";
            // Changing the text restores the required colour before isValid is read again.
            Assert.Equal(Constants.ColorRequired, name.BackColor);
            Assert.True(name.isValid);

            calderixComboBox combo = new calderixComboBox { ValidationCheck = true, Name = "cboClub" };
            combo.IValidationCheck += sender => false;
            Assert.False(combo.isValid);
            Assert.Equal(Constants.ColorError, combo.BackColor);
            // Without a label, the control's Name is used as field name.
            Assert.Equal("cboClub", combo.ValidationControlName);
            combo.Enabled = false;
            combo.RequiredColor = true;
            // A disabled combo shows the system control colour even with RequiredColor set.
            Assert.Equal(SystemColors.Control, combo.BackColor);

            calderixCheckbox check = new calderixCheckbox { ValidationCheck = true };
            check.IValidationCheck += sender => ((CheckBox)sender).Checked;
            Assert.False(check.isValid);
            Assert.Equal(Constants.ColorError, check.BackColor);
            check.Checked = true;
            // Ticking the box removes the error colour; only the absence of ColorError is
            // asserted.
            Assert.NotEqual(Constants.ColorError, check.BackColor);
        }

        /// <summary>
        /// A designer-made form: values it sets in InitializeComponent are ignored by the combo.
        /// </summary>
        private class ComboForm : Form
        {
            public calderixComboBox Combo = new calderixComboBox();

            public ComboForm()
            {
                InitializeComponent();
            }

            private void InitializeComponent()
            {
                Combo.Items.AddRange(new object[] { "Anna", "Bert" });
                Controls.Add(Combo);
                Combo.Value = "Bert";
            }
        }

        [Fact]
        public void ComboCheckboxAndDateBindValues()
        {
            using (ComboForm f = new ComboForm())
            {
                f.Show();
                // Index -1 shows the value set in InitializeComponent was dropped. The same
                // assignment from the test method selects index 1.
                Assert.Equal(-1, f.Combo.SelectedIndex);
                f.Combo.Value = "Bert";
                Assert.Equal(1, f.Combo.SelectedIndex);

                calderixComboBox combo = new calderixComboBox { DaoAttribute = "Name", ValueMember = "Age" };
                f.Controls.Add(combo);
                combo.DataSource = new[] { new Person { Name = "Anna", Age = 31 }, new Person { Name = "Bert", Age = 40 } };
                combo.Value = 40;
                // With ValueMember "Age", the int 40 selects the Person whose Age is 40, and Value
                // then returns the whole Person, Bert.
                Assert.Equal("Bert", ((Person)combo.Value).Name);
                combo.Value = new Person { Age = 31 };
                // A Person is matched by its Age as well, so one that has only Age 31 selects
                // Anna.
                Assert.Equal("Anna", combo.Text);
                Assert.False(combo.isChanged);
                combo.SelectedIndex = 1;
                // Setting Value resets the baseline, so a user-style change of SelectedIndex
                // counts.
                Assert.True(combo.isChanged);

                calderixCheckbox check = new calderixCheckbox();
                check.Value = "True";
                // The string "True" is turned into a bool.
                Assert.Equal(true, check.Value);
                // InitialValue sets the baseline directly without touching the tick.
                check.InitialValue = false;
                check.Checked = true;
                Assert.True(check.isChanged);

                calderixDateTime date = new calderixDateTime { ShowCheckBox = true };
                f.Controls.Add(date);
                date.Value = null;
                Assert.Null(date.Value);
                // Null unticks the box and becomes the baseline, so it is no change.
                Assert.False(date.isChanged);
                date.Value = "24.12.2023";
                Assert.Equal(new DateTime(2023, 12, 24), ((DateTime)date.Value).Date);
                date.Checked = false;
                // Unticking after the baseline became the 24 December date makes Value null, which
                // differs from that baseline.
                Assert.True(date.isChanged);
                Assert.Null(date.Value);
            }
        }

        [Fact]
        public void LookupColumnShowsMappedText()
        {
            using (Form f = new Form())
            {
                calderixGrid grid = new calderixGrid();
                f.Controls.Add(grid);
                // The mapping compares the value with the text "True": Active true shows "ja" and
                // the default false shows "nein".
                grid.AddColumn("Aktiv", "Active", v => v == "True" ? "ja" : "nein");
                grid.DataSource = new[] { new Person { Active = true }, new Person() };
                f.Show();
                Assert.Equal("ja", grid.Rows[0].Cells[0].FormattedValue);
                Assert.Equal("nein", grid.Rows[1].Cells[0].FormattedValue);
                grid.Rows[1].Selected = true;
                // SelectedItem is the very object bound to the selected row, not an equal one.
                Assert.Same(((Person[])grid.DataSource)[1], grid.SelectedItem);
            }
        }
    }
}
