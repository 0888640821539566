/*
 * Checks the Jet SQL text that WhereBuilder, SqlStringBuilder and Database.GetTypedValue produce,
 * by comparing it with fixed strings: escaped quotes, a * turned into a LIKE with %, range bounds,
 * IS NULL, ?name? parameters replaced by typed values, and entities compared by their OID. xUnit
 * builds a new instance for each test, so every test starts after the constructor has set the
 * German culture.
 */
using System;
using System.Globalization;
using System.Threading;
using RallaLor.Framework.Db;
using Xunit;

namespace RallaLor.Framework.Tests
{
    public class SqlTextTests
    {
        public SqlTextTests()
        {
            // A German desktop: decimals must still get a dot in SQL.
            Thread.CurrentThread.CurrentCulture = new CultureInfo("de-DE");
        }

        [Fact]
        public void SearchAndUpdateStatementsAreBuiltAsJetSql()
        {
            // Per the expected text, a value holding * becomes LIKE with %, a null value gives IS
            // NULL, and AddRange with true keeps both ends (>= and <=).
            WhereBuilder where = new WhereBuilder();
            where.AddValue("Name", "O'Neil", "=");
            where.AddValue("City", "Ber*", "=");
            where.AddRange("Age", 18, 30, true);
            where.AddValue("Left", null, "=");
            SqlStringBuilder select = new SqlStringBuilder("SELECT [Name] FROM Persons");
            select.Append(where.Text());
            Assert.Equal("SELECT [Name] FROM Persons WHERE Name = 'O''Neil' AND City LIKE 'Ber%' AND Age>=18 AND Age<=30 AND Left IS NULL", select.ToString());

            Guid oid = Guid.NewGuid();
            SqlStringBuilder update = new SqlStringBuilder();
            update.Append("UPDATE Persons SET [Points]=?Points?, [Partner]=?Partner? WHERE OID=?OID?");
            // Under de-DE, 12.5m would print as 12,5, but the assertion expects 12.5; the Guid is
            // expected in its N form, 32 hex digits without dashes.
            update.Params.Add("Points", 12.5m);
            update.Params.Add("Partner", null);
            update.Params.Add("OID", oid);
            Assert.Equal("UPDATE Persons SET [Points]=12.5, [Partner]=NULL WHERE OID='" + oid.ToString("N") + "'", update.ToString());
        }

        [Fact]
        public void TypedValuesFollowJetRules()
        {
            // The 500 ms are dropped, and the date is written month/day/year between # signs.
            Assert.Equal("#03/07/2024 09:05:01#", Database.GetTypedValue(new DateTime(2024, 3, 7, 9, 5, 1, 500)));
            Assert.Equal("-0.25", Database.GetTypedValue(-0.25m));
            Assert.Equal("True", Database.GetTypedValue(true));
            Assert.Equal("-3", Database.GetTypedValue(-3));
            // Each of the two quotes is doubled, which gives four, and the whole is wrapped in
            // quotes.
            Assert.Equal("'a''''b'", Database.GetTypedValue("a''b"));
            Guid g = new Guid("0F8FAD5B-D9CB-469F-A165-70867728950E");
            Assert.Equal("'0f8fad5bd9cb469fa16570867728950e'", Database.GetTypedValue(g));
            Assert.Equal("", Database.GetTypedValue(null));
        }

        [Fact]
        public void EntitiesCompareByOidAndOpenRangesHaveOneBound()
        {
            Person partner = new Person();
            partner.OID = Guid.NewGuid();
            WhereBuilder where = new WhereBuilder();
            Assert.Equal("", where.Text());
            where.AddValue("Partner", partner, "<>");
            where.AddRange("Age", null, 30, false);
            where.AddRange("", 1, 2, false);
            where.AddText(" OR Age=99");
            Assert.Equal(" WHERE Partner = '" + partner.OID.Value.ToString("N") + "' AND Age<30 OR Age=99", where.Text());
            where.Clear();
            Assert.Equal("", where.Text());
        }
    }
}
