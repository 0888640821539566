/*
 * Form that lists entities in a grid with New, Edit, Delete and Close buttons. Subclasses supply
 * the data and editors through GetData, GetEditor, GetNewDao and DeleteData, whose base versions
 * throw DevelopmentException. On show it runs InitializeForm and then FillData. New and Edit open
 * the editor as a non-modal child of the same MDI parent and subscribe to its OnDaoUpdate, which
 * reloads the whole grid; deleting also reloads. A counter label shows the selected row's position
 * against the row count.
 */
using System;
using System.Data;
using System.Windows.Forms;
using RallaLor.Framework.Controls;
using RallaLor.Framework.Dao;
using RallaLor.Framework.Db;
using RallaLor.Framework.Exceptions;

namespace RallaLor.Framework.Gui
{
    public partial class BaseLister : Form
    {
        public BaseLister()
        {
            InitializeComponent();
        }

        protected virtual void InitializeForm()
        {

        }
        
        /// <summary>
        /// Must be overridden; FillData calls it on each reload.
        /// </summary>
        public virtual ResultSet  GetData()
        {
            throw new DevelopmentException("Method not implemented.");
        }

        public virtual BaseEditor GetEditor(BaseDao dao)
        {
            throw new DevelopmentException("Method not implemented.");
        }

        public virtual EntityDao GetNewDao()
        {
            throw new DevelopmentException("Method not implemented.");
        }

        public virtual void DeleteData(EntityDao delete)
        {
            throw new DevelopmentException("Method not implemented.");
        }

        public void AddColumn(string headerText, string propertyName)
        {
            this.grdLister.AddColumn(headerText, propertyName);
        }

        public void AddColumn(string headerText, string propertyName, float fillWeight)
        {
            this.grdLister.AddColumn(headerText, propertyName, fillWeight);
        }

        public void AddColumn(string headerText, string propertyName, calderixDataGridViewLookupCell.CellLookup lookUp)
        {
            this.grdLister.AddColumn(headerText, propertyName, lookUp);
        }

        public void AddColumn(string headerText, string propertyName, float fillWeight, calderixDataGridViewLookupCell.CellLookup lookUp)
        {
            this.grdLister.AddColumn(headerText, propertyName, fillWeight, lookUp, null);
        }

        protected void FillData()
        {
            Cursor.Current = Cursors.WaitCursor;
            // Replacing the DataSource rebuilds the rows, so the counter is refreshed afterwards.
            this.grdLister.DataSource = this.GetData();
            this.FillCounter();
            Cursor.Current = Cursors.Default;
        }

        protected void FillCounter()
        {
            if (this.grdLister.SelectedItem != null)
            {
                // The grid is full-row and single-select, so SelectedRows[0] is the one selected
                // row. The fifth of 10 rows gives "5 / 10", and no selection gives "- / 10".
                this.lblCounter.Text = (this.grdLister.SelectedRows[0].Index + 1).ToString() + " / ";
            }
            else
            {
                this.lblCounter.Text = "- / ";
            }
            this.lblCounter.Text += this.grdLister.RowCount;
        }

        #region Funktionen

        protected virtual void Add()
        {
            // A new DAO goes both to GetEditor and into editor.Data. Show returns immediately, and
            // the list refreshes only when the editor raises OnDaoUpdate.
            EntityDao addNewDao = this.GetNewDao();
            BaseEditor editor = this.GetEditor(addNewDao);
            editor.MdiParent = this.MdiParent;
            editor.Data = addNewDao;
            editor.OnDaoUpdate += new BaseEditor.FireUpdateHandler(this.HandleUpdate);
            editor.Show();
        }

        protected virtual void Edit()
        {
            if (this.grdLister.SelectedItem != null)
            {
                // The selected item must be an EntityDao for the cast into Data; with no selection
                // nothing happens.
                BaseEditor editor = this.GetEditor((BaseDao)this.grdLister.SelectedItem);
                editor.MdiParent = this.MdiParent;
                editor.Data = (EntityDao)this.grdLister.SelectedItem;
                editor.OnDaoUpdate += new BaseEditor.FireUpdateHandler(this.HandleUpdate);
                editor.Show();
            }
        }

        protected virtual void Delete()
        {
            if (this.grdLister.SelectedItem != null)
            {
                EntityDao delete = (EntityDao)this.grdLister.SelectedItem;
                // The object's ToString names it in the confirmation; only Yes deletes and
                // reloads.
                if (MessageBox.Show("Wollen Sie das Objekt '" + delete.ToString() + "' wirklich löschen?", "Objekt löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes)
                {
                    this.DeleteData(delete);
                    this.FillData();
                }
            }
        }

        #endregion

        #region Events

        protected void btnClose_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        protected void btnDelete_Click(object sender, EventArgs e)
        {
            this.Delete();
        }

        protected void btnEdit_Click(object sender, EventArgs e)
        {
            this.Edit();
        }

        protected void btnNew_Click(object sender, EventArgs e)
        {
            this.Add();
        }

        protected override void OnShown(EventArgs e)
        {
            // Skipping this in the designer keeps the base methods that throw from running there.
            if (this.DesignMode == false)
            {
                this.InitializeForm();
                this.FillData();
            }
            base.OnShown(e);
        }

        protected void HandleUpdate(BaseDao dao)
        {
            // The passed DAO is ignored and the whole list is reloaded.
            this.FillData();
        }

        protected void grdLister_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            this.Edit();
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            this.grdLister.Width = this.ClientSize.Width - 12 - 12;   // links- rechts- Lister-Abstand: 12px
            // Height runs from 12px below the top to 12px above the close button. A 435x330 client
            // with btnClose.Top 295 gives width 411 and height 330-12-35-12 = 271.
            this.grdLister.Height = this.ClientSize.Height - 12 - (this.ClientSize.Height - this.btnClose.Top) - 12; // Buttons-Höhe und Lister-Button-Abstand: 12px
        }

        protected void grdLister_SelectionChanged(object sender, EventArgs e)
        {
            this.FillCounter();
        }
        #endregion
    }
}
