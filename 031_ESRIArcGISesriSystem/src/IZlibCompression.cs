/*
 * Declares a COM interface over a native zlib compressor. Each buffer is passed as a ref to its
 * first byte, so callers hand over element zero of an array and the native code reads or writes
 * from that address.
 */
namespace ESRI.ArcGIS.esriSystem
{
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	[Guid("FEE4D81C-25D9-4389-A20C-16821EC90719")]
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IZlibCompression
	{
		[IndexerName("BufferSize")]
		[DispId(1610678272)]
		int this[[In] int Size]
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
		}

		/// <summary>
		/// pOutSize is both read and written, so it must hold a meaningful value before the call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Compress([In] int inSize, [In] ref byte pInBuff, [In][Out] ref int pOutSize, [In][Out] ref byte pOutBuff);

		[MethodImpl(MethodImplOptions.InternalCall)]
		void CompressByLevel([In] int inSize, [In] ref byte pInBuff, [In] int level, [In][Out] ref int pOutSize, [In][Out] ref byte pOutBuff);

		[MethodImpl(MethodImplOptions.InternalCall)]
		void UnCompress([In] int inSize, [In] ref byte pInBuff, [In][Out] ref int pOutSize, [In][Out] ref byte pOutBuff);
	}
}
