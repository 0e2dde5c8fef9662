/*
 * Exposes a creatable COM session manager to .NET. Constructing RevSessionManagerClass makes the
 * runtime create the COM object registered under the class Guid, and each extern method is a call
 * into that object rather than into managed code. Every method takes a workspace first; together
 * they create, load, list and delete sessions, query the workspace, and upgrade or validate it.
 * Strings cross the boundary as BSTRs and sessions come back as IRevSession references. The class
 * declares no fields, so all state lives in the native object.
 */
namespace ESRI.ArcGIS.ReviewerEngine
{
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	
	
	/// <summary>
	/// RevSessionManagerClass is the creatable COM class that implements IRevSessionManager.
	/// Each method forwards to the native implementation.
	/// </summary>
	[Guid("353717A1-E349-4231-A11C-916BABEF7B83")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport()]
	public class RevSessionManagerClass : RevSessionManager, IRevSessionManager
	{
		/// <summary>
		/// Finds an existing session by its integer id in the given workspace. The config keyword
		/// is marshaled in-only as a BSTR, and the spatial reference is passed alongside it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern IRevSession LoadRevSession([In] ESRI.ArcGIS.Geodatabase.IWorkspace ipRevSessionWorkspace, [In] int lngSessionID, [In, MarshalAs(UnmanagedType.BStr)] string bstrConfigKeywordName, [In] ESRI.ArcGIS.Geometry.ISpatialReference ipDatasetSpatialRef);
		
		/// <summary>
		/// Unlike LoadRevSession, this takes no id. The session is described by version name, user
		/// name and config keyword, and any identity it has comes back inside the returned
		/// IRevSession.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern IRevSession NewRevSession([In] ESRI.ArcGIS.Geodatabase.IWorkspace RevSessionWorkspace, [In, MarshalAs(UnmanagedType.BStr)] string bstrVersionName, [In, MarshalAs(UnmanagedType.BStr)] string bstrUserName, [In, MarshalAs(UnmanagedType.BStr)] string bstrConfigKeywordName, [In] ESRI.ArcGIS.Geometry.ISpatialReference ipDatasetSpatialRef);
		
		/// <summary>
		/// The result is an IRevSessionNameEnum, which the caller walks through its Reset and Next
		/// members.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern IRevSessionNameEnum GetRevSessionNames([In] ESRI.ArcGIS.Geodatabase.IWorkspace ipRevSessionWorkspace);
		
		/// <summary>
		/// Uses the same integer session id as LoadRevSession and WorkspaceContainsSession, plus a
		/// flag. The outcome comes back as a bool.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool DeleteRevSession([In] ESRI.ArcGIS.Geodatabase.IWorkspace ipRevSessionWorkspace, [In] int lngSessionID, [In] bool vblnDeleteResults);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool WorkspaceContainsRevTables([In] ESRI.ArcGIS.Geodatabase.IWorkspace ipRevSessionWorkspace, [In] bool vblnCurrentVersionOnly);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool WorkspaceContainsSession([In] ESRI.ArcGIS.Geodatabase.IWorkspace ipRevSessionWorkspace, [In] int lngSessionID);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool WorkspaceContainsSessions([In] ESRI.ArcGIS.Geodatabase.IWorkspace ipRevSessionWorkspace);
		
		/// <summary>
		/// The return value is marshaled from a BSTR, so the interop marshaler builds a managed
		/// string and releases the native buffer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetReviewerWorkspaceVersion([In] ESRI.ArcGIS.Geodatabase.IWorkspace ipRevWorkspace);
		
		/// <summary>
		/// Progress messages and cancellation travel through the IGPMessages and ITrackCancel
		/// arguments, so a caller that wants either must supply its own instances.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool UpgradeReviewerWorkspace([In] ESRI.ArcGIS.Geodatabase.IWorkspace ipRevWorkspace, [In, MarshalAs(UnmanagedType.BStr)] string bstrUpgradeConfigKeyword, [In] ESRI.ArcGIS.Geometry.ISpatialReference ipDatasetSpatialRef, [In] ESRI.ArcGIS.Geodatabase.IGPMessages ipGPMessages, [In] ESRI.ArcGIS.esriSystem.ITrackCancel ipTrackCancel);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool CheckPermissions([In] ESRI.ArcGIS.Geodatabase.IWorkspace ipRevWorkspace);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool ContainsReviewerDataset([In] ESRI.ArcGIS.Geodatabase.IWorkspace ipRevWorkspace);
		
		/// <summary>
		/// Reports through the same IGPMessages and ITrackCancel pair as UpgradeReviewerWorkspace,
		/// but only returns a bool.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsReviewerSchemaValid([In] ESRI.ArcGIS.Geodatabase.IWorkspace ipRevWorkspace, [In] ESRI.ArcGIS.Geodatabase.IGPMessages ipGPMessages, [In] ESRI.ArcGIS.esriSystem.ITrackCancel ipTrackCancel);
	}
}
