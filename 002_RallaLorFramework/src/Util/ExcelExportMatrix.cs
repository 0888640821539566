/*
 * Stores values in a sparse grid of per-row hashtables keyed by row and column, and renders it as
 * HTML table rows for the exporter base class. setValueAt records the highest row and column seen,
 * and getTableContent walks the whole rectangle up to those bounds.
 */
using System;
using System.Text;
using System.Collections;

namespace RallaLor.Framework.Util
{
    public class ExcelExportMatrix : ExcelExporter
    {
        private Hashtable rows;
        /// <summary>
        /// -1 means no cell has been written; hasData relies on this.
        /// </summary>
        private int maxRow = -1;
        private int maxCol = -1;

        public ExcelExportMatrix()
        {
            rows = new Hashtable();
        }

        public object getValueAt(int column, int row)
        {
            // Unset cells, including whole missing rows, read as null.
            if (rows[row] == null)
            {
                return null;
            }
            return ((Hashtable)rows[row])[column];
        }

        public void setValueAt(int column, int row, object value)
        {
            if (rows[row] == null)
            {
                rows[row] = new Hashtable();
            }

            if (((Hashtable)rows[row]).ContainsKey(column))
            {
                ((Hashtable)rows[row])[column] = value;
            } else {
            ((Hashtable)rows[row]).Add(column, value);
        }
            
        // The bounds only grow, so setValueAt(3, 1, x) alone renders 2 rows of 4 cells.
        if(column > maxCol) maxCol = column;
        if(row > maxRow) maxRow = row;

        } // setValueAt

        public void Clear()
        {
            rows = new Hashtable();
            maxRow = -1;
            maxCol = -1;
        } // Clear

        #region Implementierung der abstracten Methoden

        protected override bool hasData()
        {
            return (maxCol > -1 || maxRow > -1);
        }

        protected override String getTableContent()
        {
            StringBuilder tb = new StringBuilder();
            // Negative indexes are stored but never rendered, because the loops start at zero.
            for (int r = 0; r <= maxRow; r++)
            {
                tb.AppendLine("<tr>");
                for (int c = 0; c <= maxCol; c++)
                {
                    object value = null;
                    // Missing rows and cells become empty td elements, so every row has maxCol + 1
                    // cells.
                    if (rows[r] != null)
                    {
                        value = ((Hashtable)rows[r])[c];
                    }
                    tb.Append("<td>");
                    if (value != null)
                    {
                        tb.Append(Esc(value.ToString()));
                    }
                    tb.AppendLine("</td>");
                }
                tb.AppendLine("</tr>");
            }
            return tb.ToString();
        } // getTableContent
        #endregion
    }
}
