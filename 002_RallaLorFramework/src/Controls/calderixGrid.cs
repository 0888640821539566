using System;
using System.ComponentModel;
using System.Windows.Forms;
using System.Drawing;
using RallaLor.Framework.Dao;

namespace RallaLor.Framework.Controls
{
    /// <summary>
    /// Übernimmt unsere Standardeinstellungen für DataGrids
    /// </summary>
    public class calderixGrid : DataGridView
    {
        /// <summary>
        /// Stays false during construction, so the constructor always applies the defaults. Setting
        /// OverrideDefaults later only makes further DefaultInit calls do nothing; it does not undo
        /// settings already applied.
        /// </summary>
        private bool overrideDefaults = false;

        /// <summary>
        /// Standardkonstruktor
        /// </summary>
        public calderixGrid() : base()
        {
            DefaultInit();
        }

        /// <summary>
        /// Übernimmt die Standardeinstellungen
        /// </summary>
        public void DefaultInit()
        {
            if (!overrideDefaults)
            {
                this.AllowUserToAddRows = false;
                this.AllowUserToDeleteRows = false;
                this.AllowUserToResizeRows = false;
                this.AllowUserToResizeColumns = true;
                // Only columns added through AddColumn are shown, never ones derived from the data
                // source.
                this.AutoGenerateColumns = false;
                this.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells;
                this.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing;
                // With ReadOnly and EditProgrammatically, users cannot edit cells; only code can
                // start an edit.
                this.EditMode = DataGridViewEditMode.EditProgrammatically;
                this.MultiSelect = false;
                this.ReadOnly = true;
                this.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.EnableResizing;
                this.RowHeadersVisible = false;
                // FullRowSelect together with MultiSelect false leaves at most one selected row,
                // which SelectedItem relies on.
                this.SelectionMode = DataGridViewSelectionMode.FullRowSelect;

                this.AlternatingRowsDefaultCellStyle = new DataGridViewCellStyle();
                this.AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue;
            }
        } // Init

        /// <summary>
        /// Ist diese Property true, werden die Grid-Standardeinstellungen nicht eingehalten.
        /// </summary>
        public bool OverrideDefaults
        {
            get
            {
                return overrideDefaults;
            }
            set
            {
                overrideDefaults = value;
            }
        }
        
        /// <summary>
        /// Gibt das erste selektierte Objekt zurück oder null.
        /// </summary>
        public object SelectedItem
        {
            get
            {
                if (SelectedRows.Count > 0)
                {
                    // DataBoundItem is null when the grid is not data bound, so null can also mean
                    // rows exist but carry no bound object.
                    return SelectedRows[0].DataBoundItem;
                }
                else
                {
                    return null;
                }
            }
        } // SelectedItem

        /// <summary>
        /// Fügt eine Spalte hinzu
        /// </summary>
        /// <param name="headerText">Spaltenüberschrift</param>
        /// <param name="propertyName">Name des Attributs der DataBoundItems</param>
        public void AddColumn(String headerText, String propertyName)
        {
            // All shorter overloads forward to the five-argument form, passing null for what they
            // omit.
            AddColumn(headerText, propertyName, null, null, null);
        } // AddColumn

        /// <summary>
        /// Fügt eine Spalte hinzu
        /// </summary>
        /// <param name="headerText">Spaltenüberschrift</param>
        /// <param name="propertyName">Name des Attributs der DataBoundItems</param>
        /// <param name="cellTemplate"></param>
        public void AddColumn(String headerText, String propertyName, DataGridViewCell cellTemplate)
        {
            AddColumn(headerText, propertyName, null, null, cellTemplate);
        } // AddColumn

        /// <summary>
        /// Fügt eine Spalte hinzu
        /// </summary>
        /// <param name="headerText">Spaltenüberschrift</param>
        /// <param name="propertyName">Name des Attributs der DataBoundItems</param>
        /// <param name="fillWeight"></param>
        public void AddColumn(String headerText, String propertyName, float fillWeight)
        {
            AddColumn(headerText, propertyName, fillWeight, null, null);
        } // AddColumn

        /// <summary>
        /// Fügt eine Spalte hinzu
        /// </summary>
        /// <param name="headerText">Spaltenüberschrift</param>
        /// <param name="propertyName">Name des Attributs der DataBoundItems</param>
        /// <param name="fillWeight"></param>
        public void AddColumn(String headerText, String propertyName, float fillWeight, DataGridViewCell cellTemplate)
        {
            AddColumn(headerText, propertyName, fillWeight, null, cellTemplate);
        } // AddColumn

        /// <summary>
        /// Fügt eine Spalte hinzu
        /// </summary>
        /// <param name="headerText">Spaltenüberschrift</param>
        /// <param name="propertyName">Name des Attributs der DataBoundItems</param>
        public void AddColumn(String headerText, String propertyName, calderixDataGridViewLookupCell.CellLookup lookUp)
        {
            AddColumn(headerText, propertyName, null, lookUp, null);
        } // AddColumn

        /// <summary>
        /// Fügt eine Spalte hinzu
        /// </summary>
        /// <param name="headerText">Spaltenüberschrift</param>
        /// <param name="propertyName">Name des Attributs der DataBoundItems</param>
        public void AddColumn(String headerText, String propertyName, float? fillWeight, calderixDataGridViewLookupCell.CellLookup lookUp, DataGridViewCell cellTemplate)
        {
            // The text box cell is the fallback template. A lookup replaces it, and an explicit
            // cellTemplate wins over the lookup when both are given.
            DataGridViewColumn col = new DataGridViewColumn(new DataGridViewTextBoxCell());
            col.DataPropertyName = propertyName;

            col.HeaderText = headerText;

            if (lookUp != null)
            {
                col.CellTemplate = new calderixDataGridViewLookupCell();
                ((calderixDataGridViewLookupCell)col.CellTemplate).LookUp = lookUp;
            }

            if (cellTemplate != null)
            {
                col.CellTemplate = cellTemplate;
            }

            // Fill overrides the grid-wide AllCells mode for this column, so columns share the
            // width by FillWeight. Example: weights 100 and 300 give 25% and 75%. Without
            // fillWeight the column keeps the DataGridViewColumn default of 100.
            col.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;

            if (fillWeight.HasValue)
            {
                col.FillWeight = fillWeight.Value;
            }

            // Header clicks sort the column.
            col.SortMode = DataGridViewColumnSortMode.Automatic;
            col.Resizable = DataGridViewTriState.True;
            this.Columns.Add(col);
        } // AddColumn
    } // class calderixGrid
}
