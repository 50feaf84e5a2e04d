/*
 * Dispatch-only COM event interface with four parameterless notifications for USB attach, detach,
 * power and streaming changes.
 */
using System.Runtime.InteropServices;

[InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIDispatch), GuidAttribute("FDF7311A-4DDC-476c-B403-5695718E2A45")]
public interface IUsbEvent
{
	void Attached();
	void Detached();
	void PowerChanged();
	void StreamingTerminated();
};
