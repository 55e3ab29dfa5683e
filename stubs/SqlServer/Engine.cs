// The T-SQL side of the SQL Server stand-in: runs a batch statement by statement. Plain SELECT,
// INSERT, UPDATE, DELETE and CREATE TABLE go to SQLite; variables, IF/ELSE, BEGIN/END, EXEC of
// xp_regread and xp_fileexist, BACKUP DATABASE and RAISERROR are run here. BACKUP copies the database
// file, so, as on an edition without backup compression, WITH COMPRESSION is refused.
using System.Globalization;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;

namespace SqlServer;

public sealed class SqlError(string message, byte severity = 16, int number = 50000) : Exception(message)
{
    public byte Severity { get; } = severity;
    public int Number { get; } = number;
}

public enum Kind { Word, Str, Num, Var, Ident, Op }

public sealed record Token(Kind Kind, string Text)
{
    public bool Is(string text) => (Kind == Kind.Word || Kind == Kind.Op) && Text.Equals(text, StringComparison.OrdinalIgnoreCase);

    public static List<Token> Tokenize(string sql)
    {
        var tokens = new List<Token>();
        var i = 0;
        while (i < sql.Length)
        {
            var c = sql[i];
            if (char.IsWhiteSpace(c)) { i++; continue; }
            if (c == '-' && At(sql, i + 1) == '-') { while (i < sql.Length && sql[i] != '\n') i++; continue; }
            if (c == '/' && At(sql, i + 1) == '*') { var end = sql.IndexOf("*/", i + 2, StringComparison.Ordinal); i = end < 0 ? sql.Length : end + 2; continue; }
            if (c == '\'' || ((c == 'N' || c == 'n') && At(sql, i + 1) == '\''))
            {
                i = sql.IndexOf('\'', i) + 1;
                var text = new StringBuilder();
                while (i < sql.Length && !(sql[i] == '\'' && At(sql, i + 1) != '\''))
                {
                    if (sql[i] == '\'') i++;
                    text.Append(sql[i++]);
                }
                if (i >= sql.Length) throw new SqlError($"Unclosed quotation mark after the character string '{text}'.", 15, 105);
                tokens.Add(new Token(Kind.Str, text.ToString()));
                i++;
                continue;
            }
            if (c == '[' || c == '"')
            {
                var close = c == '[' ? ']' : '"';
                var text = new StringBuilder();
                i++;
                while (i < sql.Length && !(sql[i] == close && At(sql, i + 1) != close))
                {
                    if (sql[i] == close) i++;
                    text.Append(sql[i++]);
                }
                tokens.Add(new Token(Kind.Ident, text.ToString()));
                i++;
                continue;
            }
            var start = i;
            if (c == '@' || char.IsLetter(c) || c == '_' || c == '#')
            {
                i++;
                while (i < sql.Length && (char.IsLetterOrDigit(sql[i]) || sql[i] is '_' or '#' or '$' or '@')) i++;
                tokens.Add(new Token(c == '@' ? Kind.Var : Kind.Word, sql[start..i]));
                continue;
            }
            if (char.IsDigit(c))
            {
                while (i < sql.Length && (char.IsDigit(sql[i]) || sql[i] == '.')) i++;
                tokens.Add(new Token(Kind.Num, sql[start..i]));
                continue;
            }
            var pair = sql.Substring(i, Math.Min(2, sql.Length - i));
            var length = pair is "<>" or "!=" or "<=" or ">=" ? 2 : 1;
            tokens.Add(new Token(Kind.Op, sql.Substring(i, length)));
            i += length;
        }
        return tokens;
    }

    private static char At(string text, int index) => index < text.Length ? text[index] : '\0';
}

public sealed class Engine : IDisposable
{
    private static readonly HashSet<string> StatementKeywords = new(StringComparer.OrdinalIgnoreCase)
    {
        "SELECT", "INSERT", "UPDATE", "DELETE", "CREATE", "DECLARE", "SET", "IF", "ELSE", "BEGIN", "END",
        "EXEC", "EXECUTE", "BACKUP", "RAISERROR",
    };

    private readonly string _dataFolder;
    private readonly SqliteConnection _db;
    private readonly Dictionary<string, Variable> _variables = new();
    private List<Token> _tokens;
    private int _position;
    private Tokens _response;

    private sealed class Variable
    {
        public SqlType Type;
        public object Data;
        public bool IsTable;
    }

    public Engine(string dataFolder, string database)
    {
        _dataFolder = dataFolder;
        _db = new SqliteConnection($"Data Source={FilePath(database)};Pooling=False;Default Timeout=30");
        _db.Open();
        _db.CreateFunction("RIGHT", (string text, long count) => text == null ? null : text.Length <= count ? text : text[^(int)count..]);
        NonQuery("ATTACH DATABASE ':memory:' AS sys; CREATE TABLE sys.configurations (name NVARCHAR(128), value INT);" +
                 "INSERT INTO sys.configurations VALUES ('backup compression default', 0);", []);
    }

    public void Dispose() => _db.Dispose();

    private string FilePath(string database) => Path.Combine(_dataFolder, database + ".db");

    /// <summary>A path as SQL Server on Linux reads it: a backslash is a folder separator.</summary>
    private static string HostPath(object path) => path?.ToString().Replace('\\', '/');

    public void Execute(string sql, Dictionary<string, Value> parameters, Tokens response)
    {
        _variables.Clear();
        foreach (var (name, value) in parameters)
            _variables[name] = new Variable { Type = value.Type, Data = value.Data };
        _response = response;
        try
        {
            _tokens = Token.Tokenize(sql);
            _position = 0;
            while (_position < _tokens.Count)
            {
                if (Current.Is("END")) throw new SqlError("Incorrect syntax near the keyword 'END'.", 15, 156);
                Statement(true);
            }
            response.Done(0, 0);
        }
        catch (Exception error)
        {
            Console.WriteLine($"{error.GetType().Name}: {error.Message}");
            var (severity, number) = error is SqlError sqlError ? (sqlError.Severity, sqlError.Number) : ((byte)16, 50000);
            response.Error(error.Message, severity, number);
            response.Done(0x02, 0);
        }
        finally
        {
            foreach (var (name, variable) in _variables)
                if (variable.IsTable) NonQuery($"DROP TABLE IF EXISTS temp.\"{name}\"", []);
        }
    }

    private Token Current => _position < _tokens.Count ? _tokens[_position] : null;

    private void Statement(bool run)
    {
        while (Current != null && Current.Is(";")) _position++;
        if (Current == null || Current.Is("END")) return;
        if (Current.Is("IF"))
        {
            _position++;
            var condition = Read(null);
            var result = run && System.Convert.ToInt64(Evaluate($"CASE WHEN {Translate(condition)} THEN 1 ELSE 0 END")) == 1;
            Statement(run && result);
            while (Current != null && Current.Is(";")) _position++;
            if (Current != null && Current.Is("ELSE"))
            {
                _position++;
                Statement(run && !result);
            }
            return;
        }
        if (Current.Is("BEGIN"))
        {
            _position++;
            while (Current != null && !Current.Is("END")) Statement(run);
            if (Current == null) throw new SqlError("Incorrect syntax: BEGIN without END.", 15, 102);
            _position++;
            return;
        }
        var keyword = Current.Text.ToUpperInvariant();
        var tokens = Read(keyword);
        if (run) Simple(keyword, tokens);
    }

    /// <summary>The tokens up to a ';' or the keyword that starts the next statement.</summary>
    private List<Token> Read(string keyword)
    {
        var start = _position;
        if (keyword != null) _position++;
        int depth = 0, cases = 0;
        for (; Current != null; _position++)
        {
            var token = Current;
            if (depth == 0 && token.Is(";")) break;
            if (token.Is("(")) depth++;
            else if (token.Is(")")) depth--;
            else if (token.Is("CASE")) cases++;
            else if (token.Is("END") && cases > 0) cases--;
            else if (depth == 0 && cases == 0 && token.Kind == Kind.Word && StatementKeywords.Contains(token.Text)
                     && !(keyword == "INSERT" && (token.Is("SELECT") || token.Is("EXEC") || token.Is("EXECUTE")))
                     && !(keyword == "UPDATE" && token.Is("SET")))
                break;
        }
        var tokens = _tokens.GetRange(start, _position - start);
        if (tokens.Count == 0) throw new SqlError($"Incorrect syntax near '{Current?.Text}'.", 15, 102);
        return tokens;
    }

    private void Simple(string keyword, List<Token> tokens)
    {
        switch (keyword)
        {
            case "DECLARE": Declare(tokens); break;
            case "SET":
                if (tokens.Count > 2 && tokens[1].Kind == Kind.Var && tokens[2].Is("="))
                    Assign(tokens[1].Text, tokens.GetRange(3, tokens.Count - 3));
                break;
            case "SELECT": Query(Translate(tokens)); break;
            case "INSERT":
                var exec = tokens.FindIndex(t => t.Is("EXEC") || t.Is("EXECUTE"));
                if (exec > 0 && tokens[exec - 1].Kind == Kind.Var)
                {
                    var (_, rows) = Exec(tokens.GetRange(exec, tokens.Count - exec));
                    var table = tokens[exec - 1].Text.ToLowerInvariant();
                    foreach (var row in rows)
                        NonQuery($"INSERT INTO temp.\"{table}\" VALUES ({string.Join(", ", row.Select((_, i) => "@c" + i))})",
                            row.Select((v, i) => ("@c" + i, v)).ToArray());
                    _response.Done(0x11, rows.Count, 0xC3);
                }
                else _response.Done(0x11, NonQuery(Translate(tokens), Bound(tokens)), 0xC3);
                break;
            case "UPDATE": case "DELETE":
                var affected = NonQuery(Translate(tokens), Bound(tokens));
                _response.Done(0x11, affected, (ushort)(keyword == "UPDATE" ? 0xC5 : 0xC4));
                break;
            case "CREATE": Create(tokens); break;
            case "EXEC": case "EXECUTE":
                var (columns, result) = Exec(tokens);
                if (columns != null) { _response.ResultSet(columns, result); _response.Done(0x11, result.Count); }
                break;
            case "BACKUP": Backup(tokens); break;
            case "RAISERROR": RaiseError(tokens); break;
            default: throw new SqlError($"Incorrect syntax near '{tokens[0].Text}'.", 15, 102);
        }
    }

    private void Declare(List<Token> tokens)
    {
        foreach (var part in Split(tokens.GetRange(1, tokens.Count - 1)))
        {
            var name = part[0].Text.ToLowerInvariant();
            var at = part.Count > 1 && part[1].Is("AS") ? 2 : 1;
            if (part[at].Is("TABLE"))
            {
                NonQuery($"CREATE TEMP TABLE \"{name}\" {Translate(part.GetRange(at + 1, part.Count - at - 1))}", []);
                _variables[name] = new Variable { IsTable = true };
                continue;
            }
            _variables[name] = new Variable { Type = TypeOf(part[at].Text) };
            var equals = part.FindIndex(t => t.Is("="));
            if (equals > 0) Assign(name, part.GetRange(equals + 1, part.Count - equals - 1));
        }
    }

    private void Assign(string name, List<Token> expression)
    {
        if (!_variables.TryGetValue(name.ToLowerInvariant(), out var variable))
            throw new SqlError($"Must declare the scalar variable \"{name}\".", 15, 137);
        variable.Data = Convert(Evaluate(Translate(expression)), variable.Type);
    }

    private void Create(List<Token> tokens)
    {
        // IDENTITY(seed, step) becomes SQLite's INTEGER PRIMARY KEY; (MAX) lengths are dropped.
        var list = new List<Token>(tokens);
        for (var i = 0; i < list.Count; i++)
        {
            if (list[i].Is("IDENTITY"))
            {
                var close = list.FindIndex(i, t => t.Is(")"));
                list.RemoveRange(i, close - i + 1);
                list[i - 1] = new Token(Kind.Word, "INTEGER");
            }
            else if (list[i].Is("MAX") && i > 0 && list[i - 1].Is("("))
                list.RemoveRange(i - 1, 3);
        }
        NonQuery(Translate(list), []);
        _response.Done(0x01, 0);
    }

    private (List<(string, SqlType)>, List<object[]>) Exec(List<Token> tokens)
    {
        var at = 1;
        var procedure = tokens[at].Text;
        while (at + 2 < tokens.Count && tokens[at + 1].Is(".")) { at += 2; procedure = tokens[at].Text; }
        var arguments = Split(tokens.GetRange(at + 1, tokens.Count - at - 1));
        object Argument(int i) => i < arguments.Count ? Evaluate(Translate(arguments[i].Where(t => !t.Is("OUTPUT")).ToList())) : null;
        switch (procedure.ToLowerInvariant())
        {
            case "xp_regread":
                var key = $"{Argument(0)}\\{Argument(1)}\\{Argument(2)}";
                var registry = Path.Combine(_dataFolder, "registry.txt");
                var line = File.Exists(registry)
                    ? File.ReadAllLines(registry).FirstOrDefault(l => l.StartsWith(key + "=", StringComparison.OrdinalIgnoreCase))
                    : null;
                if (line != null && arguments.Count > 3) _variables[arguments[3][0].Text.ToLowerInvariant()].Data = line[(key.Length + 1)..];
                return (null, null);
            case "xp_fileexist":
                var path = HostPath(Argument(0));
                var parent = path == null ? null : Path.GetDirectoryName(path.TrimEnd('/'));
                return ([("File Exists", SqlType.Bit), ("File is a Directory", SqlType.Bit), ("Parent Directory Exists", SqlType.Bit)],
                    [[path != null && File.Exists(path), path != null && Directory.Exists(path), parent != null && Directory.Exists(parent)]]);
            default:
                throw new SqlError($"Could not find stored procedure '{procedure}'.", 16, 2812);
        }
    }

    private void Backup(List<Token> tokens)
    {
        var database = tokens[2].Text;
        var disk = tokens.FindIndex(t => t.Is("DISK"));
        var with = tokens.FindIndex(t => t.Is("WITH"));
        var end = with < 0 ? tokens.Count : with;
        var path = HostPath(Evaluate(Translate(tokens.GetRange(disk + 2, end - disk - 2))));
        if (!File.Exists(FilePath(database)))
            throw new SqlError($"Database '{database}' does not exist. Make sure that the name is entered correctly.", 16, 911);
        var folder = Path.GetDirectoryName(path);
        if (string.IsNullOrEmpty(folder) || !Directory.Exists(folder))
            throw new SqlError($"Cannot open backup device '{path}'. Operating system error 3(The system cannot find the path specified.).", 16, 3201);
        if (with >= 0 && tokens.Skip(with).Any(t => t.Is("COMPRESSION")))
            throw new SqlError("BACKUP DATABASE WITH COMPRESSION is not supported on this edition.", 16, 1844);
        File.Copy(FilePath(database), path, true);
    }

    private void RaiseError(List<Token> tokens)
    {
        var arguments = Split(tokens.GetRange(2, tokens.Count - 3)).Select(a => Evaluate(Translate(a))).ToList();
        var message = arguments[0]?.ToString() ?? "";
        var next = 3;
        message = Regex.Replace(message, "%[sdi]", m => next < arguments.Count ? arguments[next++]?.ToString() ?? "(null)" : m.Value);
        var severity = (byte)System.Convert.ToInt32(arguments[1]);
        _response.Error(message, severity, 50000, (byte)System.Convert.ToInt32(arguments[2]));
    }

    /// <summary>Splits a list at its top-level commas.</summary>
    private static List<List<Token>> Split(List<Token> tokens)
    {
        var parts = new List<List<Token>> { new() };
        var depth = 0;
        foreach (var token in tokens)
        {
            if (token.Is("(")) depth++;
            if (token.Is(")")) depth--;
            if (depth == 0 && token.Is(",")) parts.Add([]);
            else parts[^1].Add(token);
        }
        return parts.Where(p => p.Count > 0).ToList();
    }

    private static SqlType TypeOf(string name) => name.ToUpperInvariant() switch
    {
        "INT" or "INTEGER" or "SMALLINT" or "TINYINT" => SqlType.Int,
        "BIGINT" => SqlType.BigInt,
        "BIT" => SqlType.Bit,
        "FLOAT" or "REAL" or "DECIMAL" or "NUMERIC" or "MONEY" => SqlType.Float,
        "DATETIME" or "DATETIME2" or "DATE" or "SMALLDATETIME" => SqlType.DateTime,
        _ => SqlType.NVarChar,
    };

    private bool IsText(Token token) =>
        token != null && (token.Kind == Kind.Str ||
                          (token.Kind == Kind.Var && _variables.TryGetValue(token.Text.ToLowerInvariant(), out var v) && v.Type == SqlType.NVarChar));

    /// <summary>T-SQL tokens as SQLite text: '+' between strings concatenates, variables are parameters.</summary>
    private string Translate(List<Token> tokens)
    {
        var text = new StringBuilder();
        for (var i = 0; i < tokens.Count; i++)
        {
            var token = tokens[i];
            var piece = token.Kind switch
            {
                Kind.Str => "'" + token.Text.Replace("'", "''") + "'",
                Kind.Ident => "\"" + token.Text.Replace("\"", "\"\"") + "\"",
                Kind.Var => _variables.TryGetValue(token.Text.ToLowerInvariant(), out var v) && v.IsTable
                    ? $"temp.\"{token.Text.ToLowerInvariant()}\""
                    : "@" + token.Text.TrimStart('@').ToLowerInvariant(),
                _ when token.Is("+") && (IsText(tokens.ElementAtOrDefault(i - 1)) || IsText(tokens.ElementAtOrDefault(i + 1))) => "||",
                _ when token.Is("ISNULL") => "IFNULL",
                _ => token.Text,
            };
            if (text.Length > 0 && !token.Is(".") && !(i > 0 && tokens[i - 1].Is("."))) text.Append(' ');
            text.Append(piece);
        }
        return text.ToString();
    }

    /// <summary>The scalar variables that a statement names, as SQLite parameters.</summary>
    private (string, object)[] Bound(IEnumerable<Token> tokens) =>
        tokens.Where(t => t.Kind == Kind.Var).Select(t => t.Text.ToLowerInvariant()).Distinct()
            .Where(n => _variables.TryGetValue(n, out var v) && !v.IsTable)
            .Select(n => ("@" + n.TrimStart('@'), _variables[n].Data)).ToArray();

    private SqliteCommand Command(string sql, (string, object)[] parameters)
    {
        var command = _db.CreateCommand();
        command.CommandText = sql;
        foreach (var (name, value) in parameters)
        {
            object bound = value switch
            {
                null => DBNull.Value,
                bool b => b ? 1L : 0L,
                DateTime d => d.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture),
                _ => value,
            };
            command.Parameters.AddWithValue(name, bound);
        }
        return command;
    }

    private int NonQuery(string sql, (string, object)[] parameters)
    {
        using var command = Command(sql, parameters);
        return command.ExecuteNonQuery();
    }

    private object Evaluate(string expression)
    {
        var sql = "SELECT " + expression;
        using var command = Command(sql, Bound(Token.Tokenize(sql)));
        var result = command.ExecuteScalar();
        return result is DBNull ? null : result;
    }

    private void Query(string sql)
    {
        using var command = Command(sql, Bound(Token.Tokenize(sql)));
        using var reader = command.ExecuteReader();
        var rows = new List<object[]>();
        var declared = new string[reader.FieldCount];
        while (reader.Read())
        {
            var row = new object[reader.FieldCount];
            for (var i = 0; i < row.Length; i++)
            {
                row[i] = reader.IsDBNull(i) ? null : reader.GetValue(i);
                if (declared[i] == null && row[i] != null) declared[i] = reader.GetDataTypeName(i);
            }
            rows.Add(row);
        }
        var columns = Enumerable.Range(0, reader.FieldCount).Select(i =>
        {
            var type = TypeOf(Regex.Replace(declared[i] ?? "NVARCHAR", @"\(.*", "").Trim());
            if (type == SqlType.Int && rows.Any(r => r[i] is long l && (l > int.MaxValue || l < int.MinValue))) type = SqlType.BigInt;
            if (declared[i] is "REAL") type = SqlType.Float;
            return (reader.GetName(i), type);
        }).ToList();
        foreach (var row in rows)
            for (var i = 0; i < row.Length; i++) row[i] = Convert(row[i], columns[i].Item2);
        _response.ResultSet(columns, rows);
        _response.Done(0x11, rows.Count);
    }

    private static object Convert(object value, SqlType type)
    {
        if (value == null) return null;
        return type switch
        {
            SqlType.Int or SqlType.BigInt => System.Convert.ToInt64(value, CultureInfo.InvariantCulture),
            SqlType.Bit => System.Convert.ToInt64(value, CultureInfo.InvariantCulture) != 0,
            SqlType.Float => System.Convert.ToDouble(value, CultureInfo.InvariantCulture),
            SqlType.DateTime => value as DateTime? ?? DateTime.Parse(value.ToString(), CultureInfo.InvariantCulture),
            _ => System.Convert.ToString(value, CultureInfo.InvariantCulture),
        };
    }
}
