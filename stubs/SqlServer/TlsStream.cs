// Part of the stand-in for SQL Server: carries the TLS handshake inside TDS PRELOGIN packets, then passes raw TLS records.
namespace SqlServerStandIn;

/// <summary>
/// While Handshaking, each read strips an 8-byte packet header and uses its length field to limit
/// the payload, and each write goes out as one PRELOGIN packet; afterwards bytes pass through
/// unchanged.
/// </summary>
public sealed class PreloginTlsStream : Stream
{
    readonly Stream inner; int remaining; public bool Handshaking = true;
    public PreloginTlsStream(Stream inner) { this.inner = inner; }
    public override int Read(byte[] buffer, int offset, int count)
    {
        if (!Handshaking) return inner.Read(buffer, offset, count);
        if (remaining == 0)
        {
            var h = new byte[8]; Tds.ReadExactly(inner, h, 8);
            remaining = (h[2] << 8 | h[3]) - 8;
        }
        int n = inner.Read(buffer, offset, Math.Min(count, remaining));
        remaining -= n; return n;
    }
    public override void Write(byte[] buffer, int offset, int count)
    {
        if (!Handshaking) { inner.Write(buffer, offset, count); return; }
        var p = new byte[count + 8];
        p[0] = 0x12; p[1] = 1; p[2] = (byte)((count + 8) >> 8); p[3] = (byte)(count + 8);
        Buffer.BlockCopy(buffer, offset, p, 8, count);
        inner.Write(p, 0, p.Length);
    }
    public override void Flush() => inner.Flush();
    public override bool CanRead => true; public override bool CanWrite => true; public override bool CanSeek => false;
    public override long Length => throw new NotSupportedException();
    public override long Position { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
    public override long Seek(long o, SeekOrigin s) => throw new NotSupportedException();
    public override void SetLength(long v) => throw new NotSupportedException();
}
