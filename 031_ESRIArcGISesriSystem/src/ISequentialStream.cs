/*
 * The standard COM sequential stream interface, matched by its GUID, with its remote read and
 * write calls.
 */
using System.Runtime.InteropServices;
using ESRI.ArcGIS;

namespace ESRI.ArcGIS.esriSystem
{

	[ComImport]
	[Guid("0c733a30-2a1c-11ce-ade5-00aa0044773d")]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface ISequentialStream
	{
		/// <summary>
		/// cb is the requested byte count; pcbRead returns how many bytes were read.
		/// </summary>
		void RemoteRead(out byte pv, [In] uint cb, out uint pcbRead);

		void RemoteWrite([In] ref byte pv, [In] uint cb, out uint pcbWritten);
	}
}
