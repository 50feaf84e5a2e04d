// The framing the USB stand-in and the splicer stand-in share (stubs/README.md): numbers of 4
// bytes, high byte first, and whole reads from the connection. SplicerDevice compiles this file too.
using System.IO;

namespace wdapi_dotnet
{
    internal static class Wire
    {
        public static byte[] ReadExactly(Stream stream, int count)
        {
            byte[] data = new byte[count];
            int done = 0;
            while (done < count)
            {
                int n = stream.Read(data, done, count - done);
                if (n <= 0) throw new IOException("device closed");
                done += n;
            }
            return data;
        }

        public static void PutUInt(byte[] b, int offset, uint value)
        {
            b[offset] = (byte)(value >> 24);
            b[offset + 1] = (byte)(value >> 16);
            b[offset + 2] = (byte)(value >> 8);
            b[offset + 3] = (byte)value;
        }

        public static uint GetUInt(byte[] b, int offset)
        {
            return (uint)(b[offset] << 24 | b[offset + 1] << 16 | b[offset + 2] << 8 | b[offset + 3]);
        }
    }
}
