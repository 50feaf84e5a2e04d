// Example of the USB library: opens the splicer, asks for one data key and prints the reply,
// then streams and saves two received frames as PNG files.
//   mono UsbExample.exe [KEY] [LENGTH] [OUTPUT_FOLDER]     (defaults: K18 38 .)
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;
using System.Windows.Forms;
using UsbClassCpp;

public static class Program
{
    [STAThread]
    public static int Main(string[] args)
    {
        string key = args.Length > 0 ? args[0] : "K18";
        int length = args.Length > 1 ? int.Parse(args[1]) : 38;
        string folder = args.Length > 2 ? args[2] : ".";
        int frames = 0, result = 1;

        Form window = new Form { ShowInTaskbar = false, Text = "UsbExample" };
        SelnodorSy045Usb usb = null;
        Timer start = new Timer { Interval = 200 };
        window.Shown += (s, e) =>
        {
            usb = new SelnodorSy045Usb(window.Handle);
            usb.Attached += () => { Console.WriteLine("attached"); start.Start(); };
            usb.ImageReceived += bmp =>
            {
                int n = ++frames;
                if (n > 2) return;
                string file = Path.Combine(folder, "frame" + n + ".png");
                bmp.Save(file, ImageFormat.Png);
                Console.WriteLine("saved " + file + " (" + bmp.Width + " x " + bmp.Height + ")");
                if (n == 2) window.BeginInvoke(new MethodInvoker(() => { usb.StreamingStop(); result = 0; window.Close(); }));
            };
            usb.StreamingTerminated += () => Console.WriteLine("streaming terminated");
        };
        start.Tick += (s, e) =>
        {
            start.Stop();
            byte[] reply = Request(usb, key, length);
            if (reply == null)
            {
                Console.WriteLine("no reply to " + key);
                window.Close();
                return;
            }
            Console.WriteLine(key + ": " + BitConverter.ToString(reply));
            Console.WriteLine(key + " as text: " + Encoding.ASCII.GetString(reply).Replace('\0', ' '));
            if (usb.StreamingStart())
            {
                Console.WriteLine("streaming did not start");
                window.Close();
            }
        };
        window.FormClosed += (s, e) => { if (usb != null) { usb.UninitDriver(); usb.Dispose(); } };
        Application.Run(window);
        return result;
    }

    // A data request: "CM" type 3 with the key, the acknowledge, "CM" type 4, then the data.
    private static byte[] Request(SelnodorSy045Usb usb, string key, int length)
    {
        byte[] frame = new byte[8 + key.Length];
        frame[0] = (byte)'C'; frame[1] = (byte)'M'; frame[2] = 3; frame[3] = (byte)key.Length;
        Encoding.ASCII.GetBytes(key, 0, key.Length, frame, 8);
        byte[] ack = new byte[8];
        if (Transfer(usb, frame, true) != 0 || Transfer(usb, ack, false) != 0 || ack[3] != 1) return null;
        byte[] fetch = { (byte)'C', (byte)'M', 4, 0, 0, 0, 0, 0 };
        byte[] reply = new byte[length];
        if (Transfer(usb, fetch, true) != 0 || Transfer(usb, reply, false) != 0) return null;
        return reply;
    }

    private static int Transfer(SelnodorSy045Usb usb, byte[] data, bool write)
    {
        GCHandle pin = GCHandle.Alloc(data, GCHandleType.Pinned);
        try
        {
            IntPtr p = pin.AddrOfPinnedObject();
            return write ? usb.Write(p, data.Length, 2000) : usb.Read(p, data.Length, 2000);
        }
        finally
        {
            pin.Free();
        }
    }
}
