using System;
using System.Windows.Forms;
using RallaLor.Framework.Controls;
using RallaLor.Framework.Dao;
using RallaLor.Framework.Db;

namespace RallaLor.Framework.Gui
{
    /// <summary>
    /// Editor for one EntityDao, opened by BaseLister: shows Data, saves it through Database and
    /// reports every save through OnDaoUpdate.
    /// </summary>
    public partial class BaseEditor : BaseForm
    {
        public delegate void FireUpdateHandler(BaseDao dao);

        /// <summary>
        /// Raised after each successful save with the saved copy.
        /// </summary>
        public event FireUpdateHandler OnDaoUpdate;

        private EntityDao data;

        public BaseEditor()
        {
            InitializeComponent();
        }

        /// <summary>
        /// The dao being edited; a new one (without OID) is created on save, an existing one
        /// updated. After a save it is the copy Database returned.
        /// </summary>
        public EntityDao Data
        {
            get
            {
                return this.data;
            }
            set
            {
                this.data = value;
            }
        }

        /// <summary>
        /// The form is filled after InitializeForm, so lists a subclass fills there already exist.
        /// </summary>
        protected override void OnShown(EventArgs e)
        {
            base.OnShown(e);
            if (!this.DesignMode && this.data != null)
            {
                this.FillForm(this.data);
            }
        }

        /// <summary>
        /// Checks the controls, writes them into Data and saves it. Returns false when a control
        /// is not valid; the user is told which ones.
        /// </summary>
        protected virtual bool Save()
        {
            string invalid = "";
            CheckControls(this, ref invalid);
            if (invalid.Length > 0)
            {
                MsgBox.Warn("Bitte prüfen Sie folgende Eingaben:\n" + invalid);
                return false;
            }

            this.FillObject(this.data);
            if (this.data.isNew)
            {
                this.data = Database.Instance.CreateDao(this.data);
            }
            else
            {
                this.data = Database.Instance.UpdateDao(this.data);
            }

            if (this.OnDaoUpdate != null)
            {
                this.OnDaoUpdate(this.data);
            }
            return true;
        }

        /// <summary>
        /// Reads isValid of every control with ValidationAutoCheck, which also colours it, and
        /// collects the names of the invalid ones, one per line.
        /// </summary>
        private void CheckControls(Control container, ref string invalid)
        {
            foreach (Control ctl in container.Controls)
            {
                if (ctl is IValidation && ((IValidation)ctl).ValidationAutoCheck && !((IValidation)ctl).isValid)
                {
                    invalid += ((IValidation)ctl).ValidationControlName + "\n";
                }
                if (ctl.Controls.Count > 0)
                {
                    CheckControls(ctl, ref invalid);
                }
            }
        }

        #region Events

        protected void btnSave_Click(object sender, EventArgs e)
        {
            this.Save();
        }

        protected void btnClose_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        #endregion
    }
}
