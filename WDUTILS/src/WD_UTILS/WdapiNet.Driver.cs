using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using wdapi_dotnet;

namespace WD_UTILS
{
    public enum DeviceStatusEnum
    {
        DS_Closed,
        DS_Opened,
        DS_Openning,
        DS_READY
    }

    /// <summary>
    /// The per-driver context the callbacks get as user data: the device handle at offset 8 and
    /// the status of setting its interface at offset 16.
    /// </summary>
    [StructLayout(LayoutKind.Explicit, Size = 24)]
    public struct DEVICE_CONTEXT
    {
        [FieldOffset(0)] public IntPtr hDriver;
        [FieldOffset(8)] public IntPtr hDev;
        [FieldOffset(16)] public uint dwStatus;
        [FieldOffset(20)] public byte ucInterfaceNum;
        [FieldOffset(21)] public byte ucAlternateSetting;
    }

    /// <summary>Driver state shared by the callbacks and the transfers.</summary>
    internal static class DriverState
    {
        public static volatile DeviceStatusEnum DeviceStatus = DeviceStatusEnum.DS_Closed;
        public static volatile bool DeviceAttached;
        public static uint ReceivedBytes;
        public static uint TransmittedBytes;
    }

    unsafe partial class WdapiNet
    {
        private const ushort VENDOR_ID = 0x0B1E;
        private const ushort PRODUCT_ID = 0x0045;
        private const uint WRITE_PIPE = 0x02;
        private const uint READ_PIPE = 0x81;
        private const uint STREAMING_PIPE = 0x83;

        private IntPtr hDriver;
        private DEVICE_CONTEXT* Context;

        private IntPtr DeviceHandle
        {
            get { return Context != null ? Context->hDev : IntPtr.Zero; }
        }

        /// <summary>
        /// Starts the driver for the window <paramref name="handle"/>, called on the window's
        /// thread: that thread runs the attach and detach events. The byte counts start again
        /// from 0.
        /// </summary>
        public virtual uint InitDriver(IntPtr handle)
        {
            // A control of the calling thread (the window's) runs the events there; it is made
            // here rather than looked up, since a window handle can name a window already gone.
            FormSynchronizer = new Control();
            IntPtr created = FormSynchronizer.Handle;
            Context = (DEVICE_CONTEXT*)Marshal.AllocHGlobal(sizeof(DEVICE_CONTEXT));
            *Context = new DEVICE_CONTEXT();
            MatchTable = new WDU_MATCH_TABLE[] { new WDU_MATCH_TABLE { wVendorId = VENDOR_ID, wProductId = PRODUCT_ID } };
            EventTable = new WDU_EVENT_TABLE
            {
                pfDeviceAttach = DeviceAttach,
                pfDeviceDetach = DeviceDetach,
                pfPowerChange = PowerChange,
                pUserData = (IntPtr)Context
            };
            DriverState.DeviceStatus = DeviceStatusEnum.DS_Opened;
            DriverState.ReceivedBytes = DriverState.TransmittedBytes = 0;
            uint status = wdu_lib_decl.WDU_Init(out hDriver, MatchTable, (uint)MatchTable.Length, ref EventTable);
            Context->hDriver = hDriver;
            return status;
        }

        public virtual void UninitDriver()
        {
            if (hDriver != IntPtr.Zero)
                wdu_lib_decl.WDU_Uninit(hDriver);
            hDriver = IntPtr.Zero;
            if (Context != null)
                Marshal.FreeHGlobal((IntPtr)Context);
            Context = null;
            DriverState.DeviceStatus = DeviceStatusEnum.DS_Closed;
            if (FormSynchronizer != null)
                FormSynchronizer.Dispose();
        }

        public virtual int ResetDevice()
        {
            return ResetPipe(0);
        }

        public virtual int ResetStreamingPipe()
        {
            return ResetPipe(STREAMING_PIPE);
        }

        public virtual int ResetReadPipe()
        {
            return ResetPipe(READ_PIPE);
        }

        public virtual int ResetWritePipe()
        {
            return ResetPipe(WRITE_PIPE);
        }

        private int ResetPipe(uint pipe)
        {
            if (DeviceHandle == IntPtr.Zero)
                return (int)wdu_lib_decl.WD_DEVICE_NOT_FOUND;
            return (int)wdu_lib_decl.WDU_ResetPipe(DeviceHandle, pipe);
        }

        /// <summary>Reads up to size bytes; a shorter transfer leaves the rest of buf zero.</summary>
        public virtual uint ReadBulk(IntPtr buf, uint size, uint timeout)
        {
            return Read(READ_PIPE, (byte*)buf, size, timeout);
        }

        private uint Read(uint pipe, byte* buf, uint size, uint timeout)
        {
            if (DeviceHandle == IntPtr.Zero)
                return wdu_lib_decl.WD_DEVICE_NOT_FOUND;
            uint got;
            uint status = wdu_lib_decl.WDU_TransferBulk(DeviceHandle, pipe, true, buf, size, out got, timeout);
            for (uint i = got; i < size; i++)
                buf[i] = 0;
            DriverState.ReceivedBytes += got;
            return status;
        }

        /// <summary>
        /// Reads <paramref name="pages"/> pages of <paramref name="size"/> bytes each from the
        /// streaming pipe, one after another into buf; a break signal ends it between pages.
        /// </summary>
        public virtual uint ReadBulk2(byte* buf, uint size, short pages, uint timeout)
        {
            uint status = 0;
            for (short page = 0; page < pages; page++)
            {
                if (BreakSignal != 0)
                    return wdu_lib_decl.WD_OPERATION_FAILED;
                CurrentPage = page;
                status = Read(STREAMING_PIPE, buf + (long)page * size, size, timeout);
                if (status != 0)
                    break;
            }
            return status;
        }

        public virtual uint WriteBulk(IntPtr buf, uint size, uint timeout)
        {
            if (DeviceHandle == IntPtr.Zero)
                return wdu_lib_decl.WD_DEVICE_NOT_FOUND;
            uint sent;
            uint status = wdu_lib_decl.WDU_TransferBulk(DeviceHandle, WRITE_PIPE, false, (byte*)buf, size, out sent, timeout);
            DriverState.TransmittedBytes += sent;
            return status;
        }

        /// <summary>Finishes opening an attached device: 0 once it is ready for transfers.</summary>
        public virtual int StartBulkRead()
        {
            if (DeviceHandle != IntPtr.Zero && DriverState.DeviceStatus == DeviceStatusEnum.DS_Openning)
                DriverState.DeviceStatus = DeviceStatusEnum.DS_READY;
            return DriverState.DeviceStatus == DeviceStatusEnum.DS_READY ? 0 : -1;
        }
    }
}
