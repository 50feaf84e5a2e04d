// The splicer stand-in (stubs/README.md): a plain program that plays the splicer over TCP for the
// USB stand-in (stubs/wdapi_dotnet). It answers from the files in DATA_DIR, so every answer is
// input that a person made. Started as: mono SplicerDevice.exe DATA_DIR [PORT] (default 47150).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using wdapi_dotnet;

/// <summary>
/// Main fills a 4 MiB flash image from flash.mot, writes its port to a file named listening in the
/// data directory, and then serves one connection at a time, clearing queued replies at each new
/// one. Writes act as commands that push replies onto a shared queue, and reads on other pipes take
/// from it, waiting at most two seconds; reads on pipe 0x83 instead cycle through the stream*.bin
/// files in name order. A CM write of one type checks that KEY.bin exists and a later one queues
/// its bytes, another has the next write saved as KEY.received, and another logs the key to
/// commands.log. A write whose first byte is zero drives the flash commands, which can blank a
/// sector to 0xFF, have the next write land in a sector, or queue bytes read from the image.
/// </summary>
public static class SplicerDevice
{
    private const uint Success = 0, TimedOut = 0x20000015;
    private const byte StreamPipe = 0x83;
    private const int FlashSize = 4194304, ModelAddress = 3866576, VersionAddress = 3866592;

    private static string dataDir;
    private static readonly Queue<byte[]> replies = new Queue<byte[]>();
    private static string fetchKey, receiveKey;
    private static int writeSector = -1;
    private static int streamIndex;
    private static byte[] flash;

    public static int Main(string[] args)
    {
        if (args.Length < 1)
        {
            Console.Error.WriteLine("usage: SplicerDevice DATA_DIR [PORT]");
            return 2;
        }
        dataDir = args[0];
        int port = args.Length > 1 ? int.Parse(args[1]) : 47150;
        flash = LoadFlash(Path.Combine(dataDir, "flash.mot"));
        TcpListener listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        Console.WriteLine("splicer on 127.0.0.1:" + port + " answering from " + Path.GetFullPath(dataDir));
        File.WriteAllText(Path.Combine(dataDir, "listening"), port.ToString());
        while (true)
        {
            using (TcpClient client = listener.AcceptTcpClient())
            {
                Console.WriteLine("plugged in");
                lock (replies) replies.Clear();
                try
                {
                    Serve(client.GetStream());
                }
                catch (IOException)
                {
                }
                Console.WriteLine("unplugged");
            }
        }
    }

    // Request: op (0 write, 1 read, 2 reset), pipe, length, timeout (high byte first), then the
    // data of a write. Reply: status, length, then the data of a read.
    private static void Serve(NetworkStream stream)
    {
        while (true)
        {
            byte[] head = Wire.ReadExactly(stream, 10);
            byte op = head[0], pipe = head[1];
            int length = (int)Wire.GetUInt(head, 2);
            uint timeout = Wire.GetUInt(head, 6);
            if (op == 0)
            {
                Write(Wire.ReadExactly(stream, length));
                Reply(stream, Success, (uint)length, null);
            }
            else if (op == 1)
            {
                byte[] data = pipe == StreamPipe ? NextStreamFrame() : NextReply(timeout);
                if (data == null)
                {
                    Reply(stream, TimedOut, 0, new byte[0]);
                }
                else
                {
                    if (data.Length > length) Array.Resize(ref data, length);
                    Reply(stream, Success, (uint)data.Length, data);
                }
            }
            else
            {
                if (pipe != StreamPipe) lock (replies) replies.Clear();
                Reply(stream, Success, 0, null);
            }
        }
    }

    private static void Reply(NetworkStream stream, uint status, uint length, byte[] data)
    {
        byte[] head = new byte[8];
        Wire.PutUInt(head, 0, status);
        Wire.PutUInt(head, 4, length);
        stream.Write(head, 0, 8);
        if (data != null && data.Length > 0) stream.Write(data, 0, data.Length);
    }

    private static byte[] NextReply(uint timeout)
    {
        DateTime until = DateTime.Now.AddMilliseconds(Math.Min(timeout, 2000));
        while (true)
        {
            lock (replies)
                if (replies.Count > 0) return replies.Dequeue();
            if (DateTime.Now > until) return null;
            Thread.Sleep(10);
        }
    }

    private static void Queue(byte[] data)
    {
        lock (replies) replies.Enqueue(data);
    }

    private static readonly byte[] Ack = { (byte)'R', (byte)'L', 0, 1, 0, 0, 0, 0 };
    private static readonly byte[] Nack = { (byte)'R', (byte)'L', 0, 0, 0, 0, 0, 0 };

    private static void Write(byte[] data)
    {
        if (receiveKey != null)
        {
            File.WriteAllBytes(Path.Combine(dataDir, receiveKey + ".received"), data);
            Console.WriteLine("received " + receiveKey + " (" + data.Length + " bytes)");
            receiveKey = null;
            Queue(Ack);
        }
        else if (writeSector >= 0)
        {
            int start, size;
            if (SectorInfo(writeSector, out start, out size)) Array.Copy(data, 0, flash, start, Math.Min(size, data.Length));
            writeSector = -1;
            Queue(new byte[8]);
        }
        else if (data.Length >= 8 && data[0] == 'C' && data[1] == 'M')
        {
            Command(data[2], Encoding.ASCII.GetString(data, 8, Math.Min(data[3], data.Length - 8)));
        }
        else if (data.Length >= 8 && data[0] == 0)
        {
            Upgrade(data[1], data[3]);
        }
    }

    private static void Command(byte type, string key)
    {
        switch (type)
        {
            case 1:
                File.AppendAllText(Path.Combine(dataDir, "commands.log"), key + Environment.NewLine);
                Console.WriteLine("command " + key);
                Queue(Ack);
                break;
            case 3:
                fetchKey = File.Exists(Path.Combine(dataDir, key + ".bin")) ? key : null;
                Console.WriteLine("request " + key + (fetchKey == null ? " (none)" : ""));
                Queue(fetchKey == null ? Nack : Ack);
                break;
            case 4:
                if (fetchKey != null) Queue(File.ReadAllBytes(Path.Combine(dataDir, fetchKey + ".bin")));
                fetchKey = null;
                break;
            case 2:
                receiveKey = key;
                Queue(Ack);
                break;
            default:
                Queue(Nack);
                break;
        }
    }

    private static void Upgrade(byte command, byte sector)
    {
        int start, size;
        switch (command)
        {
            case 0xFF:
            case 0x00:
                Queue(new byte[8]);
                break;
            case 0x22:
                if (SectorInfo(sector, out start, out size)) for (int i = 0; i < size; i++) flash[start + i] = 0xFF;
                Queue(Answer(command, sector, SectorInfo(sector, out start, out size) ? (byte)0 : (byte)1));
                break;
            case 0x20:
                writeSector = SectorInfo(sector, out start, out size) ? sector : -1;
                Queue(Answer(command, sector, writeSector >= 0 ? (byte)0 : (byte)1));
                break;
            case 0x21:
                if (SectorInfo(sector, out start, out size)) Queue(flash.Skip(start).Take(size).ToArray());
                break;
            case 0x23:
                Queue(flash.Skip(ModelAddress).Take(16).ToArray());
                break;
            case 0x24:
                Queue(flash.Skip(VersionAddress).Take(16).ToArray());
                break;
            case 0x26:
                Queue(new byte[36]);
                break;
            default:
                Queue(Answer(command, sector, 1));
                break;
        }
    }

    private static byte[] Answer(byte command, byte sector, byte error)
    {
        return new byte[] { 0, command, 0, sector, 0, 0, error, 0 };
    }

    // Sectors 1-62 are 64 KiB from sector * 0x10000; 63-70 are 8 KiB from 0x3F0000.
    private static bool SectorInfo(int sector, out int start, out int size)
    {
        start = size = 0;
        if (sector >= 1 && sector <= 62) { start = sector * 0x10000; size = 0x10000; }
        else if (sector >= 63 && sector <= 70) { start = 0x3F0000 + (sector - 63) * 0x2000; size = 0x2000; }
        return size > 0;
    }

    private static byte[] NextStreamFrame()
    {
        string[] frames = Directory.GetFiles(dataDir, "stream*.bin").OrderBy(f => f, StringComparer.Ordinal).ToArray();
        if (frames.Length == 0) return null;
        Thread.Sleep(100);
        return File.ReadAllBytes(frames[streamIndex++ % frames.Length]);
    }

    /// <summary>The flash memory: blank (0xFF), with the data records (S1, S2, S3) of an S-record file.</summary>
    private static byte[] LoadFlash(string motFile)
    {
        byte[] memory = Enumerable.Repeat((byte)0xFF, FlashSize).ToArray();
        if (!File.Exists(motFile)) return memory;
        foreach (string raw in File.ReadAllLines(motFile))
        {
            string line = raw.Trim();
            if (line.Length < 4 || line[0] != 'S' || line[1] < '1' || line[1] > '3') continue;
            int addressBytes = line[1] - '0' + 1;
            int count = int.Parse(line.Substring(2, 2), NumberStyles.HexNumber);
            long address = long.Parse(line.Substring(4, addressBytes * 2), NumberStyles.HexNumber);
            for (int i = 0; i < count - addressBytes - 1; i++)
            {
                long at = address + i;
                if (at < FlashSize) memory[at] = byte.Parse(line.Substring(4 + addressBytes * 2 + i * 2, 2), NumberStyles.HexNumber);
            }
        }
        return memory;
    }
}
