/*
 * Declares managed COM import wrappers for a SQL-expression geoprocessing value, its matching data
 * type, a function factory and five geoprocessing tools. Each class is marked ComImport with a
 * fixed Guid, so constructing one with new activates the registered COM class. Every extern
 * InternalCall member is then dispatched by the runtime to that COM object instead of running
 * managed code. The value and type classes work as a pair: the value's DataType yields an
 * IGPDataType, and the type's CreateValue turns text back into an IGPValue. The factory hands out
 * IGPFunction objects by name, and each tool exposes the same IsLicensed, GetRenderer, Validate
 * and Execute members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS;
namespace ESRI.ArcGIS.Geoprocessing
{
	/// <summary>
	/// The Guid is the CLSID activated when this class is constructed, so editing it binds the
	/// wrapper to a different COM class. With ClassInterfaceType.None no class interface is
	/// generated, so callers should reach members through the listed interfaces, whose casts
	/// resolve by QueryInterface on the underlying object.
	/// </summary>
	[Guid("F966FB74-EA71-41C7-A848-8D26A71DB91A")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport]
	public class GPSQLExpressionClass : GPSQLExpression, IGPSQLExpression, IGPString, ESRI.ArcGIS.Geodatabase.IGPValue, IGPVariant, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.esriSystem.IXMLSerialize, ESRI.ArcGIS.esriSystem.IPersistStream
	{
		/// <summary>
		/// Returned as a COM interface pointer; it describes the kind of this value, the reverse
		/// direction of GPSQLExpressionTypeClass.CreateValue, which builds a value from text.
		/// </summary>
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPDataType DataType { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEmpty();
		
		/// <summary>
		/// Clears the held expression in the COM object; IsEmpty reports that cleared state
		/// afterwards.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Empty();
		
		/// <summary>
		/// Text crosses the boundary as a BSTR in both directions, so managed strings are copied
		/// into COM-allocated strings and back.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetAsText();
		
		/// <summary>
		/// The outcome of parsing the text comes back as an IGPMessage rather than a bool, so
		/// callers inspect the returned message after setting text.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage SetAsText([In, MarshalAs(UnmanagedType.BStr)] string text);
		
		/// <summary>
		/// The copy is returned typed only as IClone, so callers cast it to IGPValue or
		/// IGPSQLExpression to use it as an expression value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();
		
		/// <summary>
		/// Copies the state of src into this existing object, unlike Clone, which makes a new one.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
		
		/// <summary>
		/// Writes the value through the supplied XML serialization object; Deserialize reads it
		/// back from data in the same form.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
		/// <summary>
		/// The class identifier comes back through an out parameter, as stream persistence expects,
		/// rather than as a return value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out Guid pClassID);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();
		
		/// <summary>
		/// Reads the value from a COM stream; it pairs with Save, which writes it to one.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm);
		
		/// <summary>
		/// fClearDirty is a COM BOOL carried as an int: nonzero asks the object to clear its dirty
		/// flag after writing, 0 leaves it as it was.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm, [In] int fClearDirty);
		/// <summary>
		/// Reports the largest number of bytes Save may write, as an unsigned 64-bit struct filled
		/// through an out parameter.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbSize);
	}
	/// <summary>
	/// COM wrapper for the data type that describes SQL expression values, with a separate CLSID
	/// from the value class.
	/// </summary>
	[Guid("BA73590F-5F77-47AF-AA9D-69A1489F5020")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport]
	public class GPSQLExpressionTypeClass : GPSQLExpressionType, IGPSQLExpressionType, IGPStringType, ESRI.ArcGIS.Geodatabase.IGPDataType, ESRI.ArcGIS.esriSystem.IClone
	{
		/// <summary>
		/// Read-only metadata properties; each getter is a separate call into the COM object, and
		/// string results arrive as BSTRs.
		/// </summary>
		public virtual extern string Name { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
		public virtual extern string DisplayName { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
		public virtual extern ESRI.ArcGIS.esriSystem.UID ControlCLSID { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
		public virtual extern ESRI.ArcGIS.esriSystem.IName FullName { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
		public virtual extern string HelpFile { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
		public virtual extern int HelpContext { [MethodImpl(MethodImplOptions.InternalCall)] get; }
		public virtual extern string MetadataFile { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
		/// <summary>
		/// Builds a new value of this type from its text form; the result is typed as the general
		/// IGPValue and needs a cast for expression-specific members.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPValue CreateValue([In, MarshalAs(UnmanagedType.BStr)] string text);
		/// <summary>
		/// Checks another data type against this one and returns the outcome as a message object
		/// instead of a bool.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage ValidateDataType([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType Type);
		/// <summary>
		/// Checks a value against this type together with the supplied domain and returns the
		/// result as a message object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage ValidateValue([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue Value, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDomain Domain);
		[MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
	}
	/// <summary>
	/// COM wrapper for a tool exposed as IGPFunction; all behaviour is in the COM class named by
	/// this Guid.
	/// </summary>
	[Guid("9A118E96-8704-4263-935E-EDADE2A47433")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport]
	public class GPServerCachingCreateMapCacheClass : GPServerCachingCreateMapCache, IGPFunction
	{
		/// <summary>
		/// The answer comes from the COM object, which checks licensing on its own side.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsLicensed();
		
		/// <summary>
		/// UnmanagedType.Struct marshals the return as a VARIANT, so the managed type of the result
		/// depends on what the COM side stores, and an empty VARIANT becomes null.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object GetRenderer([In, MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);
		
		/// <summary>
		/// Takes the same parameter array that Execute later receives, plus the environment
		/// manager; results come back as a collection of messages.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessages Validate([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In] bool updateValues, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);
		
		/// <summary>
		/// Returns nothing: progress and errors are written into the message object the caller
		/// passes in, and TrackCancel is the channel for requesting cancellation during the run.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Execute([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.ITrackCancel TrackCancel, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages message);
	}
	/// <summary>
	/// Tool wrapper with the same four IGPFunction members as the other tool classes, bound to its
	/// own CLSID.
	/// </summary>
	[Guid("24620C31-DAB4-403D-8D1B-6B582D938C4A")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport]
	public class GPServerCachingDeleteMapCacheClass : GPServerCachingDeleteMapCache, IGPFunction
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsLicensed();
		
		[MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object GetRenderer([In, MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);
		
		/// <summary>
		/// Validation messages come back in a new collection, while Execute instead writes into a
		/// collection the caller supplies.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessages Validate([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In] bool updateValues, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Execute([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.ITrackCancel TrackCancel, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages message);
	}
	/// <summary>
	/// Wrapper for a factory that resolves geoprocessing functions by name through
	/// IGPFunctionFactory.
	/// </summary>
	[Guid("14DBF4FC-B5F0-4517-A0E4-CC646F62F238")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport]
	public class GPServerCachingFunctionFactoryClass : GPServerCachingFunctionFactory, IGPFunctionFactory
	{
		/// <summary>
		/// Returns a live IGPFunction for the given name; GetFunctionName below returns only a name
		/// object for it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IGPFunction GetFunction([In, MarshalAs(UnmanagedType.BStr)] string Name);
		[MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPName GetFunctionName([In, MarshalAs(UnmanagedType.BStr)] string Name);
		/// <summary>
		/// Enumerates the names of functions this factory offers, each usable with GetFunction.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IEnumGPName GetFunctionNames();
		/// <summary>
		/// Returns the environment settings the factory's functions share, as an enumerator.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IEnumGPEnvironment GetFunctionEnvironments();
	}
	/// <summary>
	/// Tool wrapper bound to its own CLSID; its members are the same IGPFunction set as the other
	/// tools.
	/// </summary>
	[Guid("146C00E9-448D-4D2A-977E-B22B9C6A446B")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport]
	public class GPServerCachingManageMapCacheTilesClass : GPServerCachingManageMapCacheTiles, IGPFunction
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsLicensed();
		
		[MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object GetRenderer([In, MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);
		
		[MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessages Validate([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In] bool updateValues, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Execute([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.ITrackCancel TrackCancel, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages message);
	}
	/// <summary>
	/// Tool wrapper with the standard IGPFunction members, bound to a CLSID separate from
	/// GPServerCachingManageMapCacheTilesClass.
	/// </summary>
	[Guid("EFFAE3C7-D681-428C-9FE4-B28AF7208C0A")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport]
	public class GPServerCachingManageMapCacheTilesWorkerClass : GPServerCachingManageMapCacheTilesWorker, IGPFunction
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsLicensed();
		[MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object GetRenderer([In, MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);
		[MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessages Validate([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In] bool updateValues, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);
		/// <summary>
		/// As with the other tools, results and errors surface only through the message argument
		/// and cancellation through TrackCancel.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Execute([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.ITrackCancel TrackCancel, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages message);
	}
	/// <summary>
	/// Last tool wrapper here, again exposing only IGPFunction and delegating every call to the COM
	/// class named by its Guid.
	/// </summary>
	[Guid("1CF3FF42-1C26-42BD-8789-263F14BC4BC4")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport]
	public class GPServerCachingValidateMapCacheTilesClass : GPServerCachingValidateMapCacheTiles, IGPFunction
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsLicensed();
		[MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object GetRenderer([In, MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);
		[MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessages Validate([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In] bool updateValues, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);
		/// <summary>
		/// Execute takes the parameter array after Validate has checked it, and reports through the
		/// caller's message object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Execute([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.ITrackCancel TrackCancel, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages message);
	}
}
