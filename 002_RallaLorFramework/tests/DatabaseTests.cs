/*
 * Exercises create, find, update and delete through the shared Database, together with its checks.
 * These are ModifiedAt against stale copies, natural-key clashes, the CurrentKeys counter for new
 * rows and rollback of statement batches. Most calls run inside MessageBoxes, and the test asserts
 * that no box appeared, because Database reports SQL errors in message boxes. The constructor
 * points Database at a fresh temp file and creates the three tables; Dispose closes the connection
 * before deleting the file.
 */
using System;
using System.Collections.Generic;
using System.Data.Common;
using System.IO;
using RallaLor.Framework.Dao;
using RallaLor.Framework.Db;
using RallaLor.Framework.Exceptions;
using Xunit;

namespace RallaLor.Framework.Tests
{
    /// <summary>
    /// DAO persistence through Database.Instance on a database file of its own per test. Database
    /// is one shared instance: every test class that uses it belongs to the collection "Database".
    /// </summary>
    [Collection("Database")]
    public class DatabaseTests : IDisposable
    {
        /// <summary>
        /// The caller's DAO: Name must be unique, Number is drawn from the key counter.
        /// </summary>
        public class Member : EntityDao
        {
            public override string DBTable() { return "Members"; }

            [Persistent]
            public string Name { get; set; }
            /// <summary>
            /// Only when true does Name serve as search criterion or update value; Create stores
            /// Name without it.
            /// </summary>
            public bool NameHasBeenSet { get; set; }

            [Persistent]
            public int Number { get; set; }
            public bool NumberHasBeenSet { get; set; }

            /// <summary>
            /// A second member with the same Name makes create and update throw
            /// NaturalKeyException.
            /// </summary>
            public override List<string> NaturalKeys() { return new List<string> { "Name" }; }

            /// <summary>
            /// Create fills Number from the counter in CurrentKeys: 1, 2, 3 in order of creation in
            /// an empty database.
            /// </summary>
            public override string CurrentKey() { return "Number"; }
        }

        /// <summary>
        /// GetTempFileName creates an empty file, which serves as this test's database file.
        /// </summary>
        private readonly string file = Path.GetTempFileName();
        /// <summary>
        /// One instance for all tests, hence the collection and the reset in the constructor.
        /// </summary>
        private readonly Database db = Database.Instance;

        public DatabaseTests()
        {
            // Any connection left open by an earlier test is closed before Database is pointed at
            // this test's file.
            db.CloseDatabase();
            db.ConnectionString = "";
            db.AccessFilename = file;
            // Every table carries the EntityDao audit columns. OID is the primary key, so the
            // database refuses a second row with the same OID, which BatchRollsBackOnError relies
            // on.
            const string audit = "OID TEXT PRIMARY KEY, CreatedBy TEXT, CreatedAt DATETIME, ModifiedBy TEXT, ModifiedAt DATETIME";
            Assert.Empty(MessageBoxes(() =>
            {
                db.ExecuteSQL("CREATE TABLE Members (" + audit + ", Name TEXT, Number INT)");
                db.ExecuteSQL("CREATE TABLE CurrentKeys (" + audit + ", Entity TEXT, CurrentValue INT)");
                db.ExecuteSQL("CREATE TABLE Persons (" + audit + ", Name TEXT, Age INT, Active BIT, Born DATETIME, Partner TEXT)");
            }));
        }

        public void Dispose()
        {
            db.CloseDatabase();
            // Closing first releases the file before it is deleted.
            File.Delete(file);
        }

        /// <summary>
        /// Runs the action, closes the message boxes it shows (Database reports SQL errors in
        /// them) and returns what they said.
        /// </summary>
        private static List<string> MessageBoxes(Action action)
        {
            // The answerer closes each box shown while it exists and records its text in Shown.
            using (DialogAnswerer answerer = new DialogAnswerer("OK"))
            {
                action();
                return answerer.Shown;
            }
        }

        private Member Create(string name)
        {
            // CreateDao returns the stored copy, with OID and Number filled.
            return (Member)db.CreateDao(new Member { Name = name });
        }

        private static string Insert(string oid, string name)
        {
            // Bypasses CreateDao, so no natural-key check, counter or audit values apply; the row
            // gets only OID and Name.
            SqlStringBuilder insert = new SqlStringBuilder("INSERT INTO Members (OID, Name) VALUES (?OID?, ?Name?)");
            insert.Params.Add("OID", oid);
            insert.Params.Add("Name", name);
            return insert.ToString();
        }

        private static Member Criteria(string name)
        {
            // Only fields whose HasBeenSet flag is true become criteria; the other properties are
            // ignored.
            return new Member { Name = name, NameHasBeenSet = true };
        }

        private static Member Number(int number)
        {
            return new Member { Number = number, NumberHasBeenSet = true };
        }

        [Fact]
        public void CreateFindUpdateDelete()
        {
            Assert.Empty(MessageBoxes(() =>
            {
                Member anna = Create("Anna");
                Create("Bernd");
                Create("Berta");

                Assert.Equal("Anna", ((Member)db.FindByCriteria(Criteria("Anna"))[0]).Name);
                // A trailing * acts as wildcard, so "Be*" matches Bernd and Berta.
                Assert.Equal(2, db.FindByCriteria(Criteria("Be*")).Count);
                Member found = (Member)db.FindByPrimaryKey(new Member { OID = anna.OID });
                Assert.Equal("Anna", found.Name);
                // Bounds are the Numbers 2 and 3. With true both ends are included, so Bernd and
                // Berta are found; with false, 1 to 3 leaves only Bernd.
                ResultSet range = db.FindInRange(Number(2), Number(3), new Member(), true);
                Assert.Equal(new[] { "Bernd", "Berta" }, new[] { ((Member)range[0]).Name, ((Member)range[1]).Name });
                Assert.Single(db.FindInRange(Number(1), Number(3), new Member(), false));
                ResultSet all = db.FindBySQL(new Member(), "SELECT * FROM Members ORDER BY Name DESC");
                Assert.Equal("Berta", ((Member)all[0]).Name);

                found.Name = "Anne";
                found.NameHasBeenSet = true;
                db.UpdateDao(found);
                Assert.Equal("Anne", ((Member)db.FindByPrimaryKey(new Member { OID = anna.OID })).Name);

                db.DeleteDao(db.FindByPrimaryKey(new Member { OID = anna.OID }));
                // After a delete, FindByPrimaryKey returns null instead of throwing.
                Assert.Null(db.FindByPrimaryKey(new Member { OID = anna.OID }));
                // Removes every row matching the set fields, here only Bernd, so Berta is the one
                // row left.
                db.DeleteByCriteria(Criteria("Bernd"));
                Assert.Equal("Berta", ((Member)db.FindBySQL(new Member(), "SELECT * FROM Members")[0]).Name);
                Assert.Single(db.FindBySQL(new Member(), "SELECT * FROM Members"));
            }));
        }

        [Fact]
        public void UpdateChecksModifiedAt()
        {
            Assert.Empty(MessageBoxes(() =>
            {
                Member saved = Create("Anna");
                // the copy that Create and Update hand back is the one to save next
                saved.Name = "Anne";
                saved.NameHasBeenSet = true;
                saved = (Member)db.UpdateDao(saved);
                saved.Name = "Anja";
                // Each returned copy carries the new ModifiedAt, so it can be saved again without
                // a conflict.
                saved = (Member)db.UpdateDao(saved);

                Member stale = (Member)saved.Clone();
                // A copy one minute older than the stored ModifiedAt is rejected for update and
                // delete alike, and the row keeps "Anja".
                stale.ModifiedAt = saved.ModifiedAt.AddMinutes(-1);
                stale.Name = "Alte";
                Assert.Throws<DataOutOfDateException>(() => db.UpdateDao(stale));
                Assert.Throws<DataOutOfDateException>(() => db.DeleteDao(stale));
                Assert.Equal("Anja", ((Member)db.FindByPrimaryKey(new Member { OID = saved.OID })).Name);

                db.DeleteDao(saved);
                // Once the row is gone, an update throws ObjectNotFoundException rather than
                // DataOutOfDateException.
                Assert.Throws<ObjectNotFoundException>(() => db.UpdateDao(saved));

                // a save with nothing changed keeps ModifiedAt, so the next save goes through
                Guid oid = Guid.NewGuid();
                // Inserted by SQL, so the row has no audit values and ModifiedAt is unset.
                db.ExecuteSQL(Insert(oid.ToString("N"), "Carla"));
                // No HasBeenSet flag is true, so this update changes nothing.
                Member carla = (Member)db.UpdateDao(db.FindByPrimaryKey(new Member { OID = oid }));
                carla.Name = "Carlotta";
                carla.NameHasBeenSet = true;
                // Must go through although the row was never stamped with a ModifiedAt.
                db.UpdateDao(carla);
            }));
        }

        [Fact]
        public void PartnersAreReadAndKeptInDeleteCriteria()
        {
            Assert.Empty(MessageBoxes(() =>
            {
                Person anna = (Person)db.CreateDao(new Person { Name = "Anna" });
                Person bernd = (Person)db.CreateDao(new Person { Name = "Bernd", Partner = anna });
                // With true the partner comes back filled, so its Name, Anna, can be read.
                Assert.Equal("Anna", ((Person)db.FindByCriteria(new Person { OID = bernd.OID }, true)[0]).Partner.Name);

                // a partner that was never stored is no condition to drop: nothing is deleted
                Assert.Throws<DataAccessException>(() => db.DeleteByCriteria(new Person { Name = "Bernd", Partner = new Person() }));
                // Both persons are still stored.
                Assert.Equal(2, db.FindBySQL(new Person(), "SELECT * FROM Persons").Count);
            }));
        }

        [Fact]
        public void NaturalKeyClash()
        {
            Assert.Empty(MessageBoxes(() =>
            {
                Create("Anna");
                Member bernd = Create("Bernd");

                NaturalKeyException e = Assert.Throws<NaturalKeyException>(() => Create("Anna"));
                // The exception names the clashing properties as NaturalKeys lists them.
                Assert.Equal(new List<string> { "Name" }, e.NaturalKeys);
                bernd.Name = "Anna";
                bernd.NameHasBeenSet = true;
                Assert.Throws<NaturalKeyException>(() => db.UpdateDao(bernd));
                // saving a member under its own name is no clash
                bernd.Name = "Bernd";
                db.UpdateDao(bernd);
                Assert.Equal(2, db.FindBySQL(new Member(), "SELECT * FROM Members").Count);
            }));
        }

        [Fact]
        public void KeyCounterNumbersNewRows()
        {
            Assert.Empty(MessageBoxes(() =>
            {
                Assert.Equal(1, Create("Anna").Number);
                Assert.Equal(2, Create("Bernd").Number);
                // a refused insert gives its number back
                Assert.Throws<NaturalKeyException>(() => Create("Anna"));
                // Carla gets 3, not 4, because the refused Anna gave its number back.
                Assert.Equal(3, Create("Carla").Number);
                Assert.Equal("Carla", ((Member)db.FindByCriteria(Number(3))[0]).Name);
                db.ExecuteSQL("CREATE UNIQUE INDEX MemberNumbers ON Members (Number)");
                // A unique index on Number plus a hand-made row holding 4 make the next counter
                // value collide in the database itself, not in the natural-key check.
                db.ExecuteSQL("INSERT INTO Members (OID, Name, Number) VALUES ('x', 'Dora', 4)");
            }));

            // an insert that the database refuses fails as a whole and gives its number back
            Assert.Single(MessageBoxes(() => Assert.Throws<DataAccessException>(() => Create("Emil"))));
            // Removing the blocking row frees 4, which Emil then gets, so the failed insert did
            // not use up the number.
            db.ExecuteSQL("DELETE FROM Members WHERE OID='x'");
            Assert.Equal(4, Create("Emil").Number);
        }

        [Fact]
        public void BatchRollsBackOnError()
        {
            List<string> shown = MessageBoxes(() =>
            {
                // Anna with OID 1 is committed in a batch of her own.
                db.ExecuteSQL(new List<string> { Insert("1", "Anna") });
                // the failed statement is reported in a message box, then the exception is rethrown
                Assert.ThrowsAny<DbException>(() => db.ExecuteSQL(new List<string> { Insert("2", "Bernd"), Insert("1", "Doppelt") }));
            });

            // Exactly one box appeared, and it quotes the failing statement with the duplicate OID
            // 1.
            Assert.Contains(Insert("1", "Doppelt"), Assert.Single(shown));
            ResultSet all = db.FindBySQL(new Member(), "SELECT * FROM Members");
            // Bernd, inserted earlier in the failed batch, was rolled back, so only Anna remains.
            Assert.Equal("Anna", ((Member)Assert.Single(all)).Name);
        }
    }
}
