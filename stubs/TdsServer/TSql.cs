// The T-SQL the project sends, turned into SQLite for the SQL Server stand-in (see TdsServer.cs):
// statements split as SQL Server splits a batch, Db..Table names, WITH(NOLOCK), ISNULL,
// SCOPE_IDENTITY(), IDENTITY columns, SET DATEFORMAT dmy and the transaction statements; REPLACE
// turns a float into text as SQL Server does.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace TdsStandIn
{
    internal static class TSql
    {
        private static readonly string[] Starters = { "SELECT", "INSERT", "UPDATE", "DELETE", "SET", "BEGIN", "COMMIT", "ROLLBACK", "CREATE", "DROP", "DECLARE" };
        private static readonly Regex Word = new Regex(@"\G[A-Za-z_][A-Za-z_0-9]*");
        private static readonly Regex DayFirstDate = new Regex(@"^(\d{1,2})[-./](\d{1,2})[-./](\d{4})(?:[ T](\d{1,2}):(\d{2})(?::(\d{2}))?)?$");

        public static string Quote(string name) => "[" + name.Replace("]", "]]") + "]";

        /// <summary>
        /// Splits a batch into statements: at ';' and, as T-SQL needs no separator, before a word
        /// that starts a statement at the outer level (a SELECT only where it cannot belong to
        /// the statement before, a SET not inside an UPDATE).
        /// </summary>
        public static List<string> Split(string batch)
        {
            var statements = new List<string>();
            var current = new StringBuilder();
            string first = null, last = null;
            int depth = 0;
            for (int i = 0; i < batch.Length;)
            {
                char c = batch[i];
                if (c == '\'' || c == '[' || c == '"')
                {
                    char close = c == '[' ? ']' : c;
                    int end = i + 1;
                    while (end < batch.Length && !(batch[end] == close && (end + 1 >= batch.Length || batch[end + 1] != close)))
                        end += batch[end] == close ? 2 : 1;
                    current.Append(batch, i, Math.Min(end + 1, batch.Length) - i);
                    i = end + 1;
                    last = "x";
                    continue;
                }
                if (c == '-' && i + 1 < batch.Length && batch[i + 1] == '-')
                {
                    while (i < batch.Length && batch[i] != '\n')
                        i++;
                    continue;
                }
                Match word = char.IsLetter(c) || c == '_' ? Word.Match(batch, i) : null;
                if (word != null && word.Success)
                {
                    string w = word.Value.ToUpperInvariant();
                    bool prevIsWordChar = i > 0 && (char.IsLetterOrDigit(batch[i - 1]) || batch[i - 1] == '@' || batch[i - 1] == '.');
                    if (depth == 0 && !prevIsWordChar && first != null && Starters.Contains(w) && Starts(w, first, last, current.ToString()))
                    {
                        Add(statements, current);
                        first = null;
                    }
                    if (!prevIsWordChar)
                    {
                        first = first ?? w;
                        last = w;
                    }
                    current.Append(word.Value);
                    i += word.Length;
                    continue;
                }
                if (c == ';' && depth == 0)
                {
                    Add(statements, current);
                    first = null;
                    i++;
                    continue;
                }
                if (c == '(')
                    depth++;
                else if (c == ')')
                    depth--;
                if (!char.IsWhiteSpace(c))
                    last = c.ToString();
                current.Append(c);
                i++;
            }
            Add(statements, current);
            return statements;
        }

        private static bool Starts(string word, string first, string last, string statement)
        {
            if (word == "SELECT")
                return !(last == "UNION" || last == "ALL" || last == "EXCEPT" || last == "INTERSECT" || last == "AS" || last == "(")
                    && !(first == "INSERT" && !Regex.IsMatch(statement, @"\bVALUES\b", RegexOptions.IgnoreCase | RegexOptions.CultureInvariant));
            if (word == "SET")
                return first != "UPDATE";
            return true;
        }

        private static void Add(List<string> statements, StringBuilder current)
        {
            string statement = current.ToString().Trim();
            if (statement != "")
                statements.Add(statement);
            current.Clear();
        }

        /// <summary>One statement in SQLite's words; "" for what SQLite has no need of.</summary>
        public static string Translate(string statement, ref bool dayFirst, Func<string, string> attach)
        {
            string upper = Regex.Replace(statement.ToUpperInvariant(), @"\s+", " ");
            if (upper.StartsWith("SET DATEFORMAT "))
            {
                dayFirst = upper.EndsWith("DMY");
                return "";
            }
            if (upper.StartsWith("SET ") || upper.StartsWith("CREATE DATABASE"))
                return "";
            if (upper.StartsWith("BEGIN TRAN"))
                return "BEGIN";
            if (upper.StartsWith("COMMIT"))
                return "COMMIT";
            if (upper.StartsWith("ROLLBACK"))
                return "ROLLBACK";
            var result = new StringBuilder();
            bool day = dayFirst;
            // Outside string literals: names, functions and IDENTITY; inside: dates read day first.
            foreach (Match part in Regex.Matches(statement, @"N?'(?:[^']|'')*'|[^']+"))
            {
                string text = part.Value;
                if (text.StartsWith("'") || text.StartsWith("N'"))
                {
                    string literal = text.Substring(text.IndexOf('\'') + 1, text.Length - text.IndexOf('\'') - 2).Replace("''", "'");
                    result.Append("'" + (day ? IsoDate(literal) ?? literal : literal).Replace("'", "''") + "'");
                    continue;
                }
                text = Regex.Replace(text, @"(?<![A-Za-z0-9_])N$", "");
                text = Regex.Replace(text, @"\bWITH\s*\(\s*NOLOCK\s*\)", "", RegexOptions.IgnoreCase | RegexOptions.CultureInvariant);
                text = Regex.Replace(text, @"\bISNULL\s*\(", "IFNULL(", RegexOptions.IgnoreCase | RegexOptions.CultureInvariant);
                text = Regex.Replace(text, @"\bSCOPE_IDENTITY\s*\(\s*\)", "last_insert_rowid()", RegexOptions.IgnoreCase | RegexOptions.CultureInvariant);
                text = Regex.Replace(text, @"\b(?:BIG)?INT\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)(?:\s+NOT\s+NULL)?(?:\s+PRIMARY\s+KEY)?", "INTEGER PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase | RegexOptions.CultureInvariant);
                text = Regex.Replace(text, @"(\[[^\]]+\]|[A-Za-z_][A-Za-z_0-9]*)\s*\.\s*(?:dbo\s*)?\.\s*(?=[\[A-Za-z_])",
                    m => attach(m.Groups[1].Value.Trim('[', ']')) + ".", RegexOptions.IgnoreCase | RegexOptions.CultureInvariant);
                result.Append(text);
            }
            return result.ToString();
        }

        private static string IsoDate(string text)
        {
            Match m = DayFirstDate.Match(text.Trim());
            if (!m.Success)
                return null;
            try
            {
                var date = new DateTime(int.Parse(m.Groups[3].Value), int.Parse(m.Groups[2].Value), int.Parse(m.Groups[1].Value),
                    m.Groups[4].Success ? int.Parse(m.Groups[4].Value) : 0, m.Groups[5].Success ? int.Parse(m.Groups[5].Value) : 0,
                    m.Groups[6].Success ? int.Parse(m.Groups[6].Value) : 0);
                return date.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture);
            }
            catch (ArgumentOutOfRangeException)
            {
                throw new FormatException("Conversion failed when converting date and/or time from character string: " + text);
            }
        }

        /// <summary>A parameter's value as SQLite stores it: dates as ISO text.</summary>
        public static object Value(object value, bool dayFirst)
        {
            if (value is DateTime date)
                return date.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture);
            if (value is string text && dayFirst)
                return IsoDate(text) ?? text;
            return value ?? DBNull.Value;
        }

        /// <summary>
        /// REPLACE as SQL Server runs it: a float first becomes text as CONVERT(varchar, float) makes
        /// it, six significant digits at most and a three-digit exponent (3 gives '3', 1234567 '1.23457e+006').
        /// </summary>
        [SqliteFunction(Name = "REPLACE", Arguments = 3, FuncType = FunctionType.Scalar)]
        public class Replace : SqliteFunction
        {
            public override object Invoke(object[] args)
            {
                if (args.Any(arg => arg is DBNull))
                    return DBNull.Value;
                string text = args[0] is double number
                    ? Regex.Replace(number.ToString("G6", CultureInfo.InvariantCulture), @"E([+-])(\d+)$", m => "e" + m.Groups[1].Value + m.Groups[2].Value.PadLeft(3, '0'))
                    : Convert.ToString(args[0], CultureInfo.InvariantCulture);
                string find = Convert.ToString(args[1], CultureInfo.InvariantCulture);
                return find == "" ? text : text.Replace(find, Convert.ToString(args[2], CultureInfo.InvariantCulture));
            }
        }
    }
}
