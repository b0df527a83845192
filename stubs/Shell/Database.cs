// Stand-in for the shell's database access (Common.Data), which sends T-SQL to SQL Server and its
// stored procedures; neither can be had here. It keeps every statement it is sent, in order, and
// answers a query, as the database would, from the result table registered for what the statement
// reads: the procedure it executes, else the table it selects from (the one whose result has the
// columns it selects, else that of its first selected column, else the first after FROM), else the
// function a plain select calls; with an empty result when nothing is registered under that name.
// Statements that change data are recorded and succeed.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Text.RegularExpressions;

namespace TELLEVAN.DataBase
{
    public class Data
    {
        static readonly Dictionary<string, DataTable[]> results = new Dictionary<string, DataTable[]>(StringComparer.OrdinalIgnoreCase);
        static readonly StubConnection connection = new StubConnection();

        /// <summary>Every statement sent, in order.</summary>
        public static readonly List<string> Statements = new List<string>();

        /// <summary>Raised with each statement as it is sent.</summary>
        public static event Action<string> Sent;

        static void Keep(string sql) { lock (Statements) Statements.Add(sql); Sent?.Invoke(sql); }

        /// <summary>Answers the statements that read <paramref name="name"/> with copies of the tables
        /// (a procedure that returns several results gets several).</summary>
        public static void Register(string name, params DataTable[] tables) { results[name] = tables; }

        public static void Reset() { results.Clear(); lock (Statements) Statements.Clear(); Parameters.Clear(); }

        static DataTable[] Answers(string sql)
        {
            Keep(sql);
            DataTable[] tables;
            return results.TryGetValue(Source(sql), out tables) ? tables.Select(t => t.Copy()).ToArray() : new[] { new DataTable() };
        }

        /// <summary>The procedure the statement executes (with EXEC, or named first in the batch), else
        /// the table it selects from: among those it reads, the one whose registered result has every
        /// column that its first select setting no variable returns (its list split at the commas
        /// outside parentheses), else that of the first selected column's alias (B in "select B.x from
        /// T A join U B"), else the first table or table function after FROM; else the function a
        /// select without FROM calls; "" when it reads none.</summary>
        static string Source(string sql)
        {
            const string name = @"\s*(?:\[?\w+\]?\.)*\[?(\w+)\]?";
            const RegexOptions ignoreCase = RegexOptions.IgnoreCase;
            var first = Regex.Match(sql, "^" + name);
            if (first.Success && !Regex.IsMatch(first.Groups[1].Value, @"^(select|insert|update|delete|declare|set|if|with|begin|truncate|exec|execute)$", ignoreCase))
                return first.Groups[1].Value;
            var exec = Regex.Match(sql, @"\bexec(?:ute)?\s" + name, ignoreCase);
            if (exec.Success) return exec.Groups[1].Value;
            var from = Regex.Match(sql, @"\bfrom\s" + name, ignoreCase);
            if (from.Success)
            {
                var selected = Regex.Split(Regex.Match(sql, @"\bselect(?>\s+(?:top\s+\d+\s+)?)(?!@)(.*?)\bfrom\s", ignoreCase | RegexOptions.Singleline).Groups[1].Value,
                                           @",(?=(?:[^()]|\((?<d>)|\)(?<-d>))*$)").Select(c => Regex.Match(c, @"(\w+)\]?\s*$").Groups[1].Value).ToArray();
                foreach (Match read in Regex.Matches(sql, @"\b(?:from|join)\s" + name, ignoreCase))
                {
                    DataTable[] tables;
                    if (results.TryGetValue(read.Groups[1].Value, out tables) && selected.All(c => tables[0].Columns.Contains(c)))
                        return read.Groups[1].Value;
                }
                var alias = Regex.Match(sql, @"\bselect\s+(?:top\s+\d+\s+)?(?:\w+\()*\[?(\w+)\]?\.\[?\w", ignoreCase);
                var aliased = alias.Success ? Regex.Match(sql, @"\b(?:from|join)\s" + name + @"\s+(?:as\s+)?" + Regex.Escape(alias.Groups[1].Value) + @"\b", ignoreCase) : Match.Empty;
                return (aliased.Success ? aliased : from).Groups[1].Value;
            }
            var call = Regex.Match(sql, @"\bselect\s" + name + @"\s*\(", ignoreCase);
            return call.Success ? call.Groups[1].Value : "";
        }

        static DataTable Answer(string sql) { return Answers(sql)[0]; }

        public static DataTable GetDataTable(string sql) { return Answer(sql); }

        /// <summary>A query with parameters; their values are kept in <see cref="Parameters"/> beside the statement.</summary>
        public static DataTable GetDataTable(string sql, params IDataParameter[] parameters)
        {
            Parameters.Add(parameters.ToDictionary(p => p.ParameterName, p => p.Value));
            return Answer(sql);
        }

        /// <summary>The parameter values of each statement sent with parameters, in order.</summary>
        public static readonly List<Dictionary<string, object>> Parameters = new List<Dictionary<string, object>>();

        public static DataSet GetDataSet(string sql)
        {
            var ds = new DataSet();
            foreach (var table in Answers(sql)) { table.TableName = "Table" + ds.Tables.Count; ds.Tables.Add(table); }
            return ds;
        }

        /// <summary>The first cell of the answer as text, or "" when the answer is empty.</summary>
        public static string GetOneResult(string sql)
        {
            var t = Answer(sql);
            return t.Rows.Count > 0 && t.Columns.Count > 0 ? Convert.ToString(t.Rows[0][0]) : "";
        }

        public static int ExecuteNonQuery(string sql) { Keep(sql); return 1; }

        public static bool ExecuteNonQueryMulti(ArrayList sqls)
        {
            foreach (var sql in sqls) Keep(Convert.ToString(sql));
            return true;
        }

        public static StubConnection GetConnection() { return connection; }
    }

    /// <summary>A connection that only keeps its state: the stand-in needs no server.</summary>
    public class StubConnection : IDbConnection
    {
        public ConnectionState State { get; private set; } = ConnectionState.Closed;
        public void Open() { State = ConnectionState.Open; }
        public void Close() { State = ConnectionState.Closed; }
        public string ConnectionString { get; set; } = "";
        public int ConnectionTimeout { get { return 0; } }
        public string Database { get { return "dbzhiban"; } }
        public IDbTransaction BeginTransaction() { throw new NotSupportedException(); }
        public IDbTransaction BeginTransaction(IsolationLevel il) { throw new NotSupportedException(); }
        public void ChangeDatabase(string databaseName) { }
        public IDbCommand CreateCommand() { throw new NotSupportedException(); }
        public void Dispose() { Close(); }
    }
}
