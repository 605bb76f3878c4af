/*
 * Serves in-memory files over HTTP on a loopback port chosen by the system, with a background
 * thread accepting clients and a further thread for each connection. Every request is logged to
 * Requests before it is answered, then refused with 407 when ProxyAuthorization is set and not
 * matched, refused with 404 for an unknown path, or answered with the requested byte range or the
 * whole file. Tests change IgnoreRange, DelayPerKilobyte and ProxyAuthorization while it runs;
 * Dispose stops the listener, which ends the accept loop.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;

namespace TestHelpers
{
    /// <summary>
    /// A small HTTP server on 127.0.0.1 that serves files from memory, with Range. It can ignore
    /// Range, send slowly, and stand as a proxy that asks for credentials.
    /// </summary>
    public class FileServer : IDisposable
    {
        /// <summary>
        /// Port 0 lets the system pick a free port, read back through Port.
        /// </summary>
        private readonly TcpListener listener = new TcpListener(IPAddress.Loopback, 0);
        public readonly Dictionary<string, byte[]> Files = new Dictionary<string, byte[]>();
        /// <summary>Each request as "path range proxy-authorization".</summary>
        public readonly List<string> Requests = new List<string>();
        public bool IgnoreRange;
        public int DelayPerKilobyte;
        /// <summary>When set, a request without this Proxy-Authorization gets 407.</summary>
        public string ProxyAuthorization;

        public FileServer()
        {
            listener.Start();
            new Thread(Accept) { IsBackground = true }.Start();
        }

        public int Port
        {
            get { return ((IPEndPoint)listener.LocalEndpoint).Port; }
        }

        public string Url(string name)
        {
            return "http://127.0.0.1:" + Port + "/" + name;
        }

        public byte[] Add(string name, int size)
        {
            byte[] data = new byte[size];
            // The generator is seeded with the size, so two files of equal size get the same
            // bytes.
            new Random(size).NextBytes(data);
            Files[name] = data;
            return data;
        }

        public List<string> RequestsFor(string name)
        {
            // Requests is filled from many connection threads, so reads take the same lock.
            lock (Requests)
                return Requests.FindAll(r => r.StartsWith(name + " "));
        }

        private void Accept()
        {
            while (true)
            {
                TcpClient client;
                // Stopping the listener makes the blocked accept throw, which is how the loop
                // ends.
                try { client = listener.AcceptTcpClient(); }
                catch (SocketException) { return; }
                catch (ObjectDisposedException) { return; }
                new Thread(() => Serve(client)) { IsBackground = true }.Start();
            }
        }

        private void Serve(TcpClient client)
        {
            try
            {
                using (client)
                using (NetworkStream stream = client.GetStream())
                {
                    StreamReader reader = new StreamReader(stream, Encoding.ASCII);
                    string line = reader.ReadLine();
                    Dictionary<string, string> headers = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
                    // Headers are read up to the blank line; names compare without case, and a
                    // repeated header keeps its last value.
                    for (string h = reader.ReadLine(); !string.IsNullOrEmpty(h); h = reader.ReadLine())
                        headers[h.Substring(0, h.IndexOf(':'))] = h.Substring(h.IndexOf(':') + 1).Trim();
                    // Resolving against a base URI turns both a plain path and a proxy's absolute
                    // URL into the same path, such as p.bin.
                    string path = new Uri(new Uri("http://127.0.0.1/"), line.Split(' ')[1]).AbsolutePath.TrimStart('/');
                    string range, auth;
                    headers.TryGetValue("Range", out range);
                    headers.TryGetValue("Proxy-Authorization", out auth);
                    lock (Requests)
                        Requests.Add(path + " " + range + " " + auth);
                    byte[] data;
                    // The credential check comes before the file lookup, so a request without
                    // credentials gets 407 even for an unknown path.
                    if (ProxyAuthorization != null && auth != ProxyAuthorization)
                        Write(stream, "407 Proxy Authentication Required", "Proxy-Authenticate: Basic realm=\"proxy\"\r\n", new byte[0], 0, 0);
                    else if (!Files.TryGetValue(path, out data))
                        Write(stream, "404 Not Found", "", new byte[0], 0, 0);
                    else
                    {
                        // Only the first range is read; an empty end means up to the last byte.
                        Match m = Regex.Match(range ?? "", @"bytes=(\d+)-(\d*)");
                        if (m.Success && !IgnoreRange)
                        {
                            int start = int.Parse(m.Groups[1].Value);
                            // The end is clamped to the file; for bytes=100000- on a 300000-byte
                            // file the reply covers 100000 to 299999, 200000 bytes.
                            int end = m.Groups[2].Value == "" ? data.Length - 1 : Math.Min(data.Length - 1, int.Parse(m.Groups[2].Value));
                            Write(stream, "206 Partial Content", "Content-Range: bytes " + start + "-" + end + "/" + data.Length + "\r\n", data, start, end - start + 1);
                        }
                        else
                            Write(stream, "200 OK", "", data, 0, data.Length);
                    }
                }
            }
            catch (IOException)
            {
                // The client went away, as a stopped download does.
            }
        }

        private void Write(Stream stream, string status, string headers, byte[] data, int offset, int count)
        {
            // Connection: close tells the client no second request follows on this socket.
            byte[] head = Encoding.ASCII.GetBytes("HTTP/1.1 " + status + "\r\n" + headers + "Content-Length: " + count + "\r\nLast-Modified: Tue, 15 Dec 2026 10:00:00 GMT\r\nConnection: close\r\n\r\n");
            stream.Write(head, 0, head.Length);
            // Data goes out in 1024-byte blocks with a pause after each; 300000 bytes at 20 ms
            // take 293 blocks, about 5.9 seconds.
            for (int sent = 0; sent < count; sent += 1024)
            {
                stream.Write(data, offset + sent, Math.Min(1024, count - sent));
                if (DelayPerKilobyte > 0)
                    Thread.Sleep(DelayPerKilobyte);
            }
        }

        public void Dispose()
        {
            listener.Stop();
        }
    }
}
