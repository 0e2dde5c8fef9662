/*
 * Declares imported COM interfaces for jobs, a latitude/longitude splitter and license lookups.
 * All of them are IUnknown-based, so calls go through the vtable in declaration order. The runtime
 * marshals strings as BSTR and interface pointers as COM interfaces, and turns a failing HRESULT
 * into an exception. IJobCatalog creates, fetches, lists and removes IJob objects, whose
 * definition, results, messages and status are the other job interfaces. IJobFilter narrows
 * GetJobIDs, and ILicenseInformation hands out an ILicenseInfoEnum of extension codes per product.
 */
namespace ESRI.ArcGIS.esriSystem
{
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	/// <summary>
	/// Member order fixes the vtable slots, so adding, removing or reordering members here sends
	/// later calls to the wrong native method. JobID and JobDirectory are read-only, while the
	/// parts and JobStatus can be replaced.
	/// </summary>
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[Guid("72AD9072-FACE-4EC8-A7FD-23B41E58E2B7")]
	public interface IJob
	{
		[DispId(1610678272)]
		string JobID
		{
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		[DispId(1610678273)]
		IJobDefinition JobDefinition
		{
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
			[param: In]
			[param: MarshalAs(UnmanagedType.Interface)]
			set;
		}

		[DispId(1610678275)]
		IJobInfo JobInfo
		{
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
			[param: In]
			[param: MarshalAs(UnmanagedType.Interface)]
			set;
		}

		[DispId(1610678277)]
		IJobResults JobResults
		{
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
			[param: In]
			[param: MarshalAs(UnmanagedType.Interface)]
			set;
		}

		[DispId(1610678279)]
		IJobMessages JobMessages
		{
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
			[param: In]
			[param: MarshalAs(UnmanagedType.Interface)]
			set;
		}

		[DispId(1610678281)]
		esriJobStatus JobStatus
		{
			get;
			[param: In]
			set;
		}

		[DispId(1610678283)]
		string JobDirectory
		{
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}
	}
	[ComImport]
	[Guid("5C395AAC-EBBC-4FFD-BB1E-C99858E168E0")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IJobCatalog
	{
		void Init([In][MarshalAs(UnmanagedType.BStr)] string root, [In][MarshalAs(UnmanagedType.BStr)] string JobProcessorName,
			[In][MarshalAs(UnmanagedType.BStr)] string JobProcessorType);

		/// <summary>
		/// Write-only: a registry can be handed to the catalog but not read back through this
		/// interface.
		/// </summary>
		[DispId(1610678273)]
		IJobRegistry JobRegistry
		{
			[param: In]
			[param: MarshalAs(UnmanagedType.Interface)]
			set;
		}

		[return: MarshalAs(UnmanagedType.Interface)]
		IJob CreateJob();

		[return: MarshalAs(UnmanagedType.Interface)]
		IJobFilter CreateJobFilter();

		/// <summary>
		/// The bool has no MarshalAs, so COM interop passes it as a VARIANT_BOOL.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		IJob GetJob([In][MarshalAs(UnmanagedType.BStr)] string JobID, [In] bool bLock);
		void RemoveJob([In][MarshalAs(UnmanagedType.BStr)] string JobID);

		/// <summary>
		/// The filter is typically one made by CreateJobFilter, and the matching IDs come back as
		/// an IEnumBSTR rather than a managed collection.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		IEnumBSTR GetJobIDs([In][MarshalAs(UnmanagedType.Interface)] IJobFilter pFilter);
	}
	[ComImport]
	[Guid("C24F654B-B929-443B-9FA1-A2A83BBCE14B")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IJobDefinition
	{
		[DispId(1610678272)]
		esriAGSInternetMessageFormat RequestFormat
		{
			get;
		}

		[DispId(1610678273)]
		string StringRequest
		{
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		/// <summary>
		/// With no MarshalAs, the byte array crosses as a SAFEARRAY of bytes under default COM
		/// interop rules, in both directions.
		/// </summary>
		[DispId(1610678275)]
		byte[] BinaryRequest
		{
			get;
			[param: In]
			set;
		}

		[DispId(1610678277)]
		string Capabilities
		{
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		[DispId(1610678279)]
		bool IsRESTFormat
		{
			get;
		}

		/// <summary>
		/// All five strings are out BSTRs filled by the native side, and SetRESTRequest takes the
		/// same five fields in the same order.
		/// </summary>
		void GetRESTRequest([MarshalAs(UnmanagedType.BStr)] out string pResourceName,
			[MarshalAs(UnmanagedType.BStr)] out string pRperationName, [MarshalAs(UnmanagedType.BStr)] out string pRperationInput,
			[MarshalAs(UnmanagedType.BStr)] out string pOutputFormat, [MarshalAs(UnmanagedType.BStr)] out string pRequestProperties);

		void SetRESTRequest([In][MarshalAs(UnmanagedType.BStr)] string resourceName, [In][MarshalAs(UnmanagedType.BStr)] string operationName,
			[In][MarshalAs(UnmanagedType.BStr)] string operationInput, [In][MarshalAs(UnmanagedType.BStr)] string outputFormat,
			[In][MarshalAs(UnmanagedType.BStr)] string requestProperties);
	}
	[ComImport]
	[Guid("2C2D291A-51FD-4BFD-99A5-DB889FCEE9F2")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IJobFilter
	{
		/// <summary>
		/// Statuses live in a native ILongArray object rather than a managed array, so callers fill
		/// that object and assign it.
		/// </summary>
		[DispId(1610678272)]
		ILongArray JobStatuses
		{
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
			[param: In]
			[param: MarshalAs(UnmanagedType.Interface)]
			set;
		}
	}
	[ComImport]
	[Guid("08125E66-7BF8-4618-87F2-77D9E364F35A")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IJobMessages
	{
		void Add([In][MarshalAs(UnmanagedType.Interface)] IJobMessage pMsg);
		void Insert([In] int Index, [In][MarshalAs(UnmanagedType.Interface)] IJobMessage pMsg);
		void Remove([In] int Index);
		void RemoveAll();
	}
	[ComImport]
	[Guid("4D919E2D-F6C1-47BA-BA1F-6F2C29A86E22")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IJobResults
	{
		[DispId(1610678272)]
		esriAGSInternetMessageFormat ResultsFormat
		{
			get;
		}

		[DispId(1610678273)]
		string StringResults
		{
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		[DispId(1610678275)]
		byte[] BinaryResults
		{
			get;
			[param: In]
			set;
		}

		[DispId(1610678277)]
		bool IsRESTFormat
		{
			get;
		}

		/// <summary>
		/// The string and the byte array come back together through out parameters, and
		/// SetRESTResults takes the same pair back.
		/// </summary>
		void GetRESTResults([MarshalAs(UnmanagedType.BStr)] out string pVal, out byte[] ppVal);
		void SetRESTResults([In][MarshalAs(UnmanagedType.BStr)] string Val, [In] byte[] pVal);
	}
	[ComImport]
	[Guid("E95E6C90-0029-47E6-B0EA-5C6AA6642968")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IJobTracker
	{
		[DispId(1610678272)]
		bool CanContinue
		{
			get;
		}

		/// <summary>
		/// Write-only flag with no getter here, so state can only be set through this member.
		/// </summary>
		[DispId(1610678273)]
		bool IsStopped
		{
			[param: In]
			set;
		}

		/// <summary>
		/// IndexerName gives the setter the member name Message for COM and other languages, while
		/// C# writes tracker[type] = text. The indexer has no getter.
		/// </summary>
		[IndexerName("Message")]
		[DispId(1610678274)]
		string this[[In] esriJobMessageType type]
		{
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}
	}
	[ComImport]
	[Guid("7E4F4714-8E54-11D2-AAD8-000000000000")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface ILatLonFormat
	{
		/// <summary>
		/// Splits one double into whole degrees and minutes as ints and the remainder as double
		/// seconds, all returned through out parameters.
		/// </summary>
		void GetDMS([In] double Value, out int degrees, out int Minutes, out double Seconds);
	}
	[ComImport]
	[Guid("A681B61D-D891-474C-9E45-9B24C6677DB6")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface ILicenseInfoEnum
	{
		/// <summary>
		/// Reset restarts the walk, and each Next call returns one extension code.
		/// </summary>
		void Reset();
		esriLicenseExtensionCode Next();
	}
	[ComImport]
	[Guid("EBE6BD5B-2F03-48F0-B68B-6DE8C4BDEF32")]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface ILicenseInformation
	{
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetLicenseProductName([In] esriLicenseProductCode ProductCode);

		[return: MarshalAs(UnmanagedType.BStr)]
		string GetLicenseExtensionName([In] esriLicenseExtensionCode extensionCode);

		/// <summary>
		/// The returned enumerator is walked with Reset and Next to list the extension codes tied
		/// to the product.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		ILicenseInfoEnum GetProductExtensions([In] esriLicenseProductCode ProductCode);
	}
}
