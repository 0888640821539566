/*
 * Runs the Telnet client against a loopback TcpListener. The server task reads one line and
 * answers it in two writes 100 ms apart. It then reads once more to learn whether the client
 * closed the socket. A second test checks that Connect returns false when Host, or then Port, is
 * not set.
 */
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using System.Threading.Tasks;
using RallaLor.Framework.Net;
using Xunit;

namespace RallaLor.Framework.Tests
{
    public class TelnetTests
    {
        [Fact]
        public void Telnet_connects_sends_receives_and_disconnects()
        {
            // Port 0 lets the OS pick a free port, which is read back from LocalEndpoint when the
            // client is set up.
            TcpListener listener = new TcpListener(IPAddress.Loopback, 0);
            listener.Start();
            // the server answers one line in two parts, then reports whether the client closed the connection
            Task<string> server = Task.Run(() =>
            {
                using (TcpClient client = listener.AcceptTcpClient())
                {
                    NetworkStream stream = client.GetStream();
                    string line = new StreamReader(stream).ReadLine();
                    Thread.Sleep(100);
                    byte[] answer = System.Text.Encoding.UTF8.GetBytes("Antwort auf ");
                    stream.Write(answer, 0, answer.Length);
                    Thread.Sleep(100);
                    answer = System.Text.Encoding.UTF8.GetBytes(line + "\r\n");
                    stream.Write(answer, 0, answer.Length);
                    // Read returns 0 only once the client has closed its side, so after Disconnect
                    // the result ends in " geschlossen".
                    return line + (stream.Read(new byte[1], 0, 1) == 0 ? " geschlossen" : " offen");
                }
            });

            Telnet telnet = new Telnet();
            telnet.Host = "127.0.0.1";
            telnet.Port = ((IPEndPoint)listener.LocalEndpoint).Port;
            Assert.True(telnet.Connect());
            telnet.Send("Grüß Gott\r\n");
            // The assertion expects both writes in one string, so Receive must collect the answer
            // that arrives in two parts.
            string response = telnet.Receive();
            telnet.Disconnect();

            Assert.Equal("Antwort auf Grüß Gott\r\n", response);
            // Waiting at most 5 s keeps the test from hanging if the server never finishes.
            Assert.True(server.Wait(5000));
            Assert.Equal("Grüß Gott geschlossen", server.Result);
            listener.Stop();
        }

        [Fact]
        public void Telnet_without_host_or_port_does_not_connect()
        {
            Telnet telnet = new Telnet();
            Assert.False(telnet.Connect());
            telnet.Host = "127.0.0.1";
            Assert.False(telnet.Connect());
            telnet.Disconnect();
        }
    }
}
