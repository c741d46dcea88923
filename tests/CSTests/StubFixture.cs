using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading;

namespace CSTests
{
    /// <summary>
    /// Runs the cash-handling service stand-in (stubs/LantaFenStub) on a free loopback port for one
    /// test class: starts it with mono, waits for its READY line, lets a test type commands on its
    /// standard input and read its log, and kills it at the end.
    /// </summary>
    public sealed class StubFixture : IDisposable
    {
        private const string ExePath = "stubs/LantaFenStub/bin/Release/net48/LantaFenStub.exe";
        private readonly Process mProcess;
        private readonly List<string> mLines = new List<string>();

        public int Port { get; private set; }

        /// <summary>The service URL the apps' settings would name, on this stand-in's port.</summary>
        public string Url
        {
            get { return "http://127.0.0.1:" + Port + "/LantaFenService"; }
        }

        public StubFixture()
        {
            Port = FreePort();
            string exe = FindExe();
            bool onWindows = Path.DirectorySeparatorChar == '\\';
            var info = new ProcessStartInfo
            {
                FileName = onWindows ? exe : "mono",
                Arguments = (onWindows ? "" : "\"" + exe + "\" ") + "--port " + Port,
                UseShellExecute = false,
                RedirectStandardInput = true,
                RedirectStandardOutput = true,
                CreateNoWindow = true,
            };
            mProcess = Process.Start(info);
            mProcess.OutputDataReceived += (s, e) =>
            {
                if (e.Data == null) return;
                lock (mLines)
                {
                    mLines.Add(e.Data);
                    Monitor.PulseAll(mLines);
                }
            };
            mProcess.BeginOutputReadLine();
            if (!WaitForOutput("READY " + Port, 30000))
            {
                Dispose();
                throw new InvalidOperationException("The stand-in did not print READY " + Port + ":\n" + Output);
            }
        }

        /// <summary>Types one command line (e.g. "insert 1000x2", "lock 1") on the stand-in's input.</summary>
        public void Send(string command)
        {
            mProcess.StandardInput.WriteLine(command);
            mProcess.StandardInput.Flush();
        }

        /// <summary>Everything the stand-in has written so far.</summary>
        public string Output
        {
            get { lock (mLines) return string.Join("\n", mLines); }
        }

        /// <summary>Waits until a line the stand-in writes contains the text; false on timeout.</summary>
        public bool WaitForOutput(string text, int timeoutMs)
        {
            DateTime end = DateTime.UtcNow.AddMilliseconds(timeoutMs);
            lock (mLines)
            {
                while (!mLines.Exists(l => l.Contains(text)))
                {
                    TimeSpan left = end - DateTime.UtcNow;
                    if (left <= TimeSpan.Zero || mProcess.HasExited) return false;
                    Monitor.Wait(mLines, left);
                }
                return true;
            }
        }

        public void Dispose()
        {
            try
            {
                if (!mProcess.HasExited) mProcess.Kill();
                mProcess.WaitForExit(5000);
            }
            catch (InvalidOperationException)
            {
            }
            mProcess.Dispose();
        }

        private static int FreePort()
        {
            var listener = new TcpListener(IPAddress.Loopback, 0);
            listener.Start();
            int port = ((IPEndPoint)listener.LocalEndpoint).Port;
            listener.Stop();
            return port;
        }

        private static string FindExe()
        {
            for (var dir = new DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory); dir != null; dir = dir.Parent)
            {
                string exe = Path.Combine(dir.FullName, ExePath);
                if (File.Exists(exe)) return exe;
            }
            throw new FileNotFoundException("Build the stand-in first: " + ExePath);
        }
    }
}
