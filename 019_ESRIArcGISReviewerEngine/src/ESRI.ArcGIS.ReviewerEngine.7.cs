/*
 * Declares managed wrappers for six COM classes so that .NET code can create and call them. Every
 * member is extern, so each call goes to the COM object named by that class's Guid. All six share
 * the same persistence and copy contract: binary state through IPersistStream, XML through
 * IXMLSerialize, and copying and comparison through IClone. Four classes (relationship, row, topo
 * feature, workspace) also expose a wrapped item through IRevResource. The row class adds a keyed
 * property bag, the topo feature class adds Associate, and the summary collection adds indexed
 * access to IRevResourceSummary objects.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.ReviewerEngine
{
	/// <summary>
	/// The Guid is the CLSID that `new` uses to create the COM object. ClassInterfaceType.None
	/// means no class interface is generated, so callers work through the listed interfaces.
	/// FCanCreate marks the class as creatable.
	/// </summary>
	[Guid("7DC70083-86D9-4063-9E91-C5F5C94A5BC6")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport()]
	public class RevResourceRelationshipClassClass : RevResourceRelationshipClass, IRevResource, 
		IPersist, IPersistStream, IXMLSerialize, IClone, IRevResourceName
	{
		/// <summary>
		/// Resource comes back typed as object, so a caller has to cast it. ResourceType supplies
		/// the reviewerResourceType value that goes with it.
		/// </summary>
		public virtual extern object Resource { get; }
		public virtual extern reviewerResourceType ResourceType { get; }
		/// <summary>
		/// This public GetClassID answers calls made through IPersist or on the class itself and
		/// writes the CLSID into pClassID.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out System.Guid pClassID);

		/// <summary>
		/// The explicit IPersistStream implementation is reached only through an IPersistStream
		/// reference. Both GetClassID slots forward to the same COM object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IPersistStream.GetClassID(out Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();

		/// <summary>
		/// Load restores state from a stream written earlier by Save. MarshalAs Interface passes
		/// the IStream as a COM interface pointer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In()] [MarshalAs(UnmanagedType.Interface)] IStream pstm);

		/// <summary>
		/// fClearDirty is a COM BOOL carried as int. A nonzero value resets the dirty state after
		/// writing, so IsDirty then reflects only changes made after this save.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In()] [MarshalAs(UnmanagedType.Interface)] IStream pstm, [In()] int fClearDirty);

		/// <summary>
		/// GetSizeMax reports an upper bound on the bytes Save will write, as a 64-bit unsigned
		/// _ULARGE_INTEGER, so a caller can size a stream before saving.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);

		/// <summary>
		/// Serialize and Deserialize are the XML path, an alternative to the stream path.
		/// Deserialize reads the element layout that Serialize writes into the IXMLSerializeData.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Serialize([In()] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([In()] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

		/// <summary>
		/// Clone hands back a new object as an IClone interface pointer. Callers cast it to
		/// whichever interface they need.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern IClone Clone();

		/// <summary>
		/// Assign copies the state of src into this existing object instead of creating a new one.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([In()] [MarshalAs(UnmanagedType.Interface)] IClone src);

		/// <summary>
		/// IsEqual compares the two objects by their state. IsIdentical asks whether both
		/// references denote the same object, so two equal clones pass IsEqual but not IsIdentical.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([In()] [MarshalAs(UnmanagedType.Interface)] IClone other);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([In()] [MarshalAs(UnmanagedType.Interface)] IClone other);
	}
	/// <summary>
	/// Besides the shared contract, this class implements IRevResourceRowConfig and
	/// IRevResourceProperties. IRevResourceProperties is what AddResourceProperty and
	/// GetResourceProperty come from.
	/// </summary>
	[Guid("B00C8B3A-BB1A-4E46-85FD-A80C02BC36A1")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport()]
	public class RevResourceRowClass : RevResourceRow, IRevResource, IRevResourceRowConfig, 
		IPersist, IPersistStream, IXMLSerialize, IClone, IRevResourceName, IRevResourceProperties
	{
		/// <summary>
		/// As with the other resource classes, the object returned by Resource must be cast by the
		/// caller. ResourceType travels beside it.
		/// </summary>
		public virtual extern object Resource { get; }
		public virtual extern reviewerResourceType ResourceType { get; }
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out System.Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IPersistStream.GetClassID(out Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In()] [MarshalAs(UnmanagedType.Interface)] IStream pstm);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In()] [MarshalAs(UnmanagedType.Interface)] IStream pstm, [In()] int fClearDirty);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Serialize([In()] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([In()] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern IClone Clone();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([In()] [MarshalAs(UnmanagedType.Interface)] IClone src);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([In()] [MarshalAs(UnmanagedType.Interface)] IClone other);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([In()] [MarshalAs(UnmanagedType.Interface)] IClone other);

		/// <summary>
		/// The key is marshaled as a BSTR and the value as a VARIANT (UnmanagedType.Struct on
		/// object). The value must therefore be something a VARIANT can hold, such as a string, a
		/// number, a bool or a COM interface.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddResourceProperty([In()] [MarshalAs(UnmanagedType.BStr)] string bstrKey, [In()] [MarshalAs(UnmanagedType.Struct)] object varProperty);

		/// <summary>
		/// The stored VARIANT is converted back into a managed object for the given key. For
		/// example, after AddResourceProperty("Count", 5), GetResourceProperty("Count") returns a
		/// boxed int.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Struct)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern object GetResourceProperty([In()] [MarshalAs(UnmanagedType.BStr)] string bstrKey);
	}
	/// <summary>
	/// This class has no IRevResource or IRevResourceName, so it exposes no Resource or
	/// ResourceType. It offers only IRevResourceSummary plus the shared persistence and clone
	/// interfaces.
	/// </summary>
	[Guid("B5143647-527D-492D-A836-731C31012E80")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport()]
	public class RevResourceSummaryClass : RevResourceSummary, IRevResourceSummary, 
		IPersist, IPersistStream, IXMLSerialize, IClone
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out System.Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IPersistStream.GetClassID(out Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In()] [MarshalAs(UnmanagedType.Interface)] IStream pstm);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In()] [MarshalAs(UnmanagedType.Interface)] IStream pstm, [In()] int fClearDirty);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Serialize([In()] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([In()] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

		/// <summary>
		/// Clone, Assign, IsEqual and IsIdentical here follow the same IClone contract as on the
		/// resource classes, applied to a summary.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern IClone Clone();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([In()] [MarshalAs(UnmanagedType.Interface)] IClone src);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([In()] [MarshalAs(UnmanagedType.Interface)] IClone other);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([In()] [MarshalAs(UnmanagedType.Interface)] IClone other);
	}
	/// <summary>
	/// This class holds IRevResourceSummary objects: add them with AddRevResourceSummary and read
	/// them back by index. It persists and clones through the same interfaces as the other five
	/// classes.
	/// </summary>
	[Guid("7BAE008E-E91E-4E81-BC53-3E6D236F172B")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport()]
	public class RevResourceSummaryCollectionClass : RevResourceSummaryCollection, IRevResourceSummaryCollection, 
		IPersist, IPersistStream, IXMLSerialize, IClone
	{
		/// <summary>
		/// GetSize returns the current count as an int. Use it as the loop bound when reading
		/// entries through GetRevResourceSummary.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern int GetSize();

		/// <summary>
		/// The entry at lngSummaryIndex comes back as an IRevResourceSummary interface pointer.
		/// What happens for an out-of-range index is decided by the COM object.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern IRevResourceSummary GetRevResourceSummary([In()] int lngSummaryIndex);

		/// <summary>
		/// The summary is passed as a COM interface pointer, so the collection receives a reference
		/// to the caller's object rather than a managed copy.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddRevResourceSummary([In()] [MarshalAs(UnmanagedType.Interface)] IRevResourceSummary ipRevResourceSummary);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out System.Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IPersistStream.GetClassID(out Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In()] [MarshalAs(UnmanagedType.Interface)] IStream pstm);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In()] [MarshalAs(UnmanagedType.Interface)] IStream pstm, [In()] int fClearDirty);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Serialize([In()] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([In()] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern IClone Clone();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([In()] [MarshalAs(UnmanagedType.Interface)] IClone src);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([In()] [MarshalAs(UnmanagedType.Interface)] IClone other);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([In()] [MarshalAs(UnmanagedType.Interface)] IClone other);
	}
	/// <summary>
	/// Besides the shared contract, this class implements IRevResourceTopoFeature, which supplies
	/// Associate.
	/// </summary>
	[Guid("527AC61A-305F-4AAF-B128-4ADF6F4EE7B4")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport()]
	public class RevResourceTopoFeatureClass : RevResourceTopoFeature, IRevResourceTopoFeature, 
		IRevResource, IPersist, IPersistStream, IXMLSerialize, IClone, IRevResourceName
	{
		public virtual extern object Resource { get; }
		public virtual extern reviewerResourceType ResourceType { get; }
		/// <summary>
		/// lOID crosses to COM as a 32-bit int and ipFC as an IFeatureClass interface pointer. What
		/// Associate records from them is decided by the COM object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Associate([In()] int lOID, [In()] [MarshalAs(UnmanagedType.Interface)] IFeatureClass ipFC);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out System.Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IPersistStream.GetClassID(out Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In()] [MarshalAs(UnmanagedType.Interface)] IStream pstm);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In()] [MarshalAs(UnmanagedType.Interface)] IStream pstm, [In()] int fClearDirty);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Serialize([In()] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([In()] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern IClone Clone();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([In()] [MarshalAs(UnmanagedType.Interface)] IClone src);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([In()] [MarshalAs(UnmanagedType.Interface)] IClone other);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([In()] [MarshalAs(UnmanagedType.Interface)] IClone other);
	}
	/// <summary>
	/// This class implements the same interface set as the relationship class: IRevResource,
	/// IRevResourceName and the shared persistence and clone interfaces.
	/// </summary>
	[Guid("828B2E28-1FC3-4809-B2B8-5FF890E90F13")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport()]
	public class RevResourceWorkspaceClass : RevResourceWorkspace, IRevResource, 
		IPersist, IPersistStream, IXMLSerialize, IClone, IRevResourceName
	{
		/// <summary>
		/// Resource is again typed as object, so a caller casts it to the interface it expects.
		/// </summary>
		public virtual extern object Resource { get; }
		public virtual extern reviewerResourceType ResourceType { get; }
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out System.Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IPersistStream.GetClassID(out Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In()] [MarshalAs(UnmanagedType.Interface)] IStream pstm);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In()] [MarshalAs(UnmanagedType.Interface)] IStream pstm, [In()] int fClearDirty);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Serialize([In()] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([In()] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

		/// <summary>
		/// Cloning returns a separate COM object. Use IsIdentical against the original to tell the
		/// two references apart, since IsEqual may report them as equal.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern IClone Clone();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([In()] [MarshalAs(UnmanagedType.Interface)] IClone src);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([In()] [MarshalAs(UnmanagedType.Interface)] IClone other);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([In()] [MarshalAs(UnmanagedType.Interface)] IClone other);
	}
}
