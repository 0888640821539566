// Stand-in for System.Data.OleDb.OleDbException: an error reported by the database (here by
// SQLite, kept as the inner exception).
using System.Data.Common;
using Mono.Data.Sqlite;

namespace OleDb
{
    public sealed class OleDbException : DbException
    {
        internal OleDbException(SqliteException inner)
            : base(inner.Message, inner)
        {
        }
    }
}
