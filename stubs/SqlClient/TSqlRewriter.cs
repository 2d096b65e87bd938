// Part of the SqlClient stand-in (SQL Server is not on these machines): turns the T-SQL constructs
// that the project's statements use into PostgreSQL, and SqlClient connection strings into Npgsql
// ones. The statements in the project's files stay T-SQL; only what is sent is rewritten.
using System.Collections.Generic;
using System.Data.Common;
using System.Text;
using System.Text.RegularExpressions;
using Npgsql;

namespace System.Data.SqlClient
{
    internal static class TSqlRewriter
    {
        /// <summary>
        /// Encloses the number of a quoted literal, identifier or comment while the rest is
        /// rewritten, so nothing inside quotes is ever changed.
        /// </summary>
        private const char Mark = '\u0001';

        private static readonly Dictionary<string, string> DateParts = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase)
        {
            { "year", "YEAR" }, { "yy", "YEAR" }, { "yyyy", "YEAR" },
            { "quarter", "QUARTER" }, { "qq", "QUARTER" }, { "q", "QUARTER" },
            { "month", "MONTH" }, { "mm", "MONTH" }, { "m", "MONTH" },
            { "dayofyear", "DOY" }, { "dy", "DOY" }, { "y", "DOY" },
            { "day", "DAY" }, { "dd", "DAY" }, { "d", "DAY" },
            { "hour", "HOUR" }, { "hh", "HOUR" },
            { "minute", "MINUTE" }, { "mi", "MINUTE" }, { "n", "MINUTE" },
            { "second", "SECOND" }, { "ss", "SECOND" }, { "s", "SECOND" }
        };

        public static string Rewrite(string sql)
        {
            if (sql == null)
            {
                return null;
            }
            List<string> quoted = new List<string>();
            string code = Mask(sql, quoted);

            // OBJECT_ID(name, 'U'): the table's oid, or NULL when there is no such table (an empty
            // name, which to_regclass refuses, names none).
            code = RewriteCalls(code, "OBJECT_ID", arguments =>
            {
                if (arguments.Count == 1)
                {
                    return "to_regclass(NULLIF(CAST(" + arguments[0] + " AS text), ''))";
                }
                if (arguments.Count == 2 && Unmask(arguments[1], quoted).Trim().Equals("'U'", StringComparison.OrdinalIgnoreCase))
                {
                    return "(SELECT c.oid FROM pg_class c WHERE c.oid = to_regclass(NULLIF(CAST(" + arguments[0] + " AS text), '')) AND c.relkind IN ('r', 'p'))";
                }
                throw new NotSupportedException("OBJECT_ID with object type " + Unmask(arguments[1], quoted) + " is not rewritten for PostgreSQL.");
            });
            // DATEPART(part, date) is an int.
            code = RewriteCalls(code, "DATEPART", arguments =>
            {
                string field;
                if (arguments.Count != 2 || !DateParts.TryGetValue(arguments[0].Trim(), out field))
                {
                    throw new NotSupportedException("DATEPART(" + Unmask(string.Join(",", arguments.ToArray()), quoted) + ") is not rewritten for PostgreSQL.");
                }
                return "CAST(EXTRACT(" + field + " FROM CAST(" + arguments[1].Trim() + " AS timestamp)) AS int)";
            });
            // GetDate() - N counts N in days. A number followed by * or / is left alone, so such
            // an expression fails on PostgreSQL instead of being read wrongly.
            code = Regex.Replace(code, @"\bGETDATE\s*\(\s*\)\s*([-+])\s*(\d+(?:\.\d+)?)(?![\d.])(?!\s*[*/])",
                "(LOCALTIMESTAMP $1 $2 * INTERVAL '1 day')", RegexOptions.IgnoreCase);
            code = Regex.Replace(code, @"\bGETDATE\s*\(\s*\)", "LOCALTIMESTAMP", RegexOptions.IgnoreCase);
            code = Regex.Replace(code, @"(?<![@\w])datetime\b", "timestamp", RegexOptions.IgnoreCase);

            if (Regex.IsMatch(code, @"^\s*IF\b", RegexOptions.IgnoreCase))
            {
                string rewritten = RewriteIf(code.Trim());
                if (rewritten == null)
                {
                    throw new NotSupportedException("This form of T-SQL IF is not rewritten for PostgreSQL: " + sql);
                }
                code = rewritten;
            }
            return Unmask(code, quoted);
        }

        /// <summary>
        /// IF cond SELECT a ELSE SELECT b becomes one SELECT CASE; IF cond [BEGIN] INSERT INTO t
        /// (columns) VALUES (values) [END] becomes INSERT INTO t (columns) SELECT values WHERE
        /// cond. Returns null for any other form.
        /// </summary>
        private static string RewriteIf(string code)
        {
            int thenStart = FindKeyword(code, 2, "BEGIN", "SELECT", "INSERT", "UPDATE", "DELETE");
            if (thenStart < 0)
            {
                return null;
            }
            string condition = code.Substring(2, thenStart - 2).Trim();
            string thenBranch;
            int next;
            if (IsKeywordAt(code, thenStart, "BEGIN"))
            {
                int end = FindBlockEnd(code, thenStart);
                if (end < 0)
                {
                    return null;
                }
                thenBranch = code.Substring(thenStart + 5, end - thenStart - 5);
                next = end + 3;
            }
            else
            {
                next = FindKeyword(code, thenStart, "ELSE");
                if (next < 0)
                {
                    next = code.Length;
                }
                thenBranch = code.Substring(thenStart, next - thenStart);
            }
            string elseBranch = null;
            string rest = code.Substring(next).Trim().TrimEnd(';').Trim();
            if (rest.Length > 0)
            {
                if (!IsKeywordAt(rest, 0, "ELSE"))
                {
                    return null;
                }
                elseBranch = rest.Substring(4);
            }
            thenBranch = SingleStatement(thenBranch);
            elseBranch = elseBranch == null ? null : SingleStatement(elseBranch);
            if (thenBranch == null || (elseBranch == null && rest.Length > 0))
            {
                return null;
            }

            if (elseBranch != null)
            {
                if (IsKeywordAt(thenBranch, 0, "SELECT") && IsKeywordAt(elseBranch, 0, "SELECT"))
                {
                    return "SELECT CASE WHEN " + condition + " THEN (" + thenBranch + ") ELSE (" + elseBranch + ") END";
                }
                return null;
            }
            Match insert = Regex.Match(thenBranch, @"^INSERT\s+INTO\s+(.+?)\s*VALUES\s*\((.*)\)$", RegexOptions.IgnoreCase | RegexOptions.Singleline);
            if (insert.Success)
            {
                return "INSERT INTO " + insert.Groups[1].Value + " SELECT " + insert.Groups[2].Value + " WHERE " + condition;
            }
            return null;
        }

        /// <summary>
        /// The statement with any BEGIN … END around it taken off, or null when it holds more than
        /// one statement.
        /// </summary>
        private static string SingleStatement(string branch)
        {
            string statement = branch.Trim();
            if (IsKeywordAt(statement, 0, "BEGIN"))
            {
                int end = FindBlockEnd(statement, 0);
                if (end < 0 || statement.Substring(end + 3).Trim().Length > 0)
                {
                    return null;
                }
                statement = statement.Substring(5, end - 5).Trim();
            }
            statement = statement.TrimEnd(';').Trim();
            return statement.IndexOf(';') < 0 ? statement : null;
        }

        /// <summary>
        /// Index of the first of the keywords outside parentheses, from start on; -1 if none.
        /// </summary>
        private static int FindKeyword(string code, int start, params string[] keywords)
        {
            int depth = 0;
            for (int i = start; i < code.Length; i++)
            {
                if (code[i] == '(')
                {
                    depth++;
                }
                else if (code[i] == ')')
                {
                    depth--;
                }
                else if (depth == 0)
                {
                    foreach (string keyword in keywords)
                    {
                        if (IsKeywordAt(code, i, keyword))
                        {
                            return i;
                        }
                    }
                }
            }
            return -1;
        }

        /// <summary>
        /// Index of the END that closes the BEGIN at start (CASE … END counted in); -1 if none.
        /// </summary>
        private static int FindBlockEnd(string code, int start)
        {
            int open = 0;
            for (int i = start; i < code.Length; i++)
            {
                if (IsKeywordAt(code, i, "BEGIN") || IsKeywordAt(code, i, "CASE"))
                {
                    open++;
                }
                else if (IsKeywordAt(code, i, "END"))
                {
                    open--;
                    if (open == 0)
                    {
                        return i;
                    }
                }
            }
            return -1;
        }

        private static bool IsKeywordAt(string code, int index, string keyword)
        {
            if (index + keyword.Length > code.Length || string.Compare(code, index, keyword, 0, keyword.Length, StringComparison.OrdinalIgnoreCase) != 0)
            {
                return false;
            }
            bool startsWord = index == 0 || !IsWordChar(code[index - 1]);
            bool endsWord = index + keyword.Length == code.Length || !IsWordChar(code[index + keyword.Length]);
            return startsWord && endsWord;
        }

        private static bool IsWordChar(char c)
        {
            return char.IsLetterOrDigit(c) || c == '_' || c == '@' || c == '#' || c == '$';
        }

        /// <summary>
        /// Replaces each call name(arguments) by what rewrite makes of its arguments, which are
        /// split at the commas outside parentheses.
        /// </summary>
        private static string RewriteCalls(string code, string name, Func<List<string>, string> rewrite)
        {
            Regex call = new Regex(@"\b" + name + @"\s*\(", RegexOptions.IgnoreCase);
            Match match = call.Match(code);
            while (match.Success)
            {
                List<string> arguments = new List<string>();
                int depth = 1;
                int argumentStart = match.Index + match.Length;
                int i = argumentStart;
                for (; i < code.Length && depth > 0; i++)
                {
                    if (code[i] == '(')
                    {
                        depth++;
                    }
                    else if (code[i] == ')')
                    {
                        depth--;
                    }
                    if ((code[i] == ',' && depth == 1) || depth == 0)
                    {
                        arguments.Add(code.Substring(argumentStart, i - argumentStart));
                        argumentStart = i + 1;
                    }
                }
                if (depth > 0)
                {
                    break;
                }
                string replacement = rewrite(arguments);
                code = code.Substring(0, match.Index) + replacement + code.Substring(i);
                match = call.Match(code, match.Index);
            }
            return code;
        }

        /// <summary>
        /// Puts each '…' literal, "…" identifier and -- comment into quoted and leaves its number
        /// between two marks in its place.
        /// </summary>
        private static string Mask(string sql, List<string> quoted)
        {
            StringBuilder code = new StringBuilder();
            for (int i = 0; i < sql.Length; i++)
            {
                char c = sql[i];
                bool comment = c == '-' && i + 1 < sql.Length && sql[i + 1] == '-';
                if (c != '\'' && c != '"' && !comment)
                {
                    code.Append(c);
                    continue;
                }
                int end = i + 1;
                if (comment)
                {
                    end = sql.IndexOf('\n', i);
                    end = end < 0 ? sql.Length : end - 1;
                }
                while (!comment && end < sql.Length && (sql[end] != c || (end + 1 < sql.Length && sql[end + 1] == c)))
                {
                    end += sql[end] == c ? 2 : 1;
                }
                string text = sql.Substring(i, Math.Min(end + 1, sql.Length) - i);
                code.Append(Mark).Append(quoted.Count).Append(Mark);
                quoted.Add(text);
                i = end;
            }
            return code.ToString();
        }

        private static string Unmask(string code, List<string> quoted)
        {
            return Regex.Replace(code, Mark + @"(\d+)" + Mark, match => quoted[int.Parse(match.Groups[1].Value)]);
        }

        /// <summary>
        /// Turns a SqlClient connection string into an Npgsql one: Data Source or Server
        /// ("host" or "host,port"), Initial Catalog or Database, User ID, Password and Connection
        /// Timeout are carried over; Asynchronous Processing and MultipleActiveResultSets have no
        /// counterpart and are dropped; other keys go to Npgsql as they are. Dates in statements
        /// are read month first, as SQL Server does for us_english.
        /// </summary>
        public static string ToNpgsqlConnectionString(string connectionString)
        {
            DbConnectionStringBuilder given = new DbConnectionStringBuilder();
            given.ConnectionString = connectionString;
            NpgsqlConnectionStringBuilder result = new NpgsqlConnectionStringBuilder();
            foreach (string key in given.Keys)
            {
                string value = Convert.ToString(given[key]);
                switch (key.ToLowerInvariant())
                {
                    case "data source":
                    case "server":
                        string[] hostAndPort = value.Split(',');
                        result.Host = hostAndPort[0].Trim();
                        if (hostAndPort.Length > 1)
                        {
                            result.Port = int.Parse(hostAndPort[1].Trim());
                        }
                        break;
                    case "initial catalog":
                    case "database":
                        result.Database = value;
                        break;
                    case "user id":
                    case "uid":
                        result.Username = value;
                        break;
                    case "password":
                    case "pwd":
                        result.Password = value;
                        break;
                    case "connection timeout":
                    case "connect timeout":
                        result.Timeout = int.Parse(value);
                        break;
                    case "asynchronous processing":
                    case "multipleactiveresultsets":
                        break;
                    default:
                        result[key] = value;
                        break;
                }
            }
            if (string.IsNullOrEmpty(result.Options))
            {
                result.Options = "-c DateStyle=ISO,MDY";
            }
            return result.ConnectionString;
        }
    }
}
