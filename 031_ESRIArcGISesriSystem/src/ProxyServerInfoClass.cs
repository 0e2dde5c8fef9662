/*
 * Wraps a creatable COM object that holds proxy server settings for web connections, reads and
 * writes them and caches proxy credentials. All members are extern InternalCall, so each call is
 * forwarded to the COM object behind this Guid. Read and write appear on both interfaces, so the
 * public pair serves IProxyServerInfo and explicit copies serve IProxyServerInfo2.
 */
#pragma warning disable 1591

namespace ESRI.ArcGIS.esriSystem
{

    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

	/// <summary>
	/// An object for managing the info. about a proxy server that is used for web connections.
	/// </summary>
	
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("F36507F2-7EF4-4119-A449-81998DE36AD1")]
	[ClassInterface(ClassInterfaceType.None)]
	public class ProxyServerInfoClass : ProxyServerInfo, IProxyServerInfo, IProxyServerInfo2
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ReadProxyServerInfo();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteProxyServerInfo();

		/// <summary>
		/// UserName, Password, ProxyServer and Enabled are explicit, so code must cast to
		/// IProxyServerInfo2 to get or set them.
		/// </summary>
		extern string IProxyServerInfo2.UserName
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			// The setter takes its string as a BStr input, so the managed string is converted to a
			// COM string on each call.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		extern string IProxyServerInfo2.Password
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		extern string IProxyServerInfo2.ProxyServer
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		extern bool IProxyServerInfo2.Enabled
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		/// <summary>
		/// Calls through an IProxyServerInfo2 reference land here instead of on the public
		/// ReadProxyServerInfo.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IProxyServerInfo2.ReadProxyServerInfo();

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IProxyServerInfo2.WriteProxyServerInfo();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void CacheProxyCredentials();
	}
}
#pragma warning restore 1591
