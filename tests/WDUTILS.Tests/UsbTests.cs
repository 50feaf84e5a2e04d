using System;
using System.Drawing;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;
using UsbClassCpp;
using Xunit;

public class UsbTests : IDisposable
{
    private readonly Splicer splicer = new Splicer();
    private SelnodorSy045Usb usb;
    private int attached, detached;

    private void Open()
    {
        usb = new SelnodorSy045Usb(IntPtr.Zero);
        usb.Attached += () => attached++;
        usb.Detached += () => detached++;
    }

    public void Dispose()
    {
        if (usb != null) { usb.UninitDriver(); usb.Dispose(); }
        splicer.Dispose();
    }

    private int Transfer(byte[] data, bool write)
    {
        // Pinning keeps the array at a fixed address while native code uses it. The asserts treat
        // 0 as success and -1 as failure.
        GCHandle pin = GCHandle.Alloc(data, GCHandleType.Pinned);
        try
        {
            return write ? usb.Write(pin.AddrOfPinnedObject(), data.Length, 1000) : usb.Read(pin.AddrOfPinnedObject(), data.Length, 1000);
        }
        finally
        {
            pin.Free();
        }
    }

    /// <summary>
    /// The layout is 'C', 'M', the type byte, the key length, four zero bytes, then the ASCII key
    /// from offset 8. For example, Frame(3, "K05") is 11 bytes.
    /// </summary>
    private static byte[] Frame(byte type, string key)
    {
        byte[] frame = new byte[8 + key.Length];
        frame[0] = (byte)'C'; frame[1] = (byte)'M'; frame[2] = type; frame[3] = (byte)key.Length;
        Encoding.ASCII.GetBytes(key, 0, key.Length, frame, 8);
        return frame;
    }

    [Fact]
    public void DataRequestReadsTheDeviceFileAndCountsTheBytes()
    {
        File.WriteAllBytes(Path.Combine(splicer.Folder, "K05.bin"), new byte[] { 1, 2, 3, 4 });
        splicer.PlugIn();
        Open();
        Assert.True(Splicer.WaitFor(() => attached == 1));

        byte[] ack = new byte[8];
        Assert.Equal(0, Transfer(Frame(3, "K05"), true));
        Assert.Equal(0, Transfer(ack, false));
        Assert.Equal(new byte[] { (byte)'R', (byte)'L', 0, 1, 0, 0, 0, 0 }, ack);
        Assert.Equal(0, Transfer(Frame(4, ""), true));
        byte[] reply = new byte[6];
        Assert.Equal(0, Transfer(reply, false));

        Assert.Equal(new byte[] { 1, 2, 3, 4, 0, 0 }, reply);
        // Received counts the 8-byte ack plus the 4 file bytes, not the 6-byte buffer. Transmitted
        // counts the 11-byte "K05" frame plus the 8-byte empty frame.
        Assert.Equal(8 + 4, usb.BytesReceived());
        Assert.Equal(11 + 8, usb.BytesTransmitted());
    }

    [Fact]
    public void TransfersFailUntilTheDriverIsInitialised()
    {
        splicer.PlugIn();
        usb = new SelnodorSy045Usb();
        usb.Attached += () => attached++;
        // With the parameterless constructor and no init yet, reads fail even though the device is
        // running.
        Assert.Equal(-1, Transfer(new byte[8], false));

        // ReinitDriver returns false here, yet the attach still follows.
        Assert.False(usb.ReinitDriver(IntPtr.Zero));
        Assert.True(Splicer.WaitFor(() => attached == 1));
        Assert.Equal(0, Transfer(Frame(1, "K30"), true));

        usb.UninitDriver();
        Assert.Equal(-1, Transfer(Frame(1, "K30"), true));
    }

    [Fact]
    public void DisposingAnEarlierInstanceOrTwiceLeavesTheSharedBlocksAlone()
    {
        splicer.PlugIn();
        SelnodorSy045Usb earlier = new SelnodorSy045Usb();
        Open();
        Assert.True(Splicer.WaitFor(() => attached == 1));
        // Disposing the first instance must leave the second one able to transfer.
        earlier.Dispose();
        Assert.Equal(0, Transfer(Frame(1, "K30"), true));

        usb.UninitDriver();
        usb.Dispose();
        usb.Dispose();
        // Nulling the field keeps the class Dispose from calling UninitDriver and Dispose a third
        // time.
        usb = null;
    }

    [Fact]
    public void PluggingAndUnpluggingRaiseTheEvents()
    {
        Open();
        Assert.False(Splicer.WaitFor(() => attached > 0, 1500));
        Assert.Equal(-1, Transfer(new byte[8], false));

        splicer.PlugIn();
        Assert.True(Splicer.WaitFor(() => attached == 1));
        splicer.Unplug();
        Assert.True(Splicer.WaitFor(() => detached == 1));
        Assert.Equal(-1, Transfer(Frame(1, "K30"), true));

        splicer.PlugIn();
        Assert.True(Splicer.WaitFor(() => attached == 2));
        Assert.Equal(0, Transfer(Frame(1, "K30"), true));
    }

    [Fact]
    public void StreamingDecodesFramesUntilStopped()
    {
        // 38400 bytes is 320×240 pixels at four bits each, with the high nibble as the left pixel
        // and each level scaled by 17. So 0xF0 gives 255 then 0, and level 8 gives 136.
        byte[] frame = new byte[38400];
        frame[0] = 0xF0;                      // pixel (0,0) white, (1,0) black
        frame[38399] = 0x08;                  // pixel (319,239) level 8
        File.WriteAllBytes(Path.Combine(splicer.Folder, "stream01.bin"), frame);
        Open();
        Assert.True(usb.StreamingStart());    // no device: nothing starts

        splicer.PlugIn();
        Assert.True(Splicer.WaitFor(() => attached == 1));
        Bitmap received = null;
        int frames = 0, terminated = 0;
        usb.ImageReceived += bmp => { frames++; received = bmp; };
        usb.StreamingTerminated += () => terminated++;

        // False means streaming began. The handlers are attached first so no frame is missed.
        Assert.False(usb.StreamingStart());
        Assert.True(usb.StreamingStart());    // already streaming
        Assert.True(Splicer.WaitFor(() => frames >= 2));
        usb.StreamingStop();

        // The event has fired once by the time StreamingStop returns.
        Assert.Equal(1, terminated);
        Assert.Equal(new Size(320, 240), received.Size);
        Assert.Equal(Color.FromArgb(255, 255, 255), received.GetPixel(0, 0));
        Assert.Equal(Color.FromArgb(0, 0, 0), received.GetPixel(1, 0));
        Assert.Equal(Color.FromArgb(136, 136, 136), received.GetPixel(319, 239));
        Assert.False(usb.StreamingStart());   // can start again
        usb.StreamingStop();
    }
}
