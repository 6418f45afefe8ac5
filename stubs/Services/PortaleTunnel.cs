// Stand-in for the vendor's HTTPS portal host that 002 AggiornamentoDordalix names as a literal (https://portal.example/
// vedifattura.aspx, the invoice image): the program reaches it through the proxy its app.config names (this stand-in), so
// the HTTPS request arrives as "CONNECT portal.example:443". This connection middleware answers the CONNECT, ends the TLS
// with a certificate of its own for the vendor's host names, and hands the decrypted HTTP on to the same server (routes
// in AggiornamentoService). Any other connection passes untouched. The certificate is made on first start in
// SERVICES_DATA/aggiornamento (portale.pfx) and published at /gestionale/portale.pem, for Mono's trust store
// (cert-sync --user portale.pem).
using System.Buffers;
using System.IO.Pipelines;
using System.Net.Security;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using System.Text;
using Microsoft.AspNetCore.Connections;

namespace AggiornamentoStandIn
{
    public static class PortaleTunnel
    {
        static readonly string[] Nomi = { "portal.example", "www.dordalix.it", "www.vendor.example" };
        static readonly string Dati = Path.Combine(Environment.GetEnvironmentVariable("SERVICES_DATA") ?? AppContext.BaseDirectory, "aggiornamento");
        static readonly Lazy<X509Certificate2> Certificato = new Lazy<X509Certificate2>(Crea);

        public static string Pem() { return Certificato.Value.ExportCertificatePem() + "\n"; }

        static X509Certificate2 Crea()
        {
            Directory.CreateDirectory(Dati);
            string pfx = Path.Combine(Dati, "portale.pfx");
            if (File.Exists(pfx)) return X509CertificateLoader.LoadPkcs12FromFile(pfx, null);
            using var rsa = RSA.Create(2048);
            var req = new CertificateRequest("CN=" + Nomi[0], rsa, HashAlgorithmName.SHA256, RSASignaturePadding.Pkcs1);
            var san = new SubjectAlternativeNameBuilder();
            foreach (string n in Nomi) san.AddDnsName(n);
            req.CertificateExtensions.Add(san.Build());
            req.CertificateExtensions.Add(new X509BasicConstraintsExtension(true, false, 0, false));
            req.CertificateExtensions.Add(new X509EnhancedKeyUsageExtension(new OidCollection { new Oid("1.3.6.1.5.5.7.3.1") }, false));
            // The certificate is self-signed rather than issued by a public authority, as a real
            // HTTPS host's certificate is. A client therefore accepts it only after it has been
            // added to that client's trust store. Once portale.pfx exists, the file is reused as
            // is, with no check of its names or expiry.
            using var cert = req.CreateSelfSigned(DateTimeOffset.UtcNow.AddDays(-1), DateTimeOffset.UtcNow.AddYears(20));
            File.WriteAllBytes(pfx, cert.Export(X509ContentType.Pkcs12));
            return X509CertificateLoader.LoadPkcs12FromFile(pfx, null);
        }

        /// <summary>Kestrel connection middleware: ListenOptions.Use(PortaleTunnel.Connessione).</summary>
        public static ConnectionDelegate Connessione(ConnectionDelegate next)
        {
            return async context =>
            {
                PipeReader input = context.Transport.Input;
                ReadResult r;
                SequencePosition? fine;
                while (true)
                {
                    r = await input.ReadAsync();
                    var buf = r.Buffer;
                    bool connect = buf.Length >= 8 && Encoding.ASCII.GetString(buf.Slice(0, 8).ToArray()) == "CONNECT ";
                    if (buf.Length >= 8 && !connect || r.IsCompleted && buf.Length < 8)
                    {
                        input.AdvanceTo(buf.Start);
                        await next(context);
                        return;
                    }
                    fine = FineTestata(buf);
                    if (connect && fine != null) break;
                    if (r.IsCompleted) return;
                    input.AdvanceTo(buf.Start, buf.End);
                }
                // A real proxy would open a tunnel to the host named in the CONNECT line. This one
                // ignores that target and answers 200 for any host. It then ends the TLS itself,
                // so every tunnelled request reaches this server's own routes.
                input.AdvanceTo(fine.Value);
                await context.Transport.Output.WriteAsync(Encoding.ASCII.GetBytes("HTTP/1.1 200 Connection established\r\n\r\n"));
                var ssl = new SslStream(new DuplexStream(context.Transport), false);
                await ssl.AuthenticateAsServerAsync(Certificato.Value);
                var originale = context.Transport;
                context.Transport = new SslPipe(ssl);
                try { await next(context); }
                finally { context.Transport = originale; await ssl.DisposeAsync(); }
            };
        }

        static SequencePosition? FineTestata(ReadOnlySequence<byte> buf)
        {
            var reader = new SequenceReader<byte>(buf);
            if (reader.TryReadTo(out ReadOnlySequence<byte> _, Encoding.ASCII.GetBytes("\r\n\r\n"), true)) return reader.Position;
            return null;
        }

        sealed class SslPipe : IDuplexPipe
        {
            public SslPipe(Stream s) { Input = PipeReader.Create(s); Output = PipeWriter.Create(s); }
            public PipeReader Input { get; }
            public PipeWriter Output { get; }
        }

        sealed class DuplexStream : Stream
        {
            readonly Stream lettura, scrittura;
            public DuplexStream(IDuplexPipe p) { lettura = p.Input.AsStream(true); scrittura = p.Output.AsStream(true); }
            public override bool CanRead => true;
            public override bool CanWrite => true;
            public override bool CanSeek => false;
            public override long Length => throw new NotSupportedException();
            public override long Position { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
            public override void Flush() { scrittura.Flush(); }
            public override Task FlushAsync(CancellationToken t) { return scrittura.FlushAsync(t); }
            public override int Read(byte[] b, int o, int c) { return lettura.Read(b, o, c); }
            public override ValueTask<int> ReadAsync(Memory<byte> b, CancellationToken t = default) { return lettura.ReadAsync(b, t); }
            public override Task<int> ReadAsync(byte[] b, int o, int c, CancellationToken t) { return lettura.ReadAsync(b, o, c, t); }
            public override void Write(byte[] b, int o, int c) { scrittura.Write(b, o, c); }
            public override ValueTask WriteAsync(ReadOnlyMemory<byte> b, CancellationToken t = default) { return scrittura.WriteAsync(b, t); }
            public override Task WriteAsync(byte[] b, int o, int c, CancellationToken t) { return scrittura.WriteAsync(b, o, c, t); }
            public override long Seek(long o, SeekOrigin s) { throw new NotSupportedException(); }
            public override void SetLength(long v) { throw new NotSupportedException(); }
        }
    }
}
