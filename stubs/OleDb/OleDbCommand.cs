// Stand-in for System.Data.OleDb.OleDbCommand with the Jet provider: runs the statement through
// Mono.Data.Sqlite, with Jet's date literals rewritten into the form SQLite stores.
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace OleDb
{
    public sealed class OleDbCommand
    {
        internal readonly SqliteCommand Inner = new SqliteCommand();

        private OleDbConnection connection;
        private OleDbTransaction transaction;

        public OleDbCommand(string cmdText, OleDbConnection connection)
        {
            CommandText = cmdText;
            Connection = connection;
        }

        public string CommandText
        {
            get { return Inner.CommandText; }
            // The getter returns the rewritten text, not the text that was set, unlike
            // System.Data.OleDb, which keeps CommandText as given.
            set { Inner.CommandText = JetToSqlite(value); }
        }

        public OleDbConnection Connection
        {
            get { return connection; }
            set
            {
                connection = value;
                Inner.Connection = value == null ? null : value.Inner;
            }
        }

        public OleDbTransaction Transaction
        {
            get { return transaction; }
            set
            {
                transaction = value;
                Inner.Transaction = value == null ? null : value.Inner;
            }
        }

        public int ExecuteNonQuery()
        {
            try
            {
                return Inner.ExecuteNonQuery();
            }
            catch (SqliteException e)
            {
                throw new OleDbException(e);
            }
        }

        public OleDbDataReader ExecuteReader()
        {
            try
            {
                return new OleDbDataReader(Inner.ExecuteReader());
            }
            catch (SqliteException e)
            {
                throw new OleDbException(e);
            }
        }

        /// <summary>
        /// Quoted strings are matched first so that they stay as they are.
        /// </summary>
        private static readonly Regex JetDate =
            new Regex(@"'(?:[^']|'')*'|#(\d\d)/(\d\d)/(\d{4}) (\d\d:\d\d:\d\d)#");

        /// <summary>
        /// #12/24/2008 18:30:00# becomes '2008-12-24 18:30:00'.
        /// </summary>
        internal static string JetToSqlite(string sql)
        {
            if (sql == null) return null;
            // Only #MM/dd/yyyy HH:mm:ss# is rewritten; a shorter Jet literal such as #3/7/2024#,
            // which Jet accepts, reaches SQLite unchanged.
            return JetDate.Replace(sql, m => m.Groups[1].Success
                ? "'" + m.Groups[3].Value + "-" + m.Groups[1].Value + "-" + m.Groups[2].Value + " " + m.Groups[4].Value + "'"
                : m.Value);
        }
    }
}
