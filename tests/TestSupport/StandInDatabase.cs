/*
 * Runs the repository's Python TDS server as a child process for tests, on a free loopback port
 * with its own temporary data folder, and aims the static DbHelperSQL connection string at it.
 * Start finds the repository root and launches python3. The server's output is gathered on reader
 * threads into a locked buffer, and Start waits until the port accepts a connection before
 * returning. Dispose kills the process, clears SqlClient pools and deletes the data folder.
 * Startup failures clean up the same way before throwing.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using MELSALIN.DBUtility;

namespace TestSupport
{
    /// <summary>
    /// Starts the SQL Server stand-in (stubs/sqlserver/tdsserver.py) on 127.0.0.1 on a free port with a
    /// fresh data folder, applies a schema script, and points DbHelperSQL.connectionString at it.
    /// </summary>
    public sealed class StandInDatabase : IDisposable
    {
        private Process process;
        private string dataFolder;
        /// <summary>
        /// The output and error reader threads fill this while callers read it, so every access
        /// takes a lock on it.
        /// </summary>
        private readonly StringBuilder output = new StringBuilder();

        public string ConnectionString { get; private set; }
        public int Port { get; private set; }

        /// <summary>The folder that holds YSYF.slnx.</summary>
        public static string RepoRoot
        {
            get
            {
                string dir = AppDomain.CurrentDomain.BaseDirectory;
                while (dir != null && !File.Exists(Path.Combine(dir, "YSYF.slnx")))
                {
                    // Path.GetDirectoryName drops only what follows the last separator, so a
                    // trailing one is trimmed first. Otherwise "C:\a\b\" would give "C:\a\b" and
                    // the walk would not move up.
                    dir = Path.GetDirectoryName(dir.TrimEnd(Path.DirectorySeparatorChar));
                }
                // GetDirectoryName returns null once past the root, which ends the walk without
                // finding the solution file.
                if (dir == null)
                {
                    throw new InvalidOperationException("YSYF.slnx not found above " + AppDomain.CurrentDomain.BaseDirectory);
                }
                return dir;
            }
        }

        /// <param name="schemaFile">null: the YSYF schema 005_MELSALIN/src/SQL/YSYF.sql (nothing is applied while it is missing)</param>
        public static StandInDatabase Start(string schemaFile = null, string database = "YSYF")
        {
            string root = RepoRoot;
            if (schemaFile == null)
            {
                schemaFile = Path.Combine(root, "005_MELSALIN", "src", "SQL", "YSYF.sql");
            }
            StandInDatabase db = new StandInDatabase();
            db.Port = FreePort();
            // A new GUID for each start keeps runs from sharing data files.
            db.dataFolder = Path.Combine(Path.GetTempPath(), "sqlstandin-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(db.dataFolder);
            string args = "\"" + Path.Combine(root, "stubs", "sqlserver", "tdsserver.py") + "\" --port " + db.Port +
                          " --data \"" + db.dataFolder + "\" --database " + database;
            if (File.Exists(schemaFile))
            {
                args += " --schema \"" + schemaFile + "\"";
            }
            ProcessStartInfo psi = new ProcessStartInfo("python3", args);
            psi.UseShellExecute = false;
            psi.RedirectStandardOutput = true;
            psi.RedirectStandardError = true;
            db.process = Process.Start(psi);
            // The handlers are attached before the Begin...ReadLine calls, so no early line is
            // missed.
            db.process.OutputDataReceived += db.OnOutput;
            db.process.ErrorDataReceived += db.OnOutput;
            db.process.BeginOutputReadLine();
            db.process.BeginErrorReadLine();
            // This blocks until the port answers; the connection string is set only after that.
            db.WaitForPort();
            db.ConnectionString = "Data Source=127.0.0.1," + db.Port + ";Initial Catalog=" + database + ";User ID=sa;Password=sa;";
            // The field is static, so every DbHelperSQL call in the process goes to the most
            // recently started instance.
            DbHelperSQL.connectionString = db.ConnectionString;
            return db;
        }

        private void OnOutput(object sender, DataReceivedEventArgs e)
        {
            if (e.Data != null)
            {
                lock (output) { output.AppendLine(e.Data); }
            }
        }

        private static int FreePort()
        {
            // Port 0 lets the OS choose a free port, which is released at once so the server can
            // bind it.
            TcpListener l = new TcpListener(IPAddress.Loopback, 0);
            l.Start();
            int port = ((IPEndPoint)l.LocalEndpoint).Port;
            l.Stop();
            return port;
        }

        private void WaitForPort()
        {
            // The server gets up to 60 seconds, with a connection attempt every 100 ms.
            DateTime until = DateTime.Now.AddSeconds(60);
            while (DateTime.Now < until)
            {
                if (process.HasExited)
                {
                    // A short pause lets the reader threads collect the last output before it goes
                    // into the exception.
                    Thread.Sleep(200);
                    string text;
                    lock (output) { text = output.ToString(); }
                    DeleteData();
                    throw new InvalidOperationException("SQL Server stand-in exited (" + process.ExitCode + "):\n" + text);
                }
                try
                {
                    using (TcpClient c = new TcpClient())
                    {
                        c.Connect(IPAddress.Loopback, Port);
                        // Any accepted connection counts as ready; the probe socket is closed
                        // right away.
                        return;
                    }
                }
                catch (SocketException)
                {
                    Thread.Sleep(100);
                }
            }
            // On timeout the process is killed and the data folder removed before throwing.
            Dispose();
            throw new TimeoutException("SQL Server stand-in did not answer on port " + Port);
        }

        /// <summary>What the stand-in wrote to stdout/stderr so far.</summary>
        public string Output
        {
            get { lock (output) { return output.ToString(); } }
        }

        public void Dispose()
        {
            if (process != null)
            {
                // Kill throws InvalidOperationException if the process exits between the check and
                // the call. It is ignored so cleanup carries on.
                try
                {
                    if (!process.HasExited)
                    {
                        process.Kill();
                        process.WaitForExit(5000);
                    }
                }
                catch (InvalidOperationException) { }
                process.Dispose();
                // Set to null so a second Dispose skips this block.
                process = null;
            }
            // Drops pooled SqlClient connections, which would still refer to the stopped server.
            System.Data.SqlClient.SqlConnection.ClearAllPools();
            DeleteData();
        }

        private void DeleteData()
        {
            // Deletes the whole folder tree. An IOException, such as a file still open, leaves the
            // folder behind instead of failing the caller.
            try
            {
                if (dataFolder != null && Directory.Exists(dataFolder))
                {
                    Directory.Delete(dataFolder, true);
                }
            }
            catch (IOException) { }
        }
    }
}
