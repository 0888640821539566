// Stand-in for System.Data.OleDb.OleDbTransaction with the Jet provider: a Mono.Data.Sqlite
// transaction.
using Mono.Data.Sqlite;

namespace OleDb
{
    /// <summary>
    /// Unlike the real OleDbTransaction, this has no Dispose and isn't IDisposable.
    /// </summary>
    public sealed class OleDbTransaction
    {
        internal readonly SqliteTransaction Inner;

        internal OleDbTransaction(SqliteTransaction inner)
        {
            Inner = inner;
        }

        public void Commit()
        {
            try
            {
                Inner.Commit();
            }
            catch (SqliteException e)
            {
                throw new OleDbException(e);
            }
        }

        public void Rollback()
        {
            try
            {
                Inner.Rollback();
            }
            catch (SqliteException e)
            {
                throw new OleDbException(e);
            }
        }
    }
}
