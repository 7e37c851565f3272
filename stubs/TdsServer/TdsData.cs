// Token streams of the SQL Server stand-in (see TdsServer.cs): what it writes to the client and
// reads from its RPC requests, as [MS-TDS] lays them out.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using Mono.Data.Sqlite;

namespace TdsStandIn
{
    internal class TdsWriter
    {
        /// <summary>Latin1_General_CI_AS.</summary>
        public static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 };
        private static readonly DateTime Epoch = new DateTime(1900, 1, 1);
        private readonly MemoryStream stream = new MemoryStream();

        public long Length => stream.Length;

        public byte[] ToArray() => stream.ToArray();

        public void Byte(byte value) => stream.WriteByte(value);

        public void Bytes(byte[] value) => stream.Write(value, 0, value.Length);

        public void UShort(int value) => Bytes(BitConverter.GetBytes((ushort)value));

        public void UShortBE(int value)
        {
            Byte((byte)(value >> 8));
            Byte((byte)value);
        }

        public void Int(int value) => Bytes(BitConverter.GetBytes(value));

        public void Long(long value) => Bytes(BitConverter.GetBytes(value));

        public void BVarChar(string value)
        {
            Byte((byte)value.Length);
            Bytes(Encoding.Unicode.GetBytes(value));
        }

        public void UsVarChar(string value)
        {
            UShort(value.Length);
            Bytes(Encoding.Unicode.GetBytes(value));
        }

        /// <summary>A token whose body follows its two-byte length.</summary>
        public void Token(byte token, Action<TdsWriter> body)
        {
            var inner = new TdsWriter();
            body(inner);
            Byte(token);
            UShort((int)inner.Length);
            Bytes(inner.ToArray());
        }

        public void EnvChange(byte type, string value, string old) =>
            Token(0xE3, w => { w.Byte(type); w.BVarChar(value); w.BVarChar(old); });

        public void Done(ushort status, long count)
        {
            Byte(0xFD);
            UShort(status);
            UShort(0xC1);
            Long(count);
        }

        public void Error(string message) => Token(0xAA, w =>
        {
            w.Int(50000);
            w.Byte(1);
            w.Byte(16);
            w.UsVarChar(message);
            w.BVarChar("TdsStandIn");
            w.BVarChar("");
            w.Int(1);
        });

        private enum Kind { Integer, Float, Text, Date, Binary }

        /// <summary>Writes the column metadata and every row; returns the number of rows.</summary>
        public long Rows(SqliteDataReader reader)
        {
            var rows = new List<object[]>();
            while (reader.Read())
            {
                var values = new object[reader.FieldCount];
                for (int i = 0; i < values.Length; i++)
                    values[i] = Read(reader, i);
                rows.Add(values);
            }
            var kinds = new Kind[reader.FieldCount];
            Byte(0x81);
            UShort(kinds.Length);
            for (int i = 0; i < kinds.Length; i++)
            {
                kinds[i] = KindOf(reader.GetDataTypeName(i), rows.Select(r => r[i]).Where(v => v != null));
                Int(0);
                UShort(0x01);
                switch (kinds[i])
                {
                    case Kind.Integer: Byte(0x26); Byte(8); break;
                    case Kind.Float: Byte(0x6D); Byte(8); break;
                    case Kind.Date: Byte(0x6F); Byte(8); break;
                    case Kind.Binary: Byte(0xA5); UShort(0xFFFF); break;
                    default: Byte(0xE7); UShort(0xFFFF); Bytes(Collation); break;
                }
                BVarChar(reader.GetName(i));
            }
            foreach (object[] row in rows)
            {
                Byte(0xD1);
                for (int i = 0; i < row.Length; i++)
                    Value(kinds[i], row[i]);
            }
            return rows.Count;
        }

        private static object Read(SqliteDataReader reader, int i)
        {
            if (reader.IsDBNull(i))
                return null;
            try
            {
                return reader.GetValue(i);
            }
            catch (FormatException)
            {
                return reader.GetString(i);
            }
        }

        private static Kind KindOf(string declared, IEnumerable<object> values)
        {
            var kinds = values.Select(v => v is long || v is int || v is bool ? Kind.Integer
                : v is double || v is decimal || v is float ? Kind.Float
                : v is DateTime ? Kind.Date
                : v is byte[] ? Kind.Binary : Kind.Text).Distinct().ToList();
            if (kinds.Count == 1)
                return kinds[0];
            if (kinds.Count == 2 && kinds.Contains(Kind.Integer) && kinds.Contains(Kind.Float))
                return Kind.Float;
            if (kinds.Count > 1)
                return Kind.Text;
            declared = (declared ?? "").ToUpperInvariant();
            return declared.Contains("INT") ? Kind.Integer
                : declared.Contains("REAL") || declared.Contains("FLOA") || declared.Contains("DOUB") || declared.Contains("DECIMAL") || declared.Contains("NUMERIC") ? Kind.Float
                : declared.Contains("DATE") ? Kind.Date : Kind.Text;
        }

        private void Value(Kind kind, object value)
        {
            switch (kind)
            {
                case Kind.Integer:
                case Kind.Float:
                case Kind.Date:
                    if (value == null)
                    {
                        Byte(0);
                        return;
                    }
                    Byte(8);
                    if (kind == Kind.Integer)
                        Long(Convert.ToInt64(value));
                    else if (kind == Kind.Float)
                        Bytes(BitConverter.GetBytes(Convert.ToDouble(value)));
                    else
                    {
                        DateTime date = (DateTime)value;
                        Int((date.Date - Epoch).Days);
                        Int((int)Math.Round(date.TimeOfDay.TotalMilliseconds * 0.3));
                    }
                    return;
                default:
                    if (value == null)
                    {
                        Long(-1);
                        return;
                    }
                    byte[] data = value as byte[] ?? Encoding.Unicode.GetBytes(Convert.ToString(value, System.Globalization.CultureInfo.InvariantCulture));
                    Long(data.Length);
                    if (data.Length > 0)
                    {
                        Int(data.Length);
                        Bytes(data);
                    }
                    Int(0);
                    return;
            }
        }
    }

    internal class TdsReader
    {
        private readonly byte[] data;
        private int position;

        public TdsReader(byte[] data, int position)
        {
            this.data = data;
            this.position = position;
        }

        public bool End => position >= data.Length;

        public byte Byte() => data[position++];

        public void Skip(int count) => position += count;

        public int UShort()
        {
            position += 2;
            return BitConverter.ToUInt16(data, position - 2);
        }

        private byte[] Take(int count)
        {
            var value = new byte[count];
            Array.Copy(data, position, value, 0, count);
            position += count;
            return value;
        }

        public string BVarChar() => Encoding.Unicode.GetString(Take(Byte() * 2));

        /// <summary>A parameter's TYPE_INFO and value, as the .NET value it holds.</summary>
        public object TypedValue()
        {
            byte type = Byte();
            switch (type)
            {
                case 0x26: case 0x68: case 0x6D: case 0x6F:
                {
                    Byte();
                    int length = Byte();
                    byte[] value = Take(length);
                    if (length == 0)
                        return null;
                    if (type == 0x6D)
                        return length == 4 ? BitConverter.ToSingle(value, 0) : BitConverter.ToDouble(value, 0);
                    if (type == 0x6F)
                        return length == 4
                            ? new DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(value, 0)).AddMinutes(BitConverter.ToUInt16(value, 2))
                            : new DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(value, 0)).AddMilliseconds(BitConverter.ToInt32(value, 4) / 0.3);
                    long number = 0;
                    for (int i = length - 1; i >= 0; i--)
                        number = (number << 8) | value[i];
                    return length == 1 && type == 0x68 ? (object)(number != 0) : number;
                }
                case 0x6A: case 0x6C:
                {
                    Byte();
                    Byte();
                    int scale = Byte(), length = Byte();
                    if (length == 0)
                        return null;
                    bool positive = Byte() == 1;
                    byte[] magnitude = Take(length - 1);
                    decimal value = 0;
                    for (int i = magnitude.Length - 1; i >= 0; i--)
                        value = value * 256 + magnitude[i];
                    for (int i = 0; i < scale; i++)
                        value /= 10;
                    return positive ? value : -value;
                }
                case 0xE7: case 0xA7: case 0xA5: case 0xEF: case 0xAF: case 0xAD:
                {
                    int max = UShort();
                    if (type != 0xA5 && type != 0xAD)
                        Skip(5);
                    byte[] value;
                    if (max == 0xFFFF)
                    {
                        long total = BitConverter.ToInt64(Take(8), 0);
                        if (total == -1)
                            return null;
                        var parts = new MemoryStream();
                        for (int chunk; (chunk = BitConverter.ToInt32(Take(4), 0)) > 0;)
                            parts.Write(Take(chunk), 0, chunk);
                        value = parts.ToArray();
                    }
                    else
                    {
                        int length = UShort();
                        if (length == 0xFFFF)
                            return null;
                        value = Take(length);
                    }
                    return type == 0xA5 || type == 0xAD ? (object)value
                        : type == 0xE7 || type == 0xEF ? Encoding.Unicode.GetString(value) : Encoding.Default.GetString(value);
                }
                default:
                    throw new NotSupportedException("TDS parameter type 0x" + type.ToString("X2"));
            }
        }
    }
}
