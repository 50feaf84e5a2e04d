// Stand-in for the USB driver toolkit's .NET API (stubs/README.md). Instead of a kernel driver it
// reaches the splicer stand-in over TCP on this machine: SPLICER_DEVICE=host:port, default
// 127.0.0.1:47150. A connection is a device attach, its loss a detach; the link is checked every
// half second. Each bulk transfer on a pipe is one framed exchange with the device.
using System;
using System.Collections.Generic;
using System.IO;
using System.Net.Sockets;
using System.Runtime.InteropServices;
using System.Threading;

namespace wdapi_dotnet
{
    /// <summary>
    /// WDU_Init keeps the event table and only the first match table under a new driver handle and
    /// starts the watcher, which keeps a new connection only while the attach callback returns true
    /// and otherwise closes it and tries again. Driver and device handles come from one counter and
    /// resolve through a shared dictionary under its lock. Each reset or transfer holds the
    /// device's lock across request and reply, so threads take turns, and a failed exchange marks
    /// the device lost so the watcher detaches it.
    /// </summary>
    [StructLayout(LayoutKind.Sequential)]
    public struct WDU_DEVICE
    {
        public ushort idVendor;
        public ushort idProduct;
    }

    [StructLayout(LayoutKind.Sequential)]
    public struct WDU_MATCH_TABLE
    {
        public ushort wVendorId;
        public ushort wProductId;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    public unsafe delegate bool D_WDU_ATTACH_CALLBACK(IntPtr hDevice, WDU_DEVICE* pDeviceInfo, IntPtr pUserData);
    public delegate void D_WDU_DETACH_CALLBACK(IntPtr hDevice, IntPtr pUserData);
    [return: MarshalAs(UnmanagedType.U1)]
    public delegate bool D_WDU_POWER_CHANGE_CALLBACK(IntPtr hDevice, int dwPowerState, IntPtr pUserData);

    public struct WDU_EVENT_TABLE
    {
        public D_WDU_ATTACH_CALLBACK pfDeviceAttach;
        public D_WDU_DETACH_CALLBACK pfDeviceDetach;
        /// <summary>
        /// Nothing here ever calls pfPowerChange, whereas the library calls it when the device's
        /// power state changes.
        /// </summary>
        public D_WDU_POWER_CHANGE_CALLBACK pfPowerChange;
        public IntPtr pUserData;
    }

    public static unsafe class wdu_lib_decl
    {
        public const uint WD_STATUS_SUCCESS = 0;
        public const uint WD_INVALID_HANDLE = 0x20000002;
        public const uint WD_TIME_OUT_EXPIRED = 0x20000015;
        public const uint WD_DEVICE_NOT_FOUND = 0x2000000E;
        public const uint WD_OPERATION_FAILED = 0x20000020;

        private sealed class Driver
        {
            public WDU_EVENT_TABLE Events;
            public WDU_MATCH_TABLE Match;
            public Thread Watcher;
            public volatile bool Stop;
            public Device Current;
        }

        private sealed class Device
        {
            public TcpClient Client;
            public NetworkStream Stream;
            public readonly object Sync = new object();
            public volatile bool Lost;
        }

        private static readonly Dictionary<IntPtr, object> handles = new Dictionary<IntPtr, object>();
        private static long nextHandle = 0x1000;

        private static IntPtr NewHandle(object target)
        {
            lock (handles)
            {
                IntPtr h = new IntPtr(Interlocked.Increment(ref nextHandle));
                handles[h] = target;
                return h;
            }
        }

        private static T Lookup<T>(IntPtr h) where T : class
        {
            lock (handles)
            {
                object target;
                return handles.TryGetValue(h, out target) ? target as T : null;
            }
        }

        private static void Forget(IntPtr h)
        {
            lock (handles) handles.Remove(h);
        }

        /// <summary>Where the splicer stand-in listens: SPLICER_DEVICE as host:port.</summary>
        public static void DeviceAddress(out string host, out int port)
        {
            string address = Environment.GetEnvironmentVariable("SPLICER_DEVICE");
            if (string.IsNullOrEmpty(address)) address = "127.0.0.1:47150";
            int colon = address.LastIndexOf(':');
            host = address.Substring(0, colon);
            port = int.Parse(address.Substring(colon + 1));
        }

        /// <summary>Starts watching for the device; the callbacks of pEventTable run on the watcher thread.</summary>
        public static uint WDU_Init(out IntPtr phDriver, WDU_MATCH_TABLE[] pMatchTables, uint dwNumMatchTables, ref WDU_EVENT_TABLE pEventTable)
        {
            Driver driver = new Driver { Events = pEventTable, Match = dwNumMatchTables > 0 ? pMatchTables[0] : new WDU_MATCH_TABLE() };
            phDriver = NewHandle(driver);
            driver.Watcher = new Thread(() => Watch(driver)) { IsBackground = true, Name = "WDU watcher" };
            driver.Watcher.Start();
            return WD_STATUS_SUCCESS;
        }

        public static void WDU_Uninit(IntPtr hDriver)
        {
            Driver driver = Lookup<Driver>(hDriver);
            if (driver == null) return;
            driver.Stop = true;
            driver.Watcher.Join(3000);
            Forget(hDriver);
        }

        private static void Watch(Driver driver)
        {
            while (!driver.Stop)
            {
                if (driver.Current == null)
                {
                    Device device = Connect();
                    if (device != null)
                    {
                        IntPtr hDevice = NewHandle(device);
                        WDU_DEVICE info = new WDU_DEVICE { idVendor = driver.Match.wVendorId, idProduct = driver.Match.wProductId };
                        try
                        {
                            if (driver.Events.pfDeviceAttach(hDevice, &info, driver.Events.pUserData))
                            {
                                driver.Current = device;
                                while (!driver.Stop && IsConnected(device)) Thread.Sleep(500);
                                if (!driver.Stop) driver.Events.pfDeviceDetach(hDevice, driver.Events.pUserData);
                                driver.Current = null;
                            }
                        }
                        catch (Exception)
                        {
                            // A callback that fails leaves the device unplugged; the next check tries again.
                            driver.Current = null;
                        }
                        Forget(hDevice);
                        device.Client.Close();
                    }
                }
                for (int i = 0; i < 5 && !driver.Stop; i++) Thread.Sleep(100);
            }
        }

        private static Device Connect()
        {
            string host;
            int port;
            DeviceAddress(out host, out port);
            TcpClient client = new TcpClient();
            try
            {
                client.Connect(host, port);
                client.NoDelay = true;
                return new Device { Client = client, Stream = client.GetStream() };
            }
            catch (SocketException)
            {
                client.Close();
                return null;
            }
        }

        private static bool IsConnected(Device device)
        {
            if (device.Lost) return false;
            lock (device.Sync)
            {
                try
                {
                    Socket s = device.Client.Client;
                    return !(s.Poll(0, SelectMode.SelectRead) && s.Available == 0);
                }
                catch (Exception)
                {
                    return false;
                }
            }
        }

        /// <summary>
        /// The interface and alternate setting are ignored here and only the handle is checked,
        /// whereas the library selects that setting on the device.
        /// </summary>
        public static uint WDU_SetInterface(IntPtr hDevice, uint dwInterfaceNum, uint dwAlternateSetting)
        {
            return Lookup<Device>(hDevice) != null ? WD_STATUS_SUCCESS : WD_INVALID_HANDLE;
        }

        public static uint WDU_ResetPipe(IntPtr hDevice, uint dwPipeNum)
        {
            Device device = Lookup<Device>(hDevice);
            if (device == null) return WD_INVALID_HANDLE;
            return Exchange(device, 2, dwPipeNum, null, 0, 0, 1000, out _);
        }

        /// <summary>
        /// One bulk transfer: fRead reads up to dwBufferSize bytes from the pipe into pBuffer,
        /// otherwise writes dwBufferSize bytes of pBuffer to it.
        /// </summary>
        public static uint WDU_TransferBulk(IntPtr hDevice, uint dwPipeNum, bool fRead, byte* pBuffer, uint dwBufferSize, out uint pdwBytesTransferred, uint dwTimeout)
        {
            pdwBytesTransferred = 0;
            Device device = Lookup<Device>(hDevice);
            if (device == null) return WD_INVALID_HANDLE;
            return Exchange(device, fRead ? (byte)1 : (byte)0, dwPipeNum, pBuffer, dwBufferSize, dwBufferSize, dwTimeout, out pdwBytesTransferred);
        }

        // Request: op (0 write, 1 read, 2 reset), pipe, length and timeout (4 bytes each, high byte
        // first), then the data of a write. Reply: status and length (4 bytes each), then the data
        // of a read.
        private static uint Exchange(Device device, byte op, uint pipe, byte* buffer, uint size, uint length, uint timeout, out uint transferred)
        {
            transferred = 0;
            lock (device.Sync)
            {
                try
                {
                    byte[] head = new byte[10];
                    head[0] = op;
                    head[1] = (byte)pipe;
                    Wire.PutUInt(head, 2, length);
                    Wire.PutUInt(head, 6, timeout);
                    device.Stream.Write(head, 0, head.Length);
                    if (op == 0 && size > 0)
                    {
                        byte[] data = new byte[size];
                        Marshal.Copy((IntPtr)buffer, data, 0, (int)size);
                        device.Stream.Write(data, 0, data.Length);
                    }
                    // A timeout of 0, which the library treats as waiting without limit, waits at
                    // most 6000 ms here, because the socket read allows the larger of the timeout
                    // and 1000, plus 5000 ms; a 3000 ms timeout allows 8000 ms.
                    device.Client.ReceiveTimeout = (int)Math.Max(timeout, 1000) + 5000;
                    byte[] reply = Wire.ReadExactly(device.Stream, 8);
                    uint status = Wire.GetUInt(reply, 0);
                    uint count = Wire.GetUInt(reply, 4);
                    if (op == 1)
                    {
                        byte[] data = Wire.ReadExactly(device.Stream, (int)count);
                        uint n = Math.Min(count, size);
                        if (n > 0) Marshal.Copy(data, 0, (IntPtr)buffer, (int)n);
                        transferred = n;
                    }
                    else
                    {
                        transferred = count;
                    }
                    return status;
                }
                catch (Exception)
                {
                    device.Lost = true;
                    return WD_OPERATION_FAILED;
                }
            }
        }
    }
}
