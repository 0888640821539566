/*
 * Drives the framework's screens in WinForms. A BaseForm subclass binds calderix controls to a
 * Person through DaoAttribute and is checked for filling, reading back, clearing, locking and an
 * unknown property. Lister subclasses, one over an in-memory list and one over Database.Instance,
 * open PersonEditor for new, edit and delete. SplashScreen, MsgBox and the global exception
 * handler are checked by the windows they open. DialogAnswerer answers every modal box and records
 * it, so the asserts compare "caption: text" strings.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Threading;
using System.Windows.Forms;
using RallaLor.Framework.Common;
using RallaLor.Framework.Controls;
using RallaLor.Framework.Dao;
using RallaLor.Framework.Db;
using RallaLor.Framework.Exceptions;
using RallaLor.Framework.Gui;
using Xunit;

namespace RallaLor.Framework.Tests
{
    /// <summary>
    /// One test here repoints the shared Database.Instance, so the class joins the "Database" test
    /// collection.
    /// </summary>
    [Collection("Database")]
    public class ScreensTests
    {
        /// <summary>
        /// Exposes BaseForm's protected FillForm, FillObject, ClearForm and SetEditable to the
        /// tests. Age and Born sit inside a GroupBox, so binding must reach controls nested in
        /// containers, not only direct children.
        /// </summary>
        private class PersonForm : BaseForm
        {
            /// <summary>
            /// DaoDefaultValue is what ClearForm puts back: "Neu" for the name and checked for
            /// Active. Age has no default and clears to an empty box.
            /// </summary>
            public calderixTextbox txtName = new calderixTextbox { DaoAttribute = "Name", DaoDefaultValue = "Neu" };
            public calderixTextbox txtAge = new calderixTextbox { DaoAttribute = "Age", ValueType = calderixTextbox.DataTypes.Int };
            public calderixCheckbox chkActive = new calderixCheckbox { DaoAttribute = "Active", DaoDefaultValue = "true" };
            /// <summary>
            /// ShowCheckBox lets the date be left unset, so clearing gives a null Value instead of
            /// a date.
            /// </summary>
            public calderixDateTime dtpBorn = new calderixDateTime { DaoAttribute = "Born", ShowCheckBox = true };

            public PersonForm()
            {
                GroupBox group = new GroupBox();
                group.Controls.Add(txtAge);
                group.Controls.Add(dtpBorn);
                Controls.Add(group);
                Controls.Add(txtName);
                Controls.Add(chkActive);
            }

            public void Fill(BaseDao dao) { FillForm(dao); }
            public void Read(BaseDao dao) { FillObject(dao); }
            public void Clear() { ClearForm(); }
            public void Editable(bool mode) { SetEditable(mode); }
        }

        /// <summary>
        /// A Person with all four bound properties set and a fresh OID.
        /// </summary>
        private static Person Anna()
        {
            Person anna = new Person { Name = "Anna", Age = 31, Active = true, Born = new DateTime(1990, 5, 1) };
            anna.OID = Guid.NewGuid();
            return anna;
        }

        [Fact]
        public void BaseFormShowsTheDaoAndWritesBackWhatChanged()
        {
            using (PersonForm form = new PersonForm())
            {
                form.Show();
                Person anna = Anna();
                form.Fill(anna);
                Assert.Equal("Anna", form.txtName.Text);
                Assert.Equal("31", form.txtAge.Text);
                Assert.True(form.chkActive.Checked);
                Assert.Equal(anna.Born, form.dtpBorn.Value);

                // Only the name and the checkbox are changed on the form; the age box still shows
                // 31.
                form.txtName.Text = "Anna B.";
                form.chkActive.Checked = false;
                Person stored = new Person { Age = 99, Active = true };
                stored.OID = anna.OID;
                // Read into a DAO with the same OID: the changed name and Active are written, but
                // Age keeps 99 although the form shows 31.
                form.Read(stored);
                Assert.Equal("Anna B.", stored.Name);
                Assert.Equal(99, stored.Age);
                Assert.False(stored.Active);

                // Read into a new Person with nothing set: it gets the form's Age 31 and birth
                // date.
                Person created = new Person();
                form.Read(created);
                Assert.Equal(31, created.Age);
                Assert.Equal(anna.Born, created.Born);
            }
        }

        [Fact]
        public void BaseFormClearsLocksAndNamesAMissingProperty()
        {
            using (PersonForm form = new PersonForm())
            {
                form.Show();
                form.Fill(Anna());
                form.Clear();
                Assert.Equal("Neu", form.txtName.Text);
                Assert.Equal("", form.txtAge.Text);
                Assert.True(form.chkActive.Checked);
                Assert.Null(form.dtpBorn.Value);

                form.Editable(false);
                Assert.True(form.txtAge.ReadOnly);
                Assert.False(form.chkActive.Enabled);
                form.Editable(true);
                Assert.False(form.txtAge.ReadOnly);
                Assert.True(form.chkActive.Enabled);

                // Binding to a property Person does not have makes FillForm throw
                // DevelopmentException naming that property.
                form.txtName.DaoAttribute = "Nickname";
                DevelopmentException e = Assert.Throws<DevelopmentException>(() => form.Fill(Anna()));
                Assert.Contains("Nickname", e.Message);
            }
        }

        /// <summary>
        /// The name box is validated: the check passes only for non-empty text. On failure, its
        /// label "Name:" shows as the line "Name" in the error box. Updates counts each save the
        /// editor reports through OnDaoUpdate.
        /// </summary>
        private class PersonEditor : BaseEditor
        {
            public calderixTextbox txtName = new calderixTextbox { DaoAttribute = "Name", ValidationCheck = true, ValidationControlLabel = new Label { Text = "Name:" } };
            public int Updates;

            public PersonEditor()
            {
                Controls.Add(txtName);
                txtName.IValidationCheck += sender => txtName.Text.Length > 0;
                OnDaoUpdate += dao => Updates++;
            }

            public void ClickSave() { btnSave.PerformClick(); }
        }

        /// <summary>
        /// Lister over an in-memory list. GetData returns a new ResultSet filled from Rows, so each
        /// search sees the current Rows, and DeleteData removes from Rows. Click presses a button
        /// by its displayed German text.
        /// </summary>
        private class PersonLister : BaseFilterLister
        {
            public ResultSet Rows = new ResultSet();
            public PersonEditor Editor;

            protected override void InitializeForm() { AddColumn("Name", "Name"); }
            public override ResultSet GetData() { ResultSet rs = new ResultSet(); rs.AddRange(Rows); return rs; }
            public override BaseEditor GetEditor(BaseDao dao) { return Editor = new PersonEditor(); }
            public override EntityDao GetNewDao() { return new Person(); }
            public override void DeleteData(EntityDao delete) { Rows.Remove(delete); }

            public calderixGrid Grid { get { return grdLister; } }
            public string Counter { get { return lblCounter.Text; } }
            public void Click(string button)
            {
                foreach (Button b in new[] { btnFilter, btnNew, btnEdit, btnDelete }) if (b.Text == button) b.PerformClick();
            }
        }

        [Fact]
        public void ListerListsAndOpensEditorsForNewEditAndDelete()
        {
            using (PersonLister lister = new PersonLister())
            {
                Person anna = Anna();
                lister.Rows.Add(anna);
                lister.Rows.Add(new Person { Name = "Bert" });
                lister.Show();
                // Nothing is listed until the search button is pressed; after that both rows show
                // and the counter reads "1 / 2".
                Assert.Equal(0, lister.Grid.RowCount);
                lister.Click("Suchen");
                Assert.Equal(2, lister.Grid.RowCount);
                Assert.Equal("1 / 2", lister.Counter);

                // New opens an editor on the DAO from GetNewDao. Edit opens it on the selected
                // row's own object, already filled into the name box.
                lister.Click("Neu");
                Assert.True(lister.Editor.Data.isNew);
                Assert.True(lister.Editor.Visible);
                lister.Editor.Close();

                lister.Click("Bearbeiten");
                Assert.Same(anna, lister.Editor.Data);
                Assert.Equal("Anna", lister.Editor.txtName.Text);
                // nothing typed: refused before anything is saved, and the field is marked
                lister.Editor.txtName.Text = "";
                // Save with an empty name shows the check box listing the field, colours the box
                // with ColorError and never raises OnDaoUpdate.
                using (DialogAnswerer box = new DialogAnswerer("OK"))
                {
                    lister.Editor.ClickSave();
                    Assert.Equal(new[] { "RallaLor: Bitte prüfen Sie folgende Eingaben:\nName\n" }, box.Shown);
                }
                Assert.Equal(Constants.ColorError, lister.Editor.txtName.BackColor);
                Assert.Equal(0, lister.Editor.Updates);
                lister.Editor.Close();

                // Selecting the second row makes it the delete target. The Yes answer confirms,
                // DeleteData removes it from Rows, and the grid reloads with one row.
                lister.Grid.Rows[1].Selected = true;
                using (DialogAnswerer box = new DialogAnswerer("Yes"))
                {
                    lister.Click("Löschen");
                    Assert.Equal(new[] { "Objekt löschen: Wollen Sie das Objekt 'Bert' wirklich löschen?" }, box.Shown);
                }
                Assert.Equal(1, lister.Grid.RowCount);
                Assert.Equal(new object[] { anna }, lister.Rows.ToArray());
            }
        }

        /// <summary>
        /// A DAO as the example writes it: its caller sets the HasBeenSet flag, not its setter.
        /// </summary>
        private class Guest : EntityDao
        {
            public override string DBTable() { return "Persons"; }
            [Persistent] public string Name { get; set; }
            public bool NameHasBeenSet { get; set; }
            public override string ToString() { return Name; }
        }

        /// <summary>
        /// Lister over the database: GetData lists Persons rows via FindByCriteria with an empty
        /// Guest, and DeleteData deletes through Database.Instance.
        /// </summary>
        private class StoredPersonLister : BaseLister
        {
            public PersonEditor Editor;

            protected override void InitializeForm() { AddColumn("Name", "Name"); }
            public override ResultSet GetData() { return Database.Instance.FindByCriteria(new Guest()); }
            public override BaseEditor GetEditor(BaseDao dao) { return Editor = new PersonEditor(); }
            public override EntityDao GetNewDao() { return new Guest(); }
            public override void DeleteData(EntityDao delete) { Database.Instance.DeleteDao(delete); }

            public calderixGrid Grid { get { return grdLister; } }
            public void Click(string button)
            {
                foreach (Button b in new[] { btnNew, btnEdit, btnDelete }) if (b.Text == button) b.PerformClick();
            }
        }

        [Fact]
        public void EditorSavesReachTheLister()
        {
            // Database.Instance is shared, so the test closes it, clears the connection string and
            // points it at an empty temp file. The finally block closes and deletes that file
            // whatever happens. The table has OID and Created/Modified columns next to the Person
            // columns.
            string file = Path.GetTempFileName();
            Database db = Database.Instance;
            db.CloseDatabase();
            db.ConnectionString = "";
            db.AccessFilename = file;
            db.ExecuteSQL("CREATE TABLE Persons (OID TEXT PRIMARY KEY, CreatedBy TEXT, CreatedAt DATETIME, ModifiedBy TEXT, ModifiedAt DATETIME, Name TEXT, Age INT, Active BIT, Born DATETIME, Partner TEXT)");
            // any error box would show up here instead of blocking the run
            DialogAnswerer boxes = new DialogAnswerer("Yes");
            try
            {
                using (StoredPersonLister lister = new StoredPersonLister())
                {
                    lister.Show();
                    Assert.Equal(0, lister.Grid.RowCount);

                    // Saving a new Guest through the editor must store it, clear isNew and show
                    // the row in the lister's grid.
                    lister.Click("Neu");
                    lister.Editor.txtName.Text = "Anna";
                    lister.Editor.ClickSave();
                    Assert.False(lister.Editor.Data.isNew);
                    Assert.Equal("Anna", lister.Grid.Rows[0].Cells[0].FormattedValue);
                    lister.Editor.Close();

                    // the editor keeps the saved copy, so saving twice works
                    lister.Click("Bearbeiten");
                    lister.Editor.txtName.Text = "Anna B.";
                    lister.Editor.ClickSave();
                    lister.Editor.txtName.Text = "Anna C.";
                    lister.Editor.ClickSave();
                    // Both saves reach OnDaoUpdate, and the grid still holds one row, now with the
                    // last name typed.
                    Assert.Equal(2, lister.Editor.Updates);
                    Assert.Equal(1, lister.Grid.RowCount);
                    Assert.Equal("Anna C.", lister.Grid.Rows[0].Cells[0].FormattedValue);
                    lister.Editor.Close();

                    // Delete asks with the stored name. The shared DialogAnswerer answers Yes, and
                    // the row is removed from the table and the grid.
                    lister.Click("Löschen");
                    Assert.Equal(0, lister.Grid.RowCount);
                    Assert.Equal(new[] { "Objekt löschen: Wollen Sie das Objekt 'Anna C.' wirklich löschen?" }, boxes.Shown);
                }
            }
            finally
            {
                boxes.Dispose();
                db.CloseDatabase();
                File.Delete(file);
            }
        }

        [Fact]
        public void SplashScreenRunsOnItsOwnThread()
        {
            // ShowSplash returns while the splash runs on its own thread. The test waits up to 10
            // s for its Shown event, then after CloseSplash polls Visible every 20 ms for up to 10
            // s.
            SplashScreen splash = new SplashScreen();
            ManualResetEvent shown = new ManualResetEvent(false);
            splash.Shown += delegate { shown.Set(); };
            splash.ShowSplash();
            Assert.True(shown.WaitOne(10000));
            splash.CloseSplash();
            Stopwatch watch = Stopwatch.StartNew();
            while (splash.Visible && watch.ElapsedMilliseconds < 10000) Thread.Sleep(20);
            Assert.False(splash.Visible);
        }

        [Fact]
        public void MsgBoxAndExceptionHandlerAskAndTell()
        {
            // Pressing Yes makes YesNo return true. The OKCancel box has no Yes button, so it is
            // closed and returns false. Without a caption the boxes show "RallaLor", and the
            // exception handler's box has the caption "Fehler".
            using (DialogAnswerer box = new DialogAnswerer("Yes"))
            {
                Assert.True(MsgBox.YesNo("Weiter?"));
                Assert.False(MsgBox.OKCancel("Abbrechen?", "Frage"));
                MsgBox.Info("Gespeichert.");
                GlobalExceptionHandler.GlobalExceptionHandler.ShowExceptionHandler(new Exception("Datei fehlt."), false);
                Assert.Equal(new[] { "RallaLor: Weiter?", "Frage: Abbrechen?", "RallaLor: Gespeichert.", "Fehler: Es ist ein Fehler aufgetreten:\n\nDatei fehlt." }, box.Shown);
            }
            // Pressing OK: the YesNo box has no OK button and is closed, giving false, while
            // OKCancel returns true.
            using (DialogAnswerer box = new DialogAnswerer("OK"))
            {
                Assert.False(MsgBox.YesNo("Weiter?"));
                Assert.True(MsgBox.OKCancel("Weiter?"));
            }
        }
    }
}
