// Stand-in for System.Data.SqlClient.SqlConnection (SQL Server is not on these machines): opens a
// PostgreSQL connection through Npgsql instead, from the same SqlClient-style connection string.
// Compiled into the projects that use it (012, 020), where it wins over System.Data's type (CS0436).
using System.Data;
using Npgsql;

namespace System.Data.SqlClient
{
    public class SqlConnection
    {
        private string connectionString;
        private NpgsqlConnection connection;

        static SqlConnection()
        {
            // SQL Server's datetime has no time zone; this lets DateTime values of any Kind go to
            // and come from timestamp columns as they are.
            AppContext.SetSwitch("Npgsql.EnableLegacyTimestampBehavior", true);
        }

        public SqlConnection()
        {
        }

        public SqlConnection(string connectionString)
        {
            this.connectionString = connectionString;
        }

        public string ConnectionString
        {
            get { return connectionString; }
            set { connectionString = value; }
        }

        public ConnectionState State
        {
            get { return connection == null ? ConnectionState.Closed : connection.State; }
        }

        public void Open()
        {
            if (connection != null)
            {
                connection.Dispose();
            }
            connection = new NpgsqlConnection(TSqlRewriter.ToNpgsqlConnectionString(connectionString));
            try
            {
                connection.Open();
            }
            catch (NpgsqlException e)
            {
                throw new SqlException(e, null);
            }
        }

        public void Close()
        {
            if (connection != null)
            {
                connection.Close();
            }
        }

        public SqlCommand CreateCommand()
        {
            return new SqlCommand(null, this);
        }

        /// <summary>
        /// The open Npgsql connection that commands run on.
        /// </summary>
        internal NpgsqlConnection OpenConnection()
        {
            if (State != ConnectionState.Open)
            {
                throw new InvalidOperationException("The command requires an open and available Connection. The connection's current state is " + State + ".");
            }
            return connection;
        }
    }
}
