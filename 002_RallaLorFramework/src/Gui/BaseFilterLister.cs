/*
 * Lister form that puts a filter group above the grid and reloads the data when the filter button
 * is clicked.
 */
using System;
using System.ComponentModel;
using RallaLor.Framework.Controls;
using System.Windows.Forms;

namespace RallaLor.Framework.Gui
{
    public partial class BaseFilterLister : BaseLister
    {
        public BaseFilterLister()
        {
            InitializeComponent();
        }

        protected override void OnShown(EventArgs e)
        {
            // base.OnShown is not called, so the Shown event is not raised and BaseLister's
            // initial FillData does not run. The grid stays empty until the filter button is
            // pressed.
            this.InitializeForm();
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            if (this.grpFilter != null) // Wenn der Designer selben Eigenshcaften neu setzt, ist der noch nicht initialisiert
            {
                // The base sizing ends the grid 12px above the buttons; here the grid moves below
                // the filter box and shrinks by the same amount. A filter box at 12 with height 67
                // puts the grid top at 91.
                this.grdLister.Top = (this.grpFilter.Top + this.grpFilter.Height + 12);
                this.grdLister.Height = (this.grdLister.Height - this.grpFilter.Height - 12);
            }
        }

        private void btnFilter_Click(object sender, EventArgs e)
        {
            this.FillData();
        }
    }
}
