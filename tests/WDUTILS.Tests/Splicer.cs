using System;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using System.Windows.Forms;

/// <summary>The splicer stand-in on a data folder of the test's own, on a free port of this machine.</summary>
public sealed class Splicer : IDisposable
{
    public readonly string Folder = Path.Combine(Path.GetTempPath(), "splicer-" + Guid.NewGuid().ToString("N"));
    private readonly int port;
    private Process process;

    public Splicer()
    {
        Directory.CreateDirectory(Folder);
        // Binding to port 0 lets the system choose a free port. The listener is stopped at once so
        // the child process can bind that number.
        TcpListener probe = new TcpListener(IPAddress.Loopback, 0);
        probe.Start();
        port = ((IPEndPoint)probe.LocalEndpoint).Port;
        probe.Stop();
        Environment.SetEnvironmentVariable("SPLICER_DEVICE", "127.0.0.1:" + port);
    }

    public void PlugIn()
    {
        string exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SplicerDevice.exe");
        // Output is redirected and read asynchronously so the child never stalls on a full pipe.
        process = Process.Start(new ProcessStartInfo("mono", "\"" + exe + "\" \"" + Folder + "\" " + port) { UseShellExecute = false, RedirectStandardOutput = true });
        process.BeginOutputReadLine();
        WaitFor(() => File.Exists(Path.Combine(Folder, "listening")), 30000);
    }

    public void Unplug()
    {
        // Can be called repeatedly or before PlugIn, since a missing or exited process is skipped.
        if (process != null && !process.HasExited) { process.Kill(); process.WaitForExit(); }
        process = null;
    }

    /// <summary>Pumps this thread's messages (the USB events come through them) until done() or the timeout.</summary>
    public static bool WaitFor(Func<bool> done, int milliseconds = 10000)
    {
        Stopwatch watch = Stopwatch.StartNew();
        while (!done())
        {
            // done() is checked before the clock, so a condition that is already true returns true
            // even with a zero timeout.
            if (watch.ElapsedMilliseconds > milliseconds) return false;
            Application.DoEvents();
            Thread.Sleep(20);
        }
        return true;
    }

    public void Dispose()
    {
        Unplug();
        Directory.Delete(Folder, true);
    }
}
