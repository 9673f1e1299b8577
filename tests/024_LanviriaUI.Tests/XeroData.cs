/*
 * Prepares what one export run needs on this machine and undoes the registry part afterwards. The
 * constructor makes a temporary folder and builds two SQLite databases from schema scripts found
 * by walking up the folders. It then starts a loopback HTTP listener on a free port, served by a
 * background thread, and points three HKCU values at the folder and port, saving the old values.
 * Run starts the program under mono and waits for it, and Query reads a database. Dispose stops
 * the listener, which ends the thread, then writes back or deletes the saved values.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using Microsoft.Win32;
using Mono.Data.Sqlite;

namespace Lanviria.UI.Tests
{
    /// <summary>
    /// What the export finds on a practice's machine: ClientDB09A.mdb (CM+ DataPath) and KeyAccounts.mdb (AP 2010
    /// DataPath) made from their schemas, and a Xero API on this machine (XeroApiBaseUrl) answering from the given
    /// JSON by path. The registry values are put back afterwards.
    /// </summary>
    public sealed class XeroData : IDisposable
    {
        private const string ApControls = @"Software\VB and VBA Program Settings\AP 2010\Controls";
        private const string CmControls = @"Software\VB and VBA Program Settings\CM+\Controls";

        public readonly string Folder = Path.Combine(Path.GetTempPath(), "t024-" + Guid.NewGuid().ToString("N"));
        /// <summary>
        /// Holds each request's first line and headers, joined by newlines; Serve adds to it under
        /// a lock while tests read it after Run returns.
        /// </summary>
        public readonly List<string> Requests = new List<string>();
        /// <summary>
        /// Keyed as registry key|value name, holding each value as it was before Set, or null if it
        /// did not exist.
        /// </summary>
        private readonly Dictionary<string, object> _old = new Dictionary<string, object>();
        /// <summary>
        /// Port 0 lets the OS pick a free port, read back from LocalEndpoint once the listener has
        /// started.
        /// </summary>
        private readonly TcpListener _listener = new TcpListener(IPAddress.Loopback, 0);
        private readonly Func<string, string> _answers;

        public XeroData(Func<string, string> answers)
        {
            _answers = answers;
            Directory.CreateDirectory(Folder);
            Make("KeyAccounts.mdb", Path.Combine("026_XeroApiExampleTokenStores", "schema", "KeyAccounts.sql"));
            Make("ClientDB09A.mdb", Path.Combine("015_DACDAL", "schema", "ClientDB09A.sql"));
            _listener.Start();
            new Thread(Serve) { IsBackground = true }.Start();
            Set(ApControls, "DataPath", Folder + "\\");
            Set(ApControls, "XeroApiBaseUrl", "http://127.0.0.1:" + ((IPEndPoint)_listener.LocalEndpoint).Port);
            Set(CmControls, "DataPath", Folder + "\\");
        }

        public string Csv(long refNo)
        {
            return Path.Combine(Folder, "WelneTo", "Xero" + refNo + ".csv");
        }

        /// <summary>Runs the program under Mono with these arguments; LocalAppData is the data folder.</summary>
        public void Run(string args)
        {
            Directory.CreateDirectory(Path.Combine(Folder, "WelneTo"));
            var exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LanviriaUI.exe");
            var psi = new ProcessStartInfo("mono", "\"" + exe + "\" " + args) { UseShellExecute = false };
            psi.EnvironmentVariables["LocalAppData"] = Folder;
            // MONO_IOMAP=all makes Mono match file paths regardless of case and backslashes. The
            // program gets 60 seconds and is then killed, so assertions see whatever it had
            // written.
            psi.EnvironmentVariables["MONO_IOMAP"] = "all";
            using (var p = Process.Start(psi))
            {
                if (!p.WaitForExit(60000)) p.Kill();
            }
        }

        public object Query(string file, string sql)
        {
            using (var conn = new SqliteConnection("Data Source=" + Path.Combine(Folder, file)))
            {
                conn.Open();
                using (var cmd = new SqliteCommand(sql, conn))
                {
                    return cmd.ExecuteScalar();
                }
            }
        }

        private void Make(string file, string schema)
        {
            var root = new DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory);
            while (!Directory.Exists(Path.Combine(root.FullName, "015_DACDAL"))) root = root.Parent;
            using (var conn = new SqliteConnection("Data Source=" + Path.Combine(Folder, file)))
            {
                conn.Open();
                using (var cmd = new SqliteCommand(File.ReadAllText(Path.Combine(root.FullName, schema)), conn))
                {
                    cmd.ExecuteNonQuery();
                }
            }
        }

        private void Set(string key, string name, string value)
        {
            using (var k = Registry.CurrentUser.CreateSubKey(key))
            {
                _old[key + "|" + name] = k.GetValue(name);
                k.SetValue(name, value);
            }
        }

        private void Serve()
        {
            // Stopping the listener makes AcceptTcpClient throw SocketException or
            // ObjectDisposedException, which end the loop and the thread quietly.
            try
            {
                while (true)
                {
                    using (var client = _listener.AcceptTcpClient())
                    {
                        var stream = client.GetStream();
                        var reader = new StreamReader(stream, Encoding.ASCII);
                        var request = new StringBuilder(reader.ReadLine());
                        // Headers are read up to the blank line, or to the end of the stream where
                        // ReadLine returns null; no request body is read.
                        for (var line = reader.ReadLine(); !string.IsNullOrEmpty(line); line = reader.ReadLine()) request.Append('\n').Append(line);
                        lock (Requests) Requests.Add(request.ToString());
                        // The path is the second space-separated word of the request line, so GET
                        // /api.xro/2.0/Journals?offset=100 HTTP/1.1 gives
                        // /api.xro/2.0/Journals?offset=100.
                        var body = Encoding.UTF8.GetBytes(_answers(request.ToString().Split(' ')[1]));
                        // Content-Length counts the UTF-8 bytes of the body, and Connection: close
                        // matches closing the client after a single answer.
                        var head = Encoding.ASCII.GetBytes("HTTP/1.1 200 OK\r\nContent-Type: application/json\r\nContent-Length: " + body.Length + "\r\nConnection: close\r\n\r\n");
                        stream.Write(head, 0, head.Length);
                        stream.Write(body, 0, body.Length);
                    }
                }
            }
            catch (SocketException)
            {
            }
            catch (ObjectDisposedException)
            {
            }
        }

        public void Dispose()
        {
            // The listener stops first so Serve ends; then each saved value is written back, or
            // deleted if it was absent before Set.
            _listener.Stop();
            foreach (var old in _old)
            {
                var parts = old.Key.Split('|');
                using (var k = Registry.CurrentUser.CreateSubKey(parts[0]))
                {
                    if (old.Value == null) k.DeleteValue(parts[1], false); else k.SetValue(parts[1], old.Value);
                }
            }
        }
    }
}
