// Stand-in for System.Data.SqlClient.SqlParameter and SqlParameterCollection (SQL Server is not on
// these machines): holds @name parameters and hands them to Npgsql, typed as SQL Server would
// convert them.
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using Npgsql;
using NpgsqlTypes;

namespace System.Data.SqlClient
{
    public class SqlParameter
    {
        private readonly string parameterName;
        private readonly SqlDbType? sqlDbType;
        private object value;
        private bool isNullable;

        internal SqlParameter(string parameterName, SqlDbType? sqlDbType, object value)
        {
            this.parameterName = parameterName;
            this.sqlDbType = sqlDbType;
            this.value = value;
        }

        public string ParameterName
        {
            get { return parameterName; }
        }

        public object Value
        {
            get { return value; }
            set { this.value = value; }
        }

        public bool IsNullable
        {
            get { return isNullable; }
            set { isNullable = value; }
        }

        /// <summary>
        /// Text goes to PostgreSQL untyped, so the server reads it as the type of whatever it is
        /// compared with or stored in (an integer column, say), as SQL Server converts varchar
        /// implicitly. Other declared types are sent as such; undeclared ones as their .NET type.
        /// </summary>
        internal NpgsqlParameter ToNpgsqlParameter()
        {
            if (value == null)
            {
                throw new SqlException("The parameterized query expects the parameter '" + parameterName + "', which was not supplied.");
            }
            NpgsqlParameter parameter = new NpgsqlParameter();
            parameter.ParameterName = parameterName;
            object sent = value;
            bool isText = sqlDbType == null ? sent is string || sent == DBNull.Value : IsTextType(sqlDbType.Value);
            if (isText)
            {
                parameter.NpgsqlDbType = NpgsqlDbType.Unknown;
                if (sent != DBNull.Value && !(sent is string))
                {
                    sent = Convert.ToString(sent, CultureInfo.InvariantCulture);
                }
            }
            else if (sqlDbType == SqlDbType.Int)
            {
                parameter.NpgsqlDbType = NpgsqlDbType.Integer;
            }
            else if (sqlDbType == SqlDbType.DateTime)
            {
                parameter.NpgsqlDbType = NpgsqlDbType.Timestamp;
            }
            parameter.Value = sent;
            return parameter;
        }

        private static bool IsTextType(SqlDbType type)
        {
            return type == SqlDbType.VarChar || type == SqlDbType.NVarChar || type == SqlDbType.Char
                || type == SqlDbType.NChar || type == SqlDbType.Text || type == SqlDbType.NText;
        }
    }

    public class SqlParameterCollection : IEnumerable
    {
        private readonly List<SqlParameter> parameters = new List<SqlParameter>();

        public SqlParameter this[string parameterName]
        {
            get
            {
                foreach (SqlParameter parameter in parameters)
                {
                    if (string.Equals(parameter.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
                    {
                        return parameter;
                    }
                }
                throw new IndexOutOfRangeException("An SqlParameter with ParameterName '" + parameterName + "' is not contained by this SqlParameterCollection.");
            }
        }

        public bool Contains(string parameterName)
        {
            return parameters.Exists(parameter => string.Equals(parameter.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase));
        }

        public SqlParameter Add(string parameterName, SqlDbType sqlDbType)
        {
            SqlParameter parameter = new SqlParameter(parameterName, sqlDbType, null);
            parameters.Add(parameter);
            return parameter;
        }

        /// <summary>
        /// The size only bounds what SQL Server stores; the column's own length does that here.
        /// </summary>
        public SqlParameter Add(string parameterName, SqlDbType sqlDbType, int size)
        {
            return Add(parameterName, sqlDbType);
        }

        public SqlParameter AddWithValue(string parameterName, object value)
        {
            SqlParameter parameter = new SqlParameter(parameterName, null, value);
            parameters.Add(parameter);
            return parameter;
        }

        public IEnumerator GetEnumerator()
        {
            return parameters.GetEnumerator();
        }
    }
}
