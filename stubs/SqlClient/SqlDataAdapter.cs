// Stand-in for System.Data.SqlClient.SqlDataAdapter and SqlCommandBuilder (SQL Server is not on
// these machines): fills DataSets and DataTables from PostgreSQL through Npgsql's adapter.
using System.Data;
using Npgsql;

namespace System.Data.SqlClient
{
    public class SqlDataAdapter
    {
        private SqlCommand selectCommand;

        public SqlDataAdapter(string selectCommandText, SqlConnection selectConnection)
        {
            selectCommand = new SqlCommand(selectCommandText, selectConnection);
        }

        public SqlCommand SelectCommand
        {
            get { return selectCommand; }
            set { selectCommand = value; }
        }

        public int Fill(DataSet dataSet, string srcTable)
        {
            return selectCommand.Run(command => new NpgsqlDataAdapter(command).Fill(dataSet, srcTable));
        }

        public int Fill(DataTable dataTable)
        {
            return selectCommand.Run(command => new NpgsqlDataAdapter(command).Fill(dataTable));
        }
    }

    /// <summary>
    /// Would write the adapter's insert, update and delete commands for an Update call; the
    /// project makes none, so it only keeps the adapter it was given.
    /// </summary>
    public class SqlCommandBuilder
    {
        private readonly SqlDataAdapter dataAdapter;

        public SqlCommandBuilder(SqlDataAdapter adapter)
        {
            dataAdapter = adapter;
        }
    }
}
