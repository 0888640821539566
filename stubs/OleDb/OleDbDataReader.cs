// Stand-in for System.Data.OleDb.OleDbDataReader with the Jet provider: reads the rows of a
// Mono.Data.Sqlite reader.
using Mono.Data.Sqlite;

namespace OleDb
{
    /// <summary>
    /// Unlike the real OleDbDataReader, this class is no DbDataReader and not IDisposable.
    /// </summary>
    public sealed class OleDbDataReader
    {
        private readonly SqliteDataReader inner;

        internal OleDbDataReader(SqliteDataReader inner)
        {
            this.inner = inner;
        }

        public int FieldCount
        {
            get { return inner.FieldCount; }
        }

        public object this[int ordinal]
        {
            get { return inner[ordinal]; }
        }

        public string GetName(int ordinal)
        {
            return inner.GetName(ordinal);
        }

        public void Close()
        {
            inner.Close();
        }

        public bool Read()
        {
            try
            {
                return inner.Read();
            }
            catch (SqliteException e)
            {
                throw new OleDbException(e);
            }
        }
    }
}
