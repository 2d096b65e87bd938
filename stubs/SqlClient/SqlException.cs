// Stand-in for System.Data.SqlClient.SqlException, SqlErrorCollection and SqlError (SQL Server is
// not on these machines): carries the error PostgreSQL or Npgsql reported.
using System.Data.Common;
using Npgsql;

namespace System.Data.SqlClient
{
    public sealed class SqlException : DbException
    {
        private readonly SqlErrorCollection errors;

        internal SqlException(string message)
            : base(message)
        {
            errors = new SqlErrorCollection(new SqlError(message, 0));
        }

        /// <summary>
        /// statement is the text that was sent, to tell on which of its lines PostgreSQL found the
        /// error; null when no statement was sent.
        /// </summary>
        internal SqlException(NpgsqlException exception, string statement)
            : base(MessageOf(exception), exception)
        {
            int lineNumber = 0;
            PostgresException postgresException = exception as PostgresException;
            if (postgresException != null && postgresException.Position > 0 && statement != null)
            {
                lineNumber = 1;
                for (int i = 0; i < postgresException.Position - 1 && i < statement.Length; i++)
                {
                    if (statement[i] == '\n')
                    {
                        lineNumber++;
                    }
                }
            }
            errors = new SqlErrorCollection(new SqlError(MessageOf(exception), lineNumber));
        }

        public SqlErrorCollection Errors
        {
            get { return errors; }
        }

        private static string MessageOf(NpgsqlException exception)
        {
            PostgresException postgresException = exception as PostgresException;
            return postgresException != null ? postgresException.MessageText : exception.Message;
        }
    }

    public sealed class SqlErrorCollection
    {
        private readonly SqlError[] errors;

        internal SqlErrorCollection(params SqlError[] errors)
        {
            this.errors = errors;
        }

        public int Count
        {
            get { return errors.Length; }
        }

        public SqlError this[int index]
        {
            get { return errors[index]; }
        }
    }

    public sealed class SqlError
    {
        private readonly string message;
        private readonly int lineNumber;

        internal SqlError(string message, int lineNumber)
        {
            this.message = message;
            this.lineNumber = lineNumber;
        }

        public string Message
        {
            get { return message; }
        }

        public int LineNumber
        {
            get { return lineNumber; }
        }

        public string Source
        {
            get { return ".Net SqlClient Data Provider"; }
        }

        /// <summary>
        /// The statements are plain batches, never stored procedures, so this is empty as in
        /// SQL Server for a batch.
        /// </summary>
        public string Procedure
        {
            get { return ""; }
        }
    }
}
