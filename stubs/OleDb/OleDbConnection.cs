// Stand-in for System.Data.OleDb.OleDbConnection with the Jet provider: opens the database file
// named in the Jet connection string through Mono.Data.Sqlite (the file is a SQLite database).
using System.Data;
using System.Data.Common;
using Mono.Data.Sqlite;

namespace OleDb
{
    public sealed class OleDbConnection
    {
        internal readonly SqliteConnection Inner = new SqliteConnection();

        private string connectionString = "";

        public OleDbConnection()
        {
        }

        public OleDbConnection(string connectionString)
        {
            ConnectionString = connectionString;
        }

        /// <summary>
        /// The Jet string, e.g. "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\x\a.sdb". Its file
        /// is opened as SQLite: Guids stored as text, and a missing file is an error as with Jet.
        /// </summary>
        public string ConnectionString
        {
            get { return connectionString; }
            set
            {
                connectionString = value;
                DbConnectionStringBuilder jet = new DbConnectionStringBuilder();
                jet.ConnectionString = value;
                object file;
                jet.TryGetValue("Data Source", out file);
                Inner.ConnectionString = "Data Source=" + ((string)file ?? "").Replace('\\', '/') +
                    ";Version=3;BinaryGUID=False;FailIfMissing=True";
            }
        }

        public ConnectionState State
        {
            get { return Inner.State; }
        }

        /// <summary>
        /// Jet enforces the relations of the database; SQLite does so only when told after each open.
        /// </summary>
        public void Open()
        {
            try
            {
                Inner.Open();
                using (SqliteCommand pragma = Inner.CreateCommand())
                {
                    pragma.CommandText = "PRAGMA foreign_keys=ON";
                    pragma.ExecuteNonQuery();
                }
            }
            catch (SqliteException e)
            {
                throw new OleDbException(e);
            }
        }

        public void Close()
        {
            Inner.Close();
        }

        public OleDbCommand CreateCommand()
        {
            return new OleDbCommand(null, this);
        }

        public OleDbTransaction BeginTransaction()
        {
            try
            {
                return new OleDbTransaction(Inner.BeginTransaction());
            }
            catch (SqliteException e)
            {
                throw new OleDbException(e);
            }
        }
    }
}
