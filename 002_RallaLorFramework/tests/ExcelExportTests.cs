/*
 * Tests the HTML-table export of ExcelExportObjects and ExcelExportMatrix. Columns read values
 * through member paths, including the nested "Partner.Age", and through optional formatter
 * lambdas, Decimals settings and filter rows. Text is HTML-escaped and numbers are written in the
 * thread culture. The file export goes through a save dialog that DialogAnswerer fills in and
 * confirms. An empty export must show a message box and make ExportToFile return false. Every
 * expected string assumes the de-DE culture set in the constructor.
 */
using System;
using System.Globalization;
using System.IO;
using System.Text;
using System.Threading;
using RallaLor.Framework.Exceptions;
using RallaLor.Framework.Util;
using Xunit;
using ExcelColumn = RallaLor.Framework.Util.ExcelExportObjects.ExcelColumn;

namespace RallaLor.Framework.Tests
{
    public class ExcelExportTests
    {
        public ExcelExportTests()
        {
            // xUnit builds a new instance for each test, so this runs before every test. Under
            // de-DE, 31.5 is written "31,5" and 2.5 hours with two decimals "2,50".
            Thread.CurrentThread.CurrentCulture = new CultureInfo("de-DE");
        }

        /// <summary>
        /// Builds a one-row export with three columns: a plain member, a path resolved through the
        /// Partner object (giving 40), and a formatter that turns Age 31 into 31.5. The angle
        /// brackets in the name check the escaping to &amp;lt; and &amp;gt;.
        /// </summary>
        private static ExcelExportObjects Players()
        {
            Person anna = new Person { Name = "Anna <A>", Age = 31 };
            anna.Partner = new Person { Name = "Bert", Age = 40 };
            ExcelExportObjects export = new ExcelExportObjects();
            export.Heading = "Spieler";
            export.Data = new object[] { anna };
            export.Columns.Add(new ExcelColumn("Name", "Name"));
            export.Columns.Add(new ExcelColumn("Partner", "Partner.Age"));
            export.Columns.Add(new ExcelColumn("Alter", "Age", v => ((int)v + 0.5).ToString()));
            return export;
        }

        [Fact]
        public void ObjectsExportToStringAndToFile()
        {
            ExcelExportObjects export = Players();
            string table = export.ExportToString();
            // The heading cell spans as many columns as were added, here three.
            Assert.StartsWith("<table border=\"1\"><tr><th colspan=\"3\">Spieler</th></tr>", table);
            Assert.Contains("<tr>" + Environment.NewLine + "<th>Name</th><th>Partner</th><th>Alter</th></tr>", table);
            Assert.Contains("<td>Anna &lt;A&gt;</td><td>40</td><td>31,5</td>", table);

            // A GUID-based temp name keeps runs apart. DialogAnswerer types it into the save
            // dialog's name box and presses Save.
            string file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") + ".xls");
            using (DialogAnswerer dialogs = new DialogAnswerer("Save", file))
            {
                Assert.True(export.ExportToFile());
                // The last recorded window is the message shown after the file was written.
                Assert.Equal("Excel Export: Datei erstellt.", dialogs.Shown[dialogs.Shown.Count - 1]);
            }
            // The file is read back as UTF-16 (Encoding.Unicode). It must hold the same row as the
            // string export and end with a newline after the table.
            string written = File.ReadAllText(file, Encoding.Unicode);
            File.Delete(file);
            Assert.Contains("<td>Anna &lt;A&gt;</td><td>40</td>", written);
            Assert.EndsWith("</table>" + Environment.NewLine, written);
        }

        [Fact]
        public void NumbersFiltersAndWrongMembers()
        {
            Person from = new Person { Age = 18 };
            Person to = new Person { Age = 30 };
            ExcelExportObjects export = new ExcelExportObjects();
            // Data need not be DAOs: a TimeSpan of 2.5 hours is exported through its TotalHours
            // property.
            export.Data = new object[] { TimeSpan.FromHours(2.5) };
            // Decimals = 2 produces the mso-number-format style with 0\.00, and the cell text
            // "2,50".
            export.Columns.Add(new ExcelColumn("Stunden", "TotalHours") { Decimals = 2 });
            // With these two filter objects, the expected filter block is one row, Age from 18 to
            // 30, under a header spanning three columns.
            export.FilterFrom = from;
            export.FilterTo = to;
            string table = export.ExportToString();
            Assert.Contains("<tr><th colspan=\"3\">Filterkriterien</th></tr><tr><td>Age</td><td>18</td><td>30</td></tr>", table);
            Assert.Contains("<td style=\"mso-number-format:Fixed;mso-number-format:0\\.00;\">2,50</td>", table);

            // A member the TimeSpan does not have must make the export throw DevelopmentException.
            export.Columns[0].ValueMember = "Betrag";
            Assert.Throws<DevelopmentException>(() => export.ExportToString());
        }

        [Fact]
        public void MatrixExportsEveryCellUpToTheLastOneSet()
        {
            // The first argument is the column and the second the row: (1,0) lands in row 0 and
            // (0,1) in row 1. Setting (1,0) again replaces "a" with "b". The output covers a 2x2
            // grid, and unset cells become empty td elements.
            ExcelExportMatrix matrix = new ExcelExportMatrix();
            matrix.setValueAt(1, 0, "a");
            matrix.setValueAt(0, 1, 7);
            matrix.setValueAt(1, 0, "b");
            Assert.Equal("b", matrix.getValueAt(1, 0));
            string n = Environment.NewLine;
            Assert.Equal("<table border=\"1\"><tr>" + n + "<td></td>" + n + "<td>b</td>" + n + "</tr>" + n
                + "<tr>" + n + "<td>7</td>" + n + "<td></td>" + n + "</tr>" + n + "</table>", matrix.ExportToString());

            // After Clear, ExportToString returns "" and ExportToFile returns false. Each call
            // shows the no-data box, so two identical messages are recorded.
            matrix.Clear();
            using (DialogAnswerer box = new DialogAnswerer("OK"))
            {
                Assert.Equal("", matrix.ExportToString());
                Assert.False(matrix.ExportToFile());
                Assert.Equal(new[] { "Excel Export: Keine Daten zum Exportieren.", "Excel Export: Keine Daten zum Exportieren." }, box.Shown);
            }
        }
    }
}
