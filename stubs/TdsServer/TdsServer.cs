// Stand-in for Microsoft SQL Server, which cannot be had here: a TDS server on loopback that runs
// the T-SQL the project sends on SQLite (Mono.Data.Sqlite). Each database name is one SQLite file
// in the data folder. It answers PRELOGIN without encryption, takes any LOGIN7, and runs SQL
// batches and sp_executesql RPCs; rows carry integer, float, text, datetime or NULL values.
// Written from the [MS-TDS] documents.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using Mono.Data.Sqlite;

namespace TdsStandIn
{
    public class TdsServer
    {
        private readonly TcpListener listener;
        private readonly string folder;

        static TdsServer() => SqliteFunction.RegisterFunction(typeof(TSql.Replace));

        public TdsServer(int port, string folder)
        {
            this.folder = Path.GetFullPath(folder);
            Directory.CreateDirectory(this.folder);
            listener = new TcpListener(IPAddress.Loopback, port);
        }

        public int Port => ((IPEndPoint)listener.LocalEndpoint).Port;

        public void Start()
        {
            listener.Start();
            new Thread(() =>
            {
                while (true)
                {
                    TcpClient client;
                    try
                    {
                        client = listener.AcceptTcpClient();
                    }
                    catch (SocketException)
                    {
                        return;
                    }
                    new Thread(() => new TdsSession(client, folder).Run()) { IsBackground = true }.Start();
                }
            }) { IsBackground = true }.Start();
        }

        public void Stop() => listener.Stop();

        /// <summary>Runs a T-SQL script (statements split as in a batch) on the database.</summary>
        public void RunScript(string database, string script)
        {
            using (var session = new TdsSession(null, folder))
            {
                session.Use(database);
                session.Execute(script, new Dictionary<string, object>());
            }
        }
    }

    internal class TdsSession : IDisposable
    {
        private readonly TcpClient client;
        private readonly string folder;
        private readonly HashSet<string> attached = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
        private SqliteConnection db;
        private string database;
        private bool dayFirst;
        private int packetSize = 4096;

        public TdsSession(TcpClient client, string folder)
        {
            this.client = client;
            this.folder = folder;
        }

        public void Dispose() => db?.Dispose();

        public void Use(string name)
        {
            database = string.IsNullOrEmpty(name) ? "master" : name;
            db?.Dispose();
            attached.Clear();
            db = new SqliteConnection("Data Source=" + FileOf(database));
            db.Open();
            // SQLite attaches no database inside a transaction: those there are, at once.
            foreach (string file in Directory.GetFiles(folder, "*.db"))
                Attach(Path.GetFileNameWithoutExtension(file));
        }

        private string FileOf(string name) => Path.Combine(folder, name.ToLowerInvariant() + ".db");

        public void Run()
        {
            try
            {
                using (client)
                using (this)
                {
                    Stream stream = client.GetStream();
                    while (true)
                    {
                        byte type;
                        bool reset;
                        byte[] message = ReadMessage(stream, out type, out reset);
                        if (message == null)
                            return;
                        if (reset)
                            Reset();
                        var reply = new TdsWriter();
                        switch (type)
                        {
                            case 0x12: PreLogin(reply); break;
                            case 0x10: Login(message, reply); break;
                            case 0x01: Batch(message, reply); break;
                            case 0x03: Rpc(message, reply); break;
                            default: return;
                        }
                        WriteMessage(stream, reply.ToArray());
                    }
                }
            }
            catch (IOException)
            {
            }
        }

        private void Reset()
        {
            dayFirst = false;
            try
            {
                new SqliteCommand("ROLLBACK", db).ExecuteNonQuery();
            }
            catch (SqliteException)
            {
            }
        }

        private static byte[] ReadMessage(Stream stream, out byte type, out bool reset)
        {
            var message = new MemoryStream();
            type = 0;
            reset = false;
            while (true)
            {
                byte[] header = ReadExactly(stream, 8);
                if (header == null)
                    return null;
                type = header[0];
                reset |= (header[1] & 0x08) != 0;
                int length = (header[2] << 8) | header[3];
                byte[] body = ReadExactly(stream, length - 8);
                if (body == null)
                    return null;
                message.Write(body, 0, body.Length);
                if ((header[1] & 0x01) != 0)
                    return message.ToArray();
            }
        }

        private static byte[] ReadExactly(Stream stream, int count)
        {
            var buffer = new byte[count];
            for (int read = 0; read < count;)
            {
                int n = stream.Read(buffer, read, count - read);
                if (n == 0)
                    return null;
                read += n;
            }
            return buffer;
        }

        private void WriteMessage(Stream stream, byte[] data)
        {
            int chunk = packetSize - 8, offset = 0;
            do
            {
                int length = Math.Min(chunk, data.Length - offset);
                bool last = offset + length >= data.Length;
                var packet = new byte[length + 8];
                packet[0] = 0x04;
                packet[1] = (byte)(last ? 0x01 : 0x00);
                packet[2] = (byte)((length + 8) >> 8);
                packet[3] = (byte)(length + 8);
                packet[6] = 1;
                Array.Copy(data, offset, packet, 8, length);
                stream.Write(packet, 0, packet.Length);
                offset += length;
            } while (offset < data.Length);
            stream.Flush();
        }

        private static void PreLogin(TdsWriter reply)
        {
            // Options VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS (off).
            byte[] version = { 14, 0, 0, 0, 0, 0 };
            byte[][] values = { version, new byte[] { 2 }, new byte[] { 0 }, new byte[0], new byte[] { 0 } };
            int offset = values.Length * 5 + 1;
            for (int i = 0; i < values.Length; i++)
            {
                reply.Byte((byte)i);
                reply.UShortBE(offset);
                reply.UShortBE(values[i].Length);
                offset += values[i].Length;
            }
            reply.Byte(0xFF);
            foreach (byte[] value in values)
                reply.Bytes(value);
        }

        private void Login(byte[] login, TdsWriter reply)
        {
            packetSize = Math.Max(512, Math.Min(32767, BitConverter.ToInt32(login, 8)));
            int offset = BitConverter.ToUInt16(login, 68), length = BitConverter.ToUInt16(login, 70);
            Use(Encoding.Unicode.GetString(login, offset, length * 2));
            reply.EnvChange(1, database, "master");
            reply.Token(0xE3, w => { w.Byte(7); w.Byte(5); w.Bytes(TdsWriter.Collation); w.Byte(0); });
            reply.EnvChange(4, packetSize.ToString(), "4096");
            reply.Token(0xAD, w =>
            {
                w.Byte(1);
                w.Bytes(new byte[] { 0x74, 0x00, 0x00, 0x04 });
                w.BVarChar("TdsStandIn");
                w.Bytes(new byte[] { 14, 0, 0, 0 });
            });
            reply.Done(0, 0);
        }

        private static int SkipAllHeaders(byte[] message) => BitConverter.ToInt32(message, 0);

        private void Batch(byte[] message, TdsWriter reply)
        {
            int start = SkipAllHeaders(message);
            string sql = Encoding.Unicode.GetString(message, start, message.Length - start);
            Respond(reply, sql, new Dictionary<string, object>(), false);
        }

        private void Rpc(byte[] message, TdsWriter reply)
        {
            var reader = new TdsReader(message, SkipAllHeaders(message));
            int nameLength = reader.UShort();
            if (nameLength == 0xFFFF)
                reader.UShort();
            else
                reader.Skip(nameLength * 2);
            reader.UShort();
            var values = new List<KeyValuePair<string, object>>();
            while (!reader.End)
            {
                string name = reader.BVarChar();
                reader.Byte();
                values.Add(new KeyValuePair<string, object>(name, reader.TypedValue()));
            }
            var parameters = new Dictionary<string, object>();
            foreach (var value in values.Skip(2))
                parameters[value.Key] = value.Value;
            Respond(reply, (string)values[0].Value, parameters, true);
        }

        private void Respond(TdsWriter reply, string sql, Dictionary<string, object> parameters, bool rpc)
        {
            try
            {
                Execute(sql, parameters, reply);
            }
            catch (Exception ex) when (ex is SqliteException || ex is FormatException || ex is InvalidCastException)
            {
                reply.Error(ex.Message);
                reply.Done(0x02, 0);
            }
            if (rpc)
            {
                reply.Byte(0x79);
                reply.Int(0);
                reply.Byte(0xFE);
                reply.UShort(0);
                reply.UShort(0);
                reply.Long(0);
            }
            else if (reply.Length == 0)
                reply.Done(0, 0);
        }

        public void Execute(string sql, Dictionary<string, object> parameters, TdsWriter reply = null)
        {
            List<string> statements = TSql.Split(sql);
            for (int i = 0; i < statements.Count; i++)
            {
                string statement = TSql.Translate(statements[i], ref dayFirst, Attach);
                if (statement == "")
                    continue;
                using (var command = new SqliteCommand(statement, db))
                {
                    foreach (var parameter in parameters)
                        if (statement.IndexOf(parameter.Key, StringComparison.OrdinalIgnoreCase) >= 0)
                            command.Parameters.AddWithValue(parameter.Key, TSql.Value(parameter.Value, dayFirst));
                    using (SqliteDataReader rows = command.ExecuteReader())
                    {
                        ushort more = (ushort)(i < statements.Count - 1 ? 0x01 : 0x00);
                        if (rows.FieldCount > 0)
                        {
                            long count = reply?.Rows(rows) ?? 0;
                            reply?.Done((ushort)(more | 0x10), count);
                        }
                        else
                        {
                            int changed = rows.RecordsAffected;
                            reply?.Done((ushort)(more | (changed >= 0 ? 0x10 : 0)), Math.Max(changed, 0));
                        }
                    }
                }
            }
        }

        /// <summary>Makes a database reachable as a schema of this connection; its name as written.</summary>
        private string Attach(string name)
        {
            if (name.Equals(database, StringComparison.OrdinalIgnoreCase))
                return "main";
            if (attached.Add(name))
                using (var command = new SqliteCommand("ATTACH DATABASE @file AS " + TSql.Quote(name), db))
                {
                    command.Parameters.AddWithValue("@file", FileOf(name));
                    command.ExecuteNonQuery();
                }
            return TSql.Quote(name);
        }
    }
}
