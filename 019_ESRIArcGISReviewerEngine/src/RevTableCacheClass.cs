/*
 * Wraps a creatable COM cache of tables and datasets. Names are registered with AddTableName or
 * AddDatasetName, and GetTable or GetDataset later retrieve objects by string name. Validate
 * checks the cache against a workspace, and Disconnect takes no arguments. All state sits in the
 * native object.
 */
namespace ESRI.ArcGIS.ReviewerEngine
{
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

using ESRI.ArcGIS.Geodatabase;
	
	
	/// <summary>
	/// RevTableCacheClass is the creatable COM class that implements IRevTableCache.
	/// </summary>
	[Guid("E810EC77-34A6-46A4-A5B7-A30B6ACAC794")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport()]
	public class RevTableCacheClass : RevTableCache, IRevTableCache
	{
		/// <summary>
		/// Takes the workspace to check against and reports the result as a bool.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool Validate([In] ESRI.ArcGIS.Geodatabase.IWorkspace Workspace);
		
		/// <summary>
		/// The table name is marshaled in-only as a BSTR, and the match comes back as an ITable.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern ESRI.ArcGIS.Geodatabase.ITable GetTable([In, MarshalAs(UnmanagedType.BStr)] string sTableName);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddTableName([In] ESRI.ArcGIS.Geodatabase.IDatasetName ipTableName);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddDatasetName([In] ESRI.ArcGIS.Geodatabase.IDatasetName ipDatasetName);
		
		/// <summary>
		/// Works like GetTable but returns an IDataset, which pairs with names added through
		/// AddDatasetName.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern IDataset GetDataset([In, MarshalAs(UnmanagedType.BStr)] string sDatasetName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Disconnect();
	}
}
