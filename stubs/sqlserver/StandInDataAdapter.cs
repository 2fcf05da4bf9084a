// Stand-in for SQL Server: a data adapter that gives result columns back the spelling the SQL wrote
// (PostgreSQL folds unquoted names to lower case).
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.IO;
using System.Linq;

namespace SqlServerStandIn
{
    public sealed class StandInDataAdapter : DbDataAdapter
    {
        /// <summary>
        /// Only this overload restores spellings, so tables filled through a DataSet keep
        /// PostgreSQL's lower-case column names. SqlDataAdapter returns whatever names the server
        /// gives.
        /// </summary>
        protected override int Fill(DataTable[] dataTables, int startRecord, int maxRecords, IDbCommand command, CommandBehavior behavior)
        {
            int rows = base.Fill(dataTables, startRecord, maxRecords, command, behavior);
            var written = Spellings(TSqlRewriter.Tokenize(command.CommandText ?? ""), true);
            foreach (DataTable table in dataTables)
                foreach (DataColumn column in table.Columns)
                {
                    string key = Token.Fold(column.ColumnName), name;
                    // A column is renamed only when no other column already has the new name,
                    // ignoring case; otherwise it keeps its lower-case name, where SQL Server
                    // would return the spelling written.
                    if ((written.TryGetValue(key, out name) || Schema.Spelling.TryGetValue(key, out name)) && name != column.ColumnName
                        && !table.Columns.Cast<DataColumn>().Any(c => c != column && string.Equals(c.ColumnName, name, StringComparison.OrdinalIgnoreCase)))
                        column.ColumnName = name;
                }
            return rows;
        }

        /// <summary>Folded name to spelling: aliases (after AS) first, then any other name, first seen wins.</summary>
        internal static Dictionary<string, string> Spellings(List<Token> tokens, bool aliasesFirst)
        {
            var map = new Dictionary<string, string>();
            var names = tokens.Where(x => x.Kind != TokenKind.Space).ToList();
            if (aliasesFirst)
                for (int i = 1; i < names.Count; i++)
                    if (names[i].IsName && names[i - 1].Is("as") && !map.ContainsKey(names[i].Key)) map[names[i].Key] = names[i].Name;
            foreach (var x in names)
                if (x.IsName && !map.ContainsKey(x.Key)) map[x.Key] = x.Name;
            return map;
        }
    }

    /// <summary>The stand-in schema (schema.sql, embedded): column spellings and types from its CREATE TABLE statements.</summary>
    internal static class Schema
    {
        public static readonly Dictionary<string, string> Spelling = new Dictionary<string, string>();
        static readonly Dictionary<string, string> Types = new Dictionary<string, string>();

        static Schema()
        {
            string text = "";
            using (var s = typeof(Schema).Assembly.GetManifestResourceStream("schema.sql"))
                if (s != null) using (var r = new StreamReader(s)) text = r.ReadToEnd();
            var t = TSqlRewriter.Tokenize(text).Where(x => x.Kind != TokenKind.Space).ToList();
            for (int i = 0; i + 3 < t.Count; i++)
            {
                if (!(t[i].Is("create") && t[i + 1].Is("table"))) continue;
                int k = i + 2;
                while (k + 1 < t.Count && t[k + 1].IsSym(".")) k += 2;
                string table = t[k].Key;
                bool start = true;
                for (int depth = 0, j = k + 1; j < t.Count; j++)
                {
                    if (t[j].IsSym("(")) { if (depth++ == 0) { start = true; continue; } }
                    else if (t[j].IsSym(")")) { if (--depth == 0) break; }
                    else if (depth == 1 && t[j].IsSym(",")) { start = true; continue; }
                    if (!start || depth != 1) continue;
                    start = false;
                    if (!t[j].IsName || j + 1 >= t.Count || t[j].Is("constraint") || t[j].Is("primary") || t[j].Is("unique") || t[j].Is("foreign") || t[j].Is("check")) continue;
                    if (!Spelling.ContainsKey(t[j].Key)) Spelling[t[j].Key] = t[j].Name;
                    string type = Token.Fold(t[j + 1].Text);
                    Types[table + "." + t[j].Key] = type;
                    if (!Types.ContainsKey(t[j].Key)) Types[t[j].Key] = type;
                }
            }
            foreach (var pair in StandInDataAdapter.Spellings(TSqlRewriter.Tokenize(text), false))
                if (!Spelling.ContainsKey(pair.Key)) Spelling[pair.Key] = pair.Value;
        }

        public static string TypeOf(string table, string column)
        {
            string type;
            return table != null && Types.TryGetValue(table + "." + column, out type) ? type : Types.TryGetValue(column, out type) ? type : null;
        }
    }
}
