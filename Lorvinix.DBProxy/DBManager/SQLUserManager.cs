/*
 * Creates and removes SQL Server logins and their database users, and changes their passwords,
 * using the connection string given at construction. The initial catalog in that string is the
 * database the users belong to. Each public method opens its own connection, runs statements built
 * as text, and closes it, so nothing is held between calls. The two private helpers quote names
 * and text before they are formatted into those statements.
 */
using System;

using System.Data.SqlClient;

namespace Lorvinix.DBProxy.DBManager
{
    public class SQLUserManager
    {
        public string mConnectionString { get; set; }
        /// <summary>
        /// Taken from the builder's initial catalog, and used as the new login's default database.
        /// </summary>
        public string mDBName { get; set; }
        public SQLUserManager(SqlConnectionStringBuilder pConnectionStringBuilder)
        {
            mConnectionString = pConnectionStringBuilder.ConnectionString;
            mDBName = pConnectionStringBuilder.InitialCatalog;
        }

        public SQLUserManager(string pConnectionString)
            : this(new SqlConnectionStringBuilder(pConnectionString))
        {
            
        }

        private static string quoteName(string pName)
        {
            // Brackets a name and doubles each closing bracket, e.g. a]b becomes [a]]b]; null
            // yields [].
            return "[" + (pName ?? string.Empty).Replace("]", "]]") + "]";
        }

        private static string quoteText(string pText)
        {
            // Doubles single quotes for use inside a '...' literal, e.g. it's becomes it''s; null
            // yields an empty string.
            return (pText ?? string.Empty).Replace("'", "''");
        }

        public void addSQLUser(string pUserName, string pPasssword)
        {
            using (SqlConnection lConn = new SqlConnection(mConnectionString))
            {
                try 
                {
                    lConn.Open();
                    SqlCommand lCmd = new SqlCommand();
                    lCmd.Connection = lConn;
                    // The login, the user and the role membership are created in that order, each
                    // needing the one before. They run without a transaction, so a failure at a
                    // later step leaves the earlier objects in place.
                    lCmd.CommandText = string.Format("create login {0} with password = '{1}' , default_database={2}", quoteName(pUserName), quoteText(pPasssword), quoteName(mDBName));
                    lCmd.ExecuteNonQuery();

                    lCmd.CommandText = string.Format("create user {0} for login {0} with default_schema=dbo", quoteName(pUserName));
                    lCmd.ExecuteNonQuery();

                    // sp_addrolemember takes the user name as a string literal, so it is
                    // quote-doubled rather than bracketed.
                    lCmd.CommandText = string.Format("exec sp_addrolemember 'db_owner', '{0}'", quoteText(pUserName));
                    lCmd.ExecuteNonQuery();
                }
                finally
                {
                    if (lConn.State == System.Data.ConnectionState.Open) { lConn.Close(); }
                }
            }
        }

        public void removeSQLUser(string pUserName)
        {
            using (SqlConnection lConn = new SqlConnection(mConnectionString))
            {
                try 
                {
                    lConn.Open();
                    SqlCommand lCmd = new SqlCommand();
                    lCmd.Connection = lConn;
                    // The database user is dropped before the login it maps to; if this drop
                    // fails, the login is left as it is.
                    lCmd.CommandText = string.Format("drop user {0}", quoteName(pUserName));
                    lCmd.ExecuteNonQuery();

                    lCmd.CommandText = string.Format("drop login {0}", quoteName(pUserName));
                    lCmd.ExecuteNonQuery();
                }
                finally
                {
                    if (lConn.State == System.Data.ConnectionState.Open) { lConn.Close(); }
                }
            }
        }

        public void modifySQLUserPassword(string pUserName, string pOldPassword, string pNewPassword)
        {
            // Keeps the same server and database but uses the target user's name and old password,
            // with SQL authentication in place of integrated security.
            SqlConnectionStringBuilder lCSB = new SqlConnectionStringBuilder(mConnectionString);
            lCSB.UserID = pUserName;
            lCSB.Password = pOldPassword;
            lCSB.IntegratedSecurity = false;
            using (SqlConnection lConn = new SqlConnection(lCSB.ConnectionString))
            {
                try
                {
                    // Opening with these credentials checks the old password: a wrong one throws
                    // here and nothing is changed.
                    lConn.Open();
                    lConn.Close();

                    // The connection string can only be replaced on a closed connection, hence the
                    // Close above; the password change itself runs under the original credentials.
                    lConn.ConnectionString = mConnectionString;
                    lConn.Open();
                    SqlCommand lCmd = new SqlCommand();
                    lCmd.Connection = lConn;
                    lCmd.CommandText = string.Format("alter login {0} with password='{1}'", quoteName(pUserName), quoteText(pNewPassword));
                    lCmd.ExecuteNonQuery();
                }
                finally 
                {
                    if (lConn.State == System.Data.ConnectionState.Open) { lConn.Close(); }
                }

            }
        }

        public string getSystemUser()
        {
            using (SqlConnection lConn = new SqlConnection(mConnectionString))
            {
                try
                {
                    lConn.Open();
                    SqlCommand lCmd = new SqlCommand();
                    lCmd.Connection = lConn;
                    lCmd.CommandText = string.Format("select system_user");
                    object lObj = lCmd.ExecuteScalar();
                    return lObj.ToString();
                }
                finally
                {
                    if (lConn.State == System.Data.ConnectionState.Open) { lConn.Close(); }
                }
            }
        }
    }
}
