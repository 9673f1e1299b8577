/*
 * Runs SQL text against a database through the ADO.NET provider factories and returns tables,
 * readers, scalars or affected-row counts. All state is static: the provider name, the data file
 * path and two passwords are shared by every call, and the constructors overwrite that same
 * provider name. Each Exec or Load method gets a fresh connection from GetConnection using
 * sProviderName and m_Password, opens it, builds a command through GetCommand, runs it and
 * disposes the connection. ExecReader is the exception: it hands the open connection to the reader
 * it returns. DataPath and SetPassword must be set before the first call, because the OLE DB
 * connection string is built from them each time a connection is created.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data;
using System.Data.Common;
using System.Data.OleDb;

namespace QuameRia
{
    public class Dac
    {
        /// <summary>
        /// Data Source for the OLE DB connection string; it is read each time a connection is
        /// built, so changing DataPath affects the next call without resetting anything else.
        /// </summary>
        private static string myDataPath;
        public static string DataPath
        {
            get
            {
                return myDataPath;
            }

            set
            {
                myDataPath = value;
            }
        }

        /// <summary>
        /// Picks the provider invariant name; because CheckSQL always returns false, this yields
        /// System.Data.OleDb.
        /// </summary>
        private static string SetSQL()
        {
            string sproviderNameRet = default;
            bool bSQL;

            bSQL = CheckSQL();

            if (bSQL)
            {
                sproviderNameRet = "System.Data.SqlClient";
            }
            else
            {
                sproviderNameRet = "System.Data.OleDb";
            }

            return sproviderNameRet;
        }

        /// <summary>
        /// Initialized when the type is first used, so the static methods work without constructing
        /// a Dac.
        /// </summary>
        private static string sProviderName = SetSQL();
        /// <summary>
        /// The Exec methods read sProviderName directly, so the null fallback in this getter
        /// applies only to callers that go through the property.
        /// </summary>
        public static string ProviderName
        {
            get
            {
                if (sProviderName == null)
                {
                    sProviderName = SetSQL();
                }

                return sProviderName;
            }

            set
            {
                sProviderName = value;
            }
        }

        /// <summary>
        /// m_Password is put into every connection string; m_PasswordNew is the fallback that
        /// ConnectionCheck switches to when the database rejects m_Password.
        /// </summary>
        private static string m_PasswordNew;
        private static string m_Password;

        // Sets The Passwords
        public static void SetPassword(string sNew, string sOld)
        {
            m_PasswordNew = sNew;
            m_Password = sOld;
        }

        /// <summary>
        /// Always reports false, so the default provider is OLE DB and the SqlClient branch of
        /// SetSQL is not taken.
        /// </summary>
        private static bool CheckSQL()
        {
            return false;
        }

        /// <summary>
        /// Returns the table produced by LoadDataTableReadOnly; the empty DataTable created first
        /// is replaced by that result.
        /// </summary>
        public static DataTable ExecDataTable(string SqlCommandIn)
        {
            DataTable oTable = new DataTable();
            oTable = LoadDataTableReadOnly(SqlCommandIn);

            return oTable;
        }

        /// <summary>
        /// Gives the same result as ExecDataTable: the rows are read through a data reader inside
        /// LoadDataTableReadOnly and come back as a loaded DataTable, not as an open reader.
        /// </summary>
        public static DataTable ExecDataReader(string SqlCommandIn)
        {
            DataTable oTable = new DataTable();

            oTable = LoadDataTableReadOnly(SqlCommandIn);
            return oTable;
        }

        // Factory Methods
        // Returns the DbCommand object for the given provider name.
        public static DbCommand GetCommand(string sProviderName)
        {
            return GetDbFactory(sProviderName).CreateCommand();
        }

        /// <summary>
        /// Returns an empty provider-specific parameter; Parameter fills in its name, value and
        /// direction.
        /// </summary>
        public static DbParameter GetParamater(string sProviderName)
        {
            return GetDbFactory(sProviderName).CreateParameter();
        }

        /// <summary>
        /// Returns an adapter with no commands set; sp_ExecuteDataTable attaches its SelectCommand
        /// before calling Fill.
        /// </summary>
        public static DbDataAdapter GetAdapter(string sProviderName)
        {
            return GetDbFactory(sProviderName).CreateDataAdapter();
        }

        // Simple Select from Database. Only needs a SELECT command
        public static DataTable LoadDataTableReadOnly(string CommandTextIn)
        {
            var dtTable = new DataTable();
            DbConnection Cn = null;

            try
            {
                // The connection uses the shared provider name and m_Password; the using block
                // disposes it even when the reader throws, and any exception is passed on to the
                // caller.
                Cn = GetConnection(sProviderName, m_Password, false);
                using (Cn)
                {
                    Cn.Open();
                    DbCommand command = GetCommand(sProviderName);
                    command.Connection = Cn;
                    command.CommandText = CommandTextIn;
                    using (var reader = command.ExecuteReader())
                        dtTable.Load(reader);
                    Cn.Close();
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return dtTable;
        }

        /// <summary>
        /// Runs a statement that returns no rows and reports the driver's affected-row count;
        /// exceptions from opening or executing reach the caller.
        /// </summary>
        public static int ExecNonQuery(string CommandTextIn)
        {
            int retRecordsAffected = 0;
            DbParameter[] arrParam = null;
            DbConnection Cn = null;

            Cn = GetConnection(sProviderName, m_Password, false);

            using (Cn)
            {
                Cn.Open();
                var SqlCmd = GetCommand(sProviderName);
                using (SqlCmd)
                {
                    SqlCmd.Connection = Cn;
                    SqlCmd.CommandType = CommandType.Text;
                    SqlCmd.CommandText = CommandTextIn;

                    // Add Category input parameter.
                    if (arrParam is not null)
                    {
                        foreach (var param in arrParam)
                            SqlCmd.Parameters.Add(param);
                    }

                    retRecordsAffected = SqlCmd.ExecuteNonQuery();
                }
            }

            // Return the number of records affected from execution of the command.
            return retRecordsAffected;
        }

        /// <summary>
        /// Returns the first column of the first row as an int, such as a new record ID or a COUNT
        /// result.
        /// </summary>
        public static int ExecScalar(string CommandTextIn)
        {
            int retID;
            try
            {
                DbConnection Cn = GetConnection(sProviderName, m_Password, false);

                using (Cn)
                {
                    Cn.Open();
                    DbCommand SqlCmd = GetCommand(sProviderName);
                    using (SqlCmd)
                    {
                        SqlCmd.Connection = Cn;
                        SqlCmd.CommandType = CommandType.Text;
                        SqlCmd.CommandText = CommandTextIn;
                        // Convert.ToInt32 turns a null result (no rows) into 0, but throws on a
                        // DBNull column value or on a value outside the int range.
                        retID = Convert.ToInt32(SqlCmd.ExecuteScalar());
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            // Return the new RecordID of the inserted record
            return retID;
        }

        /// <summary>
        /// Works like ExecScalar but returns a double, for sums or averages; a DBNull result, such
        /// as SUM over no rows, comes back as 0.0.
        /// </summary>
        public static double ExecScalarValue(string CommandTextIn)
        {
            double dRet = default;
            try
            {
                DbConnection Cn = GetConnection(sProviderName, m_Password, false);

                using (Cn)
                {
                    Cn.Open();
                    using (DbCommand SqlCmd = GetCommand(sProviderName))
                    {
                        SqlCmd.Connection = Cn;
                        SqlCmd.CommandType = CommandType.Text;
                        SqlCmd.CommandText = CommandTextIn;
                        var o = SqlCmd.ExecuteScalar();
                        if (!Information.IsDBNull(o))
                            dRet = Convert.ToDouble(o);
                        else
                            dRet = 0.0;
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return dRet;
        }

        /// <summary>
        /// Returns the first column of the first row as text; a DBNull value becomes an empty
        /// string, so callers need not test for DBNull.
        /// </summary>
        public static string ExecScalarString(string CommandTextIn)
        {
            string retObj;
            try
            {
                DbConnection Cn = GetConnection(sProviderName, m_Password, false);

                using (Cn)
                {
                    Cn.Open();
                    using (DbCommand SqlCmd = GetCommand(sProviderName))
                    {
                        SqlCmd.Connection = Cn;
                        SqlCmd.CommandType = CommandType.Text;
                        SqlCmd.CommandText = CommandTextIn;
                        var retobj = SqlCmd.ExecuteScalar();
                        if (Information.IsDBNull(retobj))
                            retObj = "";
                        else
                            retObj = Conversions.ToString(retobj);
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return retObj;
        }

        // Insert or Update Command with PARAMETERS
        public static int ExecNonQueryParam(string CommandTextIn, DbParameter[] arrparam)
        {
            // Held as a long to match Conversions.ToLong, then narrowed back to int with overflow
            // checking on return.
            long retID = 0L;
            DbConnection Cn = null;
            try
            {
                Cn = GetConnection(sProviderName, m_Password, false);
                using (Cn)
                {
                    Cn.Open();
                    using (var SqlCmd = GetCommand(sProviderName))
                    {
                        SqlCmd.Connection = Cn;
                        SqlCmd.CommandType = CommandType.Text;
                        SqlCmd.CommandText = CommandTextIn;

                        // Add Category input parameter.
                        if (arrparam is not null)
                        {
                            foreach (var param in arrparam)
                                SqlCmd.Parameters.Add(param);
                        }

                        SqlCmd.ExecuteNonQuery();
                        // Reuses the same command and the same open connection, so @@Identity
                        // reports the identity created by the statement just run.
                        SqlCmd.CommandText = "Select @@Identity";
                        // Because the return below uses a checked cast, an identity above
                        // int.MaxValue raises OverflowException.
                        retID = Conversions.ToLong(SqlCmd.ExecuteScalar());
                    }
                }
            }
            catch (Exception ex)
            {
                // Any failure is shown in a message box and is not rethrown, so the method returns
                // whatever retID held, which is 0 if the identity was never read.
                Interaction.MsgBox(ex.Message);
            }

            // Return the new RecordID of the inserted record
            return checked((int)retID);
        }

        public static int ExecNonQueryParamNoScalar(string CommandTextIn, DbParameter[] arrparam)
        {
            DbConnection Cn = null;
            long retID = 0;
            try
            {
                Cn = GetConnection(sProviderName, m_Password, false);
                using (Cn)
                {
                    Cn.Open();
                    using (var SqlCmd = GetCommand(sProviderName))
                    {
                        SqlCmd.Connection = Cn;
                        SqlCmd.CommandType = CommandType.Text;
                        SqlCmd.CommandText = CommandTextIn;

                        // Add Category input parameter.
                        if (arrparam is not null)
                        {
                            foreach (var param in arrparam)
                                SqlCmd.Parameters.Add(param);
                        }
                        retID = SqlCmd.ExecuteNonQuery(); // returns rows effected
                    }
                }
            }
            catch (Exception ex)
            {
                // Errors are shown and passed on to the caller.
                Interaction.MsgBox(ex.Message);
                throw;
            }

            // ExecuteNonQuery returns an int (-1 for statements with no row count), so this
            // checked cast never overflows.
            return checked((int)retID);
        }

        /// <summary>
        /// Returns an open reader, or null if opening or executing failed, after showing the error
        /// in a message box; the caller owns the reader and must close or dispose it to release the
        /// connection.
        /// </summary>
        public static DbDataReader ExecReader(string txt)
        {
            DbConnection Cn = null;
            DbCommand SqlCmd;
            DbDataReader res = null;
            try
            {
                Cn = GetConnection(sProviderName, m_Password, false);

                Cn.Open();
                SqlCmd = GetCommand(sProviderName);
                SqlCmd.CommandText = txt;
                SqlCmd.Connection = Cn;
                // The connection stays open until the caller closes the reader, which closes it.
                res = SqlCmd.ExecuteReader(CommandBehavior.CloseConnection);
            }
            catch (Exception ex)
            {
                // The connection is disposed only on failure; on success it must outlive this
                // method for the reader to work.
                Cn?.Dispose();
                Interaction.MsgBox(ex.ToString());
            }

            return res;
        }

        /// <summary>
        /// Runs the text with no parameters; passing a null array is allowed because the overload
        /// skips parameter binding when arrParam is null.
        /// </summary>
        public static DataTable ExecuteDataTable(string storedProcedureName)
        {
            return ExecuteDataTable(storedProcedureName, null);
        }

        /// <summary>
        /// The string is sent with CommandType.Text, so it runs as SQL text exactly as given;
        /// parameters are bound in array order, which matters for OLE DB because it matches
        /// parameters by position.
        /// </summary>
        public static DataTable ExecuteDataTable(string storedProcedureName, params DbParameter[] arrParam)
        {
            var dtReturn = new DataTable();
            DbConnection Cn = null;

            Cn = GetConnection(sProviderName, m_Password, false);

            using (Cn)
            {
                Cn.Open();
                using (var SqlCmd = GetCommand(sProviderName))
                {
                    SqlCmd.Connection = Cn;
                    SqlCmd.CommandType = CommandType.Text;
                    SqlCmd.CommandText = storedProcedureName;

                    // Add Category input parameter.
                    if (arrParam is not null)
                    {
                        foreach (var param in arrParam)
                            SqlCmd.Parameters.Add(param);
                    }

                    using (var reader = SqlCmd.ExecuteReader())
                        dtReturn.Load(reader);
                }
            }

            return dtReturn;
        }

        /// <summary>
        /// Returns the same kind of table as ExecuteDataTable, but fills it through a DbDataAdapter
        /// instead of a reader.
        /// </summary>
        public static DataTable sp_ExecuteDataTable(string storedProcedureName, params DbParameter[] arrParam)
        {
            var dtReturn = new DataTable();
            DbConnection Cn = null;

            Cn = GetConnection(sProviderName, m_Password, false);

            using (Cn)
            {
                Cn.Open();
                using (var SqlCmd = GetCommand(sProviderName))
                {
                    SqlCmd.Connection = Cn;
                    SqlCmd.CommandType = CommandType.Text;
                    SqlCmd.CommandText = storedProcedureName;

                    // Add Category input parameter.
                    if (arrParam is not null)
                    {
                        foreach (var param in arrParam)
                            SqlCmd.Parameters.Add(param);
                    }

                    // The command and parameters built above are attached as the SelectCommand.
                    var adapter = GetAdapter(sProviderName);
                    // Fill opens and closes the connection itself only when it is closed; here it
                    // is already open, so it stays open until the using block disposes it.
                    adapter.SelectCommand = SqlCmd;
                    adapter.Fill(dtReturn);
                }
            }

            return dtReturn;
        }

        /// <summary>
        /// Runs a statement and returns the value of the first Output parameter of DbType Int32, or
        /// 0 when there is none.
        /// </summary>
        public static int ExecuteSp_NonQuery(string storedProcedureName, params DbParameter[] arrParam)
        {
            int intReturnVal = 0;
            DbParameter retParam = null;
            DbConnection Cn = null;
            var dtReturn = new DataTable();

            Cn = GetConnection(sProviderName, m_Password, false);

            using (Cn)
            {
                Cn.Open();
                using (var SqlCmd = GetCommand(sProviderName))
                {
                    SqlCmd.Connection = Cn;
                    SqlCmd.CommandType = CommandType.Text;
                    SqlCmd.CommandText = storedProcedureName;

                    // Add Category input parameter.
                    if (arrParam is not null)
                    {
                        foreach (var param in arrParam)
                        {
                            SqlCmd.Parameters.Add(param);
                            // Get the ReturnValue parameter.
                            if (retParam is null)
                            {
                                // Only the first matching parameter is kept; later Output Int32
                                // parameters are still added but ignored for the return value, and
                                // ReturnValue-direction parameters are never selected.
                                if (param.Direction == ParameterDirection.Output)
                                {
                                    if (param.DbType == DbType.Int32)
                                    {
                                        retParam = param;
                                    }
                                }
                            }
                        }
                    }

                    SqlCmd.ExecuteNonQuery();

                    if (retParam is not null)
                    {
                        // Read after ExecuteNonQuery, because output values are filled only once
                        // the command has run.
                        intReturnVal = Conversions.ToInteger(retParam.Value);
                    }
                }
            }

            return intReturnVal;
        }

        /// <summary>
        /// Builds an input parameter; it is returned as object, so callers cast it to DbParameter
        /// before putting it in the arrays the Exec methods take.
        /// </summary>
        public static object Parameter(string parameterName, object parameterValue)
        {
            return Parameter(parameterName, parameterValue, false);
        }

        /// <summary>
        /// Returns a DbParameter object.
        /// </summary>
        /// <param name="parameterName">Name of the parameter.</param>
        /// <param name="parameterValue">Value of the parameter.</param>
        /// <param name="isOutput">true if the parameter is an output parameter, false otherwise.</param>
        /// <returns>DbParameter object.</returns>
        public static object Parameter(string parameterName, object parameterValue, bool isOutput)
        {
            // Get an empty DbParameter object.
            DbParameter param = GetParamater(sProviderName);
            param.ParameterName = parameterName;
            // A null value becomes DBNull.Value, so the provider sends SQL NULL.
            param.Value = parameterValue ?? DBNull.Value;
            if (isOutput)
            {
                param.Direction = ParameterDirection.Output;
            }

            // Return the new parameter object.
            return param;
        }

        /// <summary>
        /// Constructing an instance resets the shared static provider name, which every static
        /// method then uses.
        /// </summary>
        public Dac()
        {
            sProviderName = SetSQL();
        }

        /// <summary>
        /// Overrides the shared provider name for all later static calls; the name must match an
        /// installed factory's invariant name, or GetDbFactory throws.
        /// </summary>
        public Dac(string Provider)
        {
            sProviderName = Provider;
        }

        /// <summary>
        /// Builds the Jet connection string from myDataPath with a fixed database password; used by
        /// the GetConnection overload that takes no password.
        /// </summary>
        public static string GetConnectionOLEString()
        {
            string sRet = System.String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;Data Source={0}", myDataPath);
            return sRet;
        }

        /// <summary>
        /// Same as above but with the given password wrapped in single quotes; String.Format treats
        /// a null myDataPath as empty, so DataPath must be set first.
        /// </summary>
        public static string GetConnectionOLEString(string sPassword)
        {
            string sRet = System.String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password='" + sPassword + "';Data Source={0}", myDataPath);
            return sRet;
        }

        /// <summary>
        /// Returns the factory for the specified provider string.
        /// </summary>
        /// <param name="_providerName"></param>
        /// <returns></returns>
        /// <remarks></remarks>
        internal static DbProviderFactory GetDbFactory(string _providerName)
        {
            // The factory lets the code stay generic and agnostic
            // to the connected database provider.
            DataTable alFactory;
            // Lists the installed factories; column 2 of each row holds the invariant name matched
            // below.
            alFactory = DbProviderFactories.GetFactoryClasses();
            if (alFactory.Rows.Count == 0)
                throw new Exception("No Data Providers are installed in the .Net FrameWork that implement the abstract DbProviderFactory Classes.");

            {
                // bFlag ends true only when at least one row was checked and none matched.
                // Example: with rows A, B, C and the name C, bFlag is true after A and B, then C
                // matches, bFlag becomes false and no exception is thrown.
                bool bFlag = false;
                foreach (DataRow row in alFactory.Rows)
                {
                    if (row[2] is not null)
                    {
                        string s = row[2].ToString();
                        // The row value is trimmed and both sides are lowered, so case is ignored
                        // here; a null _providerName fails at this line with
                        // NullReferenceException.
                        if (_providerName.ToLower() == s.Trim().ToLower())
                        {
                            bFlag = false;
                            break;
                        }

                        bFlag = true;
                    }
                }

                if (bFlag)
                    throw new Exception("The _providerName string supplied is not a valid Provider Name \n" + " or it does not implement the abstract DbProviderFactory Classes. \n The string _providerName is case-sensitive. Also please check it for proper spelling. ");
            }

            // GetFactory does its own lookup of the name; the check above only replaces its error
            // with this class's message.
            return DbProviderFactories.GetFactory(_providerName);
        }

        /// <summary>
        /// Builds, but does not open, a connection for the provider; OLE DB gets the fixed-password
        /// string, while SQLite and Pervasive get an empty connection string.
        /// </summary>
        internal static DbConnection GetConnection(string _providerName, bool pReadOnly = false)
        {
            DbConnection retVal;
            try
            {
                string myConnectionString = string.Empty;
                var factory = GetDbFactory(_providerName); // Gets_ Factory
                var cn = factory.CreateConnection();
                // A provider name that matches none of these cases leaves the connection string
                // empty.
                switch (_providerName ?? "")
                {
                    case "System.Data.SQLite":
                        {
                            break;
                        }

                    case "System.Data.SqlClient":
                        {
                            myConnectionString = @"Data Source=.\sqlexpress;Initial Catalog=ClientDB09ASQL;Integrated Security=True";
                            break;
                        }

                    case "Pervasive.Data.SqlClient":
                        {
                            break;
                        }

                    case "System.Data.OleDb":
                        {
                            myConnectionString = GetConnectionOLEString();
                            break;
                        }
                }

                cn.ConnectionString = myConnectionString;
                retVal = cn;
            }
            catch (DbException ex)
            {
                // Only DbException is translated; other exceptions, such as the one GetDbFactory
                // throws for an unknown provider, reach the caller unchanged.
                throw new Exception("An exception has occured while creating the connection. Please check Connection String settings in the web.config file.");
            }

            return retVal;
        }

        /// <summary>
        /// Same as the other overload but puts sPwd into the OLE DB string; every Exec and Load
        /// method, and ConnectionCheck, calls this overload with m_Password.
        /// </summary>
        internal static DbConnection GetConnection(string _providerName, string sPwd, bool pReadOnly = false)
        {
            DbConnection retVal;
            try
            {
                string myConnectionString = string.Empty;
                var factory = GetDbFactory(_providerName); // Gets_ Factory
                var cn = factory.CreateConnection();
                switch (_providerName ?? "")
                {
                    case "System.Data.SQLite":
                        {
                            // exit case
                            break;
                        }

                    case "System.Data.SqlClient":
                        {
                            // With SQL;
                            myConnectionString = @"Data Source=.\sqlexpress;Initial Catalog=ClientDB09ASQL;Integrated Security=True";

                            // exit case
                            break;
                        }

                    case "Pervasive.Data.SqlClient":
                        {
                            // exit case
                            break;
                        }

                    case "System.Data.OleDb":
                        {
                            myConnectionString = GetConnectionOLEString(sPwd);

                            // exit case
                            break;
                        }
                }

                cn.ConnectionString = myConnectionString;
                retVal = cn;
            }
            catch (DbException ex)
            {
                throw new Exception("An exception has occured while creating the connection. Please check Connection String settings in the web.config file.");
            }

            return retVal;
        }

        /// <summary>
        /// Tries to open the database and returns true on the first success; an invalid-password
        /// error switches m_Password to m_PasswordNew for all later calls, while any other error is
        /// rethrown.
        /// </summary>
        public static bool ConnectionCheck()
        {
            bool bRet = default;
            var oleDbConnection1 = new OleDbConnection();

            int tries = 0;
            // The cast requires the OLE DB provider; with any other provider it throws
            // InvalidCastException.
            oleDbConnection1 = (OleDbConnection)GetConnection(sProviderName, m_Password);
            bool status = default;
            // Loops until the connection opens or ten password failures have been counted.
            // Example: the old password is rejected once and the new one accepted, so tries
            // becomes 1, the second Open succeeds and true is returned with m_Password now holding
            // the new password; if both passwords are rejected, it returns false after ten
            // attempts.
            while (!(tries >= 10 | status))
            {
                try
                {
                    oleDbConnection1.Open();
                    status = true;
                    bRet = true;
                }
                catch (Exception ex)
                {
                    // Matched by exact message text, so only this provider error triggers the
                    // fallback.
                    if (ex.Message == "Not a valid password.")
                    {
                        tries = tries + 1;
                        if (oleDbConnection1.State == ConnectionState.Open)
                        {
                            oleDbConnection1.Close();
                        }

                        m_Password = m_PasswordNew;
                        oleDbConnection1.ConnectionString = GetConnectionOLEString(m_Password);
                    }
                    else
                        throw;
                }
            }

            // Closes the connection opened for the check; the connection is only a test and is not
            // returned.
            if (oleDbConnection1.State != ConnectionState.Closed)
            {
                oleDbConnection1.Close();
            }

            oleDbConnection1 = null;
            return bRet;
        }
    }
}
