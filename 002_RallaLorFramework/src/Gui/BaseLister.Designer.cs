namespace RallaLor.Framework.Gui
{
    partial class BaseLister
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle1 = new System.Windows.Forms.DataGridViewCellStyle();
            this.btnDelete = new RallaLor.Framework.Controls.calderixButton();
            this.btnEdit = new RallaLor.Framework.Controls.calderixButton();
            this.btnNew = new RallaLor.Framework.Controls.calderixButton();
            this.btnClose = new RallaLor.Framework.Controls.calderixButton();
            this.grdLister = new RallaLor.Framework.Controls.calderixGrid();
            this.lblCounter = new RallaLor.Framework.Controls.calderixLabel();
            ((System.ComponentModel.ISupportInitialize)(this.grdLister)).BeginInit();
            this.SuspendLayout();
            // 
            // btnDelete
            // 
            this.btnDelete.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.btnDelete.Location = new System.Drawing.Point(174, 295);
            this.btnDelete.Name = "btnDelete";
            this.btnDelete.Size = new System.Drawing.Size(75, 23);
            this.btnDelete.TabIndex = 4;
            this.btnDelete.Text = "Löschen";
            this.btnDelete.UseVisualStyleBackColor = true;
            this.btnDelete.Click += new System.EventHandler(this.btnDelete_Click);
            // 
            // btnEdit
            // 
            this.btnEdit.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.btnEdit.Location = new System.Drawing.Point(93, 295);
            this.btnEdit.Name = "btnEdit";
            this.btnEdit.Size = new System.Drawing.Size(75, 23);
            this.btnEdit.TabIndex = 3;
            this.btnEdit.Text = "Bearbeiten";
            this.btnEdit.UseVisualStyleBackColor = true;
            this.btnEdit.Click += new System.EventHandler(this.btnEdit_Click);
            // 
            // btnNew
            // 
            this.btnNew.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.btnNew.Location = new System.Drawing.Point(12, 295);
            this.btnNew.Name = "btnNew";
            this.btnNew.Size = new System.Drawing.Size(75, 23);
            this.btnNew.TabIndex = 2;
            this.btnNew.Text = "Neu";
            this.btnNew.UseVisualStyleBackColor = true;
            this.btnNew.Click += new System.EventHandler(this.btnNew_Click);
            // 
            // btnClose
            // 
            this.btnClose.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnClose.Location = new System.Drawing.Point(348, 295);
            this.btnClose.Name = "btnClose";
            this.btnClose.Size = new System.Drawing.Size(75, 23);
            this.btnClose.TabIndex = 1;
            this.btnClose.Text = "Schließen";
            this.btnClose.UseVisualStyleBackColor = true;
            this.btnClose.Click += new System.EventHandler(this.btnClose_Click);
            // 
            // grdLister
            // 
            this.grdLister.AllowUserToAddRows = false;
            this.grdLister.AllowUserToDeleteRows = false;
            this.grdLister.AllowUserToResizeRows = false;
            dataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue;
            this.grdLister.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle1;
            this.grdLister.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells;
            this.grdLister.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.grdLister.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically;
            this.grdLister.Location = new System.Drawing.Point(12, 12);
            this.grdLister.MultiSelect = false;
            this.grdLister.Name = "grdLister";
            this.grdLister.OverrideDefaults = false;
            this.grdLister.ReadOnly = true;
            this.grdLister.RowHeadersVisible = false;
            this.grdLister.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.grdLister.Size = new System.Drawing.Size(411, 277);
            this.grdLister.TabIndex = 0;
            this.grdLister.CellDoubleClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.grdLister_CellDoubleClick);
            this.grdLister.SelectionChanged += new System.EventHandler(this.grdLister_SelectionChanged);
            // 
            // lblCounter
            // 
            this.lblCounter.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.lblCounter.DaoAttribute = null;
            this.lblCounter.DaoDefaultValue = null;
            this.lblCounter.Location = new System.Drawing.Point(255, 300);
            this.lblCounter.Name = "lblCounter";
            this.lblCounter.Size = new System.Drawing.Size(87, 13);
            this.lblCounter.TabIndex = 5;
            this.lblCounter.Text = "0 / 0";
            this.lblCounter.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.lblCounter.Value = "0 / 0";
            // 
            // BaseLister
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.btnClose;
            this.ClientSize = new System.Drawing.Size(435, 330);
            this.Controls.Add(this.lblCounter);
            this.Controls.Add(this.btnDelete);
            this.Controls.Add(this.btnEdit);
            this.Controls.Add(this.btnNew);
            this.Controls.Add(this.btnClose);
            this.Controls.Add(this.grdLister);
            this.Name = "BaseLister";
            this.Text = "BaseLister";
            ((System.ComponentModel.ISupportInitialize)(this.grdLister)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        protected RallaLor.Framework.Controls.calderixButton btnClose;
        protected RallaLor.Framework.Controls.calderixButton btnNew;
        protected RallaLor.Framework.Controls.calderixButton btnEdit;
        protected RallaLor.Framework.Controls.calderixButton btnDelete;
        protected RallaLor.Framework.Controls.calderixGrid grdLister;
        protected RallaLor.Framework.Controls.calderixLabel lblCounter;
    }
}
