/*
 * Text cell whose displayed text passes through an optional lookup delegate. A separate print path
 * can instead map the raw stored value through its own delegate. Clone carries both delegates
 * over, so cells created from a column template keep them.
 */
using System;
using System.Windows.Forms;
using System.ComponentModel;

namespace RallaLor.Framework.Controls
{
    public class calderixDataGridViewLookupCell : DataGridViewTextBoxCell
    {
        public delegate string CellLookup(string value);
        public delegate string PrintCellLookup(object value);

        private CellLookup lookupFunc;
        private PrintCellLookup printLookupFunc;

        public CellLookup LookUp
        {
            get
            {
                return this.lookupFunc;
            }
            set
            {
                this.lookupFunc = value;
            }
        }

        public PrintCellLookup PrintLookUp
        {
            get
            {
                return this.printLookupFunc;
            }
            set
            {
                printLookupFunc = value;
            }
        }

        public object PrintValue
        {
            get
            {
                if (this.DataGridView == null)
                {
                    return null;
                }
                DataGridViewCellStyle inheritedCellStyle = this.GetInheritedStyle(null, this.RowIndex, false);
                return this.GetPrintValue(this.RowIndex, ref inheritedCellStyle, DataGridViewDataErrorContexts.Formatting);


            }
        }

        internal object GetPrintValue(int rowIndex, ref DataGridViewCellStyle cellStyle, DataGridViewDataErrorContexts context)
        {
            if (this.DataGridView == null)
            {
                return null;
            }
            // Reads the value from the cell's own RowIndex while passing rowIndex on for
            // formatting.
            return this.GetPrintValue(this.GetValue(this.RowIndex), rowIndex, ref cellStyle, null, null, context);

        }

        protected virtual object GetPrintValue(object value, int rowIndex, ref DataGridViewCellStyle cellStyle, TypeConverter valueTypeConverter, TypeConverter formattedValueTypeConverter, DataGridViewDataErrorContexts context)
        {
            object storedValue = base.GetValue(rowIndex);

            // The print lookup receives the raw stored value, not the formatted text; without it,
            // printing falls back to the display text, including the display lookup.
            if (printLookupFunc != null)
            {
                return printLookupFunc(storedValue);
            }
            else
            {
                return GetFormattedValue(value, rowIndex, ref cellStyle, valueTypeConverter, formattedValueTypeConverter, context);
            }
        }

        protected override object GetFormattedValue(Object value, int rowIndex, ref DataGridViewCellStyle cellStyle, TypeConverter valueTypeConverter, TypeConverter formattedValueTypeConverter, DataGridViewDataErrorContexts context)
        {
            // The base result is cast to string, so the cell's formatted value type must be string
            // or the cast throws; the lookup then maps that text.
            string v = (string)base.GetFormattedValue(value, rowIndex, ref cellStyle, valueTypeConverter, formattedValueTypeConverter, context);
            if (lookupFunc != null)
            {
                return lookupFunc(v);
            }
            return v;

        }

        public override Object Clone()
        {
            // Copies the delegates onto the clone because the base Clone copies only the standard
            // cell settings.
            calderixDataGridViewLookupCell c = (calderixDataGridViewLookupCell)base.Clone();
            c.LookUp = this.lookupFunc;
            c.PrintLookUp = this.printLookupFunc;
            return c;
        }
    }
}
