/*
 * Static callbacks for attach, detach and power change keep the shared DriverState flags and a
 * DEVICE_CONTEXT handle in step. They pass notifications to the UI thread through
 * FormSynchronizer.Invoke. Instance members expose that state and two volatile fields to IWdapi
 * callers. FormSynchronizer must be set before a callback fires.
 */
using System;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using wdapi_dotnet;
using WD_UTILS;

namespace WD_UTILS
{
	//
	//Now using event table
	//
	unsafe partial class WdapiNet : IWdapi,IDisposable
	{
		/// <summary>
		/// Static so the static callbacks can reach it; Invoke runs each Fire handler on the
		/// control's thread and blocks until it returns.
		/// </summary>
		private static Control FormSynchronizer;
		private WDU_MATCH_TABLE[] MatchTable;

		private WDU_EVENT_TABLE EventTable;

		[return: MarshalAs(UnmanagedType.U1)]
		unsafe private static bool DeviceAttach(IntPtr device, 
			WDU_DEVICE* deviceInfo, IntPtr pdevctx)
		{
			DEVICE_CONTEXT* context = (DEVICE_CONTEXT*)pdevctx.ToPointer();

			// A nonzero handle means this context already holds a device, and returning false
			// refuses the new one.
			if (context->hDev != IntPtr.Zero)
			{
				DriverState.DeviceStatus = DeviceStatusEnum.DS_Opened;//"Device is in use"
				return false;
			}

			DriverState.DeviceAttached = true;
			// Listeners hear of the attach before the interface is set, so a failure below is
			// followed by a detach notification.
			FormSynchronizer.Invoke(new MethodInvoker(UsbClassCpp.SelnodorSy045Usb.FireAttachEvent));

			context->hDev = device;
			// The handle is stored before setting the interface and cleared again on a nonzero
			// status, so a later attach is not refused; the refused device is then detached.
			uint Status = wdu_lib_decl.WDU_SetInterface(context->hDev, context->ucInterfaceNum, context->ucAlternateSetting);
			context->dwStatus = Status;
			if (0 != Status)
			{
				context->hDev = IntPtr.Zero;
				DriverState.DeviceStatus = DeviceStatusEnum.DS_Opened;
				DriverState.DeviceAttached = false;
				FormSynchronizer.Invoke(new MethodInvoker(UsbClassCpp.SelnodorSy045Usb.FireDetachEvent));
				return false;
			}
			else
			{
				DriverState.DeviceStatus = DeviceStatusEnum.DS_Openning;
				return true;
			}
		}

		unsafe private static void DeviceDetach(IntPtr device, IntPtr pdevctx)
		{
			DEVICE_CONTEXT* context = (DEVICE_CONTEXT*)pdevctx.ToPointer();
			DriverState.DeviceAttached = false;

			FormSynchronizer.Invoke(new MethodInvoker(UsbClassCpp.SelnodorSy045Usb.FireDetachEvent));
			DriverState.DeviceStatus = DeviceStatusEnum.DS_Opened;
			// Clearing the handle lets a later DeviceAttach on this context be accepted.
			context->hDev = IntPtr.Zero;
		}

		[return: MarshalAs(UnmanagedType.U1)]
		private static bool PowerChange(IntPtr device, int powerState, IntPtr pdevctx)
		{
			// Any power change is handled like a detach: the flag is cleared and detach listeners
			// are notified, but the context handle is left as it was.
			DriverState.DeviceAttached = false;

			FormSynchronizer.Invoke(new MethodInvoker(UsbClassCpp.SelnodorSy045Usb.FireDetachEvent));
			return false;
		}

		private static int SetInterface(IntPtr device, uint interfaceNum, uint alternateSetting)
		{
			return (int)wdapi_dotnet.wdu_lib_decl.WDU_SetInterface(device, interfaceNum, alternateSetting);
		}

		/// <returns>DeviceStatusEnum</returns>
		public virtual DeviceStatusEnum GetDeviceStatus()
		{
			return DriverState.DeviceStatus;
		}

		public virtual short GetCurrentPage()
		{
			return CurrentPage;
		}

		public virtual void SetBreakSignal(sbyte value)
		{
			BreakSignal = value;
		}

		public virtual sbyte GetBreakSignal()
		{
			return BreakSignal;
		}

		public virtual uint GetTransmitBytes()
		{
			return DriverState.TransmittedBytes;
		}

		public virtual uint GetReceiveBytes()
		{
			return DriverState.ReceivedBytes;
		}

		/// <summary>
		/// Volatile, so each read sees the latest write from another thread without a lock.
		/// </summary>
		private volatile short CurrentPage;
		private volatile sbyte BreakSignal;

		#region IDisposable

		/// <summary>
		/// Left empty, so Dispose only suppresses finalization.
		/// </summary>
		protected virtual void Dispose([MarshalAs(UnmanagedType.U1)]
		bool t)
		{
		}

		public void Dispose()
		{
			Dispose(true);
			GC.SuppressFinalize(this);
		}
		#endregion
	}
}
