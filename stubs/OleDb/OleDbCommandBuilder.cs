// Stand-in for System.Data.OleDb.OleDbCommandBuilder with the Jet provider: lets Mono.Data.Sqlite
// write the adapter's INSERT, UPDATE and DELETE commands from its SELECT.
using Mono.Data.Sqlite;

namespace OleDb
{
    public sealed class OleDbCommandBuilder
    {
        private readonly SqliteCommandBuilder inner;

        public OleDbCommandBuilder(OleDbDataAdapter adapter)
        {
            inner = new SqliteCommandBuilder(adapter.Inner);
        }
    }
}
