// Part of the SQL Server stand-in (stubs/SqlServer): the TDS wire format (packets, tokens, type
// descriptions and values) as the public protocol description gives it, for what SqlClient sends
// and reads.
using System;
using System.Collections.Generic;
using System.IO;
using System.Numerics;
using System.Text;

namespace SqlServerStandIn
{
    /// <summary>
    /// Produces and consumes TDS message bytes. TdsWriter appends tokens to an in-memory body:
    /// DONE, messages, environment changes, column metadata and single values. TdsReader walks a
    /// received body by advancing its public position P and turns RPC parameter values into CLR
    /// values. PacketIO splits a body into packets with 8-byte headers when sending, and joins
    /// packets until the end-of-message status bit when reading. Values written for a column follow
    /// its TType, so Value has to be called with the same type that TypeInfo announced for that
    /// column.
    /// </summary>
    static class Tok
    {
        public const byte ColMetadata = 0x81, Row = 0xD1, Done = 0xFD, DoneProc = 0xFE, DoneInProc = 0xFF,
            Error = 0xAA, Info = 0xAB, EnvChange = 0xE3, LoginAck = 0xAD, ReturnStatus = 0x79, FeatureExtAck = 0xAE;
        public const int DoneMore = 0x1, DoneError = 0x2, DoneCount = 0x10, DoneAttn = 0x20;
        public const int CmdSelect = 0xC1, CmdInsert = 0xC3, CmdDelete = 0xC4, CmdUpdate = 0xC5;
    }

    /// <summary>Builds a TDS message body (little-endian unless a name says BE).</summary>
    sealed class TdsWriter
    {
        readonly MemoryStream m = new MemoryStream();
        public long Length => m.Length;
        public void U8(int v) => m.WriteByte((byte)v);
        public void U16(int v) { U8(v); U8(v >> 8); }
        public void U16BE(int v) { U8(v >> 8); U8(v); }
        public void I32(int v) { U8(v); U8(v >> 8); U8(v >> 16); U8(v >> 24); }
        public void I64(long v) { I32((int)v); I32((int)(v >> 32)); }
        public void Raw(byte[] b) => m.Write(b, 0, b.Length);
        public void Uni(string s) => Raw(Encoding.Unicode.GetBytes(s ?? ""));
        public void BVar(string s) { s ??= ""; U8(s.Length); Uni(s); }
        public void UsVar(string s) { s ??= ""; U16(s.Length); Uni(s); }
        public byte[] ToArray() => m.ToArray();

        /// <summary>A token whose body starts with a 2-byte length.</summary>
        public void Sized(byte token, Action<TdsWriter> body)
        {
            var b = new TdsWriter();
            body(b);
            var bytes = b.ToArray();
            U8(token); U16(bytes.Length); Raw(bytes);
        }

        public void Done(byte token, int status, int cmd, long count)
        {
            U8(token); U16(status); U16(cmd); I64(count);
        }

        public void Message(bool error, int number, int state, int cls, string text, string server, string proc, int line)
        {
            Sized(error ? Tok.Error : Tok.Info, b =>
            {
                b.I32(number); b.U8(state); b.U8(cls); b.UsVar(text); b.BVar(server); b.BVar(proc); b.I32(line);
            });
        }

        public void EnvString(int type, string nv, string ov) => Sized(Tok.EnvChange, b => { b.U8(type); b.BVar(nv); b.BVar(ov); });

        public void EnvBytes(int type, byte[] nv, byte[] ov) => Sized(Tok.EnvChange, b =>
        {
            b.U8(type);
            b.U8(nv?.Length ?? 0); if (nv != null) b.Raw(nv);
            b.U8(ov?.Length ?? 0); if (ov != null) b.Raw(ov);
        });

        // ---- result sets ----

        public void ColMetadata(IList<string> names, IList<TType> types)
        {
            U8(Tok.ColMetadata); U16(names.Count);
            for (int i = 0; i < names.Count; i++)
            {
                var t = types[i];
                I32(t.F == Fam.Stamp ? 0x50 : 0);   // user type 80 marks timestamp
                U16(t.F == Fam.Stamp ? 0x08 : 0x09); // nullable, updatability unknown
                TypeInfo(t);
                BVar(names[i]);
            }
        }

        public void TypeInfo(TType t)
        {
            switch (t.F)
            {
                case Fam.Int: U8(0x26); U8(t.Len); break;
                case Fam.Bit: U8(0x68); U8(1); break;
                case Fam.Float: U8(0x6D); U8(t.Len); break;
                case Fam.Dec: U8(t.Name == "numeric" ? 0x6C : 0x6A); U8(DecLen(t.Prec)); U8(t.Prec); U8(t.Scale); break;
                case Fam.Money: U8(0x6E); U8(t.Len); break;
                // Every Fam.Date column goes out as an 8-byte datetime here, including date, time,
                // smalldatetime, datetime2 and datetimeoffset. SQL Server sends each of these with
                // its own type and length to TDS 7.3 and later clients.
                case Fam.Date: U8(0x6F); U8(8); break;
                case Fam.Guid: U8(0x24); U8(16); break;
                // Here char, varchar, nchar, text, ntext and xml columns all go out as nvarchar
                // with the announced collation. SQL Server sends each of them with its own TDS
                // type, and char and varchar as single-byte data.
                case Fam.Text: U8(0xE7); U16(t.IsMax ? 0xFFFF : Math.Max(2, t.Len * 2)); Raw(Collation.Bytes); break;
                // Here binary and image columns go out as varbinary, while SQL Server sends binary
                // and image with their own TDS types.
                case Fam.Bin: U8(0xA5); U16(t.IsMax ? 0xFFFF : Math.Max(1, t.Len)); break;
                case Fam.Stamp: U8(0xAD); U16(8); break;
            }
        }

        static int DecLen(int prec) => prec <= 9 ? 5 : prec <= 19 ? 9 : prec <= 28 ? 13 : 17;

        /// <summary>One value as the type's TYPE_INFO says; v comes from TType.Clr.</summary>
        public void Value(TType t, object v)
        {
            switch (t.F)
            {
                case Fam.Int:
                    if (v == null) { U8(0); break; }
                    long l = (long)v;
                    U8(t.Len);
                    if (t.Len == 1) U8((int)l); else if (t.Len == 2) U16((int)l); else if (t.Len == 4) I32((int)l); else I64(l);
                    break;
                case Fam.Bit:
                    if (v == null) { U8(0); break; }
                    U8(1); U8((bool)v ? 1 : 0);
                    break;
                case Fam.Float:
                    if (v == null) { U8(0); break; }
                    if (t.Len == 4) { U8(4); Raw(BitConverter.GetBytes((float)(double)v)); }
                    else { U8(8); Raw(BitConverter.GetBytes((double)v)); }
                    break;
                case Fam.Dec:
                    if (v == null) { U8(0); break; }
                    {
                        decimal d = Math.Round((decimal)v, Math.Min(t.Scale, 28), MidpointRounding.AwayFromZero);
                        var bits = decimal.GetBits(d);
                        int scale = (bits[3] >> 16) & 0xFF;
                        var mag = new BigInteger((uint)bits[0]) | (new BigInteger((uint)bits[1]) << 32) | (new BigInteger((uint)bits[2]) << 64);
                        if (scale < t.Scale) mag *= BigInteger.Pow(10, t.Scale - scale);
                        else if (scale > t.Scale) mag /= BigInteger.Pow(10, scale - t.Scale);
                        int len = DecLen(t.Prec);
                        U8(len); U8(d < 0 ? 0 : 1);
                        var mb = mag.ToByteArray();
                        for (int i = 0; i < len - 1; i++) U8(i < mb.Length ? mb[i] : 0);
                    }
                    break;
                case Fam.Money:
                    if (v == null) { U8(0); break; }
                    {
                        long m = (long)Math.Round((decimal)v * 10000m);
                        if (t.Len == 4) { U8(4); I32((int)m); }
                        else { U8(8); I32((int)(m >> 32)); I32((int)m); }
                    }
                    break;
                case Fam.Date:
                    if (v == null) { U8(0); break; }
                    {
                        var d = (DateTime)v;
                        int days = (int)(d.Date - Dates.Base).TotalDays;
                        long ticks = (long)Math.Round(d.TimeOfDay.Ticks * 300.0 / TimeSpan.TicksPerSecond);
                        if (ticks >= 300L * 86400) { days++; ticks = 0; }
                        U8(8); I32(days); I32((int)ticks);
                    }
                    break;
                case Fam.Guid:
                    if (v == null) { U8(0); break; }
                    U8(16); Raw(((Guid)v).ToByteArray());
                    break;
                case Fam.Text:
                    Var(t.IsMax, v == null ? null : Encoding.Unicode.GetBytes((string)v));
                    break;
                case Fam.Bin:
                    Var(t.IsMax, (byte[])v);
                    break;
                case Fam.Stamp:
                    Var(false, (byte[])v);
                    break;
            }
        }

        void Var(bool plp, byte[] b)
        {
            if (!plp)
            {
                if (b == null) { U16(0xFFFF); return; }
                U16(b.Length); Raw(b);
                return;
            }
            if (b == null) { I64(-1); return; }
            I64(b.Length);
            if (b.Length > 0) { I32(b.Length); Raw(b); }
            I32(0);
        }
    }

    /// <summary>The collation the stand-in announces: Chinese_PRC_CI_AS, the program's own (LCID 0x0804, code page 936).</summary>
    static class Collation
    {
        public static readonly byte[] Bytes = { 0x04, 0x08, 0xD0, 0x00, 0x00 };

        public static Encoding EncodingOf(byte[] coll)
        {
            int lcid = coll == null || coll.Length < 3 ? 0x0804 : (coll[0] | coll[1] << 8 | (coll[2] & 0x0F) << 16);
            int cp;
            switch (lcid & 0xFFFF)
            {
                case 0x0804: case 0x1004: cp = 936; break;
                case 0x0404: case 0x0C04: case 0x1404: cp = 950; break;
                case 0x0411: cp = 932; break;
                case 0x0412: cp = 949; break;
                case 0x0419: cp = 1251; break;
                default: cp = 1252; break;
            }
            return Encoding.GetEncoding(cp);
        }
    }

    /// <summary>Reads a TDS message body.</summary>
    sealed class TdsReader
    {
        readonly byte[] b;
        public int P;
        public TdsReader(byte[] data, int pos = 0) { b = data; P = pos; }
        public int Left => b.Length - P;
        public byte Peek => b[P];
        public byte U8() => b[P++];
        public int U16() { int v = b[P] | b[P + 1] << 8; P += 2; return v; }
        public int I32() { int v = BitConverter.ToInt32(b, P); P += 4; return v; }
        public long I64() { long v = BitConverter.ToInt64(b, P); P += 8; return v; }
        public byte[] Bytes(int n) { var r = new byte[n]; Array.Copy(b, P, r, 0, n); P += n; return r; }
        public string Uni(int chars) { var s = Encoding.Unicode.GetString(b, P, chars * 2); P += chars * 2; return s; }
        public string BVar() => Uni(U8());
        public string UsVar() => Uni(U16());

        /// <summary>Skips the ALL_HEADERS block that starts batch, RPC and transaction requests.</summary>
        public void SkipAllHeaders()
        {
            if (Left < 4) return;
            int total = BitConverter.ToInt32(b, P);
            if (total >= 4 && total <= Left) P += total;
        }

        /// <summary>One RPC parameter value with its TYPE_INFO, as a CLR value (null for NULL).</summary>
        public object ParamValue()
        {
            byte type = U8();
            switch (type)
            {
                case 0x1F: return null;
                case 0x30: return (long)U8();
                case 0x32: return U8() != 0;
                case 0x34: return (long)(short)U16();
                case 0x38: return (long)I32();
                case 0x7F: return I64();
                case 0x3B: { var f = BitConverter.ToSingle(b, P); P += 4; return (double)f; }
                case 0x3E: { var d = BitConverter.ToDouble(b, P); P += 8; return d; }
                case 0x3C: return Money8(Bytes(8));
                case 0x7A: return I32() / 10000m;
                case 0x3D: return DateTime8(Bytes(8));
                case 0x3A: return SmallDate(Bytes(4));
                case 0x26: case 0x68: case 0x6D: case 0x6E: case 0x6F: case 0x24:
                    {
                        U8(); // max length
                        int n = U8();
                        if (n == 0) return null;
                        var v = Bytes(n);
                        switch (type)
                        {
                            case 0x26: return n == 1 ? v[0] : n == 2 ? BitConverter.ToInt16(v, 0) : n == 4 ? (long)BitConverter.ToInt32(v, 0) : BitConverter.ToInt64(v, 0);
                            case 0x68: return v[0] != 0;
                            case 0x6D: return n == 4 ? (double)BitConverter.ToSingle(v, 0) : BitConverter.ToDouble(v, 0);
                            case 0x6E: return n == 4 ? BitConverter.ToInt32(v, 0) / 10000m : Money8(v);
                            case 0x6F: return n == 4 ? SmallDate(v) : DateTime8(v);
                            default: return new Guid(v);
                        }
                    }
                case 0x6A: case 0x6C: case 0x37: case 0x3F:
                    {
                        U8(); U8(); int scale = U8();
                        int n = U8();
                        if (n == 0) return null;
                        int sign = U8();
                        var mag = new BigInteger(Bytes(n - 1), isUnsigned: true);
                        if (sign == 0) mag = -mag;
                        try { return (decimal)mag / (decimal)BigInteger.Pow(10, scale); }
                        catch (OverflowException) { return (double)mag / Math.Pow(10, scale); }
                    }
                case 0x28:
                    {
                        int n = U8();
                        if (n == 0) return null;
                        var v = Bytes(3);
                        return new DateTime(1, 1, 1).AddDays(v[0] | v[1] << 8 | v[2] << 16);
                    }
                case 0x29: case 0x2A: case 0x2B:
                    {
                        int scale = U8();
                        int n = U8();
                        if (n == 0) return null;
                        var v = Bytes(n);
                        int tl = scale <= 2 ? 3 : scale <= 4 ? 4 : 5;
                        long units = 0;
                        for (int i = tl - 1; i >= 0; i--) units = units << 8 | v[i];
                        var time = TimeSpan.FromTicks(units * (long)Math.Pow(10, 7 - scale));
                        if (type == 0x29) return time;
                        var date = new DateTime(1, 1, 1).AddDays(v[tl] | v[tl + 1] << 8 | v[tl + 2] << 16) + time;
                        if (type == 0x2B) date = date.AddMinutes((short)(v[tl + 3] | v[tl + 4] << 8));
                        return date;
                    }
                case 0xA5: case 0xA7: case 0xAD: case 0xAF: case 0xE7: case 0xEF:
                    {
                        int max = U16();
                        byte[] coll = null;
                        if (type == 0xA7 || type == 0xAF || type == 0xE7 || type == 0xEF) coll = Bytes(5);
                        byte[] data;
                        if (max == 0xFFFF)
                        {
                            long total = I64();
                            if (total == -1) return null;
                            var ms = new MemoryStream();
                            while (true)
                            {
                                int chunk = I32();
                                if (chunk == 0) break;
                                ms.Write(b, P, chunk); P += chunk;
                            }
                            data = ms.ToArray();
                        }
                        else
                        {
                            int n = U16();
                            if (n == 0xFFFF) return null;
                            data = Bytes(n);
                        }
                        return Decode(type, coll, data);
                    }
                case 0x22: case 0x23: case 0x63:
                    {
                        I32();
                        byte[] coll = type == 0x22 ? null : Bytes(5);
                        int n = I32();
                        if (n == -1) return null;
                        var data = Bytes(n);
                        return Decode(type == 0x22 ? (byte)0xA5 : type == 0x23 ? (byte)0xA7 : (byte)0xE7, coll, data);
                    }
                case 0x62:
                    {
                        I32();
                        int n = I32();
                        if (n == 0) return null;
                        int end = P + n;
                        byte bt = U8();
                        int props = U8();
                        int pstart = P;
                        object r;
                        switch (bt)
                        {
                            case 0x30: P = pstart + props; r = (long)U8(); break;
                            case 0x32: P = pstart + props; r = U8() != 0; break;
                            case 0x34: P = pstart + props; r = (long)(short)U16(); break;
                            case 0x38: P = pstart + props; r = (long)I32(); break;
                            case 0x7F: P = pstart + props; r = I64(); break;
                            case 0x3E: P = pstart + props; r = BitConverter.ToDouble(b, P); break;
                            case 0x3D: P = pstart + props; r = DateTime8(Bytes(8)); break;
                            case 0x24: P = pstart + props; r = new Guid(Bytes(16)); break;
                            case 0xE7: case 0xEF: P = pstart + props; r = Encoding.Unicode.GetString(b, P, end - P); break;
                            case 0xA7: case 0xAF: P = pstart + 2; { var c = Bytes(5); r = Collation.EncodingOf(c).GetString(b, P, end - P); } break;
                            case 0xA5: case 0xAD: P = pstart + props; r = Bytes(end - P); break;
                            // In this stub, any sql_variant whose base type is not in the list
                            // above, such as decimal, money or datetime2, is read as null. SQL
                            // Server reads these base types.
                            default: r = null; break;
                        }
                        P = end;
                        return r;
                    }
                // This stub refuses any other type code, such as an xml or a table-valued
                // parameter, with error 8009. SQL Server accepts these parameter types.
                default:
                    throw new TsqlError(8009, "The incoming RPC request has a parameter of TDS type 0x" + type.ToString("X2") + " that this stand-in does not read.");
            }
        }

        static object Decode(byte type, byte[] coll, byte[] data)
        {
            switch (type)
            {
                case 0xE7: case 0xEF: return Encoding.Unicode.GetString(data);
                case 0xA7: case 0xAF: return Collation.EncodingOf(coll).GetString(data);
                default: return data;
            }
        }

        static decimal Money8(byte[] v)
        {
            long hi = BitConverter.ToInt32(v, 0), lo = BitConverter.ToUInt32(v, 4);
            return (hi << 32 | lo) / 10000m;
        }

        static DateTime DateTime8(byte[] v)
        {
            int days = BitConverter.ToInt32(v, 0);
            uint ticks = BitConverter.ToUInt32(v, 4);
            return Dates.Base.AddDays(days).AddTicks((long)Math.Round(ticks * (TimeSpan.TicksPerSecond / 300.0)));
        }

        static DateTime SmallDate(byte[] v) => Dates.Base.AddDays(BitConverter.ToUInt16(v, 0)).AddMinutes(BitConverter.ToUInt16(v, 2));
    }

    /// <summary>TDS packets on a socket: messages in, messages out split to the packet size.</summary>
    sealed class PacketIO
    {
        readonly Stream s;
        public int Size = 4096;
        public int Spid;
        public PacketIO(Stream stream) { s = stream; }

        public bool Read(out byte type, out byte status, out byte[] payload)
        {
            type = 0; status = 0; payload = null;
            var ms = new MemoryStream();
            var hdr = new byte[8];
            bool first = true;
            while (true)
            {
                if (!Fill(hdr, 8)) return false;
                int len = hdr[2] << 8 | hdr[3];
                if (first) { type = hdr[0]; status = hdr[1]; first = false; }
                if (len < 8) return false;
                var body = new byte[len - 8];
                if (!Fill(body, body.Length)) return false;
                ms.Write(body, 0, body.Length);
                if ((hdr[1] & 1) != 0) break;
            }
            payload = ms.ToArray();
            return true;
        }

        bool Fill(byte[] buf, int n)
        {
            int got = 0;
            while (got < n)
            {
                int r = s.Read(buf, got, n - got);
                if (r <= 0) return false;
                got += r;
            }
            return true;
        }

        public void Send(byte type, byte[] data)
        {
            int max = Size - 8, off = 0;
            byte id = 1;
            var pkt = new byte[Size];
            do
            {
                int n = Math.Min(max, data.Length - off);
                bool last = off + n >= data.Length;
                pkt[0] = type; pkt[1] = (byte)(last ? 1 : 0);
                pkt[2] = (byte)((n + 8) >> 8); pkt[3] = (byte)(n + 8);
                pkt[4] = (byte)(Spid >> 8); pkt[5] = (byte)Spid; pkt[6] = id++; pkt[7] = 0;
                Array.Copy(data, off, pkt, 8, n);
                s.Write(pkt, 0, n + 8);
                off += n;
            } while (off < data.Length);
            s.Flush();
        }
    }
}
