// Stand-in for System.Data.OleDb.OleDbDataAdapter with the Jet provider: fills and updates a
// DataTable through a Mono.Data.Sqlite adapter on its own connection.
using System.Data;
using System.Data.Common;
using Mono.Data.Sqlite;

namespace OleDb
{
    public sealed class OleDbDataAdapter
    {
        private readonly OleDbConnection connection;

        internal readonly SqliteDataAdapter Inner;

        public OleDbDataAdapter(string selectCommandText, string selectConnectionString)
        {
            connection = new OleDbConnection(selectConnectionString);
            Inner = new SqliteDataAdapter(new OleDbCommand(selectCommandText, connection).Inner);
        }

        /// <summary>
        /// A refused row then gets its RowError and the other rows are still written.
        /// </summary>
        public bool ContinueUpdateOnError
        {
            get { return Inner.ContinueUpdateOnError; }
            set { Inner.ContinueUpdateOnError = value; }
        }

        public int Fill(DataTable dataTable)
        {
            connection.Open();
            try
            {
                return Inner.Fill(dataTable);
            }
            catch (SqliteException e)
            {
                throw new OleDbException(e);
            }
            finally
            {
                connection.Close();
            }
        }

        /// <summary>
        /// The connection is opened here (not by the adapter) so that foreign keys are enforced.
        /// JetYesNo is added here, after the command builder's handler that writes the command.
        /// </summary>
        public int Update(DataTable dataTable)
        {
            connection.Open();
            Inner.RowUpdating += JetYesNo;
            try
            {
                return Inner.Update(dataTable);
            }
            catch (SqliteException e)
            {
                throw new OleDbException(e);
            }
            finally
            {
                Inner.RowUpdating -= JetYesNo;
                connection.Close();
            }
        }

        /// <summary>
        /// Jet stores Yes as -1 and No as 0, so Min over a Yes/No column is Yes when any row is.
        /// </summary>
        private static void JetYesNo(object sender, RowUpdatingEventArgs e)
        {
            if (e.Command == null) return; // a row the command builder skips
            foreach (DbParameter parameter in e.Command.Parameters)
            {
                if (parameter.Value is bool)
                {
                    parameter.DbType = DbType.Int32;
                    parameter.Value = (bool)parameter.Value ? -1 : 0;
                }
            }
        }
    }
}
