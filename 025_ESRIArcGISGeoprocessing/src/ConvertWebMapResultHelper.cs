/*
 * Sequential layout with 8-byte packing puts the int at 0 and the double at 8 after 4 padding
 * bytes. The two ints follow at 16 and 20, and the BSTR pointer sits at 24.
 */
using System;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.Geoprocessing
{
	[StructLayout(LayoutKind.Sequential, Pack = 8)]
	[Guid("A056E629-9FDF-4E25-8AA1-EB02B6F0919D")]
	public struct ConvertWebMapResultHelper
	{
		public int RepositoryID;
		public double dpi;
		public int outputHeight;
		public int outputWidth;
		[MarshalAs(UnmanagedType.BStr)]
		public string errorMessage;
	}
}
