using System;
using System.IO;
using System.Collections.Generic;
using System.Text;
using System.Data;
using OleDb;
using System.Reflection;
using RallaLor.Framework.Exceptions;
using RallaLor.Framework.Dao;
using RallaLor.Framework.GlobalExceptionHandler;
using System.Windows.Forms;
using RallaLor.Framework.Common;
using System.Globalization;

namespace RallaLor.Framework.Db
{
    /// <summary>
    /// Process-wide data access through the single Instance: one OleDb connection and at most one
    /// open transaction are shared by every caller, so nothing here is meant to run concurrently.
    /// </summary>
    public class Database
    {
        #region private constants

        /// <summary>
        /// Template fuer eine Connection-String
        /// </summary>
        private const string CONNECTIONSTRINGTEMPLATE =
            "Provider=Microsoft.Jet.OLEDB.4.0;" +
            "Persist Security Info=False;" +
            "Data Source=";

        #endregion

        #region private variables

        /// <summary>
        /// Variable zum speichern der aektuellen Instanz des Datenbank-Objekts
        /// </summary>
        private static Database mInstance;

        /// <summary>
        /// [Transaction] Current database connection's transaction
        /// </summary>
        private OleDbTransaction transaction;

        /// <summary>
        /// [Connection] the connection to the database
        /// </summary>
        private OleDbConnection mConnection = new OleDbConnection();

        /// <summary>
        /// [Connection] database filename
        /// </summary>
        private string filename = "";

        /// <summary>
        /// [Connection] the connection-string will only be generated if it is NOT explicitly
        /// set, grr
        /// </summary>
        private string mConnectionString = "";

        #endregion

        #region public properties

        /// <summary>
        /// Instance des Datenbankobjekts
        /// </summary>
        public static Database Instance
        {
            get
            {
                // The instance is created on first access and then reused for the rest of the
                // process.
                if (mInstance != null) return mInstance;
                mInstance = new Database();
                return mInstance;
            }
        }

        #endregion

        #region private properties

        /// <summary>
        /// Path to the MSAccess DB. The connectionstring is setup and DOES NOT WORK
        /// if the path is set afterwards
        /// </summary>
        public string AccessFilename
        {
            get { return filename; }
            set
            {
                filename = value;
            }
        }

        /// <summary>
        /// Connectionstring withwhich the database is accessed. If it is not set
        /// the default connectionstring for an MSAccess Database is genereated from
        /// @AccessFilename
        /// </summary>
        public string ConnectionString
        {
            get
            {
                return mConnectionString;
            }
            set
            {
                mConnectionString = value;
            }
        }

        /// <summary>
        /// Liefert die geöffnete Datenbankverbindung; ein Fehler beim Öffnen wird gemeldet und weitergeworfen.
        /// </summary>
        /// <returns>OleDbConnection</returns>
        private OleDbConnection Connection
        {
            get
            {
                // An already open connection is returned as is, so a later change to
                // ConnectionString or AccessFilename only takes effect after CloseDatabase.
                if (IsOpen) return mConnection;

                // An explicitly set connection string wins; otherwise the Jet template is
                // completed with the file path, e.g. "...Data Source=" + "C:\daten\app.mdb".
                if (mConnectionString.Length > 0)
                {
                    mConnection.ConnectionString = mConnectionString;
                }else
                {
                    mConnection.ConnectionString = CONNECTIONSTRINGTEMPLATE + filename;
                }

                try
                {
                    mConnection.Open();
                    return mConnection;
                }
                catch (Exception e)
                {
                    // Failure to open is reported to the user and rethrown to the caller.
                    GlobalExceptionHandler.GlobalExceptionHandler.ShowExceptionHandler(e, false);
                    throw;
                }

            }
        }

        /// <summary>
        /// Überprüft, ob die Datenbankverbindung geöffnet ist.
        /// </summary>
        private bool IsOpen
        {
            get
            {
                if (mConnection.State == ConnectionState.Open) return true;

                return false;
            }
        }
        #endregion

        #region public methods

        /// <summary>
        /// Schließt die Datenbankverbindung.
        /// </summary>
        public void CloseDatabase()
        {
            // Closing is skipped when already closed; the next Connection access reopens it.
            if (mConnection.State != ConnectionState.Closed) mConnection.Close();
        }

        /// <summary>
        /// Executes an SQL-String.
        /// </summary>
        /// <param name="SqlString">Der SQL-String</param>
        /// <returns>Die Anzahl der betroffenen Zeilen oder 0 bei einem Fehler</returns>
        public int ExecuteSQL(string SqlString)
        {
            
            OleDbCommand Cmd = Connection.CreateCommand();
            Cmd.CommandText = SqlString;
            // Commands must join the pending transaction, because OleDb rejects a command on a
            // connection that has an open transaction unless the command is enlisted in it.
            if (transaction != null)
            {
                Cmd.Transaction = transaction;
            }
    
            int affectedRows = 0;
            // Only OleDbException is caught and shown with the statement. Outside a transaction it
            // is turned into a result of 0 rows; inside one it is rethrown, so the transaction is
            // rolled back instead of committing partial work.
            try
            {
                affectedRows = Cmd.ExecuteNonQuery();
            }catch(OleDbException exc) 
            {
                MessageBox.Show(exc.Message + "\n" + SqlString);
                if (transaction != null) throw;
            }

            return affectedRows;
        }

        /// <summary>
        /// Runs all statements in one transaction: either all of them are committed or, on the
        /// first OleDbException, all are rolled back and the exception is rethrown.
        /// </summary>
        public void ExecuteSQL(List<string> SqlStrings)
        {
            transaction = Connection.BeginTransaction();
            try
            {
                foreach (string SqlString in SqlStrings) 
                {
                    OleDbCommand Cmd = Connection.CreateCommand();
                    Cmd.CommandText = SqlString;
                    Cmd.Transaction = transaction;

                    Cmd.ExecuteNonQuery();
                }
                transaction.Commit();
            }
            catch (OleDbException exc)
            {
                MessageBox.Show(exc.Message + "\n" + String.Join("\n", SqlStrings));
                try
                {
                    transaction.Rollback();
                }
                catch { } // throws sometimes, but not important for us
                throw;
            }
            finally
            {
                // Cleared in every case so later single statements do not try to enlist in a
                // finished transaction.
                transaction = null;
            }
        }
        
        /// <summary>
        ///  Führt einen SQL-String aus und gibt das OleDbDataReader-Objekt zurück.
        /// </summary>
        /// <param name="sqlstring">der SQL-String als String</param>
        /// <returns>der OleDbDataReader des Ergebnisses</returns>
        public OleDbDataReader GetReader(string sqlstring)
        {
            // The reader is returned open and is never closed here; it stays on the shared
            // connection until the caller disposes it.
            OleDbCommand Command = new OleDbCommand(sqlstring, Connection);
            if (transaction != null)
            {
                Command.Transaction = transaction;
            }
            return Command.ExecuteReader();
        }

        /// <summary>
        /// Selects all from the DB
        /// </summary>
        /// <param name="dao">the type of dao, primarily used for the name of the DBTable and the Column-Data</param>
        /// <returns>the select statement</returns>
        private SqlStringBuilder GetSelectString(BaseDao dao)
        {
            bool hasColumns = false;
            SqlStringBuilder sqlString = new SqlStringBuilder();

            sqlString.Append("SELECT ");
            
            Type daoType = dao.GetType();
            foreach (PropertyInfo info in daoType.GetProperties())
            {
                if (info.GetCustomAttributes(typeof(PersistentAttribute), false).Length > 0)
                {
                    if (hasColumns) sqlString.Append(",");
                    sqlString.Append("[");
                    sqlString.Append(info.Name);
                    sqlString.Append("]");
                    hasColumns = true;
                }
            }

            sqlString.Append(" FROM ");
            
            sqlString.Append(dao.DBTable());

            return sqlString;
        }

        /// <summary>
        /// Sucht Datensaetze in der DB, die den Wert des BaseDao-Objekts haben 
        /// Dabei werden alle Felder beachtet, die auch gesetzt sind.  
        /// </summary>
        /// <param name="criteria">Dao-Objekt, das gefuellt ist von DaoAdapter.saveControlValue()</param>
        /// <returns> Eine ResultSet-Objekt, dass alle BaseDaos der Suche enthaelt </returns>
        public ResultSet FindByCriteria(BaseDao criteria)
        {
            return FindByCriteria(criteria, false);
        }

        /// <summary>
        /// Sucht Datensaetze in der DB, die den Wert des BaseDao-Objekts haben 
        /// Dabei werden alle Felder beachtet, die auch gesetzt sind.  
        /// </summary>
        /// <param name="criteria">Dao-Objekt, das gefuellt ist von DaoAdapter.saveControlValue()</param>
        /// <param name="withParents">if true, then foreign key references are resolved immediately, this could slow down the process substantially</param>
        /// <returns> Eine ResultSet-Objekt, dass alle BaseDaos der Suche enthaelt </returns>
        public ResultSet FindByCriteria(BaseDao criteria, bool withParents)
        {
            SqlStringBuilder sqlString = GetSelectString(criteria);
            WhereBuilder whereBuilder = new WhereBuilder();
            ResultSet results = new ResultSet();

            // An entity with an OID set is looked up by primary key only; every other filled-in
            // field is ignored, and the result has zero or one entry.
            if (criteria is EntityDao)
            {
                if (((EntityDao)criteria).OID != null)
                {
                    BaseDao dao = FindByPrimaryKey((EntityDao)criteria, withParents);
                    if (dao != null)
                    {
                        results.Add(dao);
                    }
                    return results;
                }
            }

            // Where-Bedingungen zusammensuchen
            foreach (PropertyInfo hasBeenSetPropertyInfo in criteria.GetType().GetProperties())
            {
                if (hasBeenSetPropertyInfo.Name.EndsWith("HasBeenSet") && (bool)hasBeenSetPropertyInfo.GetValue(criteria, null))
                {
                    PropertyInfo propInfo = criteria.GetType().GetProperty(hasBeenSetPropertyInfo.Name.Remove(hasBeenSetPropertyInfo.Name.Length - 10));
                    whereBuilder.AddValue(propInfo.Name, propInfo.GetValue(criteria, null), "=");
                }
            }

            sqlString.Append(whereBuilder.Text());

            OleDbDataReader reader = GetReader(sqlString.ToString());
            
            int size = 0;
            bool warningShown = false;

            // After MaxHits rows the user is asked once whether to continue, and Cancel stops at
            // that row. Independently, reading always stops at MaxHitsAbsolut rows. Example: with
            // 100 and 1000, the prompt comes at row 100 and the cut at row 1000.
            while (reader.Read())
            {
                size += 1;
                results.Add(FillDao(criteria, reader, withParents));
                if (size >= Constants.MaxHits && !warningShown)
                {
                    warningShown = true;
                    if (MessageBox.Show("Es wurden mehr als " + Constants.MaxHits.ToString() + " Treffer gefunden. Wenn Sie alle anzeigen lassen, kann dies sehr lange dauern.", "Viele Treffer gefunden", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) == DialogResult.Cancel)
                    {
                        break;
                    }
                }
                if (size >= Constants.MaxHitsAbsolut)
                {
                    MessageBox.Show("Es wurden zu viele Treffer gefunden. Es werden maximal " + Constants.MaxHitsAbsolut.ToString() + " angezeigt.", "Zu viele Treffer", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    break;
                }
            }
            reader.Close();

            return results;
        }

        /// <summary>
        /// Searches all daos of the type of a given sql string
        /// </summary>
        /// <param name="target">the target object, which should be found by the sql query</param>
        /// <param name="sql">the full-featured sql-query</param>
        /// <returns>a result-set with all found objects</returns>
        public ResultSet FindBySQL(BaseDao target, string sql)
        {
            ResultSet results = new ResultSet();

            OleDbDataReader reader = GetReader(sql);

            int size = 0;
            bool warningShown = false;

            while (reader.Read())
            {
                size += 1;
                results.Add(FillDao(target, reader, false));
                if (size >= Constants.MaxHits && !warningShown)
                {
                    warningShown = true;
                    if (MessageBox.Show("Es wurden mehr als " + Constants.MaxHits.ToString() + " Treffer gefunden. Wenn Sie alle anzeigen lassen, kann dies sehr lange dauern.", "Viele Treffer gefunden", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) == DialogResult.Cancel)
                    {
                        break;
                    }
                }
                if (size >= Constants.MaxHitsAbsolut)
                {
                    MessageBox.Show("Es wurden zu viele Treffer gefunden. Es werden maximal " + Constants.MaxHitsAbsolut.ToString() + " angezeigt.", "Zu viele Treffer", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    break;
                }
            }
            reader.Close();

            return results;
        }

        /// <summary>
        /// Findet alle Datensätze zwischen zwei Objekten return result of the sql query
        /// </summary>
        /// <param name="min">Das Minimum-ValueObject.</param>
        /// <param name="max">Das Maximum-ValueObject.</param>
        /// <param name="fix">Fixe Parameter, die immer gesetzt sind.</param>
        /// <param name="inclusive">if the interval is inclusive</param>
        /// <returns>Eine ResultSet mit den Daten</returns>
        public ResultSet FindInRange(BaseDao min, BaseDao max, BaseDao fix, bool inclusive)
        {
            return FindInRange(min, max, fix, inclusive, false);
        }

        /// <summary>
        /// Findet alle Datensätze zwischen zwei Objekten return result of the sql query
        /// </summary>
        /// <param name="min">Das Minimum-ValueObject.</param>
        /// <param name="max">Das Maximum-ValueObject.</param>
        /// <param name="fix">Fixe Parameter, die immer gesetzt sind.</param>
        /// <param name="inclusive">if the interval is inclusive</param>
        /// <param name="withParents">if true, then foreign key references are resolved immediately, this could slow down the process substantially</param>
        /// <returns>Eine ResultSet mit den Daten</returns>
        public ResultSet FindInRange(BaseDao min, BaseDao max, BaseDao fix, bool inclusive, bool withParents)
        {
            // Empty objects are required instead of null because the HasBeenSet flags are read
            // from all three.
            if (min == null || max == null || fix == null)
            {
                throw new DevelopmentException("FindInRange: Min AND Max AND Fix Objects must not be null. Use an empty object instead.");
            }

            SqlStringBuilder sqlString = GetSelectString(min);
            WhereBuilder whereBuilder = new WhereBuilder();
            object minValue;
            object maxValue;
            object fixValue;

            // Where-Bedingungen zusammensuchen
            foreach (PropertyInfo hasBeenSetPropertyInfo in min.GetType().GetProperties())
            {
                // Reset per property so a value from the previous field cannot leak into this one.
                minValue = null;
                maxValue = null;
                fixValue = null;

                if (hasBeenSetPropertyInfo.Name.EndsWith("HasBeenSet"))
                {
                    PropertyInfo propInfo = min.GetType().GetProperty(hasBeenSetPropertyInfo.Name.Remove(hasBeenSetPropertyInfo.Name.Length - 10));

                    if ((bool)hasBeenSetPropertyInfo.GetValue(min, null))
                    {
                        minValue = propInfo.GetValue(min, null);
                    }
                    if ((bool)hasBeenSetPropertyInfo.GetValue(max, null))
                    {
                        maxValue = propInfo.GetValue(max, null);
                    }
                    if ((bool)hasBeenSetPropertyInfo.GetValue(fix, null))
                    {
                        fixValue = propInfo.GetValue(fix, null);
                    }

                    if (minValue != null || maxValue != null)
                    {
                        whereBuilder.AddRange(propInfo.Name, minValue, maxValue, inclusive);
                    }
                    if (fixValue != null)
                    {
                        whereBuilder.AddValue(propInfo.Name, fixValue, "=");
                    }
                }
            }

            sqlString.Append(whereBuilder.Text());

            OleDbDataReader reader = GetReader(sqlString.ToString());
            
            ResultSet results = new ResultSet();
            while (reader.Read())
            {
                results.Add(FillDao(min, reader, withParents));
            }
            reader.Close();
               
            return results;
        }

        /// <summary>
        /// Searches for an EntityDao given an EntityDao with a filled out OID=Primary Key
        /// </summary>
        /// <param name="criteria">EntityDao with a non-null OID</param>
        /// <returns>The Dao from the DB</returns>
        public EntityDao FindByPrimaryKey(EntityDao criteria)
        {
            return FindByPrimaryKey(criteria, false);
        }

        /// <summary>
        /// Searches for an EntityDao given an EntityDao with a filled out OID=Primary Key
        /// </summary>
        /// <param name="criteria">EntityDao with a non-null OID</param>
        /// <param name="withParents">if true, then foreign key references are resolved immediately, this could slow down the process substantially</param>
        /// <returns>The Dao from the DB</returns>
        public EntityDao FindByPrimaryKey(EntityDao criteria, bool withParents)
        {
            SqlStringBuilder sqlString = GetSelectString(criteria);

            WhereBuilder whereBuilder = new WhereBuilder();

            whereBuilder.AddValue("OID", criteria.OID, "=");

            sqlString.Append(whereBuilder.Text());

            OleDbDataReader reader = GetReader(sqlString.ToString());

            if (reader.Read())
            {
                EntityDao found = (EntityDao)FillDao(criteria, reader, withParents);
                reader.Close();
                return found;
            }
            else
            {
                reader.Close();
                return null;
            }
        }

        /// <summary>
        /// Updates an EntityDao in the DB by its OID
        /// </summary>
        /// <param name="dao">EntityDao to Update</param>
        /// <returns>EntityDao that was saved (for figuring out the new Modified date?)</returns>
        public EntityDao UpdateDao(EntityDao dao)
        {
            transaction = Connection.BeginTransaction();
            try
            {
                EntityDao returnDao = _UpdateDao(dao); 
                transaction.Commit();
                return returnDao;
            }
            catch
            {
                try
                {
                    transaction.Rollback();
                }
                catch
                {} // apparently this sometimes fails, but doesn't seem to matter.
                throw;
            }
            finally
            {
                transaction = null;
            }
        }

        /// <summary>
        /// Optimistic concurrency: the update is done only if the stored ModifiedAt still equals
        /// the caller's copy. Only fields whose HasBeenSet flag is true are written. The returned
        /// clone carries the new ModifiedAt the caller needs for its next save.
        /// </summary>
        private EntityDao _UpdateDao(EntityDao dao)
        {
            if (dao.OID == null) throw new DevelopmentException("Cannot update DAO without OID.");

            // A clone is changed so the caller's object keeps its old ModifiedAt if the update
            // fails.
            EntityDao daoToSave = (EntityDao)dao.Clone();

            if (IsUpToDate(daoToSave))
            {
                SqlStringBuilder sqlString = new SqlStringBuilder();
                StringBuilder updateString = new StringBuilder();

                sqlString.Append("UPDATE ");
                sqlString.Append(daoToSave.DBTable());

                sqlString.Append(" SET ");

                // Search the Haschanged-Attribute 
                foreach (PropertyInfo hasBeenSetPropertyInfo in daoToSave.GetType().GetProperties())
                {
                    if (hasBeenSetPropertyInfo.Name.EndsWith("HasBeenSet") && (bool)hasBeenSetPropertyInfo.GetValue(daoToSave, null))
                    {
                        PropertyInfo propInfo = daoToSave.GetType().GetProperty(hasBeenSetPropertyInfo.Name.Remove(hasBeenSetPropertyInfo.Name.Length - 10));
                        
                        if (updateString.Length > 0)
                            updateString.Append(", ");

                        updateString.Append("[");
                        updateString.Append(propInfo.Name);
                        // Placeholders take the form ?Name?; SqlStringBuilder fills them in from
                        // Params by that name.
                        updateString.Append("]=?");
                        updateString.Append(propInfo.Name);
                        updateString.Append("?");
                        // A reference to another entity is stored as its OID. A parent without an
                        // OID is inserted first within the same transaction.
                        if (propInfo.PropertyType.IsSubclassOf(typeof(EntityDao)))
                        {
                            EntityDao parentDao = ((EntityDao)propInfo.GetValue(daoToSave, null));
                            if (parentDao != null)
                            {
                                if (parentDao.OID == null)
                                {
                                    parentDao = _CreateDao(parentDao);
                                    sqlString.Params.Add(propInfo.Name, parentDao.OID);
                                    continue;
                                }
                            }
                            sqlString.Params.Add(propInfo.Name, parentDao != null ? parentDao.OID : null);
                        }
                        else
                        {
                            sqlString.Params.Add(propInfo.Name, propInfo.GetValue(daoToSave, null));
                        }
                    }
                }
                // When no flag is set, nothing is written and ModifiedAt stays unchanged, in the
                // database and in the returned clone.
                if (updateString.Length > 0)
                {
                    daoToSave.ModifiedBy = "SYSTEM";
                    daoToSave.ModifiedAt = new DateTime(DateTime.Now.Ticks / TimeSpan.TicksPerSecond * TimeSpan.TicksPerSecond); // whole seconds, as stored

                    updateString.Append(", [ModifiedBy]=?ModifiedBy?, ");
                    sqlString.Params.Add("ModifiedBy", daoToSave.ModifiedBy);

                    updateString.Append("[ModifiedAt]=?ModifiedAt?");
                    sqlString.Params.Add("ModifiedAt", daoToSave.ModifiedAt);
                    
                    sqlString.Append(updateString.ToString());

                    sqlString.Append(" WHERE OID=?OID?");
                    sqlString.Params.Add("OID", daoToSave.OID);

                    // check natural keys
                    if (daoToSave.NaturalKeys().Count > 0)
                    {
                        // construct a dao according to the natural keys
                        EntityDao objectWithNaturalKeysOnly = (EntityDao)Activator.CreateInstance(daoToSave.GetType());
                        foreach (string naturalKey in daoToSave.NaturalKeys())
                        {
                            try
                            {
                                object propertyValue = daoToSave.GetType().GetProperty(naturalKey).GetValue(daoToSave, null);
                                objectWithNaturalKeysOnly.GetType().GetProperty(naturalKey).SetValue(objectWithNaturalKeysOnly, propertyValue, null);
                                objectWithNaturalKeysOnly.GetType().GetProperty(naturalKey + "HasBeenSet").SetValue(objectWithNaturalKeysOnly, true, null);
                            }
                            catch
                            {
                                // Any reflection failure, such as a missing property or HasBeenSet
                                // flag, is reported as a wrongly configured natural key.
                                throw new DevelopmentException("Der im DaoExt angegebene NaturalKey '" + naturalKey + "' wurde im Objekt nicht gefunden.");
                            }
                        }
                        // perform search
                        ResultSet result = FindByCriteria(objectWithNaturalKeysOnly);
                        if (result.Count > 0)
                        { // natural key already exists, but it might be the object calling this function!
                            if (result.Count > 1 || !((EntityDao)result[0]).OID.Equals(daoToSave.OID))
                            {
                                throw new NaturalKeyException("Natural key already exists.", daoToSave.NaturalKeys());
                            }
                        }
                    }

                    try
                    {
                        // Runs inside the current transaction because ExecuteSQL enlists its
                        // command in it.
                        Database.Instance.ExecuteSQL(sqlString.ToString());
                    }
                    catch (Exception ex)
                    {
                        throw new DataAccessException("DB-Error in _UpdateDao: " + ex.Message, ex);
                    }
                }

                return daoToSave;
            }
            else
            {
                throw new DataOutOfDateException("Object out of date. Please reload.");
            }
        }

        /// <summary>
        /// Deletes an EntityDao by OID
        /// </summary>
        /// <param name="dao">the EntityDao to delete</param>
        public void DeleteDao(EntityDao dao)
        {
          
            transaction = Connection.BeginTransaction();
            try
            {
                _DeleteDao(dao);
                transaction.Commit();
            }
            catch
            {
                try
                {
                    transaction.Rollback();
                }
                catch
                {} // apparently this sometimes fails, but doesn't seem to matter.
                throw;
            }
            finally
            {
                transaction = null;
            }
        }

        /// <summary>
        /// Deletes an EntityDao by OID
        /// </summary>
        /// <param name="dao">the EntityDao to delete</param>
        private void _DeleteDao(EntityDao dao)
        {
            if (IsUpToDate(dao))
            {

                SqlStringBuilder sqlString = new SqlStringBuilder();
                WhereBuilder whereBuilder = new WhereBuilder();

                sqlString.Append("DELETE FROM ");
                sqlString.Append(dao.DBTable());

                whereBuilder.AddValue("OID", dao.OID, "=");

                sqlString.Append(whereBuilder.Text());

                // A safety net so that a DELETE without a WHERE clause can never run.
                if (whereBuilder.Text().Length == 0)
                {
                    throw new DataAccessException("Incomplete WHERE condition in DeleteDao.");
                }

                try
                {
                    ExecuteSQL(sqlString.ToString());
                }
                catch (Exception ex)
                {
                    throw new DataAccessException("DB-Error in _DeleteDao: " + ex.Message, ex);
                }

            }
            else
            {
                throw new DataOutOfDateException("Object out of date. Please reload.");
            }
        }

        /// <summary>
        /// Deletes a BaseDao by criteria
        /// </summary>
        /// <param name="dao">the BaseDao to delete</param>
        /// 
        public void DeleteByCriteria(EntityDao dao)
        {
            transaction = Connection.BeginTransaction();
            try
            {
                _DeleteByCriteria(dao);
                transaction.Commit();
            }
            catch
            {
                try
                {
                    transaction.Rollback();
                }
                catch
                {} // often throws... whatever
                throw;
            }
            finally
            {
                transaction = null;
            }
        }
        /// <summary>
        /// Deletes a BaseDao by criteria
        /// </summary>
        /// <param name="dao">the BaseDao to delete</param>
        /// 
        private void _DeleteByCriteria(EntityDao dao)
        {
            SqlStringBuilder sqlString = new SqlStringBuilder();
            WhereBuilder whereBuilder = new WhereBuilder();

            sqlString.Append("DELETE FROM ");
            sqlString.Append(dao.DBTable());


            // Where-Bedingungen zusammensuchen
            foreach (PropertyInfo hasBeenSetPropertyInfo in dao.GetType().GetProperties())
            {
                if (hasBeenSetPropertyInfo.Name.EndsWith("HasBeenSet") && (bool)hasBeenSetPropertyInfo.GetValue(dao, null))
                {
                    PropertyInfo propInfo = dao.GetType().GetProperty(hasBeenSetPropertyInfo.Name.Remove(hasBeenSetPropertyInfo.Name.Length - 10));
                    if (propInfo.PropertyType.IsSubclassOf(typeof(EntityDao)))
                    {
                        EntityDao parentDao = (EntityDao)(propInfo.GetValue(dao, null));
                        if (parentDao != null)
                        {
                            if (parentDao.OID != null)
                            {
                                whereBuilder.AddValue(propInfo.Name, parentDao.OID, "=");
                            }
                            else
                            {
                                // A parent that was never stored: no row refers to it.
                                throw new DataAccessException("Incomplete WHERE condition in DeleteByCriteria: " + propInfo.Name + " has no OID.");
                            }
                        }
                        else
                        {
                            whereBuilder.AddValue(propInfo.Name, null, "=");
                        }
                    }
                    else
                    {
                        whereBuilder.AddValue(propInfo.Name, propInfo.GetValue(dao, null), "=");
                    }
                }
            }

            if (whereBuilder.Text().Length == 0)
            {
                throw new DataAccessException("Incomplete WHERE condition in DeleteByCriteria.");
            }

            sqlString.Append(whereBuilder.Text());

            try
            {
                ExecuteSQL(sqlString.ToString());
            }
            catch (Exception ex)
            {
                throw new DataAccessException("DB-Error in _DeleteByCriteria: " + ex.Message, ex);
            }

        }

        /// <summary>
        /// Creates an EntityDao in the DB
        /// </summary>
        /// <param name="dao">the EntityDao to create in the DB</param>
        /// <returns>the EntityDao as saved</returns>
        public EntityDao CreateDao(EntityDao dao)
        {
            transaction = Connection.BeginTransaction();
            try
            {
                EntityDao returnDao = _CreateDao(dao);
                transaction.Commit();
                return returnDao;
            }
            catch
            {
                try
                {
                    transaction.Rollback();
                }
                catch
                {} // often throws for unknown reason.
                throw;
            }
            finally
            {
                transaction = null;
            }
        }
        /// <summary>
        /// Always assigns a new OID and audit fields, overwriting whatever the caller set. Parents
        /// without an OID are inserted first. The returned clone holds the generated values.
        /// </summary>
        private EntityDao _CreateDao(EntityDao dao)
        {
            SqlStringBuilder sqlString = new SqlStringBuilder();

            sqlString.Append("INSERT INTO ");
            sqlString.Append(dao.DBTable());
            sqlString.Append(" (");

            StringBuilder columnString = new StringBuilder();
            StringBuilder valueString = new StringBuilder();

            EntityDao daoToSave = (EntityDao)dao.Clone();

            daoToSave.OID = Guid.NewGuid();
            daoToSave.CreatedBy = "SYSTEM";
            daoToSave.CreatedAt = new DateTime(DateTime.Now.Ticks / TimeSpan.TicksPerSecond * TimeSpan.TicksPerSecond); // whole seconds, as stored
            daoToSave.ModifiedBy = "SYSTEM";
            daoToSave.ModifiedAt = daoToSave.CreatedAt;

            foreach (PropertyInfo propInfo in daoToSave.GetType().GetProperties())
            {
                if (propInfo.GetCustomAttributes(typeof(PersistentAttribute), false).Length > 0)
                {
                    if (columnString.Length > 0)
                        columnString.Append(", ");
                    columnString.Append("[");
                    columnString.Append(propInfo.Name);
                    columnString.Append("]");

                    if (valueString.Length > 0)
                        valueString.Append(", ");

                    valueString.Append("?");
                    valueString.Append(propInfo.Name);
                    valueString.Append("?");

                    // The key counter per table is stored in CurrentKey rows, where CurrentValue
                    // is the next free number. The first insert uses 1 and stores 2; later inserts
                    // take the stored value and increase it by one. Example: stored 7 gives key 7
                    // and stores 8.
                    if (propInfo.Name.Equals(daoToSave.CurrentKey()))
                    {
                        // create new Key object
                        CurrentKey keyDao = new CurrentKey();
                        keyDao.Entity = daoToSave.DBTable();
                        keyDao.EntityHasBeenSet = true;
                        ResultSet results = Database.Instance.FindByCriteria(keyDao);
                        if (results.Count == 0)
                        {
                            // Only the counter is inserted here; a key property on CurrentKey
                            // itself would recurse.
                            keyDao.CurrentValue = 2;
                            _CreateDao(keyDao);
                            sqlString.Params.Add(propInfo.Name, 1);
                            propInfo.SetValue(daoToSave, 1, null);
                        }
                        else
                        {
                            CurrentKey storedKey = (CurrentKey)results[0];
                            int currentValue = storedKey.CurrentValue;
                            sqlString.Params.Add(propInfo.Name, currentValue);
                            propInfo.SetValue(daoToSave, currentValue, null);
                            storedKey.CurrentValue = currentValue + 1;
                            storedKey.CurrentValueHasBeenSet = true;
                            _UpdateDao(storedKey);
                        }
                    }
                    else if (propInfo.PropertyType.IsSubclassOf(typeof(EntityDao)))
                    {
                        EntityDao parentDao = ((EntityDao)propInfo.GetValue(daoToSave, null));
                        if (parentDao != null)
                        {
                            if (parentDao.OID == null)
                            {
                                // parent dao does not exist, create it automatically
                                parentDao = _CreateDao(parentDao);
                                sqlString.Params.Add(propInfo.Name, parentDao.OID);
                                continue;
                            }
                        }
                        sqlString.Params.Add(propInfo.Name, parentDao != null ? parentDao.OID : null);
                    }
                    else
                    {
                        sqlString.Params.Add(propInfo.Name, propInfo.GetValue(daoToSave, null));
                    }
                }
            }

            // check natural keys
            if (daoToSave.NaturalKeys().Count > 0)
            {
                // construct a dao according to the natural keys
                BaseDao objectWithNaturalKeysOnly = (BaseDao)Activator.CreateInstance(daoToSave.GetType());
                foreach (string naturalKey in daoToSave.NaturalKeys())
                {
                    object propertyValue = daoToSave.GetType().GetProperty(naturalKey).GetValue(daoToSave, null);
                    objectWithNaturalKeysOnly.GetType().GetProperty(naturalKey).SetValue(objectWithNaturalKeysOnly, propertyValue, null);
                    objectWithNaturalKeysOnly.GetType().GetProperty(naturalKey + "HasBeenSet").SetValue(objectWithNaturalKeysOnly, true, null);
                }
                // perform search
                ResultSet result = FindByCriteria(objectWithNaturalKeysOnly);
                if (result.Count > 0)
                { // natural key already exists
                    throw new NaturalKeyException("Natural key already exists.", daoToSave.NaturalKeys());
                }
            }

            sqlString.Append(columnString.ToString());
            sqlString.Append(") VALUES (");
            sqlString.Append(valueString.ToString());
            sqlString.Append(")");

            try
            {

                Database.Instance.ExecuteSQL(sqlString.ToString());
            }
            catch (Exception ex)
            {
                throw new DataAccessException("DB-Error in _CreateDao: " + ex.Message, ex);
            }

            return daoToSave;
        }

        /// <summary>
        /// Checks whether a given EntityDao matches the one in the DB by OID and checks
        /// whether the modification date is the same. If it's not the same, then the object
        /// is out of date, and this function returns false.
        /// </summary>
        /// <param name="dao">EntityDao to check</param>
        /// <returns>false if object in ValueObject is out of date, true if the object matches</returns>
        private bool IsUpToDate(EntityDao dao)
        {
            EntityDao daoFromSearch = (EntityDao)Activator.CreateInstance(dao.GetType());
            daoFromSearch.OID = dao.OID;
            daoFromSearch = Database.Instance.FindByPrimaryKey(daoFromSearch);

            if (daoFromSearch == null)
            {
                throw new ObjectNotFoundException("UpToDate-Check failed, object not found. " + dao.DBTable() + ": " + dao.OID);
            }

            if (daoFromSearch.ModifiedAt.Equals(dao.ModifiedAt))
                return true;
            else
                return false;
        }
        #endregion

        #region private methods

        /// <summary>
        /// Erstellt ein BaseDao aus einem Record aus der DB
        /// </summary>
        /// <param name="criteria">eine leere Instanz des BaseDaos</param>
        /// <param name="reader"> Ein OleDataReader, dessen aktuelle Position einen Record einer Tabelle darstellt</param>
        /// <param name="withParents">if true, then foreign key references are resolved immediately, this could slow down the process substantially</param>
        /// <returns> Die gefuellte Instanz des BaseDaos</returns>
        private BaseDao FillDao(BaseDao criteria, OleDbDataReader reader, bool withParents)
        {
            BaseDao daoToFill = (BaseDao)Activator.CreateInstance(criteria.GetType());
            
            for (int i = 0; i < reader.FieldCount; i++)
            {
                PropertyInfo info = daoToFill.GetType().GetProperty(reader.GetName(i));
                if (info != null)
                {
                    // get type of property
                    Type type;
                    if (info.PropertyType.IsGenericType &&
                        info.PropertyType.GetGenericTypeDefinition() == typeof(Nullable<>))
                    {
                        type = Nullable.GetUnderlyingType(info.PropertyType);
                    }
                    else
                    {
                        type = info.PropertyType;
                    }

                    // read data from database
                    object value = reader[i];
                    // DBNull becomes null, which is fine for strings and nullable types; a
                    // non-nullable value type would fail in SetValue.
                    if (value is DBNull) value = null;

                    if (type.Equals(typeof(string)))
                    {
                        info.SetValue(daoToFill, value, null);
                    }

                    if (type.Equals(typeof(decimal)))
                    {
                        info.SetValue(daoToFill, value, null);
                    }

                    if (type.Equals(typeof(double)))
                    {
                        info.SetValue(daoToFill, value, null);
                    }

                    if (type.Equals(typeof(DateTime)))
                    {
                        info.SetValue(daoToFill, value, null);
                    }

                    if (type.Equals(typeof(bool)))
                    {
                        info.SetValue(daoToFill, value, null);
                    }

                    if (type.Equals(typeof(int)))
                    {
                        info.SetValue(daoToFill, value, null);
                    }
                    if (type.Equals(typeof(Guid)))
                    {
                        try
                        {
                            // Guids are stored as text. An unreadable or null value falls back to
                            // a new random Guid.
                            info.SetValue(daoToFill, new Guid((string)value), null);
                        }
                        catch
                        {
                            info.SetValue(daoToFill, Guid.NewGuid(), null);
                        }
                    }

                    // A reference is loaded only with withParents; otherwise it stays null, even
                    // if the column holds an OID. A dangling OID is an error.
                    if (type.IsSubclassOf(typeof(BaseDao)))
                    {
                        // Ermittlung des referenzierten BaseDaos
                        if (withParents && value != null)
                        {
                            EntityDao searchTarget = (EntityDao)Activator.CreateInstance(type);
                            searchTarget.OID = new Guid((string)value);
                            EntityDao parent = FindByPrimaryKey(searchTarget);
                            if (parent != null)
                            {
                                info.SetValue(daoToFill, parent, null);
                            }
                            else
                            {
                                throw new DataAccessException("Foreign-Key lookup failed. Parent-Object not found.");
                            }
                            
                        }
                        else
                        {
                            info.SetValue(daoToFill, null, null);
                        }
                    }
                }
            }

            return daoToFill;
        }
        #endregion

        /// <summary>
        /// Formats a value as a Jet SQL literal: strings are quoted with '' doubled, dates as
        /// #MM/dd/yyyy HH:mm:ss#, decimals with an invariant dot, and Guids as 32 lower-case hex
        /// digits without dashes, matching what FillDao parses. Other types, including double and
        /// null, give an empty string.
        /// </summary>
        public static string GetTypedValue(object value)
        {
            if (value is string)
            {
                return "'" + ((string)value).Replace("'", "''") + "'";
            }
            if (value is decimal)
            {
                return ((decimal)value).ToString(cult);
            }
            if (value is DateTime)
            {
                return "#" + ((DateTime)value).ToString("MM'/'dd'/'yyyy HH:mm:ss") + "#";
            }
            if (value is bool)
            {
                return value.ToString();
            }
            if (value is int)
            {
                return value.ToString();
            }
            if (value is Guid)
            {
                return "'" + ((Guid)value).ToString("N").ToLower() + "'";
            }
            return "";
        }

        /// <summary>
        /// Fixed en-US so decimals always get a dot as separator, whatever the UI culture is.
        /// </summary>
        private static CultureInfo cult = new CultureInfo("en-US");
    }
}
