using System;

namespace WD_UTILS
{
	public interface IWdapi
	{
		unsafe DeviceStatusEnum GetDeviceStatus();
		uint InitDriver(IntPtr handle);
		void UninitDriver();
		/// <summary>
		/// WDU_ResetPipe macro - Resets the default endpoint attached to the device
		/// </summary>
		int ResetDevice();
		int ResetStreamingPipe();
		int ResetReadPipe();
		int ResetWritePipe();
		/// <summary>
		/// The buffer must stay pinned and valid for at least size bytes during the call.
		/// </summary>
		uint ReadBulk(IntPtr buf, uint size, uint timeout);

		/// <summary>
		/// Read pages
		/// continuance
		/// </summary>
		unsafe uint ReadBulk2(byte* buf,uint size, short pages, uint timeout);
		uint WriteBulk(IntPtr buf, uint size, uint timeout);
		int StartBulkRead();	
		short GetCurrentPage();
		void SetBreakSignal(sbyte value);

		sbyte GetBreakSignal();
		uint GetTransmitBytes();
		uint GetReceiveBytes();
	};
}
