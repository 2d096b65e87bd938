/*
 * Keeps one SqlConnection per connection-string name in a static Hashtable that is shared by every
 * caller in the process, and reopens it when it is found closed. The string-ident overloads of
 * Execute and ExecuteNonQuery resolve the connection through ActiveConnection and then hand it to
 * their SqlConnection overloads. Execute fills a DataSet and returns the table it named after the
 * first word following "FROM".
 */
using System;
using System.Collections;
using System.Configuration;
using System.Data;
using System.Data.SqlClient;
using System.Reflection;
using System.Text.RegularExpressions;
using log4net;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client
{
    /// <summary>
    /// Keeps one open connection per configured database and runs plain SQL against it
    /// </summary>
    public static class DataManager
    {
        private static readonly ILog log = LogManager.GetLogger( MethodBase.GetCurrentMethod().DeclaringType );
        /// <summary>
        /// Maps connection-string name to its SqlConnection; entries are never removed, so a
        /// connection that failed to open stays cached and is retried by the reopen branch.
        /// </summary>
        private static readonly Hashtable htConnections = new Hashtable();

        public static SqlConnection ActiveConnection( string ident )
        {
            // ConnectionStrings returns null for an unknown name, so an unconfigured ident fails
            // here with a NullReferenceException before any connection is touched.
            string connectionString = ConfigurationManager.ConnectionStrings[ident].ConnectionString;
            SqlConnection connection = (SqlConnection) htConnections[ident];

            if( connection == null )
            {
                log.Debug( ident + " database not connected, connecting..." );
                log.Debug( "Using connectionstring for: " + ident );
                connection = new SqlConnection( connectionString );
                // Cached before Open, so a failed first Open leaves a closed connection here that
                // the next call retries through the else branch.
                htConnections[ident] = connection;
                try
                {
                    connection.Open();
                }
                catch( Exception e )
                {
                    log.Error( "An error occured while connecting to the database", e );
                    throw;
                }
            }
            else if( connection.State != ConnectionState.Open )
            {
                // A connection string can only be assigned while the connection is closed, which
                // this branch guarantees; this picks up the configured value again before
                // reopening.
                connection.ConnectionString = connectionString;
                log.Debug( "Databaseobject already instantiated, opening connection to database.." );
                log.Debug( "Using ConnectionString for: " + ident );
                try
                {
                    connection.Open();
                }
                catch( Exception )
                {
                    log.Error( "An error occured while connecting to the database" );
                    throw;
                }
            }

            // Open either succeeds or throws, so null comes back only if the connection is in some
            // state other than Open after these steps.
            if( connection.State == ConnectionState.Open )
                return connection;

            return null;
        }

        public static DataTable Execute( string strSQL, string dbIdent )
        {
            return Execute( strSQL, ActiveConnection( dbIdent ) );
        }

        public static DataTable Execute( string strSQL, SqlConnection sqlConn )
        {
            // Case-sensitive and letters only: "SELECT * FROM PRIDANIAInvoice WHERE" gives
            // "PRIDANIAInvoice", "FROM dbo.X" gives "dbo", and a lowercase "from" matches nothing.
            Regex tableRegex = new Regex( @"FROM\s([A-Za-z]*)\s?" );
            string tableName = tableRegex.Match( strSQL ).Groups[1].Value;
            if( tableName.Length == 0 )
                tableName = "Table";

            SqlDataAdapter adapter = new SqlDataAdapter( strSQL, sqlConn );
            DataSet ds = new DataSet();
            try
            {
                // Fill names the first result table tableName, so the lookup below finds it under
                // the same key.
                adapter.Fill( ds, tableName );
            }
            catch( SqlException )
            {
                log.Error( "SQL Error while trying to fill object from request: " );
                log.Error( strSQL );
                throw;
            }
            // Returns null if Fill named the table differently; when no name was matched the
            // default name "Table" is used.
            return ds.Tables[tableName];
        }

        public static int ExecuteNonQuery( string strSQL, string dbIdent )
        {
            return ExecuteNonQuery( strSQL, ActiveConnection( dbIdent ) );
        }

        public static int ExecuteNonQuery( string strSQL, SqlConnection sqlConn )
        {
            // Returns the affected row count from ExecuteNonQuery; callers may ignore it.
            return new SqlCommand( strSQL, sqlConn ).ExecuteNonQuery();
        }
    }
}
