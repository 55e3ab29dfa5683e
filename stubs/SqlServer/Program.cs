// Stand-in for SQL Server: speaks as much TDS on 127.0.0.1 as System.Data.SqlClient uses and keeps
// each database as a SQLite file in its data folder. No SQL Server can run on this machine.
// Usage: SqlServer [port (1433)] [data folder (./data)] [database file.sql ...]: the files' T-SQL
// is run in that database before the server listens.
using System.Net;
using System.Net.Sockets;
using System.Text;

namespace SqlServer;

public static class Program
{
    public static void Main(string[] args)
    {
        var port = args.Length > 0 ? int.Parse(args[0]) : 1433;
        var dataFolder = Path.GetFullPath(args.Length > 1 ? args[1] : "data");
        Directory.CreateDirectory(dataFolder);
        foreach (var file in args.Skip(3))
        {
            using var engine = new Engine(dataFolder, args[2]);
            var response = new Tokens();
            engine.Execute(File.ReadAllText(file), new Dictionary<string, Value>(), response);
            Console.WriteLine($"{file}: run in {args[2]}");
        }
        var listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        Console.WriteLine($"SQL Server stand-in listening on 127.0.0.1:{port}, data in {dataFolder}");
        while (true)
        {
            var client = listener.AcceptTcpClient();
            new Thread(() => new Session(client, dataFolder).Run()) { IsBackground = true }.Start();
        }
    }
}

/// <summary>One client connection: pre-login, login, then batches and RPC calls until it closes.</summary>
public sealed class Session
{
    private const int PacketSize = 4096;
    private readonly TcpClient _client;
    private readonly NetworkStream _stream;
    private readonly string _dataFolder;
    private Engine _engine;

    public Session(TcpClient client, string dataFolder)
    {
        _client = client;
        _stream = client.GetStream();
        _dataFolder = dataFolder;
    }

    public void Run()
    {
        try
        {
            while (true)
            {
                var (type, payload) = ReadMessage();
                if (payload == null) break;
                var response = new Tokens();
                switch (type)
                {
                    case 18: PreLogin(payload); continue;
                    case 16: Login(payload, response); break;
                    case 1: Batch(payload, response); break;
                    case 3: Rpc(payload, response); break;
                    case 6: response.Done(0x20, 0); break;
                    default: response.Error($"Unsupported TDS message {type}", 16); response.Done(0x02, 0); break;
                }
                Send(4, response.ToArray());
            }
        }
        catch (IOException) { }
        finally
        {
            _engine?.Dispose();
            _client.Close();
        }
    }

    private (int, byte[]) ReadMessage()
    {
        var payload = new MemoryStream();
        var header = new byte[8];
        int type;
        while (true)
        {
            if (!ReadExactly(header)) return (0, null);
            type = header[0];
            var body = new byte[((header[2] << 8) | header[3]) - 8];
            if (!ReadExactly(body)) return (0, null);
            payload.Write(body);
            if ((header[1] & 0x01) != 0) break;
        }
        return (type, payload.ToArray());
    }

    private bool ReadExactly(byte[] buffer)
    {
        var read = 0;
        while (read < buffer.Length)
        {
            var n = _stream.Read(buffer, read, buffer.Length - read);
            if (n == 0) return false;
            read += n;
        }
        return true;
    }

    private void Send(byte type, byte[] data)
    {
        var offset = 0;
        byte packetId = 1;
        do
        {
            var length = Math.Min(PacketSize - 8, data.Length - offset);
            var last = offset + length >= data.Length;
            var total = length + 8;
            _stream.Write([type, (byte)(last ? 1 : 0), (byte)(total >> 8), (byte)total, 0, 0, packetId++, 0]);
            _stream.Write(data, offset, length);
            offset += length;
        } while (offset < data.Length);
    }

    private void PreLogin(byte[] payload)
    {
        // VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS, terminator.
        byte[][] options = [[16, 0, 0, 0, 0, 0], [2], [0], [0, 0, 0, 0], [0]];
        var head = options.Length * 5 + 1;
        var data = new MemoryStream();
        var offset = head;
        for (var i = 0; i < options.Length; i++)
        {
            data.Write([(byte)i, (byte)(offset >> 8), (byte)offset, 0, (byte)options[i].Length]);
            offset += options[i].Length;
        }
        data.WriteByte(0xFF);
        foreach (var option in options) data.Write(option);
        Send(4, data.ToArray());
    }

    private void Login(byte[] payload, Tokens response)
    {
        string Field(int at)
        {
            int offset = BitConverter.ToUInt16(payload, at), length = BitConverter.ToUInt16(payload, at + 2);
            return Encoding.Unicode.GetString(payload, offset, length * 2);
        }
        var database = Field(68);
        if (database.Length == 0) database = "master";
        _engine = new Engine(_dataFolder, database);
        response.EnvChange(1, database, "master");
        response.CollationChange();
        response.LoginAck();
        response.EnvChange(4, PacketSize.ToString(), PacketSize.ToString());
        response.Done(0, 0);
    }

    private static int SkipAllHeaders(byte[] payload) => BitConverter.ToInt32(payload, 0);

    private void Batch(byte[] payload, Tokens response)
    {
        var start = SkipAllHeaders(payload);
        var sql = Encoding.Unicode.GetString(payload, start, payload.Length - start);
        _engine.Execute(sql, new Dictionary<string, Value>(), response);
    }

    private void Rpc(byte[] payload, Tokens response)
    {
        var reader = new BinaryReader(new MemoryStream(payload), Encoding.Unicode);
        reader.BaseStream.Position = SkipAllHeaders(payload);
        var nameLength = reader.ReadUInt16();
        var procedure = nameLength == 0xFFFF ? (reader.ReadUInt16() == 10 ? "sp_executesql" : "?") : new string(reader.ReadChars(nameLength));
        reader.ReadUInt16();
        var parameters = new List<(string, Value)>();
        while (reader.BaseStream.Position < reader.BaseStream.Length)
        {
            var name = new string(reader.ReadChars(reader.ReadByte()));
            reader.ReadByte();
            parameters.Add((name, Value.Read(reader)));
        }
        if (!procedure.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase))
        {
            response.Error($"Could not find stored procedure '{procedure}'.", 16, 2812);
            response.Done(0x02, 0);
            return;
        }
        var variables = new Dictionary<string, Value>();
        foreach (var (name, value) in parameters.Skip(2)) variables[name.ToLowerInvariant()] = value;
        _engine.Execute(parameters[0].Item2.Data?.ToString() ?? "", variables, response);
    }
}

/// <summary>A typed value: the TDS type it travels as, and its data (null for NULL).</summary>
public sealed record Value(SqlType Type, object Data)
{
    public static readonly DateTime Epoch = new(1900, 1, 1);

    public static Value Read(BinaryReader reader)
    {
        var type = reader.ReadByte();
        switch (type)
        {
            case 0x26: case 0x68: case 0x6D: case 0x6F:
            {
                reader.ReadByte();
                var length = reader.ReadByte();
                if (length == 0) return new Value(type == 0x68 ? SqlType.Bit : type == 0x6F ? SqlType.DateTime : type == 0x6D ? SqlType.Float : SqlType.Int, null);
                return type switch
                {
                    0x68 => new Value(SqlType.Bit, reader.ReadByte() != 0),
                    0x6D => new Value(SqlType.Float, length == 4 ? reader.ReadSingle() : reader.ReadDouble()),
                    0x6F => new Value(SqlType.DateTime, ReadDateTime(reader, length)),
                    _ => length switch
                    {
                        1 => new Value(SqlType.Int, (long)reader.ReadByte()),
                        2 => new Value(SqlType.Int, (long)reader.ReadInt16()),
                        4 => new Value(SqlType.Int, (long)reader.ReadInt32()),
                        _ => new Value(SqlType.BigInt, reader.ReadInt64()),
                    },
                };
            }
            case 0xE7:
            {
                var maxLength = reader.ReadUInt16();
                reader.ReadBytes(5);
                if (maxLength == 0xFFFF) return new Value(SqlType.NVarChar, ReadPlp(reader));
                var length = reader.ReadUInt16();
                return new Value(SqlType.NVarChar, length == 0xFFFF ? null : Encoding.Unicode.GetString(reader.ReadBytes(length)));
            }
            default:
                throw new NotSupportedException($"Parameter type 0x{type:X2} is not supported.");
        }
    }

    private static DateTime ReadDateTime(BinaryReader reader, int length)
    {
        if (length == 4) return Epoch.AddDays(reader.ReadUInt16()).AddMinutes(reader.ReadUInt16());
        return Epoch.AddDays(reader.ReadInt32()).AddMilliseconds(Math.Round(reader.ReadUInt32() * 10 / 3.0));
    }

    private static string ReadPlp(BinaryReader reader)
    {
        if (reader.ReadUInt64() == ulong.MaxValue) return null;
        var data = new MemoryStream();
        for (var chunk = reader.ReadInt32(); chunk > 0; chunk = reader.ReadInt32()) data.Write(reader.ReadBytes(chunk));
        return Encoding.Unicode.GetString(data.ToArray());
    }
}

public enum SqlType { Int, BigInt, Bit, Float, DateTime, NVarChar }

/// <summary>The token stream of one response.</summary>
public sealed class Tokens
{
    private static readonly byte[] Collation = [0x09, 0x04, 0xD0, 0x00, 0x34];
    private readonly MemoryStream _data = new();
    private readonly BinaryWriter _writer;

    public Tokens() => _writer = new BinaryWriter(_data, Encoding.Unicode);

    public byte[] ToArray() => _data.ToArray();

    private void BVarChar(string text)
    {
        _writer.Write((byte)text.Length);
        _writer.Write(Encoding.Unicode.GetBytes(text));
    }

    private void UsVarChar(string text)
    {
        _writer.Write((ushort)text.Length);
        _writer.Write(Encoding.Unicode.GetBytes(text));
    }

    public void EnvChange(byte type, string newValue, string oldValue)
    {
        _writer.Write((byte)0xE3);
        _writer.Write((ushort)(3 + 2 * (newValue.Length + oldValue.Length)));
        _writer.Write(type);
        BVarChar(newValue);
        BVarChar(oldValue);
    }

    public void CollationChange()
    {
        _writer.Write((byte)0xE3);
        _writer.Write((ushort)8);
        _writer.Write((byte)7);
        _writer.Write((byte)5);
        _writer.Write(Collation);
        _writer.Write((byte)0);
    }

    public void LoginAck()
    {
        const string name = "Microsoft SQL Server";
        _writer.Write((byte)0xAD);
        _writer.Write((ushort)(1 + 4 + 1 + 2 * name.Length + 4));
        _writer.Write((byte)1);
        _writer.Write(new byte[] { 0x74, 0x00, 0x00, 0x04 });
        BVarChar(name);
        _writer.Write(new byte[] { 16, 0, 0, 0 });
    }

    public void Error(string message, byte severity, int number = 50000, byte state = 1)
    {
        const string server = "SqlServer";
        _writer.Write((byte)(severity > 10 ? 0xAA : 0xAB));
        _writer.Write((ushort)(4 + 1 + 1 + 2 + 2 * message.Length + 1 + 2 * server.Length + 1 + 4));
        _writer.Write(number);
        _writer.Write(state);
        _writer.Write(severity);
        UsVarChar(message);
        BVarChar(server);
        _writer.Write((byte)0);
        _writer.Write(1);
    }

    /// <summary>DONE: status 0x01 more, 0x02 error, 0x10 count, 0x20 attention; the command 0xC1 SELECT,
    /// 0xC3 INSERT, 0xC4 DELETE, 0xC5 UPDATE (the client counts affected rows of all but SELECT).</summary>
    public void Done(ushort status, long rowCount, ushort command = 0xC1)
    {
        _writer.Write((byte)0xFD);
        _writer.Write(status);
        _writer.Write(command);
        _writer.Write(rowCount);
    }

    public void ResultSet(IReadOnlyList<(string Name, SqlType Type)> columns, IEnumerable<object[]> rows)
    {
        _writer.Write((byte)0x81);
        _writer.Write((ushort)columns.Count);
        foreach (var (name, type) in columns)
        {
            _writer.Write(0);
            _writer.Write((ushort)0x0009);
            switch (type)
            {
                case SqlType.Int: _writer.Write(new byte[] { 0x26, 4 }); break;
                case SqlType.BigInt: _writer.Write(new byte[] { 0x26, 8 }); break;
                case SqlType.Bit: _writer.Write(new byte[] { 0x68, 1 }); break;
                case SqlType.Float: _writer.Write(new byte[] { 0x6D, 8 }); break;
                case SqlType.DateTime: _writer.Write(new byte[] { 0x6F, 8 }); break;
                default: _writer.Write(new byte[] { 0xE7, 0xFF, 0xFF }); _writer.Write(Collation); break;
            }
            BVarChar(name);
        }
        foreach (var row in rows)
        {
            _writer.Write((byte)0xD1);
            for (var i = 0; i < columns.Count; i++) WriteValue(columns[i].Type, row[i]);
        }
    }

    private void WriteValue(SqlType type, object value)
    {
        if (type == SqlType.NVarChar)
        {
            if (value == null) { _writer.Write(ulong.MaxValue); return; }
            var bytes = Encoding.Unicode.GetBytes(Convert.ToString(value, System.Globalization.CultureInfo.InvariantCulture));
            _writer.Write((ulong)bytes.Length);
            if (bytes.Length > 0) { _writer.Write(bytes.Length); _writer.Write(bytes); }
            _writer.Write(0);
            return;
        }
        if (value == null) { _writer.Write((byte)0); return; }
        switch (type)
        {
            case SqlType.Int: _writer.Write((byte)4); _writer.Write(Convert.ToInt32(value)); break;
            case SqlType.BigInt: _writer.Write((byte)8); _writer.Write(Convert.ToInt64(value)); break;
            case SqlType.Bit: _writer.Write((byte)1); _writer.Write((byte)(Convert.ToBoolean(value) ? 1 : 0)); break;
            case SqlType.Float: _writer.Write((byte)8); _writer.Write(Convert.ToDouble(value)); break;
            case SqlType.DateTime:
                var date = value as DateTime? ?? DateTime.Parse(value.ToString(), System.Globalization.CultureInfo.InvariantCulture);
                var span = date - Value.Epoch;
                _writer.Write((byte)8);
                _writer.Write((int)Math.Floor(span.TotalDays));
                _writer.Write((uint)Math.Round((span - TimeSpan.FromDays(Math.Floor(span.TotalDays))).TotalMilliseconds * 3 / 10));
                break;
        }
    }
}
