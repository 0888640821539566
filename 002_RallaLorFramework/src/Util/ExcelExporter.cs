/*
 * Writes tabular data as an HTML table that Excel can open, either saved under an .xls name or
 * returned as a string. The abstract ExcelExporter owns the outer table tag, the save dialog and
 * the user messages, and asks a subclass through hasData and getTableContent for the rows.
 * ExcelExportObjects builds those rows by reflection: each ExcelColumn reads one property, or a
 * dotted property path, from every object in Data. Optional FilterFrom and FilterTo objects add a
 * block listing the filter values that were set. Columns, Heading, Data and the filters must be
 * set before an export, and nothing is cached between calls.
 */
using System;
using System.IO;
using System.Collections.Generic;
using System.Text;
using RallaLor.Framework.Gui;
using System.Windows.Forms;
using RallaLor.Framework.Exceptions;
using System.Reflection;

namespace RallaLor.Framework.Util
{
    public abstract class ExcelExporter
    {
        protected abstract bool hasData();
        protected abstract string getTableContent();

        internal static string Esc(string content)
        {
            // Trims, then replaces angle brackets with entities; null content throws
            // NullReferenceException.
            return content.Trim().Replace("<", "&lt;").Replace(">", "&gt;");
        }

        protected string GetFilename() 
        {
            SaveFileDialog sfd = new SaveFileDialog();
            sfd.CheckPathExists = true;
            sfd.Filter = "Excel-Datei (*.xls)|*.xls";
            // Returns null when the user cancels; because of the overwrite prompt, an existing
            // file is replaced only after the user confirms.
            sfd.OverwritePrompt = true;
            if (sfd.ShowDialog() == DialogResult.OK)
            {
                return sfd.FileName;
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// Checks for data, then asks for a file name, then writes; returns true only after the
        /// file is written and the info message is shown.
        /// </summary>
        public bool ExportToFile()
        {
            if (hasData())
            {
                string filename = GetFilename();
                if (filename != null)
                {
                    try
                    {
                        // Encoding.Unicode writes UTF-16 with a byte order mark.
                        using (StreamWriter file = new StreamWriter(filename, false, Encoding.Unicode))
                        {
                            file.WriteLine("<table border=\"1\">");
                            // getTableContent runs inside the try, so any exception from it is
                            // reported as a write failure unless it is a DevelopmentException.
                            file.WriteLine(getTableContent());
                            file.WriteLine("</table>");
                            file.Close();
                        }
                        MsgBox.Info("Datei erstellt.", "Excel Export");
                        return true;
                    }
                    catch (DevelopmentException)
                    {
                        // DevelopmentException, thrown by ExcelColumn for a misspelled property,
                        // reaches the caller instead of turning into the write-error message.
                        throw;
                    }
                    catch 
                    {
                        // Any other failure, such as a locked or read-only file, shows the
                        // permission message and returns false.
                        MsgBox.Error("Datei konnte nicht erstellt werden. Prüfen Sie, ob Sie Schreibrechte für die Datei haben.", "Excel Export");
                        return false;
                    }
                }
                else
                {
                    return false;
                }
            }
            else
            {
                // With no data, this warns and returns false without opening the save dialog.
                MsgBox.Warn("Keine Daten zum Exportieren.", "Excel Export");
                return false;
            }
        }
        public string ExportToString()
        {
            // Same markup as the file, but without line breaks around the table tags; with no data
            // it warns and returns an empty string rather than null.
            if (hasData())
            {
                string result ="";

                result = "<table border=\"1\">";
                result += (getTableContent());
                result += ("</table>");
                return result;
            }
            else
            {
                MsgBox.Warn("Keine Daten zum Exportieren.", "Excel Export");
                return "";
            }
        }
    }

    /// <summary>
    /// Erzeugt eine Excel-Tabelle anhand 
    /// </summary>
    public class ExcelExportObjects : ExcelExporter
    {
        /// <summary>
        /// One output column: a header, a property name or dotted path read from each row object,
        /// an optional lookup that maps the read value before formatting, and a decimal count for
        /// numbers.
        /// </summary>
        public class ExcelColumn
        {
            public delegate string ValueLookupHandler(object value);
            /// <summary>
            /// Set by the three-argument constructor; if more handlers are added, only the last
            /// handler's result is used.
            /// </summary>
            public event ValueLookupHandler ValueLookup;

            private string mHeader = "";
            private string mValueMember = "";
            public ExcelColumn(string Header, string ValueMember)
            {
                mHeader = Header;
                mValueMember = ValueMember;
            }
            public ExcelColumn(string Header, string ValueMember, ValueLookupHandler ValueLookup)
            {
                mHeader = Header;
                mValueMember = ValueMember;
                this.ValueLookup = ValueLookup;
            }
            public string Header
            {
                get { return mHeader; }
                set { mHeader = value; }
            }
            public string ValueMember
            {
                get { return mValueMember; }
                set { mValueMember = value; }
            }

            /// <summary>
            /// Used only for double and decimal values; 0 or less writes whole numbers.
            /// </summary>
            private int mDecimals;
            public int Decimals
            {
                get { return mDecimals; }
                set { mDecimals = value; }
            }

            public string GetHeaderCell() 
            {
                return "<th>" + Esc(mHeader) + "</th>";
            }

            internal string GetTableCell(object vo) 
            {
                object val;
                // An unknown property makes GetProperty return null and throw here; a null row
                // object throws here too, and both are rethrown as DevelopmentException naming the
                // member.
                try
                {
                    if (mValueMember.Contains("."))
                    {
                        val = GetDeepDaoAttribute(mValueMember, vo);
                    }
                    else
                    {
                        val = vo.GetType().GetProperty(mValueMember).GetValue(vo, null);
                    }
                }
                catch (Exception e)
                {
                    throw new DevelopmentException("Problem mit dem VO-Attribut: " + mValueMember + ". Richtig geschrieben?", e);
                }
                // The lookup sees the raw property value, possibly null, and its result is
                // formatted like a plain value.
                if (ValueLookup != null) 
                {
                    val = ValueLookup(val);
                }
                // A null value becomes an empty cell.
                if (val == null) val = "";

                // Only double and decimal get a number format; int, float and other types are
                // written with ToString.
                if (val is double || val is decimal)
                {
                    string dec = "";
                    // Example: Decimals 2 builds "0.00", so 3.14159 is written as 3.14 (with the
                    // current culture's decimal separator), and the style gets
                    // mso-number-format:0\.00.
                    if (mDecimals > 0)
                    {
                        dec = "0.";
                        for (int i = 0; i < mDecimals; i++)
                            dec += "0";
                    }
                    else
                    {
                        dec = "0";
                    }
                    string valStr = Convert.ToDouble(val).ToString(dec);
                    return "<td style=\"mso-number-format:Fixed;mso-number-format:" + dec.Replace(".", "\\.") + ";\">" + Esc(valStr) + "</td>";
                }
                else
                {
                    return "<td>" + Esc(val.ToString()) + "</td>";
                }
            }

            /// <summary>
            /// Walks the path one segment per call: "A.B.C" reads A, then recurses with "B.C", then
            /// reads B and returns its C.
            /// </summary>
            private object GetDeepDaoAttribute(string valueMember, object vo)
            {
                string nextAttr = valueMember.Substring(0, valueMember.IndexOf("."));
                valueMember = valueMember.Remove(0, valueMember.IndexOf(".") + 1);
                object nextVo = vo.GetType().GetProperty(nextAttr).GetValue(vo, null);
                if (valueMember.Contains("."))
                {
                    return GetDeepDaoAttribute(valueMember, nextVo);
                }
                // A null intermediate value makes GetType throw on the next step, which
                // GetTableCell turns into a DevelopmentException.
                return nextVo.GetType().GetProperty(valueMember).GetValue(nextVo, null);
            }
        }

        private List<ExcelColumn> mColumns = new List<ExcelColumn>();
        /// <summary>
        /// Output columns follow this list's order; AutoCreateColumns appends to it, so calling it
        /// twice duplicates columns.
        /// </summary>
        public List<ExcelColumn> Columns
        {
            get { return mColumns; }
            set { mColumns = value; }
        }

        private string mHeading = "";
        public string Heading
        {
            get { return mHeading; }
            set { mHeading = value; }
        }

        public void AutoCreateColumns(object ValueObject, bool excludeBaseProperties) 
        {
            if (excludeBaseProperties)
            {
                // True leaves out properties named OID, CreatedBy, CreatedAt, ModifiedBy and
                // ModifiedAt.
                this.AutoCreateColumns(ValueObject, new string[] { "OID", "CreatedBy", "CreatedAt", "ModifiedBy", "ModifiedAt" });
            }
            else
            {
                this.AutoCreateColumns(ValueObject, null);
            }
        }

        public void AutoCreateColumns(object ValueObject, string[] excludes) 
        {
            // Adds one column per public property, with the property name as both header and
            // member; GetProperties returns them in no guaranteed order.
            foreach (PropertyInfo p in ValueObject.GetType().GetProperties())
            {
                if (!Exists(excludes, p.Name))
                {
                    mColumns.Add(new ExcelColumn(p.Name, p.Name));
                }
            }
        }

        /// <summary>
        /// Exact, case-sensitive match; a null list excludes nothing, and a null entry throws.
        /// </summary>
        private bool Exists(string[] values, string value) 
        {
            if (values == null) return false;
            foreach (string s in values)
            {
                if (s.Equals(value)) return true;
            }
            return false;
        }

        private object mFilterFrom;
        /// <summary>
        /// Read by reflection in GetFilter; the filter block appears only when FilterFrom is set,
        /// and FilterTo alone is ignored.
        /// </summary>
        public object FilterFrom
        {
            get { return mFilterFrom; }
            set { mFilterFrom = value; }
        }
        
        private object mFilterTo;
        public object FilterTo
        {
            get { return mFilterTo; }
            set { mFilterTo = value; }
        }
        
        private object[] mData;
        public object[] Data
        {
            get { return mData; }
            set { mData = value; }
        }

        protected override bool hasData() 
        {
            // An unset or empty Data array counts as no data, so ExportToFile warns instead of
            // writing a table with only headers.
            return mData != null && mData.Length > 0;
        }

        protected override string getTableContent()
        {
            StringBuilder tableContent = new StringBuilder();
            if (mHeading != null && mHeading.Length > 0)
            {
                // The heading spans every column; with no columns, the colspan is 0.
                tableContent.AppendLine("<tr><th colspan=\"" + mColumns.Count + "\">" + Esc(mHeading) + "</th></tr>");
            }
            // A timestamp in the current culture's default format, written on every export.
            tableContent.AppendLine("<tr><td colspan=\"" + mColumns.Count + "\">Erstellt am: " + DateTime.Now.ToString() + "</td></tr>");

            // An empty row, used as a spacer before the filter block or the header row.
            tableContent.AppendLine("<tr></tr>");
            if (mFilterFrom != null)
            {
                tableContent.AppendLine(GetFilter());
            }
            tableContent.AppendLine("<tr>");
            foreach (ExcelColumn col in mColumns)
            {
                tableContent.Append(col.GetHeaderCell());
            }
            tableContent.AppendLine("</tr>");
            // Each object in Data gives one row, with cells in Columns order; a null object throws
            // DevelopmentException from GetTableCell.
            foreach (object vo in mData)
            {
                tableContent.AppendLine("<tr>");
                foreach (ExcelColumn col in mColumns)
                {
                    tableContent.Append(col.GetTableCell(vo));
                }
                tableContent.AppendLine("</tr>");
            }

            return tableContent.ToString();
        }

        /// <summary>
        /// Durchsucht mFilterFrom und mFilterTo nach den über HasBeenSet-Attribute gesetzten Werten und zeigt sie im Excel an.
        /// </summary>
        private string GetFilter() 
        {
            StringBuilder filterString = new StringBuilder();

            List<string> filterCriteria = new List<string>();
            List<string> filterToCells = new List<string>();

            // Counts only the to-values that were actually set; this decides whether a third
            // column is drawn at all.
            int filterToValueCount = 0;

            // Filterkriterien von filterFrom und filterTo auslesen
            foreach (PropertyInfo setProperty in mFilterFrom.GetType().GetProperties())
            {
                // A property named XHasBeenSet marks whether X is set; it must be bool, and
                // FilterTo must have the same properties as FilterFrom, or the cast or GetValue
                // throws.
                if (setProperty.Name.EndsWith("HasBeenSet"))
                {
                    // A criterion is listed when it is set on either object; for example, a value
                    // set only in FilterTo still gets a row with an empty from-cell.
                    if ((bool)setProperty.GetValue(mFilterFrom, null) || (mFilterTo != null && (bool)setProperty.GetValue(mFilterTo, null)))
                    {
                        // find property, which is set
                        PropertyInfo propSet = mFilterFrom.GetType().GetProperty(setProperty.Name.Remove(setProperty.Name.Length - 10));

                        // propSet is the flag's name without its ten-character "HasBeenSet"
                        // suffix; if no such property exists, propSet is null and this line
                        // throws.
                        filterCriteria.Add("<td>" + Esc(propSet.Name) + "</td>");

                        if ((bool)setProperty.GetValue(mFilterFrom, null))
                        {
                            string tableCell = "";
                            tableCell += "<td>";
                            tableCell += Esc(propSet.GetValue(mFilterFrom, null) == null ? "" : propSet.GetValue(mFilterFrom, null).ToString());
                            tableCell += "</td>";
                            // Appends the from-value cell to the row just started.
                            filterCriteria[filterCriteria.Count - 1] += tableCell;
                        }
                        else
                        {
                            filterCriteria[filterCriteria.Count - 1] += "<td></td>";
                        }

                        // Whenever FilterTo is set, filterToCells gets one entry per criterion,
                        // keeping it index-aligned with filterCriteria for the loop below.
                        if (mFilterTo != null)
                        {
                            if ((bool)setProperty.GetValue(mFilterTo, null))
                            {
                                string cell;

                                cell = "";
                                cell += "<td>";
                                cell += Esc(propSet.GetValue(mFilterTo, null) == null ? "" : propSet.GetValue(mFilterTo, null).ToString());
                                cell += "</td>";

                                filterToCells.Add(cell);
                                filterToValueCount++;
                            }
                            else
                            {
                                filterToCells.Add("<td></td>");
                            }
                        }
                    }
                }
            }

            // Filterkriterien-Tabelle anlegen
            if (filterCriteria.Count > 0 || filterToValueCount > 0)
            {
                // Three columns when at least one to-value exists; otherwise only the name and the
                // from-value.
                if (filterCriteria.Count > 0 && filterToValueCount > 0)
                {
                    filterString.Append("<tr><th colspan=\"3\">");
                 }
                else
                {
                    filterString.Append("<tr><th colspan=\"2\">");
                }
                filterString.Append("Filterkriterien");
                filterString.Append("</th></tr>");

                for (int i = 0; i < filterCriteria.Count; i++)
                {
                    filterString.Append("<tr>");
                    filterString.Append(filterCriteria[i]);
                    
                    if (filterToValueCount > 0)
                    {
                        // filterToCells[i] exists here, because a positive count means FilterTo
                        // was set, and then every criterion added a to-cell.
                        filterString.Append(filterToCells[i]);
                    }
                    filterString.Append("</tr>");
                }

                // A spacer row after the block; with no criteria, the method returns an empty
                // string.
                filterString.Append("<tr></tr>");
            }

            return filterString.ToString();
        }
    }
}
