// Stand-in for Microsoft.Reporting.WinForms (ReportViewer), which can't be had here: the report's data
// (rows of the data sources, parameter values) and a small evaluator for the report expressions:
// literals, Fields!X.Value, Parameters!P.Value, Globals!G, Sum/Avg/Min/Max/Count/CountRows/First/Last
// (with an optional data set name as scope), Format, FormatNumber, IIf, CStr, CDbl, Now, Today,
// & + - * / and comparisons. An expression outside this set is shown as its text.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;

namespace Microsoft.Reporting.WinForms
{
    /// <summary>A data set the report names without a data source to fill it.</summary>
    internal sealed class ReportDataException : Exception
    {
        public ReportDataException(string message) : base(message) { }
    }

    internal sealed class ReportDataSet
    {
        public readonly string Name;
        public readonly IList<object> Rows;
        private readonly Dictionary<string, string> _fields;

        public ReportDataSet(string name, Dictionary<string, string> fields, object value)
        {
            Name = name;
            _fields = fields;
            Rows = items(value);
        }

        private static IList<object> items(object value)
        {
            if (value == null || value is string) return new List<object>();
            if (value is DataTable table) return table.DefaultView.Cast<object>().ToList();
            if (value is IListSource source && !(value is BindingSource)) return source.GetList().Cast<object>().ToList();
            if (value is IEnumerable e) return e.Cast<object>().ToList();
            return new List<object> { value };
        }

        public object field(object row, string name)
        {
            if (row == null) return null;
            string column = _fields.TryGetValue(name, out string dataField) ? dataField : name;
            object v = member(row, column);
            return v is DBNull ? null : v;
        }

        private static object member(object row, string column)
        {
            if (row is DataRowView view) row = view.Row;
            if (row is DataRow dataRow)
                return dataRow.Table.Columns.Contains(column) ? dataRow[column] : throw new ArgumentException("The data source has no column '" + column + "'.");
            PropertyDescriptor pd = TypeDescriptor.GetProperties(row).Find(column, true);
            if (pd != null) return pd.GetValue(row);
            const BindingFlags flags = BindingFlags.Public | BindingFlags.Instance | BindingFlags.IgnoreCase;
            FieldInfo fi = row.GetType().GetField(column, flags);
            if (fi != null) return fi.GetValue(row);
            foreach (Type i in row.GetType().GetInterfaces())
            {
                PropertyInfo pi = i.GetProperty(column, flags);
                if (pi != null && pi.GetIndexParameters().Length == 0) return pi.GetValue(row, null);
            }
            throw new ArgumentException("The data source has no field '" + column + "'.");
        }
    }

    internal sealed class ReportData
    {
        public readonly Dictionary<string, string[]> Parameters;
        public readonly string ReportName;
        public readonly DateTime ExecutionTime = DateTime.Now;
        private readonly ReportDefinition _definition;
        private readonly ReportDataSourceCollection _sources;
        private readonly Dictionary<string, ReportDataSet> _sets = new Dictionary<string, ReportDataSet>(StringComparer.OrdinalIgnoreCase);

        public ReportData(ReportDefinition definition, ReportDataSourceCollection sources, Dictionary<string, string[]> parameters, string reportName)
        {
            _definition = definition;
            _sources = sources;
            Parameters = parameters;
            ReportName = reportName;
        }

        /// <summary>The data set the body's text boxes read when the report has just one.</summary>
        public string DefaultDataSet
        {
            get { return _definition.DataSets.Count == 1 ? _definition.DataSets.Keys.First() : null; }
        }

        public ReportDataSet dataSet(string name)
        {
            if (string.IsNullOrEmpty(name)) throw new ReportDataException("The expression needs a data set scope.");
            if (_sets.TryGetValue(name, out ReportDataSet set)) return set;
            if (!_definition.DataSets.TryGetValue(name, out Dictionary<string, string> fields))
                throw new ReportDataException("The report has no data set '" + name + "'.");
            ReportDataSource source = _sources[name];
            // The data source is looked up only when an expression first reads this data set, so a
            // report whose unused data set has no source still renders here; ReportViewer asks for
            // a source for each data set in the report before it renders.
            if (source == null) throw new ReportDataException("A data source instance has not been supplied for the data source '" + name + "'.");
            set = new ReportDataSet(name, fields, source.Value);
            _sets[name] = set;
            return set;
        }
    }

    /// <summary>Where an expression is evaluated: the data set in scope and, in a detail row, its row.</summary>
    internal sealed class EvalContext
    {
        public readonly ReportData Data;
        public readonly string Scope;
        public readonly object Row;
        public readonly bool InRow;

        public EvalContext(ReportData data, string scope, object row = null, bool inRow = false)
        {
            Data = data;
            Scope = scope;
            Row = row;
            InRow = inRow;
        }

        public object field(string name)
        {
            ReportDataSet set = Data.dataSet(Scope);
            object row = InRow ? Row : set.Rows.FirstOrDefault();
            return set.field(row, name);
        }
    }

    internal delegate object Expr(EvalContext c);

    internal static class ReportExpression
    {
        /// <summary>Null when the text is an expression outside the subset.</summary>
        public static Expr compile(string text)
        {
            if (text == null) return c => null;
            if (!text.StartsWith("=")) return c => text;
            try
            {
                var p = new Parser(text.Substring(1));
                return p.parse();
            }
            catch (NotSupportedException)
            {
                // An expression the parser can't handle becomes null, and the caller then shows
                // its text, where ReportViewer would reject the report definition with an
                // expression error.
                return null;
            }
        }

        public static string str(object v)
        {
            return v == null ? "" : Convert.ToString(v, CultureInfo.CurrentCulture);
        }

        public static bool isNumber(object v)
        {
            return v is byte || v is sbyte || v is short || v is ushort || v is int || v is uint || v is long || v is ulong
                || v is float || v is double || v is decimal;
        }

        public static string format(object v, string fmt)
        {
            if (!string.IsNullOrEmpty(fmt) && v is IFormattable f) return f.ToString(fmt, CultureInfo.CurrentCulture);
            return str(v);
        }

        private static object arith(char op, object a, object b)
        {
            if (op == '+' && ((a is string && !isNumber(b)) || (b is string && !isNumber(a)))) return str(a) + str(b);
            if (a == null) a = 0m;
            if (b == null) b = 0m;
            if (a is double || a is float || b is double || b is float)
            {
                double x = Convert.ToDouble(a, CultureInfo.CurrentCulture), y = Convert.ToDouble(b, CultureInfo.CurrentCulture);
                return op == '+' ? x + y : op == '-' ? x - y : op == '*' ? x * y : x / y;
            }
            decimal m = Convert.ToDecimal(a, CultureInfo.CurrentCulture), n = Convert.ToDecimal(b, CultureInfo.CurrentCulture);
            return op == '+' ? m + n : op == '-' ? m - n : op == '*' ? m * n : m / n;
        }

        private static int compare(object a, object b)
        {
            if (isNumber(a) && isNumber(b)) return Convert.ToDouble(a).CompareTo(Convert.ToDouble(b));
            if (a is DateTime d && b is DateTime e) return d.CompareTo(e);
            return string.Compare(str(a), str(b), StringComparison.CurrentCulture);
        }

        private static object aggregate(string name, Expr inner, Expr scope, EvalContext c)
        {
            string setName = scope == null ? c.Scope : str(scope(c));
            ReportDataSet set = c.Data.dataSet(setName);
            IList<object> rows = set.Rows;
            if (name == "countrows") return rows.Count;
            List<object> values = rows.Select(r => inner(new EvalContext(c.Data, setName, r, true))).ToList();
            List<object> present = values.Where(v => v != null).ToList();
            switch (name)
            {
                case "first": return values.FirstOrDefault();
                case "last": return values.LastOrDefault();
                case "count": return present.Count;
                case "min": return present.Count == 0 ? null : present.Aggregate((x, y) => compare(x, y) <= 0 ? x : y);
                case "max": return present.Count == 0 ? null : present.Aggregate((x, y) => compare(x, y) >= 0 ? x : y);
            }
            object sum = present.Aggregate((object)0m, (x, y) => arith('+', x, y));
            if (name == "sum") return sum;
            return present.Count == 0 ? null : arith('/', sum, present.Count);
        }

        private sealed class Parser
        {
            private readonly List<KeyValuePair<char, string>> _tokens = new List<KeyValuePair<char, string>>();
            private int _pos;

            public Parser(string s)
            {
                int i = 0;
                while (i < s.Length)
                {
                    char ch = s[i];
                    if (char.IsWhiteSpace(ch)) { i++; continue; }
                    if (ch == '"')
                    {
                        var sb = new System.Text.StringBuilder();
                        i++;
                        while (true)
                        {
                            if (i >= s.Length) throw new NotSupportedException();
                            if (s[i] == '"')
                            {
                                if (i + 1 < s.Length && s[i + 1] == '"') { sb.Append('"'); i += 2; continue; }
                                i++;
                                break;
                            }
                            sb.Append(s[i++]);
                        }
                        add('s', sb.ToString());
                    }
                    else if (char.IsDigit(ch) || (ch == '.' && i + 1 < s.Length && char.IsDigit(s[i + 1])))
                    {
                        int start = i;
                        while (i < s.Length && (char.IsDigit(s[i]) || s[i] == '.')) i++;
                        add('n', s.Substring(start, i - start));
                    }
                    else if (char.IsLetter(ch) || ch == '_')
                    {
                        int start = i;
                        while (i < s.Length && (char.IsLetterOrDigit(s[i]) || s[i] == '_')) i++;
                        add('i', s.Substring(start, i - start));
                    }
                    else if (i + 1 < s.Length && (s.Substring(i, 2) == "<>" || s.Substring(i, 2) == "<=" || s.Substring(i, 2) == ">="))
                    {
                        add('o', s.Substring(i, 2));
                        i += 2;
                    }
                    else if ("&+-*/=<>(),!.".IndexOf(ch) >= 0)
                    {
                        add('o', ch.ToString());
                        i++;
                    }
                    else throw new NotSupportedException();
                }
            }

            private void add(char kind, string text)
            {
                _tokens.Add(new KeyValuePair<char, string>(kind, text));
            }

            public Expr parse()
            {
                Expr e = comparison();
                if (_pos != _tokens.Count) throw new NotSupportedException();
                return e;
            }

            private bool isOp(params string[] ops)
            {
                return _pos < _tokens.Count && _tokens[_pos].Key == 'o' && ops.Contains(_tokens[_pos].Value);
            }

            private string next(char kind)
            {
                if (_pos >= _tokens.Count || _tokens[_pos].Key != kind) throw new NotSupportedException();
                return _tokens[_pos++].Value;
            }

            private void expect(string op)
            {
                if (!isOp(op)) throw new NotSupportedException();
                _pos++;
            }

            private Expr comparison()
            {
                Expr left = concat();
                if (!isOp("=", "<>", "<", ">", "<=", ">=")) return left;
                string op = next('o');
                Expr right = concat();
                Func<int, bool> test = op == "=" ? (Func<int, bool>)(r => r == 0) : op == "<>" ? (r => r != 0) : op == "<" ? (r => r < 0)
                    : op == ">" ? (r => r > 0) : op == "<=" ? (Func<int, bool>)(r => r <= 0) : (r => r >= 0);
                return c => test(compare(left(c), right(c)));
            }

            private Expr concat()
            {
                Expr left = additive();
                while (isOp("&"))
                {
                    _pos++;
                    Expr a = left, b = additive();
                    left = c => str(a(c)) + str(b(c));
                }
                return left;
            }

            private Expr additive()
            {
                Expr left = term();
                while (isOp("+", "-"))
                {
                    char op = next('o')[0];
                    Expr a = left, b = term();
                    left = c => arith(op, a(c), b(c));
                }
                return left;
            }

            private Expr term()
            {
                Expr left = unary();
                while (isOp("*", "/"))
                {
                    char op = next('o')[0];
                    Expr a = left, b = unary();
                    left = c => arith(op, a(c), b(c));
                }
                return left;
            }

            private Expr unary()
            {
                if (isOp("-"))
                {
                    _pos++;
                    Expr x = unary();
                    return c => arith('-', 0m, x(c));
                }
                return primary();
            }

            private Expr primary()
            {
                if (_pos >= _tokens.Count) throw new NotSupportedException();
                KeyValuePair<char, string> t = _tokens[_pos++];
                if (t.Key == 'n')
                {
                    object n = decimal.Parse(t.Value, CultureInfo.InvariantCulture);
                    return c => n;
                }
                if (t.Key == 's') return c => t.Value;
                if (t.Key == 'o' && t.Value == "(")
                {
                    Expr inner = comparison();
                    expect(")");
                    return inner;
                }
                if (t.Key != 'i') throw new NotSupportedException();
                string name = t.Value;
                if (isOp("!"))
                {
                    _pos++;
                    string member = next('i');
                    string prop = "Value";
                    if (isOp("."))
                    {
                        _pos++;
                        prop = next('i');
                    }
                    return collection(name, member, prop);
                }
                if (isOp("(")) return function(name.ToLowerInvariant(), arguments());
                switch (name.ToLowerInvariant())
                {
                    case "true": return c => true;
                    case "false": return c => false;
                    case "nothing": return c => null;
                }
                throw new NotSupportedException();
            }

            private List<Expr> arguments()
            {
                expect("(");
                var args = new List<Expr>();
                if (isOp(")")) { _pos++; return args; }
                while (true)
                {
                    args.Add(comparison());
                    if (isOp(")")) { _pos++; return args; }
                    expect(",");
                }
            }

            private static Expr collection(string name, string member, string prop)
            {
                // Parameters!P.Label is accepted but gives the same value as .Value, not the label
                // of a valid value as in ReportViewer.
                bool value = prop.Equals("Value", StringComparison.OrdinalIgnoreCase) || prop.Equals("Label", StringComparison.OrdinalIgnoreCase);
                switch (name.ToLowerInvariant())
                {
                    case "fields":
                        // Only Fields!X.Value is served; other field properties, such as
                        // IsMissing, fall through to the exception at the end and the expression
                        // is then shown as its text.
                        if (!prop.Equals("Value", StringComparison.OrdinalIgnoreCase)) break;
                        return c => c.field(member);
                    case "parameters":
                        if (!value) break;
                        return c =>
                        {
                            if (!c.Data.Parameters.TryGetValue(member, out string[] v))
                                throw new ArgumentException("The report has no parameter '" + member + "'.");
                            // Only the first value is returned, even for a multi-value parameter,
                            // where ReportViewer gives the whole array of values.
                            return v == null || v.Length == 0 ? null : v[0];
                        };
                    case "globals":
                        switch (member.ToLowerInvariant())
                        {
                            case "executiontime": return c => c.Data.ExecutionTime;
                            case "pagenumber":
                            // Page numbers are always 1 here, since expressions are not evaluated
                            // per rendered page; ReportViewer gives the real page number and page
                            // count.
                            case "totalpages": return c => 1;
                            case "reportname": return c => c.Data.ReportName;
                        }
                        break;
                }
                throw new NotSupportedException();
            }

            private static Expr function(string name, List<Expr> a)
            {
                switch (name)
                {
                    case "sum":
                    case "avg":
                    case "min":
                    case "max":
                    case "count":
                    case "first":
                    case "last":
                        if (a.Count < 1 || a.Count > 2) break;
                        return c => aggregate(name, a[0], a.Count > 1 ? a[1] : null, c);
                    case "countrows":
                        if (a.Count > 1) break;
                        return c => aggregate(name, null, a.Count > 0 ? a[0] : null, c);
                    case "format":
                        if (a.Count != 2) break;
                        return c => format(a[0](c), str(a[1](c)));
                    case "formatnumber":
                        if (a.Count < 1 || a.Count > 2) break;
                        return c => Convert.ToDecimal(a[0](c) ?? 0m, CultureInfo.CurrentCulture)
                            .ToString("N" + (a.Count > 1 ? Convert.ToInt32(a[1](c)) : 2), CultureInfo.CurrentCulture);
                    case "iif":
                        if (a.Count != 3) break;
                        // Only the chosen branch is evaluated here, whereas Visual Basic's IIf
                        // evaluates both branches, so an error in the branch not taken shows up in
                        // ReportViewer but not in this evaluator.
                        return c => Convert.ToBoolean(a[0](c) ?? false) ? a[1](c) : a[2](c);
                    case "cstr":
                        if (a.Count != 1) break;
                        return c => str(a[0](c));
                    case "cdbl":
                        if (a.Count != 1) break;
                        return c => Convert.ToDouble(a[0](c) ?? 0, CultureInfo.CurrentCulture);
                    case "now":
                        if (a.Count != 0) break;
                        return c => DateTime.Now;
                    case "today":
                        if (a.Count != 0) break;
                        return c => DateTime.Today;
                }
                throw new NotSupportedException();
            }
        }
    }
}
