// Stand-in for the Microsoft SQL Server that the report mailer (src/Report.cs) reads its rows from;
// none can be had here. It listens on loopback only and speaks the part of the TDS protocol that
// Mono's SqlClient uses: pre-login (no encryption), login, the SQL batch, and the RPC sp_executesql
// that carries a statement's parameters (text values). It answers one kind of statement,
//     SELECT <column>, <column> … FROM <table> [WHERE <column> <op> <value> AND …]
// with op one of = <> != < <= > >= and value a @parameter, a 'text' or a number, from the file
// <folder>/<table>.csv (UTF-8, the first line the column names). Two values compare as numbers when
// both are numbers, as dates when both are dates, else as text ignoring case. Every column is sent as
// nvarchar. Any other statement gets an error, as a server's would.
//
//   SqlServer.exe <port> <folder>
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;

/// <summary>
/// Main starts a loopback listener, and Serve hands every accepted connection to its own background
/// thread running Session. Session reads one client message at a time with Receive, which joins
/// packets until one carries the end-of-message bit. It dispatches on the packet type, gathers the
/// answer in a fresh Tokens object, and writes it through Send in packets of PacketSize bytes.
/// Pre-login gets a fixed answer, while batches and sp_executesql calls both end in Select. Select
/// reads the named CSV file again on every query, so edits to the files show in the next query.
/// </summary>
public static class SqlServer
{
    const int PacketSize = 4096;
    static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 };  // Latin1_General, case-insensitive

    public static int Main(string[] args)
    {
        if (args.Length < 2) { Console.Error.WriteLine("SqlServer.exe <port> <folder>"); return 1; }
        var listener = Start(int.Parse(args[0]));
        Console.WriteLine("listening on 127.0.0.1:" + args[0] + ", tables from " + Path.GetFullPath(args[1]));
        Serve(listener, args[1]);
        return 0;
    }

    /// <summary>Listens on the loopback port.</summary>
    public static TcpListener Start(int port)
    {
        var listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        return listener;
    }

    /// <summary>Serves each connection on its own thread, until the listener stops.</summary>
    public static void Serve(TcpListener listener, string folder)
    {
        while (true)
        {
            var client = listener.AcceptTcpClient();
            new Thread(() => Session(client, folder)) { IsBackground = true }.Start();
        }
    }

    static void Session(TcpClient client, string folder)
    {
        using (client)
        using (var stream = client.GetStream())
        {
            byte type;
            byte[] message;
            while ((message = Receive(stream, out type)) != null)
            {
                var reply = new Tokens();
                switch (type)
                {
                    case 0x12: Send(stream, PreLogin()); continue;
                    // Login never reads the login message, so any user name and password succeeds,
                    // and master is reported whatever database was asked for. A real SQL Server
                    // checks the credentials and refuses a wrong login with an error.
                    case 0x10: Login(reply); break;
                    case 0x01: Batch(reply, message, folder); break;
                    case 0x03: Rpc(reply, message, folder); break;
                    // An attention (cancel) message, type 6, also lands here and gets an error. A
                    // real server acknowledges it with a DONE token carrying the attention flag.
                    default: reply.Error(0, "request type " + type + " not supported"); break;
                }
                Send(stream, reply.ToArray());
            }
        }
    }

    /// <summary>One client message, its packets joined; null when the client has closed.</summary>
    static byte[] Receive(Stream stream, out byte type)
    {
        var message = new MemoryStream();
        type = 0;
        while (true)
        {
            var header = ReadExactly(stream, 8);
            if (header == null) return null;
            type = header[0];
            var body = ReadExactly(stream, (header[2] << 8 | header[3]) - 8);
            if (body == null) return null;
            message.Write(body, 0, body.Length);
            if ((header[1] & 1) != 0) return message.ToArray();
        }
    }

    static byte[] ReadExactly(Stream stream, int count)
    {
        var buffer = new byte[count];
        for (int read = 0, n; read < count; read += n)
            if ((n = stream.Read(buffer, read, count - read)) == 0) return null;
        return buffer;
    }

    /// <summary>Sends a reply as tabular-result packets.</summary>
    static void Send(Stream stream, byte[] reply)
    {
        byte id = 1;
        for (int offset = 0; offset == 0 || offset < reply.Length; id++)
        {
            int length = Math.Min(PacketSize - 8, reply.Length - offset);
            bool last = offset + length == reply.Length;
            var packet = new byte[length + 8];
            packet[0] = 0x04;
            packet[1] = (byte)(last ? 1 : 0);
            packet[2] = (byte)(packet.Length >> 8);
            packet[3] = (byte)packet.Length;
            packet[6] = id;
            Array.Copy(reply, offset, packet, 8, length);
            stream.Write(packet, 0, packet.Length);
            offset += length;
            if (last) break;
        }
    }

    /// <summary>The pre-login answer: version, encryption not supported, instance matched, no MARS.</summary>
    static byte[] PreLogin()
    {
        return new byte[]
        {
            0x00, 0, 21, 0, 6,  0x01, 0, 27, 0, 1,  0x02, 0, 28, 0, 1,  0x04, 0, 29, 0, 1,  0xFF,
            12, 0, 0x07, 0xD0, 0, 0,  0x02,  0x00,  0x00
        };
    }

    static void Login(Tokens reply)
    {
        reply.EnvChange(1, Tokens.BVarChar("master"), Tokens.BVarChar("master"));
        reply.EnvChange(7, new[] { (byte)Collation.Length }.Concat(Collation).ToArray(), new byte[] { 0 });
        var ack = new MemoryStream();
        ack.WriteByte(1);                                   // T-SQL
        ack.Write(new byte[] { 0x74, 0, 0, 4 }, 0, 4);      // TDS 7.4
        var name = Tokens.BVarChar("SqlServer stand-in");
        ack.Write(name, 0, name.Length);
        ack.Write(new byte[] { 12, 0, 0x07, 0xD0 }, 0, 4);
        reply.Token(0xAD, ack.ToArray());
        reply.EnvChange(4, Tokens.BVarChar(PacketSize.ToString()), Tokens.BVarChar(PacketSize.ToString()));
        reply.Done(0xFD, 0, 0, 0);
    }

    /// <summary>A SQL batch: the headers, then the statement's text.</summary>
    static void Batch(Tokens reply, byte[] message, string folder)
    {
        int at = BitConverter.ToInt32(message, 0);
        var sql = Encoding.Unicode.GetString(message, at, message.Length - at);
        if (Select(reply, sql, new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase), folder))
            reply.Done(0xFD, 0x10, 0xC1, reply.Rows);
    }

    /// <summary>An RPC: sp_executesql with the statement, its parameter list, then the values.</summary>
    static void Rpc(Tokens reply, byte[] message, string folder)
    {
        var reader = new BinaryReader(new MemoryStream(message), Encoding.Unicode);
        reader.ReadBytes(reader.ReadInt32() - 4);
        int nameLength = reader.ReadUInt16();
        string procedure = nameLength == 0xFFFF ? "#" + reader.ReadUInt16() : new string(reader.ReadChars(nameLength));
        reader.ReadUInt16();
        var values = new List<KeyValuePair<string, string>>();
        while (reader.BaseStream.Position < reader.BaseStream.Length)
        {
            var name = new string(reader.ReadChars(reader.ReadByte()));
            reader.ReadByte();
            byte type = reader.ReadByte();
            if (type != 0xE7 && type != 0xEF)
            {
                reply.Error(8016, "parameter " + name + ": only text values are supported (type " + type + ")");
                return;
            }
            int size = reader.ReadUInt16();
            reader.ReadBytes(5);
            values.Add(new KeyValuePair<string, string>(name, size == 0xFFFF ? ReadPlp(reader) : ReadText(reader)));
        }
        if (procedure != "#10" && !procedure.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) || values.Count < 1)  // 10: sp_executesql's ID
        {
            reply.Error(2812, "Could not find stored procedure '" + procedure + "'.");
            return;
        }
        var parameters = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
        foreach (var value in values.Skip(2)) parameters[value.Key] = value.Value;
        if (!Select(reply, values[0].Value, parameters, folder)) return;
        reply.Done(0xFF, 0x10, 0xC1, reply.Rows);
        reply.Token(0x79, BitConverter.GetBytes(0), false);
        reply.Done(0xFE, 0, 0xE0, 0);
    }

    static string ReadText(BinaryReader reader)
    {
        int length = reader.ReadUInt16();
        return length == 0xFFFF ? null : Encoding.Unicode.GetString(reader.ReadBytes(length));
    }

    static string ReadPlp(BinaryReader reader)
    {
        if (reader.ReadUInt64() == ulong.MaxValue) return null;
        var bytes = new MemoryStream();
        for (int chunk; (chunk = reader.ReadInt32()) != 0;)
            bytes.Write(reader.ReadBytes(chunk), 0, chunk);
        return Encoding.Unicode.GetString(bytes.ToArray());
    }

    static readonly Regex SelectPattern = new Regex(
        @"^\s*SELECT\s+(?<columns>[\w\[\]]+(\s*,\s*[\w\[\]]+)*)\s+FROM\s+(?<table>[\w\[\]\.]+)(\s+WHERE\s+(?<where>.+?))?\s*;?\s*$",
        RegexOptions.IgnoreCase | RegexOptions.Singleline);
    static readonly Regex ConditionPattern = new Regex(
        @"^(?<column>[\w\[\]]+)\s*(?<op><=|>=|<>|!=|=|<|>)\s*(?<value>@\w+|N?'(?:[^']|'')*'|-?\d+(\.\d+)?)$",
        RegexOptions.IgnoreCase | RegexOptions.Singleline);

    /// <summary>Answers the statement with its columns and the rows that meet its conditions;
    /// false (with an error in the reply) when it can't.</summary>
    static bool Select(Tokens reply, string sql, Dictionary<string, string> parameters, string folder)
    {
        Console.WriteLine(sql + (parameters.Count > 0 ? "  " + string.Join(", ", parameters.Select(p => p.Key + "=" + p.Value)) : ""));
        var match = SelectPattern.Match(sql);
        if (!match.Success)
        {
            reply.Error(102, "Only SELECT <columns> FROM <table> [WHERE <column> <op> <value> AND …] is supported.");
            return false;
        }
        var table = match.Groups["table"].Value.Split('.').Last().Trim('[', ']');
        var file = Path.Combine(folder, table + ".csv");
        if (!File.Exists(file))
        {
            reply.Error(208, "Invalid object name '" + table + "'.");
            return false;
        }
        var lines = File.ReadAllLines(file, Encoding.UTF8).Where(l => l.Trim() != "").Select(SplitCsv).ToList();
        var header = lines[0].Select(h => h.Trim()).ToList();
        var columns = new List<string>();
        var indexes = new List<int>();
        foreach (var name in match.Groups["columns"].Value.Split(',').Select(c => c.Trim().Trim('[', ']')))
        {
            int index = header.FindIndex(h => h.Equals(name, StringComparison.OrdinalIgnoreCase));
            if (index < 0)
            {
                reply.Error(207, "Invalid column name '" + name + "'.");
                return false;
            }
            columns.Add(header[index]);
            indexes.Add(index);
        }
        var conditions = new List<Func<string[], bool>>();
        if (match.Groups["where"].Success)
            foreach (var part in Regex.Split(match.Groups["where"].Value, @"\s+AND\s+", RegexOptions.IgnoreCase))
            {
                var condition = ConditionPattern.Match(part.Trim());
                if (!condition.Success)
                {
                    reply.Error(102, "Incorrect syntax near '" + part.Trim() + "'.");
                    return false;
                }
                var name = condition.Groups["column"].Value.Trim('[', ']');
                int index = header.FindIndex(h => h.Equals(name, StringComparison.OrdinalIgnoreCase));
                if (index < 0)
                {
                    reply.Error(207, "Invalid column name '" + name + "'.");
                    return false;
                }
                var text = condition.Groups["value"].Value;
                string value;
                if (text.StartsWith("@"))
                {
                    if (!parameters.TryGetValue(text, out value))
                    {
                        reply.Error(137, "Must declare the scalar variable \"" + text + "\".");
                        return false;
                    }
                }
                else if (text.EndsWith("'")) value = text.Substring(text.IndexOf('\'') + 1).TrimEnd('\'').Replace("''", "'");
                else value = text;
                var op = condition.Groups["op"].Value;
                conditions.Add(row => index < row.Length && Meets(Compare(row[index], value), op));
            }
        reply.Columns(columns);
        foreach (var row in lines.Skip(1).Where(r => conditions.All(c => c(r))))
            reply.Row(indexes.Select(i => i < row.Length ? row[i] : null));
        return true;
    }

    static int Compare(string a, string b)
    {
        double x, y;
        DateTime d, e;
        if (double.TryParse(a, NumberStyles.Float, CultureInfo.InvariantCulture, out x) &&
            double.TryParse(b, NumberStyles.Float, CultureInfo.InvariantCulture, out y))
            return x.CompareTo(y);
        if (DateTime.TryParse(a, CultureInfo.InvariantCulture, DateTimeStyles.None, out d) &&
            DateTime.TryParse(b, CultureInfo.InvariantCulture, DateTimeStyles.None, out e))
            return d.CompareTo(e);
        return string.Compare(a.TrimEnd(), b.TrimEnd(), StringComparison.OrdinalIgnoreCase);
    }

    static bool Meets(int comparison, string op)
    {
        switch (op)
        {
            case "=": return comparison == 0;
            case "<": return comparison < 0;
            case "<=": return comparison <= 0;
            case ">": return comparison > 0;
            case ">=": return comparison >= 0;
            default: return comparison != 0;
        }
    }

    /// <summary>One CSV line's fields; a field in double quotes may hold commas and "" for a quote.</summary>
    static string[] SplitCsv(string line)
    {
        var fields = new List<string>();
        var field = new StringBuilder();
        bool quoted = false;
        for (int i = 0; i < line.Length; i++)
        {
            char c = line[i];
            if (quoted && c == '"' && i + 1 < line.Length && line[i + 1] == '"') { field.Append('"'); i++; }
            else if (c == '"') quoted = !quoted;
            else if (c == ',' && !quoted) { fields.Add(field.ToString()); field.Clear(); }
            else field.Append(c);
        }
        fields.Add(field.ToString());
        return fields.ToArray();
    }

    /// <summary>The token stream of one reply.</summary>
    class Tokens
    {
        readonly MemoryStream stream = new MemoryStream();
        public long Rows;

        public byte[] ToArray() { return stream.ToArray(); }

        public static byte[] BVarChar(string text)
        {
            return new[] { (byte)text.Length }.Concat(Encoding.Unicode.GetBytes(text)).ToArray();
        }

        /// <summary>A token: its type, its length (two bytes) where it has one, its data.</summary>
        public void Token(byte type, byte[] data, bool withLength = true)
        {
            stream.WriteByte(type);
            if (withLength) Write(BitConverter.GetBytes((ushort)data.Length));
            Write(data);
        }

        void Write(byte[] bytes) { stream.Write(bytes, 0, bytes.Length); }

        public void EnvChange(byte type, byte[] newValue, byte[] oldValue)
        {
            Token(0xE3, new[] { type }.Concat(newValue).Concat(oldValue).ToArray());
        }

        public void Done(byte token, ushort status, ushort command, long rows)
        {
            Token(token, BitConverter.GetBytes(status).Concat(BitConverter.GetBytes(command)).Concat(BitConverter.GetBytes(rows)).ToArray(), false);
        }

        /// <summary>An error, ending the reply.</summary>
        public void Error(int number, string message)
        {
            Console.WriteLine("error " + number + ": " + message);
            var data = BitConverter.GetBytes(number).Concat(new byte[] { 1, 16 })
                .Concat(BitConverter.GetBytes((ushort)message.Length)).Concat(Encoding.Unicode.GetBytes(message))
                .Concat(BVarChar("SqlServer")).Concat(BVarChar("")).Concat(BitConverter.GetBytes(1)).ToArray();
            Token(0xAA, data);
            Done(0xFD, 0x02, 0, 0);
        }

        /// <summary>The result's columns, each nvarchar(4000) and nullable.</summary>
        public void Columns(List<string> names)
        {
            stream.WriteByte(0x81);
            Write(BitConverter.GetBytes((ushort)names.Count));
            foreach (var name in names)
            {
                Write(new byte[] { 0, 0, 0, 0, 1, 0, 0xE7, 0x40, 0x1F });
                Write(Collation);
                Write(BVarChar(name));
            }
        }

        public void Row(IEnumerable<string> values)
        {
            stream.WriteByte(0xD1);
            foreach (var value in values)
            {
                if (value == null) { Write(new byte[] { 0xFF, 0xFF }); continue; }
                var bytes = Encoding.Unicode.GetBytes(value);
                Write(BitConverter.GetBytes((ushort)bytes.Length));
                Write(bytes);
            }
            Rows++;
        }
    }
}
