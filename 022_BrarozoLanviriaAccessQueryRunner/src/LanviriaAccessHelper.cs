/*
 * Reads and writes a single client identifier kept in a text column of a table inside an Access
 * database file in a given data folder. Both public operations hand a callback to
 * OpenDatabaseConnection. That method builds a Jet connection string from the folder, the file
 * name and one entry of a list loaded from an embedded resource, and tries the entries in turn
 * until one opens the file. Inside the callback, table and column checks run before the query.
 * Failures are appended to the caller's StringBuilder rather than thrown, so callers inspect that
 * builder after each call.
 */
using Brarozo.GenHealthCheck.XmlSchema;
using Brarozo.IfxLite;
using Brarozo.IfxLite.SqlAuthConfig;
using Brarozo.Lanviria.Common;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text;

namespace Brarozo.Lanviria.AccessQueryRunner
{
    public interface ILanviriaAccessHelper
    {
        /// <summary>
        /// Returns the identifier read from the database, or an empty string when the file, table,
        /// column or row is absent or any step fails; problems are appended to errors.
        /// </summary>
        string GetClientIDFromAccessDB(string productKey, string dataFolder, StringBuilder errors);

        /// <summary>
        /// Makes the stored identifier equal clientId, adding the column first when needed;
        /// failures and a missing file are appended to errors instead of thrown.
        /// </summary>
        void UpdateClientIDInAccessDB(string productKey, string dataFolder, StringBuilder errors, string clientId);
    }

    /// <summary>
    /// Holds no fields: every call opens, uses and disposes its own connection, so one instance can
    /// serve every caller of the factory.
    /// </summary>
    class LanviriaAccessHelper : ILanviriaAccessHelper
    {
        //*  This section contains public methods

        #region Public Methods

        public string GetClientIDFromAccessDB(string productKey, string dataFolder, StringBuilder errors)
        {
            // This routine reads from the Lanviria / Viewer Config.mdb file for the column UserID

            string clientId = string.Empty;

            // The file name comes from a shared global; dbPath below is used only in error
            // messages, while the open itself combines folder and name again.
            string dbFileName = Brarozo.Lanviria.LanviriaGlobal.AccessGlobal.ClientId.ClientIdAccessDatabase;

            string dbPath = Path.Combine(dataFolder, dbFileName);

            string table = "Config";
            string column = "UserID";

            try
            {
                // Exceptions raised inside this action, and the last open failure when no password
                // opens the file, reach the catch below, which records them and returns an empty id.
                OpenDatabaseConnection
                (
                    dbFileName,
                    dataFolder,
                    errors,
                    connection =>
                    {
                        // Get current user id 
                        bool tableExists = DoesTableExist(table, connection);

                        // A missing table or column is reported but not thrown, so the method
                        // still returns the empty default.
                        if (tableExists)
                        {
                            bool columnExists = DoesColumnExistInTable(column, table, connection);

                            if (columnExists)
                            {
                                // For example this builds SELECT TOP 1 UserID FROM Config; without
                                // ORDER BY it reads whichever row Jet returns first and ignores
                                // any others.
                                string query = string.Format(@"SELECT TOP 1 {0} FROM {1}", column, table);

                                using (OleDbCommand command = new OleDbCommand(query, connection))
                                {
                                    using (OleDbDataReader reader = command.ExecuteReader())
                                    {
                                        // An empty table yields no row, and a null value converts
                                        // to an empty string through Convert.ToString, so both
                                        // cases leave clientId empty.
                                        if (reader.Read())
                                        {
                                            // The lambda assigns the captured local, which is how
                                            // the value leaves the callback and reaches the return
                                            // below.
                                            clientId = Convert.ToString(reader[column]);
                                        }
                                    }
                                }
                            }
                            else
                            {
                                errors.AppendFormat("Expected column [{0}] missing from table [{1}] in Access database file [{2}]", column, table, dbPath).AppendLine();
                            }
                        }
                        else
                        {
                            errors.AppendFormat("Expected table [{0}] missing from Access database file [{1}]", table, dbPath).AppendLine();
                        }
                    }
                );

            }
            catch (Exception exc)
            {
                // The summary line names the path, then the full exception details follow on their
                // own line.
                errors.AppendFormat("Failed to read column [{0}] in table [{1}] in Access database file [{2}]", column, table, dbPath).AppendLine()
                        .AppendLine(ExceptionToDetailsHelper.ExceptionToDetailsString(exc, true));
            }

            return clientId;
        }

        public void UpdateClientIDInAccessDB(string productKey,
                                             string dataFolder,
                                             StringBuilder errors,
                                             string clientId)
        {
            // This routine writes to the Lanviria / Viewer Config.mdb file

            string dbFileName = Brarozo.Lanviria.LanviriaGlobal.AccessGlobal.ClientId.ClientIdAccessDatabase;

            string dbPath = Path.Combine(dataFolder, dbFileName);

            string table = "Config";
            string column = "UserID";
            // Used only when the column is absent; the step below then issues ALTER TABLE Config
            // ADD COLUMN UserID TEXT(50).
            string columnType = "TEXT(50)";

            try
            {
                OpenDatabaseConnection
                (
                    dbFileName,
                    dataFolder,
                    errors,
                    connection =>
                    {
                        // Get current user id 
                        bool tableExists = DoesTableExist(table, connection);

                        // Unlike the read path, a missing table is skipped silently: nothing is
                        // created and no error is appended.
                        if (tableExists)
                        {
                            bool columnExists = DoesColumnExistInTable(column, table, connection);

                            if (!columnExists)
                            {
                                // Adding the column first lets the SELECT below read it; existing
                                // rows hold null in the new column, which reads back as an empty
                                // string.
                                AddColumnToTable(column, columnType, table, connection);
                            }

                            // Determine if client id needs to be updated

                            string currentClientId = string.Empty;

                            string query = string.Format(@"SELECT TOP 1 {0} FROM {1}", column, table);

                            using (OleDbCommand command = new OleDbCommand(query, connection))
                            {
                                using (OleDbDataReader reader = command.ExecuteReader())
                                {
                                    if (reader.Read())
                                    {
                                        currentClientId = Convert.ToString(reader[column]);
                                    }
                                }
                            }

                            // Ordinal, case-sensitive compare: stored abc against ABC triggers a
                            // write, while equal strings skip it. currentClientId is never null,
                            // so a null clientId always differs and an empty string is written.
                            bool needUpdate = !string.Equals(currentClientId, clientId);

                            if (needUpdate)
                            {
                                // Update Client ID

                                query = string.Format(@"UPDATE {0} SET {1} = ?", table, column);

                                // The UPDATE has no WHERE clause, so it sets the column in every
                                // row; on an empty table it changes nothing and no row is
                                // inserted. OleDb binds ? markers by position, so the parameter
                                // name plays no part.
                                using (OleDbCommand command = new OleDbCommand(query, connection))
                                {
                                    command.Parameters.AddWithValue("?", clientId ?? string.Empty);

                                    command.ExecuteNonQuery();
                                }
                            }
                        }
                    }
                );
            }
            catch (Exception exc)
            {
                // Any exception, including the last open failure or a failed ALTER TABLE, is
                // recorded here and the method returns without rethrowing.
                errors.AppendFormat("Failed to write to access database file [{0}]", dbPath).AppendLine()
                    .AppendLine(ExceptionToDetailsHelper.ExceptionToDetailsString(exc, true));
            }
        }

        #endregion Public Methods

        //*  This section contains private methods

        #region Private Methods

        public bool DoesColumnExistInTable(string columnName, string table, OleDbConnection connection)
        {
            bool columnExists = false;

            // Reads at most one row only to obtain the result's column schema; Fill adds the
            // columns even when the table has no rows, so the check also works on an empty table.
            string sqlCommand = string.Format(@"SELECT TOP 1 * FROM {0}", table);

            using (DataTable dataTable = new DataTable())
            {
                using (OleDbDataAdapter dataAdapter = new OleDbDataAdapter(sqlCommand, connection))
                {
                    dataAdapter.Fill(dataTable);

                    // DataColumnCollection.IndexOf matches the name without regard to case and
                    // returns -1 when no column has it.
                    int index = dataTable.Columns.IndexOf(columnName);

                    columnExists = index != -1;
                }
            }

            return columnExists;
        }

        public void AddColumnToTable(string columnName, string columnType, string table, OleDbConnection connection)
        {
            // Table, column and type are inserted into the statement text as given.
            // UpdateClientIDInAccessDB calls this only after DoesColumnExistInTable reports the
            // column absent.
            string sqlCommand = string.Format(@"ALTER TABLE {0} ADD COLUMN {1} {2}", table, columnName, columnType);

            using (OleDbCommand command = new OleDbCommand(sqlCommand, connection))
            {
                command.ExecuteNonQuery();
            }
        }

        /// <summary>
        /// This returns false only when the file is missing. A file that no password opens throws
        /// the last open failure to the caller.
        /// </summary>
        public bool OpenDatabaseConnection(string dbFileName,
                                           string dataDirectory,
                                           StringBuilder errors,
                                           Action<OleDbConnection> action)
        {
            bool wasDatabaseFileFound = true;

            string databasePath = Path.Combine(dataDirectory, dbFileName);

            if (File.Exists(databasePath))
            {
                // The candidate list is rebuilt from the embedded resource on every call, which
                // writes and deletes a temporary file each time.
                List<string> blockData = GetBlockData();

                // Passes our own props to the connection string as per:
                // @"Microsoft Jet OLE DB Provider Properties (Access only)"
                // http://msdn.microsoft.com/en-us/library/ms673729(v=vs.85).aspx
                // https://msdn.microsoft.com/en-us/library/ms953374.aspx

                bool repeat = true;

                // index selects the current candidate; GetBlockData yields two entries, so at most
                // two opens are attempted.
                int index = 0;

                do
                {
                    // Each candidate is appended directly after the path with no separator added,
                    // so its own text continues the connection string.
                    string connectionString =
                        string.Format
                        (
                            "Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0}{1};Persist Security Info=True",
                            databasePath,
                            blockData[index]
                        );

                    using (OleDbConnection connection = new OleDbConnection(connectionString))
                    {
                        try
                        {
                            // repeat is cleared only after Open succeeds. An exception thrown by
                            // the action does not cause a retry with the next password; it
                            // reaches the caller.
                            connection.Open();

                            repeat = false;
                        }
                        catch
                        {
                            // The last password failed too, so the open failure reaches the caller.
                            if (index + 1 >= blockData.Count) { throw; }
                        }

                        // The action receives the connection inside the using block, so it must
                        // not keep the connection after returning; disposal follows immediately.
                        if (!repeat) { action(connection); }

                        // index advances only after a failed open. Trace with two entries: entry 0
                        // fails, 0 + 1 < 2 so the error is swallowed, index becomes 1 and the loop
                        // repeats; if entry 1 also fails, 1 + 1 >= 2 and the exception is
                        // rethrown.
                        if (repeat) { index++; }
                    }

                    // The index bound keeps blockData[index] inside the list, though the rethrow
                    // above already ends the loop after the last entry fails.
                    repeat = repeat && index < blockData.Count; // will only have non-proper blockData defined in the xml if the database was encrypted with one of those.

                } while (repeat);

            }
            else
            {
                wasDatabaseFileFound = false;

                // The action never runs in this case; callers that ignore the return value see
                // only this message.
                errors.AppendFormat("Expected database file [{0}] not found", databasePath).AppendLine();
            }

            return wasDatabaseFileFound;
        }

        List<string> GetBlockData()
        {
            List<string> ret = new List<string>();

            // The resource text is parsed by the SqlAuth config reader, which is given a file
            // path, so the text is first copied to a temporary file.
            using (Stream resource = AssemblyResourceItem.GetResource(Assembly.GetExecutingAssembly(), @"Brarozo.Lanviria.AccessQueryRunner.BlockData.dlx"))
            {
                // GetTempFileName creates an empty file, and the finally block removes it whether
                // or not parsing succeeds.
                string tempFile = Path.GetTempFileName();

                try
                {
                    string data = string.Empty;

                    using (StreamReader reader = new StreamReader(resource))
                    {
                        data = reader.ReadToEnd();
                    }

                    File.WriteAllText(tempFile, data);

                    ISqlAuthHelper helper = SqlAuthDBConfigFactory.Helper;

                    ISqlAuthDictionary dict = helper.ReadConfigFile(tempFile);

                    // Order matters: the v1 entry is tried before v2 when opening the database.
                    ret.Add(dict["v1"].Password);

                    ret.Add(dict["v2"].Password);
                }
                finally
                {
                    if (File.Exists(tempFile))
                    {
                        File.Delete(tempFile);
                    }
                }
            }

            return ret;
        }

        public bool DoesTableExist(string table, OleDbConnection connection)
        {
            bool tableExists = false;

            // The fourth restriction limits TABLE_TYPE to TABLE, leaving out views and system
            // tables; catalog, schema and name are unrestricted.
            string[] restrictions = { null, null, null, "TABLE" };

            // Column index 2 of each schema row is TABLE_NAME; the compare below ignores case, so
            // config matches Config.
            DataTable dataTable = connection.GetSchema("Tables", restrictions);

            // DE20101 Case insensitive check needed. No known database issues with this fix.

            tableExists =
                dataTable
                    .Rows
                    .Cast<DataRow>()
                    .Where(row => string.Equals(row.ItemArray[2].ToString(), table, StringComparison.OrdinalIgnoreCase))
                    .FirstOrDefault() != null;

            return tableExists;
        }

        #endregion Private Methods
    }
}
