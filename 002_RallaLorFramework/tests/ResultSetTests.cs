/*
 * Tests ResultSet sorting through IBindingList. Sorting a calderixGrid column reorders the
 * ResultSet itself, so another control bound to the same list shows the new order. Null values
 * sort first when ascending and last when descending. Sorting also works on a property of a
 * non-DAO type such as TimeSpan.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using RallaLor.Framework.Controls;
using RallaLor.Framework.Db;
using Xunit;

namespace RallaLor.Framework.Tests
{
    public class ResultSetTests
    {
        /// <summary>
        /// Builds a Person through its setters; a null age supplies the null-sorting cases.
        /// </summary>
        private static Person P(string name, int? age)
        {
            Person p = new Person();
            p.Name = name;
            p.Age = age;
            return p;
        }

        /// <summary>
        /// Concatenates the names in the list's current order, so "cba" means sorted descending by
        /// name.
        /// </summary>
        private static string Names(ResultSet rs)
        {
            string s = "";
            foreach (Person p in rs) s += p.Name;
            return s;
        }

        [Fact]
        public void GridColumnSortsTheBoundResultSet()
        {
            ResultSet rs = new ResultSet();
            rs.Add(P("b", 30));
            rs.Add(P("c", null));
            rs.Add(P("a", 20));
            using (Form f = new Form())
            {
                calderixGrid grid = new calderixGrid();
                f.Controls.Add(grid);
                grid.AddColumn("Name", "Name");
                grid.AddColumn("Alter", "Age");
                grid.DataSource = rs;
                ListBox list = new ListBox { DisplayMember = "Name", DataSource = rs };
                f.Controls.Add(list);
                // The form is shown before sorting, so the grid and the list are live, bound
                // controls when the sort happens.
                f.Show();
                // Descending by Name turns the added order b, c, a into c, b, a.
                grid.Sort(grid.Columns[0], ListSortDirection.Descending);
                Assert.Equal("cba", Names(rs));
                Assert.Equal("c", grid.Rows[0].Cells[0].FormattedValue);
                // another control bound to the list shows the new order too
                Assert.Equal("c", list.GetItemText(list.Items[0]));
            }
        }

        [Fact]
        public void NullsSortFirstAscendingAndLastDescending()
        {
            ResultSet rs = new ResultSet();
            rs.Add(P("b", 30));
            rs.Add(P("c", null));
            rs.Add(P("a", 20));
            rs.Add(P("d", null));
            // The ages are 30, null, 20, null. Ascending puts both nulls first, so the last two
            // names are a (20) then b (30). Descending gives b then a, with the nulls last. The
            // order between the two nulls is not fixed, hence the Substring checks.
            PropertyDescriptor age = TypeDescriptor.GetProperties(typeof(Person))["Age"];
            ((IBindingList)rs).ApplySort(age, ListSortDirection.Ascending);
            Assert.Equal("ab", Names(rs).Substring(2));
            ((IBindingList)rs).ApplySort(age, ListSortDirection.Descending);
            Assert.Equal("ba", Names(rs).Substring(0, 2));
        }

        [Fact]
        public void OtherComparableTypesSortToo()
        {
            // The collection initializer adds TimeSpans directly. Sorting on their long Ticks
            // property must give 1, 2, 3.
            ResultSet rs = new ResultSet { TimeSpan.FromTicks(3), TimeSpan.FromTicks(1), TimeSpan.FromTicks(2) };
            ((IBindingList)rs).ApplySort(TypeDescriptor.GetProperties(typeof(TimeSpan))["Ticks"], ListSortDirection.Ascending);
            Assert.Equal(new object[] { TimeSpan.FromTicks(1), TimeSpan.FromTicks(2), TimeSpan.FromTicks(3) }, rs.ToArray());
        }
    }
}
