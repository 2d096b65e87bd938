// Stand-in for System.Data.SqlClient.SqlCommand (SQL Server is not on these machines): runs the
// given T-SQL on PostgreSQL through Npgsql, after TSqlRewriter has turned the T-SQL constructs the
// project's statements use into PostgreSQL ones.
using System.Data;
using Npgsql;

namespace System.Data.SqlClient
{
    public class SqlCommand
    {
        private string commandText;
        private CommandType commandType = CommandType.Text;
        private SqlConnection connection;
        private readonly SqlParameterCollection parameters = new SqlParameterCollection();

        public SqlCommand()
        {
        }

        public SqlCommand(string cmdText, SqlConnection connection)
        {
            commandText = cmdText;
            this.connection = connection;
        }

        public string CommandText
        {
            get { return commandText; }
            set { commandText = value; }
        }

        public CommandType CommandType
        {
            get { return commandType; }
            set { commandType = value; }
        }

        public SqlConnection Connection
        {
            get { return connection; }
            set { connection = value; }
        }

        public SqlParameterCollection Parameters
        {
            get { return parameters; }
        }

        /// <summary>
        /// PostgreSQL plans each statement when it runs, and the parameter values are set only
        /// after this call, so there is nothing to do ahead of time.
        /// </summary>
        public void Prepare()
        {
        }

        public int ExecuteNonQuery()
        {
            return Run(command => command.ExecuteNonQuery());
        }

        public object ExecuteScalar()
        {
            return Run(command => command.ExecuteScalar());
        }

        /// <summary>
        /// Runs the rewritten statement on the connection. Commands on one connection take turns,
        /// as several threads may share it (020 asks for MultipleActiveResultSets).
        /// </summary>
        internal T Run<T>(Func<NpgsqlCommand, T> action)
        {
            if (connection == null)
            {
                throw new InvalidOperationException("The command has no Connection.");
            }
            NpgsqlConnection npgsqlConnection = connection.OpenConnection();
            lock (npgsqlConnection)
            {
                using (NpgsqlCommand command = new NpgsqlCommand(TSqlRewriter.Rewrite(commandText), npgsqlConnection))
                {
                    command.CommandType = commandType;
                    foreach (SqlParameter parameter in parameters)
                    {
                        command.Parameters.Add(parameter.ToNpgsqlParameter());
                    }
                    try
                    {
                        return action(command);
                    }
                    catch (NpgsqlException e)
                    {
                        throw new SqlException(e, command.CommandText);
                    }
                }
            }
        }
    }
}
