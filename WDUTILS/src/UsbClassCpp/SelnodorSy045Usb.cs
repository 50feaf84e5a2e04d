/*
 * Wraps a USB device driver behind IUsbService and raises COM-visible events for attach, detach,
 * power change, streaming end and received images. Every field is static, so all instances share
 * one handle, one decoder, one pair of unmanaged bulk buffers and one streaming thread. Each
 * constructor runs Init, which allocates a fresh set of these and makes the newest instance the
 * one that raises events and frees resources. The Fire*Event methods raise events on the UI thread
 * of the control behind g_hWnd when there is one. StreamingStart launches a background thread, and
 * StreamingStop resets the driver, waits for EndOfStreaming, then aborts and joins that thread.
 */
using System;
using System.Drawing;
using System.Threading;
using System.Runtime.InteropServices;
using WD_UTILS;
using UsbStreaming;

namespace UsbClassCpp
{
    [Guid("91CB70D6-446A-4b8c-9C3D-26EFCA726469"), ComSourceInterfaces(typeof(IUsbEvent))]
    public partial class SelnodorSy045Usb : IUsbService, IDisposable
    {
        private static int WIDTH_PIXELS = 320;
        private static int HEIGHT_PIXELS = 240;
        private static int TOTAL_PIXELS = WIDTH_PIXELS * HEIGHT_PIXELS;
        /// <summary>
        /// 320 * 240 = 76800 pixels, times 8 gives 614400 bytes, the same size as the send buffer.
        /// </summary>
        private static int RECV_BULK_BUF_SIZE = TOTAL_PIXELS * 8;
        private static int SEND_BULK_BUF_SIZE = 614400;

        /// <summary>
        /// Passed to initDriver; ReinitDriver falls back to this stored value when given
        /// IntPtr.Zero while the driver is up.
        /// </summary>
        private static IntPtr Handle;
        /// <summary>
        /// True only after initDriver returned 0; while false, Read and Write return -1 without
        /// calling the driver.
        /// </summary>
        private static bool DriverInitialized;

        /// <summary>
        /// Created by Init and destroyed by UninitResource, together with Ut.
        /// </summary>
        private unsafe static StreamingDecoder* Strm;
        /// <summary>
        /// All state is static and shared by every instance. Init points Instance at the latest
        /// constructed object, so only that object raises events and frees the shared blocks.
        /// </summary>
        private static SelnodorSy045Usb Instance;
        private unsafe static WdUtil* Ut;

        private unsafe static byte* RecvBufferBulk;
        private unsafe static byte* SendBufferBulk;

        /// <summary>
        /// Read and set under SyncFlags in StreamingStart; StreamingStop clears it only after the
        /// thread has been joined.
        /// </summary>
        private static bool InStreaming;
        /// <summary>
        /// Both are set to 0 by each Init.
        /// </summary>
        private static int Wp, Rp;
        private static DateTime TimeThatBmpWasSent;

        private static Thread StreamingThread;
        /// <summary>
        /// Created unsignaled; as a manual-reset event it stays set after SetDecodeSignal until
        /// something resets it.
        /// </summary>
        private static ManualResetEvent DecodeSignal;
        private static ReaderWriterLock RwLock;
        /// <summary>
        /// Volatile because StreamingStop polls these flags from a thread other than the one
        /// streaming.
        /// </summary>
        private static volatile bool EndOfStreaming;
        private static volatile bool EndOfReceive;
        private static volatile bool EndOfDecode;

        /// <summary>
        /// Each Init replaces both lock objects, so callers lock the objects from the latest
        /// construction.
        /// </summary>
        private static object SyncUsb;
        private static object SyncFlags;

        #region "Internal Functions"

        private static void AttachCall()
        {
            // Parameterless static wrappers, so Control.Invoke can run them through a
            // MethodInvoker.
            Instance.OnAttached();
        }

        private static void DetachCall()
        {
            Instance.OnDetached();
        }

        private static void PowerChangeCall()
        {
            Instance.OnPowerChanged();
        }

        #endregion

        #region "Event Definition"

        public virtual event UsbSimpleEventHandler Attached;

        protected virtual void OnAttached()
        {
            // Copying to a local keeps a concurrent unsubscribe from turning the delegate null
            // between the check and the call.
            UsbSimpleEventHandler handler = Attached;
            if (handler != null)
                handler();
        }

        public virtual event UsbSimpleEventHandler Detached;

        protected virtual void OnDetached()
        {
            UsbSimpleEventHandler handler = Detached;
            if (handler != null)
                handler();
        }

        public virtual event UsbSimpleEventHandler PowerChanged;

        protected virtual void OnPowerChanged()
        {
            UsbSimpleEventHandler handler = PowerChanged;
            if (handler != null)
                handler();
        }

        public virtual event UsbSimpleEventHandler StreamingTerminated;

        protected virtual void OnStreamingTerminated()
        {
            UsbSimpleEventHandler handler = StreamingTerminated;
            if (handler != null)
                handler();
        }

        public virtual event ImageReceivedEventHandler ImageReceived;

        protected virtual void OnImageReceived(Bitmap bmp)
        {
            ImageReceivedEventHandler handler = ImageReceived;
            if (handler != null)
                handler(bmp);
        }

        #endregion

        #region "Public Static Properties"

        public static Thread PreviousThread;

        public static int PreviousThreadId;

        public static int PrevDirection;

        public static ThreadPriority ThPriority;

        #endregion

        #region "Public Static Functions"

        public static void FireAttachEvent()
        {
            System.Windows.Forms.Control ctl = null;
            try
            {
                // FromHandle returns null when g_hWnd is not a control in this process, and the
                // event is then raised on the calling thread. Invoke blocks until the UI thread
                // has run the handlers. Only when the window is gone before Invoke could run them
                // does the catch raise the handlers on the calling thread; a handler's own
                // exception goes to the caller.
                ctl = System.Windows.Forms.Control.FromHandle(g_hWnd);
                if (ctl != null)
                    ctl.Invoke(new System.Windows.Forms.MethodInvoker(AttachCall));
                else
                    Instance.OnAttached();
            }
            catch (Exception) when (ctl != null && !ctl.IsHandleCreated)
            {
                Instance.OnAttached();
            }
        }

        public static void FireDetachEvent()
        {
            System.Windows.Forms.Control ctl = null;
            try
            {
                ctl = System.Windows.Forms.Control.FromHandle(g_hWnd);
                if (ctl != null)
                    ctl.Invoke(new System.Windows.Forms.MethodInvoker(DetachCall));
                else
                    Instance.OnDetached();
            }
            catch (Exception) when (ctl != null && !ctl.IsHandleCreated)
            {
                Instance.OnDetached();
            }
        }

        public static void FirePowerChangeEvent()
        {
            System.Windows.Forms.Control ctl = null;
            try
            {
                ctl = System.Windows.Forms.Control.FromHandle(g_hWnd);
                if (ctl != null)
                    ctl.Invoke(new System.Windows.Forms.MethodInvoker(PowerChangeCall));
                else
                    Instance.OnPowerChanged();
            }
            catch (Exception) when (ctl != null && !ctl.IsHandleCreated)
            {
                Instance.OnPowerChanged();
            }
        }

        /// <summary>
        /// Throws ObjectDisposedException once UninitResource has closed the event.
        /// </summary>
        public static void SetDecodeSignal()
        {
            DecodeSignal.Set();
        }

        /// <summary>
        /// Takes SyncUsb and keeps it until SyncUsbExit, so each call must be paired with an exit
        /// whatever it returns. It sleeps 1 ms, records the thread id and returns true only when
        /// the caller differs from the last thread that entered. For example, thread 5 then thread
        /// 7 gives true, and thread 7 again gives false. Monitor is reentrant, so the same thread
        /// may enter twice.
        /// </summary>
        public static bool SyncUsbEnter()
        {
            bool retVal = false;
            Monitor.Enter(SyncUsb);
            Thread tCur = Thread.CurrentThread;
            if (tCur.ManagedThreadId != PreviousThreadId)
            {
                Thread.Sleep(1);
                PreviousThreadId = tCur.ManagedThreadId;
                retVal = true;
            }
            return retVal;
        }

        public static void SyncUsbExit()
        {
            Monitor.Exit(SyncUsb);
        }

        public static void SyncForFlagEnter()
        {
            Monitor.Enter(SyncFlags);
        }

        public static void SyncForFlagExit()
        {
            Monitor.Exit(SyncFlags);
        }

        private static void FireImageReceivedEvent(Bitmap bmp)
        {
            Instance.OnImageReceived(bmp);
        }

        #endregion

        unsafe private void Init()
        {
            // Overwrites the static pointers, so every instance now uses these new objects.
            Ut = createWdUtil();
            Strm = createStreamingDecoder(true);

            // AllocHGlobal memory is not zeroed. These blocks are freed only through
            // Dispose(true) of the latest instance.
            RecvBufferBulk = (byte*)Marshal.AllocHGlobal(RECV_BULK_BUF_SIZE);
            SendBufferBulk = (byte*)Marshal.AllocHGlobal(SEND_BULK_BUF_SIZE);

            DecodeSignal = new ManualResetEvent(false);
            RwLock = new ReaderWriterLock();

            SyncUsb = new object();
            SyncFlags = new object();
            // From here on, the Fire*Event methods raise events on this object's handlers.
            Instance = this;
            Wp = Rp = 0;
        }

        public SelnodorSy045Usb(IntPtr _handle)
        {
            Handle = _handle;
            Init();
            // A return of 0 from initDriver is treated as success.
            if (initDriver(Handle) == 0)
                DriverInitialized = true;
            else
                DriverInitialized = false;
        }

        /// <summary>
        /// Leaves the driver uninitialized; ReinitDriver must succeed before Read or Write return
        /// anything but -1.
        /// </summary>
        public SelnodorSy045Usb() //constructor
        {
            Handle = IntPtr.Zero;
            Init();
            DriverInitialized = false;
        }

        unsafe private void UninitResource()
        {
            // An earlier instance leaves the blocks to the latest one; a second call finds them gone.
            if (Instance != this || Ut == null)
                return;
            // Both pointers are set to null below so that no later code frees them twice.
            Marshal.FreeHGlobal((IntPtr)SendBufferBulk);
            Marshal.FreeHGlobal((IntPtr)RecvBufferBulk);
            SendBufferBulk = RecvBufferBulk = null;
            DecodeSignal.Close();
            if (Strm != null)
                destroyStreamingDecoder(Strm);
            if (Ut != null)
                destroyWdUtil(Ut);
            Strm = null;
            Ut = null;
        }

        #region "IUsbService Interface"

        /// <summary>
        /// buf must point to at least size writable bytes; it is passed on as a raw pointer.
        /// </summary>
        unsafe virtual public int Read(IntPtr buf, int size, int timeout)
        {
            if (DriverInitialized)
                return _read((byte*)buf.ToPointer(), size, timeout);
            else
                return -1;
        }

        unsafe virtual public int Write(IntPtr buf, int size, int timeout)
        {
            if (DriverInitialized)
                return _write((byte*)buf.ToPointer(), size, timeout);
            else
                return -1;
        }

        /// <summary>
        /// Unlike Read and Write, this does not check DriverInitialized.
        /// </summary>
        virtual public int BytesReceived()
        {
            return _BytesReceived();
        }

        virtual public int BytesTransmitted()
        {
            return _BytesTransmitted();
        }

        /// <summary>
        /// Returns true when initDriver failed and false on success. The zero-handle fallback
        /// applies only when the driver was up. Otherwise IntPtr.Zero is stored and passed as
        /// given. After uninitDriver it waits 200 ms before initializing again.
        /// </summary>
        virtual public bool ReinitDriver(IntPtr _handle)
        {
            if (DriverInitialized)
            {
                uninitDriver();
                if (_handle == IntPtr.Zero)
                    _handle = Handle;
                Thread.Sleep(200);
            }

            Handle = _handle;

            if (initDriver(Handle) == 0)
                DriverInitialized = true;
            else
                DriverInitialized = false;

            return !DriverInitialized;
        }

        virtual public void UninitDriver()
        {
            if (DriverInitialized)
            {
                uninitDriver();
                DriverInitialized = false;
            }
        }

        /// <summary>
        /// Maps a 0 result from resetReadPipe to true and any other result to false; ResetWritePipe
        /// does the same.
        /// </summary>
        virtual public bool ResetReadPipe()
        {
            bool retVal;
            if (resetReadPipe() == 0)
                retVal = true;
            else
                retVal = false;
            return retVal;
        }

        virtual public bool ResetWritePipe()
        {
            bool retVal;
            if (resetWritePipe() == 0)
                retVal = true;
            else
                retVal = false;
            return retVal;
        }

        #endregion

        #region "ImageReceived Service"

        /// <summary>
        /// Returns false only when this call started the thread. It returns true when the device is
        /// not DS_READY, when streaming was already on, or when another caller started streaming
        /// between the two flag checks.
        /// </summary>
        virtual public bool StreamingStart()
        {
            bool bRet = true;

            Monitor.Enter(SyncFlags);
            bool localFlagInStreaming = InStreaming;
            Monitor.Exit(SyncFlags);

            if (DeviceStatus() == DeviceStatusEnum.DS_READY
                    && !localFlagInStreaming)
            {
                bRet = false;

                // Set flag first
                Monitor.Enter(SyncFlags);
                // Both flags are set before the thread starts, so the new thread begins with
                // InStreaming true and EndOfStreaming false. A caller that set InStreaming since
                // the check above has started the thread already.
                localFlagInStreaming = InStreaming;
                InStreaming = true;
                EndOfStreaming = false;
                Monitor.Exit(SyncFlags);
                if (localFlagInStreaming)
                    return true;

                // A background thread, so it does not keep the process alive at exit.
                StreamingThread = new Thread(new ThreadStart(SelnodorSy045Usb.ImageStreamingThreadProc));
                StreamingThread.IsBackground = true;
                StreamingThread.Start();
            }
            return bRet;
        }

        virtual public void StreamingStop()
        {
            Monitor.Enter(SyncFlags);
            bool localFlagInStreaming = InStreaming;
            Monitor.Exit(SyncFlags);

            // Does nothing unless streaming is on and EndOfStreaming is still false.
            if (localFlagInStreaming && !EndOfStreaming)
            {
                // After resetAll(true), it polls every 100 ms with no time limit and returns only
                // once EndOfStreaming becomes true.
                resetAll(true);

                if (!EndOfStreaming)
                {
                    do
                    {
                        Thread.Sleep(100);
                    } while (!EndOfStreaming);
                }

                // Abort and a join of at most 7000 ms follow, so the thread has ended, or the wait
                // has run out, before InStreaming is cleared.
                StreamingThread.Abort();
                StreamingThread.Join(7000);
                InStreaming = false;
            }
        }

        #endregion

        /// <summary>
        /// With disposing false nothing is released; the shared blocks are freed only through
        /// Dispose().
        /// </summary>
        unsafe virtual protected void Dispose(bool disposing)
        {
            if (disposing)
            {
                UninitResource();
            }
        }

        public void Dispose()
        {
            Dispose(true);
            // Dispose(true) has already released the resources, so finalization is suppressed.
            GC.SuppressFinalize(this);
        }
    }
}
