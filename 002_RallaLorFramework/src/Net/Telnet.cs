using System.Net.Sockets;
using System;
using System.Net;
using System.Text;

namespace RallaLor.Framework.Net
{
    /// <summary>
    /// Minimal line-based TCP text client; Host and Port must be set before Connect.
    /// </summary>
    public class Telnet
    {
        private string host;
        private int port;

        private Socket socket;

        public Telnet()
        {
            socket = new Socket(AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, ProtocolType.Tcp);
        }

        public string Host
        {
            get { return host; }
            set { host = value; }
        }
        public int Port
        {
            get { return port; }
            set { port = value; }
        }

        public bool Connect()
        {
            // A missing host or a port outside 1 to 65535 returns false without any network call.
            if (host != null && host.Length > 0 && port > 0 && port <= IPEndPoint.MaxPort)
            {
                // DNS failures and a refused last address throw from here rather than returning
                // false; an empty address list leaves socket null, so the next line throws. The
                // socket before is closed first.
                if (socket != null) socket.Close();
                socket = ConnectSocket(host, port);
                return socket.Connected;
            }
            else
            {
                return false;
            }

        }

        private Socket ConnectSocket(string server, Int32 port)
        {
            Socket s = null;
            IPHostEntry hostEntry = null;

            // Get host related information.
            hostEntry = Dns.GetHostEntry(server);

            // Loop through the AddressList to obtain the supported AddressFamily. This is to avoid 
            // an exception that occurs when the host IP Address is not compatible with the address family 
            // (typical in the IPv6 case). 
            foreach (IPAddress address in hostEntry.AddressList)
            {
                IPEndPoint ipe = new IPEndPoint(address, port);
                Socket tempSocket =
                    new Socket(ipe.AddressFamily, SocketType.Stream, ProtocolType.Tcp);

                try
                {
                    tempSocket.Connect(ipe);
                }
                catch (SocketException)
                {
                    // Refused or unreachable: the next address is tried; the last one's failure
                    // goes to the caller.
                    tempSocket.Close();
                    if (address.Equals(hostEntry.AddressList[hostEntry.AddressList.Length - 1])) throw;
                    continue;
                }

                if (tempSocket.Connected)
                {
                    s = tempSocket;
                    break;
                }
                else
                {
                    continue;
                }
            }
            return s;
        }

        /// <summary>
        /// Safe to call when never connected; the socket is not reusable afterwards.
        /// </summary>
        public void Disconnect()
        {
            if (socket != null && socket.Connected)
            {
                socket.Disconnect(false);
                socket.Close();
            }
        }

        ///<summary>
        /// Sends a command to the command server.
        ///</summary>
        ///<param name="command">The command to send.</param>
        public void Send(string command)
        {
            Byte[] cmd = Encoding.UTF8.GetBytes(command);

            // Checks to see if the command and conecction are valid. If so the 
            // command is sent.
            if (socket.Connected)
            {
                // Text goes out as UTF-8 with no line ending added; a caller must append one if
                // the server needs it.
                socket.Send(cmd, cmd.Length, SocketFlags.None);
            }
        }

        ///<summary>
        /// Returns the string response of the command server: all that arrives until it pauses
        /// for half a second or closes the connection.
        ///</summary>
        ///<returns>Response string of the command server.
        ///</returns>
        public string Receive()
        {
            // Buffer to store the response bytes.
            Byte[] serverbuff = new Byte[256];
            int retval = 0;
            string response = "";

            do 
            {
                if (socket.Available > 0 || socket.Poll(500000, SelectMode.SelectRead))
                {
                    // Retrieve the first 256 bytes sent by the server.
                    retval = socket.Receive(serverbuff, serverbuff.Length, SocketFlags.None);
                }
                else
                {
                    retval = 0;
                }
                // A multi-byte UTF-8 character split across two 256-byte reads decodes as
                // replacement characters.
                response += Encoding.UTF8.GetString(serverbuff, 0, retval);

            } while (retval > 0);
            return response;
        }
    }
}
