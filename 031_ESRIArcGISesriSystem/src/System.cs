/*
 * Declares managed views of COM interfaces so .NET code can call natively implemented objects
 * through their vtables. The Guid attribute binds each interface to its COM type. Because
 * InterfaceIsIUnknown is used, calls go by slot position, so member order in each declaration must
 * match the native layout. Without PreserveSig, a failing HRESULT surfaces as an exception, and a
 * declared return value stands in for the native out-retval parameter. The interfaces refer to
 * each other: IDataObjectHelper hands back an IEnumName, whose items are IName objects.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.esriSystem
{
	/// <summary>
	/// Heading and Tip come back as BSTRs, which the marshaler turns into managed strings.
	/// </summary>
	[ComImport()]
	[Guid("FD86ED38-01C7-4A41-A72C-5502031AA216")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IComponentTip
	{
		[DispId(1610678272)]
		string Heading { [return: MarshalAs(UnmanagedType.BStr)] get; }
		[DispId(1610678273)]
		string Tip { [return: MarshalAs(UnmanagedType.BStr)] get; }
		/// <summary>
		/// The image is a bare int tagged with the type library's OLE_HANDLE alias, so managed code
		/// holds a handle value rather than an object and nothing on the .NET side manages its
		/// lifetime.
		/// </summary>
		[DispId(1610678274)]
		[ComAliasName("ESRI.ArcGIS.esriSystem.OLE_HANDLE")]
		int Image { [return: ComAliasName("ESRI.ArcGIS.esriSystem.OLE_HANDLE")] get; }
	}
	[ComImport()]
	[Guid("E0CCBCB0-CD47-11D5-A9E6-00104BB6FC1C")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IDataObjectHelper
	{
		/// <summary>
		/// UnmanagedType.Struct on an object return means the native side yields a VARIANT, which
		/// the marshaler unpacks into whatever managed type it holds.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Struct)]
		object GetData([In] int Format);
		bool GetFormat([In] int Format);
		bool CanGetFiles();
		[return: MarshalAs(UnmanagedType.Struct)]
		object GetFiles();
		bool CanGetNames();
		[return: MarshalAs(UnmanagedType.Interface)]
		IEnumName GetNames();
	}
	[ComImport()]
	[Guid("9FA0D58F-3FC7-45B4-95A3-DB8961ED6E00")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IDateFormat
	{
		double ToOADate([In] int Year, [In] int Month, [In] int Day, [In] int Hour, [In] int Minute, [In] int Second, [In] int millisecond);
		/// <summary>
		/// Every field, including DayOfWeek, is passed back through out parameters, so callers must
		/// supply a variable for each one even if they only need some of them.
		/// </summary>
		void FromOADate([In] double oadate, out int Year, out int Month, out int Day, out int Hour, out int Minute, out int Second, out int millisecond, out int DayOfWeek);
	}
	[ComImport()]
	[Guid("1514C0E1-D8B4-4496-B5FE-EF2085308EDC")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IDateFormat2 : IDateFormat
	{
		[DispId(1610678272)]
		string Format { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In()] [param: MarshalAs(UnmanagedType.BStr)] set; }
		[DispId(1610678274)]
		string Locale { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In()] [param: MarshalAs(UnmanagedType.BStr)] set; }
		[DispId(1610678276)]
		esriCalendarEnum Calendar { get; [param: In()] set; }
		/// <summary>
		/// IUnknown-based interop interfaces do not inherit their base's slots, so the IDateFormat
		/// methods are redeclared here with new. Their position in this list fixes their vtable
		/// slots, and reordering these lines would send calls to the wrong native methods.
		/// </summary>
		new double ToOADate([In] int Year, [In] int Month, [In] int Day, [In] int Hour, [In] int Minute, [In] int Second, [In] int millisecond);
		new void FromOADate([In] double oadate, out int Year, out int Month, out int Day, out int Hour, out int Minute, out int Second, out int millisecond, out int DayOfWeek);
		[DispId(1610743808)]
		bool TimeOnly { get; [param: In()] set; }
		/// <summary>
		/// offsetInMinutes is a short, so it can carry offsets from -32768 to 32767 minutes.
		/// </summary>
		[return: MarshalAs(UnmanagedType.BStr)]
		string TimestampOffsetToString([In] double TimeStamp, [In] short offsetInMinutes);
	}
	[ComImport()]
	[Guid("BB75DA81-8DFE-4122-A9C2-86F07C539AD5")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IDocumentVersionSupportGEN
	{
		bool IsSupportedAtVersion([In] esriArcGISVersion docVersion);
		/// <summary>
		/// The result is marshaled as a VARIANT, so its managed type depends on what the native
		/// object returns.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Struct)]
		object ConvertToSupportedObject([In] esriArcGISVersion docVersion);
	}
	[ComImport()]
	[Guid("60C06CA6-E09E-11D2-9F7B-00C04F8ECE27")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IDoubleArray
	{
		void Remove([In] int Index);
		void RemoveAll();
		void Add([In] double Element);
		void Insert([In] int Index, [In] double Element);
	}
	[ComImport()]
	[Guid("FCF1E388-5C7E-4BF3-AF4B-155D93F8297F")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IESRILicenseInfo
	{
		bool IsLicensed([In] esriProductCode ProductCode);
	}
	[ComImport()]
	[Guid("18A45BA8-1266-11D1-86AD-0000F8751720")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IEnumBSTR
	{
		[return: MarshalAs(UnmanagedType.BStr)]
		string Next();
		void Reset();
	}
	[ComImport()]
	[Guid("1C1B5821-21F0-4C7A-B905-316DD419C054")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IEnumJSONObject
	{
		void Reset();
		[return: MarshalAs(UnmanagedType.Interface)]
		IJSONObject Next();
	}
	[ComImport()]
	[Guid("EF237A51-CB69-11D2-9F26-00C04F6BC69E")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IEnumName
	{
		[return: MarshalAs(UnmanagedType.Interface)]
		IName Next();
		void Reset();
	}
	[ComImport()]
	[Guid("FDAFAD91-67FE-11D4-8155-00C04F686238")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IEnumNameEdit
	{
		/// <summary>
		/// Add and Remove pass the IName as a COM interface pointer, not a copied value.
		/// </summary>
		void Add([In][MarshalAs(UnmanagedType.Interface)] 
			IName Name);
		void Remove([In][MarshalAs(UnmanagedType.Interface)] 
			IName Name);
		void RemoveCurrent();
	}
	[ComImport()]
	[Guid("51959A4B-D4A5-11D1-8771-0000F8751720")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IEnumNamedID
	{
		/// <summary>
		/// Unlike the other enumerators here, Next returns an int and delivers the name through an
		/// out BSTR parameter.
		/// </summary>
		int Next([MarshalAs(UnmanagedType.BStr)] out string nextName);
		void Reset();
	}
	[ComImport()]
	[Guid("DAF01FBE-A62E-4924-86B3-E257006A92ED")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IEnumRESTOperation
	{
		void Reset();
		[return: MarshalAs(UnmanagedType.Interface)]
		IRESTOperation Next();
	}
	[ComImport()]
	[Guid("7502C3EC-249D-4616-BABB-DA81F7B5C71E")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IEnumRESTResource
	{
		void Reset();
		[return: MarshalAs(UnmanagedType.Interface)]
		IRESTResource Next();
	}
	[ComImport()]
	[Guid("CD5F0F7D-38EE-4DE5-8EFD-41FDB542B501")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IEnumUID
	{
		[return: MarshalAs(UnmanagedType.Interface)]
		UID Next();
		void Reset();
	}
	[ComImport()]
	[Guid("0F0A3D86-8690-4D41-9DF7-EFEFE99C4EC5")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IEnumVariantSimple
	{
		[return: MarshalAs(UnmanagedType.Struct)]
		object Next();
		void Reset();
	}
	[ComImport()]
	[Guid("3551EB0B-AE83-40A3-A048-02AB9FFBEE0D")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IEnvironmentManager
	{
		/// <summary>
		/// Environments are looked up by a UID object and returned as a raw IUnknown. Callers
		/// receive an untyped COM object and must cast it to the interface they need, which
		/// triggers a QueryInterface.
		/// </summary>
		[return: MarshalAs(UnmanagedType.IUnknown)]
		object GetEnvironment([In][MarshalAs(UnmanagedType.Interface)] 
			UID pGuid);
		/// <summary>
		/// The environment object is stored as a plain IUnknown, so any COM object can be
		/// registered under a UID.
		/// </summary>
		void AddEnvironment([In][MarshalAs(UnmanagedType.Interface)] 
			UID pGuid, [In][MarshalAs(UnmanagedType.IUnknown)] 
			object pUnk);
	}
	[ComImport()]
	[Guid("66353C17-DF5D-11D3-9FA0-00C04F6BDF0C")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IErrorCollection
	{
		[DispId(1610678272)]
		int ErrorCount { get; }
		/// <summary>
		/// IndexerName, imported from System.Runtime.CompilerServices, publishes the indexer under
		/// the name ErrorDescription, so it is reached by position through this[Index].
		/// </summary>
		[IndexerName("ErrorDescription")]
		[DispId(1610678273)]
		string this[[In] int Index] { [return: MarshalAs(UnmanagedType.BStr)] get; }
	}
	/// <summary>
	/// This interface carries no TypeLibType attribute. Its five getters match the OLE Automation
	/// IErrorInfo methods in name and order, and each returns its result through an out parameter
	/// rather than a return value.
	/// </summary>
	[ComImport()]
	[Guid("1CF2B120-547D-101B-8E65-08002B2BD119")]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IErrorInfo
	{
		void GetGUID(out System.Guid pGuid);
		void GetSource([MarshalAs(UnmanagedType.BStr)] out string pBstrSource);
		void GetDescription([MarshalAs(UnmanagedType.BStr)] out string pBstrDescription);
		void GetHelpFile([MarshalAs(UnmanagedType.BStr)] out string pBstrHelpFile);
		/// <summary>
		/// The help context is a uint, matching the native unsigned 32-bit DWORD.
		/// </summary>
		void GetHelpContext(out uint pdwHelpContext);
	}
}
