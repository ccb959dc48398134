// Stand-in for an SMTP mail server: listens on 127.0.0.1, accepts every mail (any sender, any
// receivers, no authentication, no TLS) and writes each one, as received (headers, body and
// attachments in MIME), to a file <folder>/mail-<n>.eml with the envelope's receivers on top.
// Start: mono SmtpReceiver.exe <port> <folder>; a test makes one with new SmtpReceiver(0, folder).
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace SmtpReceiver
{
    public class SmtpReceiver : IDisposable
    {
        private readonly TcpListener listener;
        private readonly string folder;
        private int count;

        public int Port { get { return ((IPEndPoint)listener.LocalEndpoint).Port; } }

        /// <summary>Files written so far, in order.</summary>
        public readonly List<string> Files = new List<string>();

        public SmtpReceiver(int port, string folder)
        {
            this.folder = folder;
            Directory.CreateDirectory(folder);
            listener = new TcpListener(IPAddress.Loopback, port);
            listener.Start();
            new Thread(Accept) { IsBackground = true }.Start();
        }

        private void Accept()
        {
            try
            {
                while (true)
                {
                    TcpClient client = listener.AcceptTcpClient();
                    new Thread(() => Serve(client)) { IsBackground = true }.Start();
                }
            }
            catch (SocketException) { }
            catch (ObjectDisposedException) { }
        }

        private void Serve(TcpClient client)
        {
            using (client)
            using (NetworkStream stream = client.GetStream())
            {
                var reader = new StreamReader(stream, Encoding.ASCII);
                var writer = new StreamWriter(stream, Encoding.ASCII) { AutoFlush = true, NewLine = "\r\n" };
                var receivers = new List<string>();
                writer.WriteLine("220 127.0.0.1 stand-in SMTP receiver");
                string line;
                while ((line = reader.ReadLine()) != null)
                {
                    // Every command not handled below gets 250 OK, including MAIL, RSET, STARTTLS
                    // and unknown verbs, unlike a real SMTP server, which rejects unknown or
                    // unadvertised commands; RSET here also keeps the receivers gathered so far.
                    string verb = line.Length >= 4 ? line.Substring(0, 4).ToUpperInvariant() : line.ToUpperInvariant();
                    if (verb == "EHLO") { writer.WriteLine("250-127.0.0.1"); writer.WriteLine("250 8BITMIME"); }
                    else if (verb == "RCPT") { receivers.Add(line.Substring(line.IndexOf(':') + 1).Trim().Trim('<', '>')); writer.WriteLine("250 OK"); }
                    else if (verb == "DATA")
                    {
                        writer.WriteLine("354 End data with <CR><LF>.<CR><LF>");
                        var mail = new StringBuilder();
                        // Only a line starting with two dots loses its first dot, whereas a real
                        // server drops the leading dot of any longer line that starts with one.
                        while ((line = reader.ReadLine()) != null && line != ".")
                            mail.Append(line.StartsWith("..") ? line.Substring(1) : line).Append("\r\n");
                        Save(receivers, mail.ToString());
                        receivers.Clear();
                        writer.WriteLine("250 OK: queued");
                    }
                    else if (verb == "QUIT") { writer.WriteLine("221 Bye"); break; }
                    else writer.WriteLine("250 OK");
                }
            }
        }

        private void Save(List<string> receivers, string mail)
        {
            lock (Files)
            {
                string file = Path.Combine(folder, "mail-" + (++count) + ".eml");
                File.WriteAllText(file, "X-Envelope-To: " + string.Join(";", receivers) + "\r\n" + mail);
                Files.Add(file);
                Monitor.PulseAll(Files);
            }
        }

        /// <summary>Waits until Count files are written or the time is out; true when they are.</summary>
        public bool WaitFor(int count, int milliseconds)
        {
            lock (Files)
            {
                DateTime end = DateTime.Now.AddMilliseconds(milliseconds);
                while (Files.Count < count && DateTime.Now < end) Monitor.Wait(Files, 100);
                return Files.Count >= count;
            }
        }

        public void Dispose() { listener.Stop(); }

        public static void Main(string[] args)
        {
            int port = args.Length > 0 ? int.Parse(args[0]) : 2525;
            string folder = args.Length > 1 ? args[1] : "mail";
            using (var receiver = new SmtpReceiver(port, folder))
            {
                Console.WriteLine("SMTP receiver on 127.0.0.1:" + receiver.Port + ", mails to " + Path.GetFullPath(folder));
                Thread.Sleep(Timeout.Infinite);
            }
        }
    }
}
