// Stands in for SQL Server's wire protocol (TDS 7.4): packet framing, the tokens the server sends
// and the typed values the client sends (RPC parameters, bulk load rows), as far as the
// System.Data.SqlClient of Mono uses them.
using System.Buffers.Binary;
using System.Net.Sockets;
using System.Numerics;
using System.Text;

namespace SqlServerStandIn;

/// <summary>Reads and writes whole TDS messages (one or more packets) on a client socket.</summary>
sealed class TdsStream
{
    readonly Stream s;
    public int PacketSize = 4096;
    byte packetId;
    public TdsStream(Stream stream) { s = stream; }

    /// <summary>Returns the message type, the status of its first packet and its payload; null at end of stream.</summary>
    public (byte Type, byte Status, byte[] Data)? Read()
    {
        var ms = new MemoryStream();
        var h = new byte[8];
        byte type = 0, status0 = 0; bool first = true;
        while (true)
        {
            if (!Fill(h, 8)) return null;
            int len = BinaryPrimitives.ReadUInt16BigEndian(h.AsSpan(2));
            var body = new byte[len - 8];
            if (!Fill(body, body.Length)) return null;
            ms.Write(body);
            if (first) { type = h[0]; status0 = h[1]; first = false; }
            if ((h[1] & 1) != 0) break;
        }
        return (type, status0, ms.ToArray());
    }

    bool Fill(byte[] b, int n)
    {
        int got = 0;
        while (got < n) { int r = s.Read(b, got, n - got); if (r <= 0) return false; got += r; }
        return true;
    }

    public void Write(byte type, byte[] data)
    {
        int max = PacketSize - 8, pos = 0;
        do
        {
            int n = Math.Min(max, data.Length - pos);
            var h = new byte[8];
            h[0] = type; h[1] = (byte)(pos + n >= data.Length ? 1 : 0);
            BinaryPrimitives.WriteUInt16BigEndian(h.AsSpan(2), (ushort)(n + 8));
            // The session id bytes of every packet header hold one fixed value for every
            // connection, where SQL Server puts each session's own SPID there.
            h[5] = 0x33; h[6] = ++packetId;
            s.Write(h); s.Write(data, pos, n);
            pos += n;
        } while (pos < data.Length);
        s.Flush();
    }
}

/// <summary>Little-endian reader over a message payload.</summary>
sealed class TdsReader
{
    public readonly byte[] B; public int Pos;
    public TdsReader(byte[] b, int pos = 0) { B = b; Pos = pos; }
    public bool More => Pos < B.Length;
    public byte U8() => B[Pos++];
    public ushort U16() { var v = BinaryPrimitives.ReadUInt16LittleEndian(B.AsSpan(Pos)); Pos += 2; return v; }
    public uint U32() { var v = BinaryPrimitives.ReadUInt32LittleEndian(B.AsSpan(Pos)); Pos += 4; return v; }
    public ulong U64() { var v = BinaryPrimitives.ReadUInt64LittleEndian(B.AsSpan(Pos)); Pos += 8; return v; }
    public byte[] Bytes(int n) { var r = B.AsSpan(Pos, n).ToArray(); Pos += n; return r; }
    public string Ucs2(int chars) { var r = Encoding.Unicode.GetString(B, Pos, chars * 2); Pos += chars * 2; return r; }
    public string BVarChar() => Ucs2(U8());
    public string UsVarChar() => Ucs2(U16());
}

/// <summary>The type of a column or parameter as TDS describes it.</summary>
sealed class TdsType
{
    public byte T; public int Len; public byte Prec, Scale; public bool Plp;
    public const byte INTN = 0x26, BITN = 0x68, FLTN = 0x6D, DECIMALN = 0x6A, NUMERICN = 0x6C, DATETIMN = 0x6F,
        NVARCHAR = 0xE7, NCHAR = 0xEF, BIGVARBIN = 0xA5, BIGBINARY = 0xAD, BIGVARCHAR = 0xA7, BIGCHAR = 0xAF,
        IMAGE = 0x22, TEXT = 0x23, NTEXT = 0x63, GUID = 0x24, MONEYN = 0x6E, DATE = 0x28, TIME = 0x29,
        DATETIME2 = 0x2A, DATETIMEOFFSET = 0x2B;
    public bool IsChar => T is NVARCHAR or NCHAR or BIGVARCHAR or BIGCHAR or TEXT or NTEXT;
    public bool IsUnicode => T is NVARCHAR or NCHAR or NTEXT;

    static readonly Dictionary<byte, int> Fixed = new() {
        [0x1F] = 0, [0x30] = 1, [0x32] = 1, [0x34] = 2, [0x38] = 4, [0x7F] = 8, [0x3A] = 4, [0x3B] = 4,
        [0x3C] = 8, [0x3D] = 8, [0x3E] = 8, [0x7A] = 4 };

    /// <summary>Reads a TYPE_INFO; inColMeta adds the table name that text/ntext/image carry in COLMETADATA.</summary>
    public static TdsType Read(TdsReader r, bool inColMeta)
    {
        var t = new TdsType { T = r.U8() };
        if (Fixed.TryGetValue(t.T, out var fl)) { t.Len = fl; return t; }
        switch (t.T)
        {
            case GUID: case INTN: case BITN: case FLTN: case MONEYN: case DATETIMN: t.Len = r.U8(); break;
            case DECIMALN: case NUMERICN: case 0x37: case 0x3F: t.Len = r.U8(); t.Prec = r.U8(); t.Scale = r.U8(); break;
            case DATE: break;
            case TIME: case DATETIME2: case DATETIMEOFFSET: t.Scale = r.U8(); break;
            case BIGVARBIN: case BIGBINARY: case BIGVARCHAR: case BIGCHAR: case NVARCHAR: case NCHAR:
                t.Len = r.U16(); t.Plp = t.Len == 0xFFFF;
                if (t.IsChar) r.Bytes(5);
                break;
            case IMAGE: case TEXT: case NTEXT:
                t.Len = (int)r.U32();
                if (t.IsChar) r.Bytes(5);
                if (inColMeta) { int parts = r.U8(); for (int i = 0; i < parts; i++) r.UsVarChar(); }
                break;
            // Any TYPE_INFO type not cased above, such as xml, sql_variant or a CLR type, raises
            // error 50000 here, where SQL Server takes every TDS data type.
            default: throw new TdsException(50000, $"The stand-in does not take TDS type 0x{t.T:X2}.");
        }
        return t;
    }

    /// <summary>Reads one value of this type (inRow: a ROW of a bulk load, where text types carry a text pointer).</summary>
    public object ReadValue(TdsReader r, bool inRow)
    {
        byte[] raw;
        if (Fixed.ContainsKey(T)) raw = r.Bytes(Len);
        else if (Plp) { raw = ReadPlp(r); if (raw == null) return DBNull.Value; }
        else switch (T)
        {
            case BIGVARBIN: case BIGBINARY: case BIGVARCHAR: case BIGCHAR: case NVARCHAR: case NCHAR:
                { int n = r.U16(); if (n == 0xFFFF) return DBNull.Value; raw = r.Bytes(n); break; }
            case IMAGE: case TEXT: case NTEXT:
                {
                    if (inRow) { int p = r.U8(); if (p == 0) return DBNull.Value; r.Bytes(p + 8); }
                    uint n = r.U32(); if (n == 0xFFFFFFFF) return DBNull.Value; raw = r.Bytes((int)n); break;
                }
            default: { int n = r.U8(); if (n == 0) return DBNull.Value; raw = r.Bytes(n); break; }
        }
        return Decode(raw);
    }

    static byte[] ReadPlp(TdsReader r)
    {
        ulong total = r.U64();
        if (total == ulong.MaxValue) return null;
        var ms = new MemoryStream();
        while (true) { uint n = r.U32(); if (n == 0) break; ms.Write(r.B, r.Pos, (int)n); r.Pos += (int)n; }
        return ms.ToArray();
    }

    object Decode(byte[] b)
    {
        var sp = b.AsSpan();
        switch (T)
        {
            case 0x1F: return DBNull.Value;
            case 0x30: case 0x34: case 0x38: case 0x7F: case INTN:
                return b.Length switch { 1 => b[0], 2 => BinaryPrimitives.ReadInt16LittleEndian(sp), 4 => BinaryPrimitives.ReadInt32LittleEndian(sp), _ => (object)BinaryPrimitives.ReadInt64LittleEndian(sp) };
            case 0x32: case BITN: return b[0] != 0;
            case 0x3B: case 0x3E: case FLTN:
                return b.Length == 4 ? BinaryPrimitives.ReadSingleLittleEndian(sp) : (object)BinaryPrimitives.ReadDoubleLittleEndian(sp);
            case 0x3C: case 0x7A: case MONEYN:
                return b.Length == 4 ? BinaryPrimitives.ReadInt32LittleEndian(sp) / 10000m
                    : (((long)BinaryPrimitives.ReadInt32LittleEndian(sp) << 32) | BinaryPrimitives.ReadUInt32LittleEndian(sp.Slice(4))) / 10000m;
            case 0x3A: case 0x3D: case DATETIMN:
                if (b.Length == 4) return new DateTime(1900, 1, 1).AddDays(BinaryPrimitives.ReadUInt16LittleEndian(sp)).AddMinutes(BinaryPrimitives.ReadUInt16LittleEndian(sp.Slice(2)));
                return new DateTime(1900, 1, 1).AddDays(BinaryPrimitives.ReadInt32LittleEndian(sp))
                    .AddMilliseconds(Math.Round(BinaryPrimitives.ReadUInt32LittleEndian(sp.Slice(4)) * 10 / 3.0));
            case DECIMALN: case NUMERICN: case 0x37: case 0x3F:
                {
                    var mag = new BigInteger(sp.Slice(1), isUnsigned: true, isBigEndian: false);
                    var v = (decimal)mag;
                    for (int i = 0; i < Scale; i++) v /= 10;
                    return b[0] == 1 ? v : -v;
                }
            case GUID: return new Guid(b).ToString();
            case DATE: return DateFromDays(b, 0);
            case TIME: return new DateTime(1900, 1, 1) + TimeFrom(b, b.Length);
            case DATETIME2: return DateFromDays(b, b.Length - 3) + TimeFrom(b, b.Length - 3);
            // The two trailing offset bytes are not read, so the value comes back as the stored
            // UTC date and time with no offset, where SQL Server keeps the offset as part of a
            // datetimeoffset.
            case DATETIMEOFFSET: return DateFromDays(b, b.Length - 5) + TimeFrom(b, b.Length - 5);
            case BIGVARBIN: case BIGBINARY: case IMAGE: return b;
            default:
                // Non-Unicode text is always decoded as Latin-1, whatever collation the five bytes
                // skipped in its TYPE_INFO name, where SQL Server decodes it by that collation's
                // code page.
                var text = IsUnicode ? Encoding.Unicode.GetString(b) : Encoding.Latin1.GetString(b);
                // char(n)/nchar(n) values are blank-padded to their length, as SQL Server holds them.
                return T == NCHAR ? text.PadRight(Len / 2) : T == BIGCHAR ? text.PadRight(Len) : text;
        }
    }

    static DateTime DateFromDays(byte[] b, int at) => new DateTime(1, 1, 1).AddDays(b[at] | b[at + 1] << 8 | b[at + 2] << 16);
    TimeSpan TimeFrom(byte[] b, int n)
    {
        long v = 0; for (int i = n - 1; i >= 0; i--) v = v << 8 | b[i];
        for (int i = Scale; i < 7; i++) v *= 10;
        return TimeSpan.FromTicks(v);
    }
}

/// <summary>An error that goes back to the client as an ERROR token (SqlException.Number/Message).</summary>
sealed class TdsException : Exception
{
    public int Number; public byte Class;
    public TdsException(int number, string message, byte cls = 16) : base(message) { Number = number; Class = cls; }
}

/// <summary>A result column as the stand-in describes it to the client.</summary>
sealed class TdsColumn
{
    public string Name; public TdsType Type;
}

/// <summary>Builds the tokens of one response. DONE tokens are held back one step so that the last
/// one can go out without the MORE bit.</summary>
sealed class TdsResponse
{
    public readonly MemoryStream Ms = new();
    readonly bool inProc;
    (ushort Status, ushort Cmd, long Count)? pending;
    public bool HadError;
    /// <summary>
    /// Every character column in COLMETADATA is described with this one collation, where SQL Server
    /// sends each column's own.
    /// </summary>
    public static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 };
    public const ushort CmdSelect = 0xC1, CmdInsert = 0xC3, CmdDelete = 0xC4, CmdUpdate = 0xC5, CmdBulk = 0xF0;

    public TdsResponse(bool inProc) { this.inProc = inProc; }

    public void U8(int v) => Ms.WriteByte((byte)v);
    public void U16(int v) { Span<byte> b = stackalloc byte[2]; BinaryPrimitives.WriteUInt16LittleEndian(b, (ushort)v); Ms.Write(b); }
    public void U32(uint v) { Span<byte> b = stackalloc byte[4]; BinaryPrimitives.WriteUInt32LittleEndian(b, v); Ms.Write(b); }
    public void U64(ulong v) { Span<byte> b = stackalloc byte[8]; BinaryPrimitives.WriteUInt64LittleEndian(b, v); Ms.Write(b); }
    public void Bytes(byte[] b) => Ms.Write(b);
    public void BVarChar(string s) { s ??= ""; U8(s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }
    public void UsVarChar(string s) { U16(s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }

    void Flush(bool more)
    {
        if (pending is not { } p) return;
        pending = null;
        U8(inProc ? 0xFF : 0xFD);
        U16(p.Status | (more ? 1 : 0)); U16(p.Cmd); U64((ulong)p.Count);
    }

    /// <summary>Marks the end of one statement; count null means it changed no rows (no DONE_COUNT).</summary>
    public void StatementDone(ushort cmd, long? count)
    {
        Flush(true);
        pending = ((ushort)(count.HasValue ? 0x10 : 0), cmd, count ?? 0);
    }

    public void Error(int number, string msg, byte cls = 16, bool info = false)
    {
        Flush(true);
        if (!info) HadError = true;
        var body = new TdsResponse(false);
        body.U32((uint)number); body.U8(1); body.U8(info ? 0 : cls);
        // Each ERROR or INFO token carries state 1, a fixed server name, an empty procedure name
        // and line number 1, where SQL Server fills in its own name and the procedure and line the
        // message comes from.
        body.UsVarChar(msg); body.BVarChar("STANDIN"); body.BVarChar(""); body.U32(1);
        U8(info ? 0xAB : 0xAA); U16((int)body.Ms.Length); Bytes(body.Ms.ToArray());
    }

    public void EnvChange(int type, byte[] newValue, byte[] oldValue)
    {
        Flush(true);
        U8(0xE3); U16(3 + newValue.Length + oldValue.Length); U8(type);
        U8(newValue.Length); Bytes(newValue); U8(oldValue.Length); Bytes(oldValue);
    }

    public void EnvChange(int type, string newValue, string oldValue)
    {
        Flush(true);
        var n = Encoding.Unicode.GetBytes(newValue); var o = Encoding.Unicode.GetBytes(oldValue);
        U8(0xE3); U16(3 + n.Length + o.Length); U8(type);
        U8(newValue.Length); Bytes(n); U8(oldValue.Length); Bytes(o);
    }

    /// <summary>Ends the response: the final DONE (batch) or RETURNSTATUS + DONEPROC (RPC).</summary>
    public byte[] Finish()
    {
        if (inProc)
        {
            Flush(true);
            U8(0x79); U32(HadError ? 1u : 0u);
            U8(0xFE); U16(HadError ? 2 : 0); U16(0xE0); U64(0);
        }
        else if (pending is { } p)
        {
            pending = (Status: (ushort)(p.Status | (HadError ? 2 : 0)), p.Cmd, p.Count);
            Flush(false);
        }
        else { U8(0xFD); U16(HadError ? 2 : 0); U16(0); U64(0); }
        return Ms.ToArray();
    }

    public void ColMetadata(IList<TdsColumn> cols)
    {
        Flush(true);
        U8(0x81); U16(cols.Count);
        foreach (var c in cols)
        {
            U32(0); U16(0x09); // nullable, updatability unknown (a non-nullable INTN reads wrong in the client)
            var t = c.Type; U8(t.T);
            switch (t.T)
            {
                case TdsType.INTN: case TdsType.BITN: case TdsType.FLTN: case TdsType.DATETIMN: U8(t.Len); break;
                // decimal is always described here with a 17-byte length, and WriteValue always
                // sends 17 bytes, whatever the precision, where SQL Server uses 5, 9, 13 or 17
                // bytes for precision 1-9, 10-19, 20-28 or 29-38.
                case TdsType.DECIMALN: U8(17); U8(t.Prec); U8(t.Scale); break;
                default: U16(t.Plp ? 0xFFFF : t.Len); if (t.IsChar) Bytes(Collation); break;
            }
            BVarChar(c.Name);
        }
    }

    public void Row(IList<TdsColumn> cols, object[] vals)
    {
        U8(0xD1);
        for (int i = 0; i < cols.Count; i++) WriteValue(cols[i].Type, vals[i]);
    }

    void WriteValue(TdsType t, object v)
    {
        bool isNull = v == null || v is DBNull;
        switch (t.T)
        {
            case TdsType.INTN:
                if (isNull) { U8(0); return; }
                long l = Convert.ToInt64(v); U8(t.Len);
                if (t.Len == 1) U8((int)l); else if (t.Len == 2) U16((int)l); else if (t.Len == 4) U32((uint)(int)checked((int)l)); else U64((ulong)l);
                return;
            case TdsType.BITN: if (isNull) U8(0); else { U8(1); U8(Convert.ToBoolean(v) ? 1 : 0); } return;
            case TdsType.FLTN:
                if (isNull) { U8(0); return; }
                U8(t.Len);
                if (t.Len == 4) U32(BitConverter.SingleToUInt32Bits(Convert.ToSingle(v))); else U64(BitConverter.DoubleToUInt64Bits(Convert.ToDouble(v)));
                return;
            case TdsType.DECIMALN:
                {
                    if (isNull) { U8(0); return; }
                    decimal d = Math.Round(Convert.ToDecimal(v), t.Scale);
                    var mag = BigInteger.Abs(new BigInteger(d * Pow10(t.Scale)));
                    var bytes = new byte[16]; mag.TryWriteBytes(bytes, out _, isUnsigned: true);
                    U8(17); U8(d < 0 ? 0 : 1); Bytes(bytes);
                    return;
                }
            case TdsType.DATETIMN:
                {
                    if (isNull) { U8(0); return; }
                    var dt = v is DateTime x ? x : Convert.ToDateTime(v);
                    int days = (int)(dt.Date - new DateTime(1900, 1, 1)).TotalDays;
                    long ticks = (long)Math.Round(dt.TimeOfDay.TotalMilliseconds * 0.3);
                    if (ticks >= 300L * 86400) { days++; ticks = 0; }
                    U8(8); U32((uint)days); U32((uint)ticks);
                    return;
                }
        }
        byte[] data = isNull ? null : t.IsChar ? Encoding.Unicode.GetBytes(Text(t, v)) : v as byte[] ?? Encoding.UTF8.GetBytes(v.ToString());
        if (t.Plp)
        {
            if (data == null) { U64(ulong.MaxValue); return; }
            U64((ulong)data.Length);
            if (data.Length > 0) { U32((uint)data.Length); Bytes(data); }
            U32(0);
        }
        else if (data == null) U16(0xFFFF);
        else { U16(data.Length); Bytes(data); }
    }

    static string Text(TdsType t, object v)
    {
        string s = v is DateTime dt ? dt.ToString("yyyy-MM-dd HH:mm:ss.fff") : Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture);
        // char(n)/nchar(n) come back padded to their length, as SQL Server returns them.
        return t.T == TdsType.NCHAR && s.Length < t.Len / 2 ? s.PadRight(t.Len / 2) : s;
    }

    static decimal Pow10(int n) { decimal p = 1; for (int i = 0; i < n; i++) p *= 10; return p; }
}
