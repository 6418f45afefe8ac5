using System;
using System.Diagnostics;
using System.IO;
using System.Net.Sockets;
using System.Runtime.Remoting.Channels;
using System.Runtime.Remoting.Channels.Tcp;
using System.Threading;
using Xunit;

namespace DorvoNor.Tests
{
    /// <summary>
    /// Starts dorvonor.exe as 004 does and reaches it as 004's Globali.getRemoteService does:
    /// tcp://localhost:8283/SISTServer.
    /// </summary>
    public class ConnettoreTests : IClassFixture<Fixture>
    {
        private readonly Fixture db;

        public ConnettoreTests(Fixture db)
        {
            this.db = db;
        }

        [Fact]
        public void Il_connettore_risponde_al_ping_e_porta_le_chiamate_al_SIST()
        {
            string cartella = Path.GetDirectoryName(typeof(Fixture).Assembly.Location);
            ProcessStartInfo psi = new ProcessStartInfo(Process.GetCurrentProcess().MainModule.FileName, "dorvonor.exe");
            psi.WorkingDirectory = cartella;
            psi.UseShellExecute = false;
            Process connettore = Process.Start(psi);
            try
            {
                AttendiPorta(8283);
                if (ChannelServices.GetChannel("tcp") == null)
                    ChannelServices.RegisterChannel(new TcpChannel(), false);
                PridaLix.SIST remote = (PridaLix.SIST)Activator.GetObject(typeof(PridaLix.SIST), "tcp://localhost:8283/SISTServer");

                Assert.Equal("pong", remote.ping());

                // The notice accepted through the connector is what SIST then reports for the patient.
                string cf = db.NuovoPaziente("REMOTO", new DateTime(1970, 5, 1));
                Assert.True(remote.callConsensoPrivacy(Fixture.CfMedico, cf, true));
                new PridaLix.SIST().callGetAgreements(Fixture.CfMedico, cf);
                Assert.Equal("true", PridaLix.SIST.last_agreements_response.isInformativaAccettata);
            }
            finally
            {
                connettore.Kill();
                connettore.WaitForExit();
            }
        }

        static void AttendiPorta(int porta)
        {
            for (int i = 0; i < 300; i++)
            {
                try
                {
                    using (TcpClient c = new TcpClient("127.0.0.1", porta)) return;
                }
                catch (SocketException)
                {
                    Thread.Sleep(100);
                }
            }
            throw new TimeoutException("dorvonor.exe non risponde sulla porta " + porta);
        }
    }
}
