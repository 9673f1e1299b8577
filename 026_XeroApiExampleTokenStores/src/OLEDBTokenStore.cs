/*
 * Stores tokens in an Access database through the Jet OLE DB provider, and reads user credentials
 * from a second Access database. The constructor first builds both file paths from the current
 * user's registry settings. It then builds both connection strings, each of which opens a trial
 * connection to pick a password, and finally makes sure the tokens table exists. Token rows are
 * scoped by the client GUID given to the constructor, and each query opens and closes its own
 * connection. The first database also holds an ImportLink table, which the client methods read and
 * update. A small helper builds OLE DB parameters through the provider factory.
 */
using System;
using System.Data;
using System.Data.Common;
using System.Data.OleDb;
using System.Linq;
using Xero.Api.Example.TokenStores.Dapper;
using Xero.Api.Infrastructure.Interfaces;
using Xero.Api.Infrastructure.OAuth;

using Microsoft.Win32;

namespace Xero.Api.Example.TokenStores
{
    public class OLEDBTokenStore : ITokenStore
    {
        private const string FileName = "KeyAccounts.mdb";
        private const string sProvider = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=";
        private const string sPassString = ";Jet OLEDB:Database Password=";
        private const string FileNamePM = "ClientDB09a.mdb";
        private string sPasswordPM;
        private string sPassword;

        private RegistryKey aReg;

        private string ConnectionString;

        public string _ConnectionString
        {
            get { return ConnectionString; }
            // The assigned value is ignored. The string is built from provider, FilePath and the
            // password key, so FilePath must already be set. PasswordCheck then picks the AP
            // password, which is appended.
            set { ConnectionString = sProvider + FilePath + sPassString; sPassword = PasswordCheck(ConnectionString,"AP"); ConnectionString = ConnectionString + sPassword; }
        }

        private string FilePath;

        public string _FilePath
        {
            get { return FilePath; }
            // The assigned value is ignored; each assignment reads the data folder from the
            // registry again.
            set { FilePath = sFilePath(); }
        }

        private string ConnectionStringPM;

        public string _ConnectionStringPM
        {
            get { return ConnectionStringPM; }
            // Works like _ConnectionString but for the client database, so FilePathPM must be set
            // first and the PM password is chosen.
            set { ConnectionStringPM = sProvider + FilePathPM + sPassString; sPasswordPM = PasswordCheck(ConnectionStringPM,"PM"); ConnectionStringPM = ConnectionStringPM + sPasswordPM;  }
        }

        private string FilePathPM;

        public string _FilePathPM
        {
            get { return FilePathPM; }
            set { FilePathPM = sFilePathPM(); }
        }

        private string ClientGUID;

        public string _ClientGUID
        {
            get { return ClientGUID; }
            set { ClientGUID = value; }
        }

        private string UserCode;

        public string _UserCode
        {
            get { return UserCode; }
            set { UserCode = value; }
        }

        public OLEDBTokenStore(string GUID)
        {
            // The order matters here: each connection string is built from its file path, and
            // CreateEmptyDatabase uses ConnectionString, so it has to follow them.
            _FilePath = ""; // generates file path for user details file
            _ConnectionString = ""; // combines the connection string and password for user database (database 1)
            _FilePathPM = ""; // generates the file path for client database file
            _ConnectionStringPM = ""; // combines the connection string and password for the client database (database 2)


            CreateEmptyDatabase();

            // ClientGUID is assigned only after the table check, which does not use it; every
            // later tokens query filters on it.
            _ClientGUID = GUID;
        }

        /// <summary>
        /// Runs the CREATE TABLE on every construction and relies on the provider's error to detect
        /// an existing table.
        /// </summary>
        private void CreateEmptyDatabase()
        {
            // If table does not exist, create table
            const string sql = @"
                    CREATE TABLE tokens (
                    Id Counter PRIMARY KEY,
                    UserId VarChar(255),
                    OrganisationId VarChar(255),
                    ConsumerKey VarChar(255),
                    ConsumerSecret VarChar(255),
                    TokenKey VarChar(255),
                    TokenSecret VarChar(255),
                    ExpiresAt DATE,
                    [Session] VarChar(255),
                    SessionExpiresAt DATE,
                    ClientGUID VarChar(255))";

            using(var conn = new OleDbConnection(ConnectionString))
            {
                conn.Open();

                try
                {
                    // If above Create DML command is OK,
                    // This means that the table does not exist.
                    conn.Execute(sql);
                }
                catch(Exception ex)
                {
                    // Only this exact message is treated as success; any other failure, including
                    // the same error worded differently, propagates to the constructor.
                    if (ex.Message != "Table 'tokens' already exists.")
                        throw ex;
                }
            }
        }

        public IToken Find(string userId)
        {
            if (String.IsNullOrWhiteSpace(userId))
            {
                return null;
            }

            using (var conn = new OleDbConnection(ConnectionString))
            {
                conn.Open();

                const string sql = @"SELECT UserId, OrganisationId, ConsumerKey, ConsumerSecret, TokenKey, TokenSecret, ExpiresAt, [Session], SessionExpiresAt
                    FROM tokens
                    WHERE UserId = @UserId and ClientGUID = @ClientGUID";

                // The query matches both user id and this client's GUID, and the selected columns
                // bind to Token properties by name. FirstOrDefault gives null when no row matches.
                Token efe = conn.Query<Token>(sql, new { UserId = userId, ClientGUID = ClientGUID }).FirstOrDefault();
                conn.Close();
                return efe;

            }
        }

        public IPMUser FindUser(string userId)
        {
            if (String.IsNullOrWhiteSpace(userId))
            {
                return null;
            }

            // Reads from the client database, keyed by its Code column rather than by a token's
            // user id.
            using (var conn = new OleDbConnection(ConnectionStringPM))
            {
                conn.Open();

                // The aliases rename the columns to UserName and Password so they bind to PMUser
                // properties.
                const string sql = @"SELECT [XeroUser] as UserName, [encrypted_Xero_password] as [Password]
                    FROM [Sys_User]
                    WHERE [Code] = @Code";

                PMUser pchhh = conn.Query<PMUser>(sql, new { Code = userId }).FirstOrDefault();
                conn.Close();
                return pchhh;
            }
        }

        public void Add(IToken token)
        {
            using(var conn = new OleDbConnection(ConnectionString))
            {
                conn.Open();
                
                // A row is replaced per organisation and client, not per user, so a second user on
                // the same organisation overwrites the first.
                const string deleteStatement = @"DELETE FROM tokens WHERE OrganisationId = @OrganisationId and ClientGUID = @ClientGUID";

                conn.Execute(deleteStatement, new {OrganisationID = token.OrganisationId, ClientGUID = ClientGUID});

                const string insertStatement = @"INSERT INTO tokens 
                    (UserId, OrganisationId, ConsumerKey, ConsumerSecret, TokenKey, TokenSecret, [Session], ExpiresAt, SessionExpiresAt, ClientGUID)
                    VALUES (@UserId, @OrganisationID, @ConsumerKey, @ConsumerSecret, @TokenKey, @TokenSecret, @Session, @ExpiresAt, @SessionExpiresAt, @ClientGUID)";

                // Values follow the VALUES order. ExpiresAt is sent as its string text, while
                // SessionExpiresAt is passed as the value itself. The delete and the insert run
                // without a transaction, so if the insert fails the old row is already gone.
                conn.Execute(insertStatement, new
                {
                    UserId = token.UserId,
                    OrganisationID = token.OrganisationId,
                    ConsumerKey = token.ConsumerKey,
                    ConsumerSecret = token.ConsumerSecret,
                    TokenKey = token.TokenKey,
                    TokenSecret = token.TokenSecret,
                    Session = token.Session,
                    ExpiresAt = token.ExpiresAt.ToString(),
                    SessionExpiresAt = token.SessionExpiresAt,
                    ClientGUID = ClientGUID
                });
                conn.Close();
            }
        }

        /// <summary>
        /// Sets XeroGUID on every ImportLink row of type 7 with the given CompGUID. If no row
        /// matches, nothing changes and no error is raised.
        /// </summary>
        public void AddClient(string sXero, string sRef)
        {
            using (var conn = new OleDbConnection(ConnectionString))
            {
                conn.Open();

                const string insertStatement = @"Update [ImportLink] Set [XeroGUID] = @XeroGUID WHERE [CompGUID] = @CompGUID and [Type] = 7" ;

                conn.Execute(insertStatement, new { XeroGUID = sXero, CompGUID = sRef });
                conn.Close();
            }
        }

        /// <summary>
        /// Selects rows the same way as AddClient but writes the name into XeroComp.
        /// </summary>
        public void AddClientName(string sName, string sRef)
        {
            using (var conn = new OleDbConnection(ConnectionString))
            {
                conn.Open();

                const string insertStatement = @"Update [ImportLink] Set [XeroComp] = @XeroComp WHERE [CompGUID] = @CompGUID and [Type] = 7";

                conn.Execute(insertStatement, new { XeroComp = sName, CompGUID = sRef });
                conn.Close();
            }
        }

        public string GetClient(string sRef)
        {
            using (var conn = new OleDbConnection(ConnectionString))
            {
                conn.Open();

                const string selectStatement = @"Select [XeroGUID] from [ImportLink] WHERE [CompGUID] = @CompGUID and [Type] = 7";

                // Returns the XeroGUID of the first matching row, or null when there is none.
                string efe = conn.Query<string>(selectStatement, new { CompGUID = sRef }).FirstOrDefault();
                conn.Close();
                return efe;
            }
            
        }

        public void Delete(IToken token)
        {
            using(var conn = new OleDbConnection(ConnectionString))
            {
                conn.Open();                
                // Rows are removed by organisation and client GUID, so every row for that
                // organisation under this client goes, whichever user the token carries.
                const string deleteStatement = @"DELETE FROM tokens WHERE OrganisationId = @OrganisationId and ClientGUID = @ClientGUID";
                conn.Execute(deleteStatement, new { OrganisationID = token.OrganisationId, ClientGUID = ClientGUID});
                conn.Close();
            }
        }

        public DbParameter Parameter(string parameterName, object parameterValue)
        {
            return Parameter(parameterName, parameterValue, false);
        }

        public DbParameter Parameter(string parameterName, object parameterValue, bool isOutput)
        {
            // The factory is looked up again for each parameter built.
            var parm = GetParamater("System.Data.OleDb");
            parm.ParameterName = parameterName;
            // A null value becomes DBNull.Value, the form the provider expects for a database
            // NULL.
            parm.Value = parameterValue ?? DBNull.Value;

            if (isOutput)
                parm.Direction = ParameterDirection.Output;

            return parm;
        }

        public DbParameter GetParamater(string sproviderName)
        {
            var paramterFactory = GetDbFactory(sproviderName);

            return paramterFactory.CreateParameter();
        }

        /// <summary>
        /// Column 2 of the installed providers table holds each invariant name. The name is
        /// compared after lower-casing both sides and trimming the table entry.
        /// </summary>
        static DbProviderFactory GetDbFactory(string _providerName)
        {
            // Calls the function to Get Installed Data Providers information.
            DataTable dtblProviders = DbProviderFactories.GetFactoryClasses();

            // If no Providers are found (no rows found), raise error.
            if (dtblProviders.Rows.Count == 0)
            {
                throw new Exception("No Data Providers are installed in the .Net FrameWork" +
                " that implement the abstract DbProviderFactory Classes.");
            }

            bool foundProvider = false;
            foreach (DataRow row in dtblProviders.Rows)
            {
                if (row.Field<string>(2) != null && row.Field<string>(2) != "")
                {
                    string providerInvariantName = row.Field<string>(2);
                    if (_providerName.ToLower() == providerInvariantName.Trim().ToLower())
                    {
                        foundProvider = false;
                        break;
                    }
                    foundProvider = true;
                }
            }
            // foundProvider ends true only when at least one non-empty name was seen and none
            // matched, because a match sets it false and stops the loop. For example, with names A
            // and B, input C throws, while input b breaks out with false. With no non-empty names
            // at all, it stays false and GetFactory is called directly.
            if (foundProvider)
            {
                throw new Exception("The _providerName string supplied is not a valid Provider Name \r\n" +
                " or it does not implement the abstract DbProviderFactory Classes. \r\n" +
                " The string _providerName is case-sensitive. Also please check it for proper spelling. ");
            }

            return DbProviderFactories.GetFactory(_providerName);
        }



        #region FINDFILEPATH

        private string sFilePath()
        {
            // If the key is missing, OpenSubKey returns null and the GetValue call throws. A
            // missing DataPath value gives an empty string instead.
            aReg = Registry.CurrentUser.OpenSubKey(@"Software\VB and VBA Program Settings\AP 2010\Controls");
            string rpaths = aReg.GetValue("DataPath", "").ToString();
            aReg.Close();

            // Makes sure there is exactly one separator: C:\Data and C:\Data\ both become
            // C:\Data\KeyAccounts.mdb, and an empty DataPath gives \KeyAccounts.mdb.
            if (!rpaths.EndsWith(@"\")) { rpaths = rpaths + @"\"; }

            rpaths = rpaths + FileName;

            return rpaths;
        }
        #endregion
        #region FINDFILEPATHPM

        /// <summary>
        /// Same lookup as sFilePath, but under the other program's registry key and with the client
        /// database file name.
        /// </summary>
        private string sFilePathPM()
        {
            // The shared aReg field is reused here and closed right after reading.
            aReg = Registry.CurrentUser.OpenSubKey(@"Software\VB and VBA Program Settings\CM+\Controls");
            string rpaths = aReg.GetValue("DataPath", "").ToString();
            aReg.Close();

            if (!rpaths.EndsWith(@"\")) { rpaths = rpaths + @"\"; }

            rpaths = rpaths + FileNamePM;
            
            return rpaths;
        }
        #endregion
        #region PASSWORD

        /// <summary>
        /// sConn must end with the password key, because the candidate password is appended
        /// directly. Any sProd other than AP takes the PM password.
        /// </summary>
        private string PasswordCheck(string sConn, string sProd)
        {

            string sPass;

            if (sProd == "AP")
            {
                sPass = "YOUR_AP_DATABASE_PASSWORD";
            }
            else
            {
                sPass = "YOUR_PM_DATABASE_PASSWORD";
            }

            try
            {
                // The connection is only a probe: it is opened and disposed straight away to test
                // the first password.
                using (OleDbConnection conn = new OleDbConnection(sConn + sPass))
                {
                    conn.Open();
                }

            }
            catch (Exception ex)
            {
                // Only this exact message switches to the fallback password, which is returned
                // without being tried. Any other error propagates out of the property setter and
                // the constructor.
                if (ex.Message == "Not a valid password.")
                {
                    sPass = "YOUR_FALLBACK_DATABASE_PASSWORD";
                }
                else 
                {
                    throw ex;
                }

            }
            return sPass;
        }

        #endregion

    }
}
