// Stand-in for SQL Server: turns the T-SQL the code sends into PostgreSQL, token by token.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;

namespace SqlServerStandIn
{
    /// <summary>
    /// Translates the T-SQL statements the program sends into PostgreSQL. Rewrite tokenizes the
    /// text and runs fixed passes over the token list in order: types and casts, NULL placement in
    /// ORDER BY, a sort for a bare UNION, TOP to LIMIT, PIVOT to grouped CASE, '' to 0 in unions,
    /// LIKE to ILIKE, then UPDATE and ALTER fixes. It then joins the token texts back into one
    /// string. Bracketed and double-quoted names come out lower case in double quotes, and --
    /// comments become one space. A pass that indexes outside the token list ends the rewrite, and
    /// the statement goes to PostgreSQL unchanged.
    /// </summary>
    public enum TokenKind { Space, Word, Quoted, Text, Number, Symbol }

    public sealed class Token
    {
        public TokenKind Kind;
        public string Text;   // as PostgreSQL gets it
        public string Name;   // identifiers: the name as written (no brackets)
        public Token(TokenKind kind, string text, string name = null) { Kind = kind; Text = text; Name = name ?? text; }
        public bool Is(string word) { return Kind == TokenKind.Word && string.Equals(Text, word, StringComparison.OrdinalIgnoreCase); }
        public bool IsSym(string s) { return Kind == TokenKind.Symbol && Text == s; }
        public bool IsName { get { return Kind == TokenKind.Word || Kind == TokenKind.Quoted; } }
        /// <summary>The name PostgreSQL folds an identifier to (ASCII lower case).</summary>
        public string Key { get { return Fold(Name); } }
        public static string Fold(string s)
        {
            var b = new StringBuilder(s.Length);
            foreach (char c in s) b.Append(c >= 'A' && c <= 'Z' ? (char)(c + 32) : c);
            return b.ToString();
        }
    }

    public static class TSqlRewriter
    {
        public static string Rewrite(string sql)
        {
            if (string.IsNullOrEmpty(sql)) return sql;
            var t = Tokenize(sql);
            int first = Next(t, -1), second = Next(t, first);
            // T-SQL bodies are not translated: the statement fails as it would on a second CREATE.
            if (first >= 0 && t[first].Is("create") && second >= 0 && (t[second].Is("function") || t[second].Is("procedure"))) return sql;
            bool ddl = first >= 0 && (t[first].Is("create") || t[first].Is("alter"));
            try
            {
                t = Functions(t, ddl);
                NullsOrder(t);
                UnionOrder(t);
                t = Top(t);
                t = Pivot(t);
                t = EmptyInUnion(t);
                foreach (var x in t) if (x.Is("like")) x.Text = "ILIKE";   // SQL Server's collation compares text case-insensitively
                if (first >= 0 && t[first].Is("update")) UpdateSet(t);
                if (first >= 0 && t[first].Is("alter")) AlterAdd(t);
            }
            catch (ArgumentOutOfRangeException)
            {
                return sql;   // a shape this rewriter does not know: PostgreSQL reports the error
            }
            return Join(t, 0, t.Count);
        }

        // ---- tokens ----

        public static List<Token> Tokenize(string s)
        {
            var t = new List<Token>();
            int i = 0, n = s.Length;
            while (i < n)
            {
                char c = s[i];
                int j = i + 1;
                if (char.IsWhiteSpace(c))
                {
                    while (j < n && char.IsWhiteSpace(s[j])) j++;
                    t.Add(new Token(TokenKind.Space, s.Substring(i, j - i)));
                }
                else if (c == '-' && j < n && s[j] == '-')
                {
                    while (j < n && s[j] != '\n') j++;
                    t.Add(new Token(TokenKind.Space, " "));
                }
                else if (c == '\'' || ((c == 'N' || c == 'n') && j < n && s[j] == '\''))
                {
                    if (c != '\'') { i++; j++; }       // N'..' is just '..'
                    while (j < n && !(s[j] == '\'' && (j + 1 >= n || s[j + 1] != '\''))) j += s[j] == '\'' ? 2 : 1;
                    j = Math.Min(j + 1, n);
                    t.Add(new Token(TokenKind.Text, s.Substring(i, j - i)));
                }
                else if (c == '[' || c == '"')
                {
                    char close = c == '[' ? ']' : '"';
                    var name = new StringBuilder();
                    while (j < n && !(s[j] == close && (j + 1 >= n || s[j + 1] != close))) { name.Append(s[j]); j += s[j] == close ? 2 : 1; }
                    j = Math.Min(j + 1, n);
                    string nm = name.ToString();
                    t.Add(new Token(TokenKind.Quoted, "\"" + Token.Fold(nm).Replace("\"", "\"\"") + "\"", nm));
                }
                else if (char.IsDigit(c))
                {
                    while (j < n && (char.IsDigit(s[j]) || s[j] == '.')) j++;
                    t.Add(new Token(TokenKind.Number, s.Substring(i, j - i)));
                }
                else if (char.IsLetter(c) || c == '_' || c == '@' || c == '#')
                {
                    while (j < n && (char.IsLetterOrDigit(s[j]) || s[j] == '_' || s[j] == '@' || s[j] == '#' || s[j] == '$')) j++;
                    t.Add(new Token(TokenKind.Word, s.Substring(i, j - i)));
                }
                else
                {
                    if (j < n && "<>!|:".IndexOf(c) >= 0 && "=>|:".IndexOf(s[j]) >= 0 && !(c == '>' && s[j] == '>')) j++;
                    t.Add(new Token(TokenKind.Symbol, s.Substring(i, j - i)));
                }
                i = j;
            }
            return t;
        }

        static string Join(List<Token> t, int from, int to)
        {
            var b = new StringBuilder();
            for (int i = from; i < to; i++) b.Append(t[i].Text);
            return b.ToString();
        }

        static int Next(List<Token> t, int i)
        {
            for (i++; i < t.Count; i++) if (t[i].Kind != TokenKind.Space) return i;
            return -1;
        }

        static int Prev(List<Token> t, int i)
        {
            for (i--; i >= 0; i--) if (t[i].Kind != TokenKind.Space) return i;
            return -1;
        }

        /// <summary>Index of the ')' matching the '(' at i (or t.Count).</summary>
        static int Close(List<Token> t, int i)
        {
            int depth = 0;
            for (; i < t.Count; i++)
            {
                if (t[i].IsSym("(")) depth++;
                else if (t[i].IsSym(")") && --depth == 0) return i;
            }
            return t.Count;
        }

        /// <summary>Where the SELECT starting at i ends: a ')' closing its parentheses, a set operator, ';' or the end.</summary>
        static int SelectEnd(List<Token> t, int i)
        {
            int depth = 0;
            for (i++; i < t.Count; i++)
            {
                if (t[i].IsSym("(")) depth++;
                else if (t[i].IsSym(")")) { if (depth-- == 0) return i; }
                else if (depth == 0 && (t[i].Is("union") || t[i].Is("except") || t[i].Is("intersect") || t[i].IsSym(";"))) return i;
            }
            return t.Count;
        }

        /// <summary>Splits t[from..to) on commas outside parentheses.</summary>
        static List<List<Token>> Items(List<Token> t, int from, int to)
        {
            var items = new List<List<Token>> { new List<Token>() };
            int depth = 0;
            for (int i = from; i < to; i++)
            {
                if (t[i].IsSym("(")) depth++;
                else if (t[i].IsSym(")")) depth--;
                if (depth == 0 && t[i].IsSym(",")) items.Add(new List<Token>());
                else if (t[i].Kind != TokenKind.Space) items[items.Count - 1].Add(t[i]);
            }
            return items;
        }

        /// <summary>The output name of a select-list item: its alias, or the last part of a column name.</summary>
        static Token ItemName(List<Token> item)
        {
            var last = item.Count > 0 ? item[item.Count - 1] : null;
            return last != null && last.IsName ? last : null;
        }

        // ---- passes ----

        static readonly Dictionary<string, string> Types = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase)
        {
            { "datetime", "timestamp" }, { "smalldatetime", "timestamp" }, { "nvarchar", "varchar" }, { "nchar", "char" },
            { "ntext", "text" }, { "bit", "smallint" }, { "tinyint", "smallint" }, { "image", "bytea" }, { "money", "numeric(19,4)" },
        };

        /// <summary>DatePart units, Cast types, and T-SQL type names in DDL.</summary>
        static List<Token> Functions(List<Token> t, bool ddl)
        {
            for (int i = 0; i < t.Count; i++)
            {
                if (t[i].Kind != TokenKind.Word) continue;
                int nx = Next(t, i), pv = Prev(t, i);
                bool call = nx >= 0 && t[nx].IsSym("(");
                bool qualified = (pv >= 0 && t[pv].IsSym(".")) || (nx >= 0 && t[nx].IsSym("."));
                string type;
                // Only DATEPART and CAST calls are rewritten here; CONVERT and other T-SQL-only
                // functions reach PostgreSQL as written, although SQL Server would accept them.
                if (call && t[i].Is("datepart"))
                {
                    int u = Next(t, nx);
                    if (u >= 0 && t[u].Kind == TokenKind.Word) t[u] = new Token(TokenKind.Text, "'" + t[u].Text.ToLowerInvariant() + "'");
                }
                else if (call && t[i].Is("cast"))
                {
                    int end = Close(t, nx), depth = 0, a = -1;
                    for (int k = nx + 1; k < end; k++)
                    {
                        if (t[k].IsSym("(")) depth++; else if (t[k].IsSym(")")) depth--;
                        else if (depth == 0 && t[k].Is("as")) a = k;
                    }
                    int ty = a < 0 ? -1 : Next(t, a);
                    if (ty < 0 || t[ty].Kind != TokenKind.Word) continue;
                    int after = Next(t, ty);
                    bool sized = after >= 0 && t[after].IsSym("(");
                    if (!sized && (t[ty].Is("char") || t[ty].Is("varchar") || t[ty].Is("nchar") || t[ty].Is("nvarchar")))
                        t[ty] = new Token(TokenKind.Word, "varchar(30)");   // T-SQL's CAST gives them 30 characters
                    else if (Types.TryGetValue(t[ty].Text, out type)) t[ty] = new Token(TokenKind.Word, type);
                }
                else if (ddl && !qualified && Types.TryGetValue(t[i].Text, out type)) t[i] = new Token(TokenKind.Word, type);
            }
            return t;
        }

        static readonly string[] OrderByEnd = { "union", "except", "intersect", "limit", "offset", "for", "option", "rows", "range" };

        /// <summary>Each ORDER BY key gets SQL Server's place for NULL: NULLS FIRST ascending, NULLS LAST descending.</summary>
        static void NullsOrder(List<Token> t)
        {
            for (int i = 0; i < t.Count; i++)
            {
                int by = Next(t, i);
                if (!t[i].Is("order") || by < 0 || !t[by].Is("by")) continue;
                int depth = 0, last = -1;
                bool named = false;
                for (int k = by + 1; k <= t.Count; k++)
                {
                    bool end = k == t.Count || (depth == 0 && (t[k].IsSym(")") || t[k].IsSym(";") || OrderByEnd.Any(t[k].Is)));
                    if (end || (depth == 0 && t[k].IsSym(",")))
                    {
                        if (last >= 0 && !named) { t.Insert(last + 1, new Token(TokenKind.Word, t[last].Is("desc") ? " NULLS LAST" : " NULLS FIRST")); k++; }
                        if (end) break;
                        last = -1; named = false;
                        continue;
                    }
                    if (t[k].IsSym("(")) depth++; else if (t[k].IsSym(")")) depth--;
                    if (t[k].Kind != TokenKind.Space) last = k;
                    named |= depth == 0 && t[k].Is("nulls");
                }
            }
        }

        /// <summary>A UNION without ORDER BY comes out sorted on its columns as SQL Server's sort-based UNION gives it, NULL first.</summary>
        static void UnionOrder(List<Token> t)
        {
            int first = Next(t, -1), depth = 0, end = -1;
            bool union = false;
            for (int i = 0; i < t.Count; i++)
            {
                if (t[i].IsSym("(")) depth++; else if (t[i].IsSym(")")) depth--;
                else if (depth == 0 && (t[i].Is("order") || t[i].IsSym(";"))) return;
                else if (depth == 0 && t[i].Is("union")) { union |= !t[Next(t, i)].Is("all"); if (end < 0) end = i; }
                else if (depth == 0 && end < 0 && t[i].Is("from")) end = i;
            }
            if (!union || !t[first].Is("select")) return;
            var items = Items(t, first + 1, end);
            if (items.Any(x => x.Count == 0 || x[x.Count - 1].IsSym("*"))) return;
            // SQL Server promises no order for a UNION that has no ORDER BY; this stub adds one on
            // every select-list position, ascending with NULL first, so such results always come
            // out sorted.
            t.Add(new Token(TokenKind.Word, " ORDER BY " + string.Join(", ", items.Select((x, n) => (n + 1) + " NULLS FIRST"))));
        }

        /// <summary>SELECT TOP n ... becomes SELECT ... LIMIT n, in parentheses when it is a branch of a UNION.</summary>
        static List<Token> Top(List<Token> t)
        {
            for (int i = 0; i < t.Count; i++)
            {
                if (!t[i].Is("select")) continue;
                int top = Next(t, i);
                if (top < 0 || !t[top].Is("top")) continue;
                int num = Next(t, top), last = num;
                if (num >= 0 && t[num].IsSym("(")) { last = Close(t, num); num = Next(t, num); }
                // TOP with a variable or any other expression is left as written, so PostgreSQL
                // rejects it, while SQL Server accepts a variable or expression in parentheses
                // after TOP.
                if (num < 0 || t[num].Kind != TokenKind.Number) continue;
                string limit = t[num].Text;
                if (last + 1 < t.Count && t[last + 1].Kind == TokenKind.Space) last++;
                t.RemoveRange(top, last - top + 1);
                int end = SelectEnd(t, i);
                int pv = Prev(t, i);
                bool wrap = (end < t.Count && t[end].Kind == TokenKind.Word) || (pv >= 0 && (t[pv].Is("union") || t[pv].Is("all")));
                int e = end;
                while (e > i && t[e - 1].Kind == TokenKind.Space) e--;
                t.Insert(e, new Token(TokenKind.Word, " LIMIT " + limit + (wrap ? ")" : "")));
                if (wrap) t.Insert(i, new Token(TokenKind.Symbol, "("));
            }
            return t;
        }

        /// <summary>
        /// (SELECT ...) AS s PIVOT (Agg(col) FOR pcol IN ([a],[b])) AS p becomes a grouped derived table:
        /// (SELECT other columns, Agg(CASE WHEN pcol='a' THEN col END) AS "a", ... FROM (SELECT ...) AS s GROUP BY other columns) AS p
        /// </summary>
        static List<Token> Pivot(List<Token> t)
        {
            for (int pi = 0; pi < t.Count; pi++)
            {
                if (!t[pi].Is("pivot")) continue;
                int open = Next(t, pi);
                int alias = Prev(t, pi), asS = Prev(t, alias);
                int srcClose = t[asS].Is("as") ? Prev(t, asS) : asS;
                if (open < 0 || !t[open].IsSym("(") || !t[srcClose].IsSym(")")) continue;
                int srcOpen = srcClose;
                for (int depth = 0; srcOpen >= 0; srcOpen--)
                {
                    if (t[srcOpen].IsSym(")")) depth++;
                    else if (t[srcOpen].IsSym("(") && --depth == 0) break;
                }
                int close = Close(t, open);
                int agg = Next(t, open), aggOpen = Next(t, agg), aggClose = Close(t, aggOpen);
                int forW = Next(t, aggClose), inW = forW;
                while (inW < close && !t[inW].Is("in")) inW++;
                int listOpen = Next(t, inW), listClose = Close(t, listOpen);
                string aggCol = Join(t, aggOpen + 1, aggClose).Trim(), pcol = Join(t, forW + 1, inW).Trim();
                // the source's own columns, less the aggregated and the pivoted one, are the grouping columns
                int sel = Next(t, srcOpen), from = sel, depth2 = 0;
                for (; from < srcClose; from++)
                {
                    if (t[from].IsSym("(")) depth2++; else if (t[from].IsSym(")")) depth2--;
                    else if (depth2 == 0 && t[from].Is("from")) break;
                }
                var groups = Items(t, sel + 1, from).Select(ItemName).Where(n => n != null)
                    .Where(n => n.Key != Token.Fold(aggCol.Split('.').Last().Trim('"')) && n.Key != Token.Fold(pcol.Split('.').Last().Trim('"')))
                    .Select(n => n.Text).ToList();
                var cols = Items(t, listOpen + 1, listClose).Where(v => v.Count == 1).Select(v => v[0]).Select(v =>
                    t[agg].Text + "(CASE WHEN " + pcol + " = " + (v.Kind == TokenKind.Quoted ? "'" + v.Name.Replace("'", "''") + "'" : v.Text)
                    + " THEN " + aggCol + " END) AS " + (v.Kind == TokenKind.Number ? "\"" + v.Text + "\"" : v.Text));
                string g = string.Join(", ", groups);
                string sql = "(SELECT " + g + (g.Length > 0 ? ", " : "") + string.Join(", ", cols) + " FROM " + Join(t, srcOpen, srcClose + 1)
                    + " AS " + t[alias].Text + (g.Length > 0 ? " GROUP BY " + g : "") + ")";
                var repl = Tokenize(sql);
                t.RemoveRange(srcOpen, close - srcOpen + 1);
                t.InsertRange(srcOpen, repl);
                pi = srcOpen + repl.Count;
            }
            return t;
        }

        /// <summary>
        /// In a UNION, '' standing for a number (T-SQL converts it to 0) becomes 0, the column's type read
        /// from the other branches' columns in the stand-in schema.
        /// </summary>
        static List<Token> EmptyInUnion(List<Token> t)
        {
            var branches = new List<List<List<Token>>>();
            var starts = new List<int>();
            for (int i = 0; i < t.Count; i++)
            {
                if (!t[i].Is("select")) continue;
                int pv = Prev(t, i);
                if (pv >= 0 && t[pv].IsSym("(")) pv = Prev(t, pv);
                int end = SelectEnd(t, i), e = end;
                if (e < t.Count && t[e].IsSym(")")) e = Next(t, e);
                bool union = (pv >= 0 && (t[pv].Is("union") || t[pv].Is("all"))) || (e >= 0 && e < t.Count && t[e].Is("union"));
                if (!union) continue;
                int from = i, depth = 0;
                for (; from < end; from++)
                {
                    if (t[from].IsSym("(")) depth++; else if (t[from].IsSym(")")) depth--;
                    else if (depth == 0 && t[from].Is("from")) break;
                }
                branches.Add(Items(t, i + 1, from));
                starts.Add(i);
            }
            if (branches.Count < 2) return t;
            foreach (var item in branches.SelectMany(b => b))
            {
                if (item.Count == 0 || item[0].Text != "''" || (item.Count > 1 && !item[1].Is("as"))) continue;
                int k = -1;
                foreach (var b in branches) { int x = b.IndexOf(item); if (x >= 0) k = x; }
                bool number = branches.Where(b => b.Count > k).Select(b => b[k]).Any(o =>
                {
                    var names = o.Where(x => x.IsName).ToList();
                    // A column that is an expression or a call in the other branches gives no type
                    // here, so its '' stays text and PostgreSQL rejects the union, where SQL
                    // Server would still convert it to 0.
                    if (names.Count == 0 || o.Any(x => x.IsSym("("))) return false;
                    int dot = o.FindIndex(x => x.IsSym("."));
                    string type = Schema.TypeOf(dot > 0 ? o[dot - 1].Key : null, o[dot > 0 ? dot + 1 : 0].Key);
                    return type != null && (type.Contains("int") || type.StartsWith("numeric") || type.StartsWith("decimal") || type.StartsWith("real") || type.StartsWith("double") || type.StartsWith("float"));
                });
                if (number) item[0].Text = "0";
            }
            return t;
        }

        /// <summary>UPDATE t SET t.col = ... : PostgreSQL takes no table name before a SET target.</summary>
        static void UpdateSet(List<Token> t)
        {
            int table = Next(t, Next(t, -1));
            while (Next(t, table) >= 0 && t[Next(t, table)].IsSym(".")) table = Next(t, Next(t, table));
            int set = Next(t, table);
            if (set < 0 || !t[set].Is("set")) return;
            int depth = 0;
            for (int i = set; i < t.Count; i++)
            {
                if (t[i].IsSym("(")) depth++; else if (t[i].IsSym(")")) depth--;
                else if (depth == 0 && (t[i].Is("where") || t[i].Is("from"))) return;
                if (depth != 0 || !(i == set || t[i].IsSym(","))) continue;
                int name = Next(t, i), dot = Next(t, name);
                if (name >= 0 && dot >= 0 && t[dot].IsSym(".") && t[name].Key == t[table].Key) t.RemoveRange(name, dot - name + 1);
            }
        }

        /// <summary>ALTER TABLE t ADD a type, b type : PostgreSQL wants ADD before each column.</summary>
        static void AlterAdd(List<Token> t)
        {
            int add = 0;
            while (add < t.Count && !t[add].Is("add")) add++;
            int depth = 0;
            for (int i = add + 1; i < t.Count; i++)
            {
                if (t[i].IsSym("(")) depth++; else if (t[i].IsSym(")")) depth--;
                else if (depth == 0 && t[i].IsSym(",")) t.Insert(++i, new Token(TokenKind.Word, " ADD"));
            }
        }
    }
}
